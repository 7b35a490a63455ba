Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions

' Each server compiles the application into the same temporary folder, so the servers run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The web server stand-in serving src/ on a free loopback port, with data of its own.</summary>
Public Class Server
    Implements IDisposable

    Public ReadOnly Address As String
    Private ReadOnly host As Process

    Public Sub New()
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim exe As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "src", "bin", "WebServer.exe"))
        host = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1}", exe, port)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' The server prints the page's address once it listens.
        Address = host.StandardOutput.ReadLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        host.Kill()
    End Sub

End Class

''' <summary>
''' Uses the page as a browser does: one cookie jar, and each postback sends the form's hidden
''' fields and checked radio button back with the values the user entered.
''' </summary>
Public Class Browser

    Private Const Prefix As String = "ctl00$CPH_HelpDesk$"
    Private ReadOnly cookies As New CookieContainer()
    Private ReadOnly address As String

    Public Sub New(ByVal server As Server)
        address = server.Address
    End Sub

    Public Function Open(ByVal query As String) As String
        Return Send(address & query, Nothing)
    End Function

    ''' <summary>Presses a button, with the user's values as control id and value pairs.</summary>
    Public Function Press(ByVal page As String, ByVal button As String, ByVal ParamArray values() As String) As String
        Dim fields As New Dictionary(Of String, String) From {{Prefix & button, button}}
        For i As Integer = 0 To values.Length - 1 Step 2
            fields(Prefix & values(i)) = values(i + 1)
        Next
        Return Submit(page, fields)
    End Function

    ''' <summary>Clicks a product's radio button, which posts back at once.</summary>
    Public Function Choose(ByVal page As String, ByVal radio As String) As String
        Return Submit(page, New Dictionary(Of String, String) From {{"__EVENTTARGET", Prefix & radio}, {Prefix & "Product", radio}})
    End Function

    Private Function Submit(ByVal page As String, ByVal fields As Dictionary(Of String, String)) As String
        Dim form As New List(Of String)
        For Each input As Match In Regex.Matches(page, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]*"" value=""([^""]*)""|<input id=""[^""]*"" type=""radio"" name=""([^""]+)"" value=""([^""]*)"" checked")
            Dim name As String = input.Groups(1).Value & input.Groups(3).Value
            If Not fields.ContainsKey(name) Then form.Add(name & "=" & Uri.EscapeDataString(WebUtility.HtmlDecode(input.Groups(2).Value & input.Groups(4).Value)))
        Next
        For Each field In fields
            form.Add(field.Key & "=" & Uri.EscapeDataString(field.Value))
        Next
        Dim action As String = WebUtility.HtmlDecode(Regex.Match(page, "<form method=""post"" action=""([^""]*)""").Groups(1).Value)
        Return Send(New Uri(New Uri(address), action).ToString(), String.Join("&", form))
    End Function

    Private Function Send(ByVal url As String, ByVal body As String) As String
        Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
        request.CookieContainer = cookies
        If body IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Using writer As New StreamWriter(request.GetRequestStream())
                writer.Write(body)
            End Using
        End If
        Using response = request.GetResponse(), reader As New StreamReader(response.GetResponseStream())
            Return reader.ReadToEnd()
        End Using
    End Function

    ''' <summary>The text of a label or text box, or Nothing where the page does not show it.</summary>
    Public Shared Function Text(ByVal page As String, ByVal id As String) As String
        Dim found As Match = Regex.Match(page, "id=""ctl00_CPH_HelpDesk_" & id & """[^>]*>([^<]*)<")
        Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value).Trim(), Nothing)
    End Function

    Public Shared Function Has(ByVal page As String, ByVal id As String, ByVal attribute As String) As Boolean
        Return Regex.Match(page, "<input[^>]*id=""ctl00_CPH_HelpDesk_" & id & """[^>]*>").Value.Contains(attribute & "=""" & attribute & """")
    End Function

    Public Shared Function Alerts(ByVal page As String) As String()
        Return (From found As Match In Regex.Matches(page, "alert\(""(.*?)""\);") Select found.Groups(1).Value).ToArray()
    End Function

    ''' <summary>The application ids of the grid's rows, by the query key that each row opens.</summary>
    Public Shared Function GridIds(ByVal page As String, ByVal key As String) As String()
        Return (From found As Match In Regex.Matches(page, "&#39;" & key & "=(\d+)&#39;") Select found.Groups(1).Value).ToArray()
    End Function

End Class
