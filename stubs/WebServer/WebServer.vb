' Stand-in for the ASP.NET web server, which no served package provides on this Mono: it hosts the
' web application in src/ with System.Web behind an HttpListener on 127.0.0.1, on the port given
' on its command line, one request at a time.
Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Web
Imports System.Web.Hosting

Module WebServer

    Sub Main(ByVal args() As String)
        Dim root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ".."))
        Dim host As Host = CType(ApplicationHost.CreateApplicationHost(GetType(Host), "/", root), Host)
        host.Run(CInt(args(0)))
    End Sub

End Module

''' <summary>Runs in the web application's AppDomain and hands each request to HttpRuntime.</summary>
Public Class Host
    Inherits MarshalByRefObject

    Public Sub Run(ByVal port As Integer)
        Dim listener As New HttpListener()
        listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", port))
        listener.Start()
        Console.WriteLine("http://127.0.0.1:{0}/LCBankMessage.aspx", port)
        Do
            Dim request As New ListenerWorkerRequest(listener.GetContext())
            HttpRuntime.ProcessRequest(request)
            request.Done.WaitOne()
        Loop
    End Sub

End Class

''' <summary>Passes a listener's request to ASP.NET and its response back.</summary>
Public Class ListenerWorkerRequest
    Inherits SimpleWorkerRequest

    Public ReadOnly Done As New ManualResetEvent(False)
    Private ReadOnly context As HttpListenerContext
    Private ReadOnly body As New MemoryStream()
    Private ReadOnly output As New MemoryStream()

    Public Sub New(ByVal context As HttpListenerContext)
        MyBase.New(context.Request.Url.AbsolutePath.TrimStart("/"c), context.Request.Url.Query.TrimStart("?"c), TextWriter.Null)
        Me.context = context
        context.Request.InputStream.CopyTo(body)
    End Sub

    ' The whole path names the file: SimpleWorkerRequest would take all after its first folder as
    ' path info.
    Public Overrides Function GetUriPath() As String
        Return context.Request.Url.AbsolutePath
    End Function

    Public Overrides Function GetFilePath() As String
        Return GetUriPath()
    End Function

    Public Overrides Function GetPathInfo() As String
        Return String.Empty
    End Function

    Public Overrides Function GetHttpVerbName() As String
        Return context.Request.HttpMethod
    End Function

    Public Overrides Function GetKnownRequestHeader(ByVal index As Integer) As String
        Return context.Request.Headers(GetKnownRequestHeaderName(index))
    End Function

    Public Overrides Function GetUnknownRequestHeader(ByVal name As String) As String
        Return context.Request.Headers(name)
    End Function

    Public Overrides Function GetPreloadedEntityBody() As Byte()
        Return body.ToArray()
    End Function

    Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
        Return True
    End Function

    Public Overrides Sub SendStatus(ByVal statusCode As Integer, ByVal statusDescription As String)
        context.Response.StatusCode = statusCode
    End Sub

    Public Overrides Sub SendKnownResponseHeader(ByVal index As Integer, ByVal value As String)
        SendUnknownResponseHeader(GetKnownResponseHeaderName(index), value)
    End Sub

    Public Overrides Sub SendUnknownResponseHeader(ByVal name As String, ByVal value As String)
        ' The listener sets the length itself from the body it sends.
        If name <> "Content-Length" Then context.Response.AddHeader(name, value)
    End Sub

    Public Overrides Sub SendResponseFromMemory(ByVal data() As Byte, ByVal length As Integer)
        output.Write(data, 0, length)
    End Sub

    Public Overrides Sub SendResponseFromFile(ByVal filename As String, ByVal offset As Long, ByVal length As Long)
        Dim data() As Byte = File.ReadAllBytes(filename)
        output.Write(data, CInt(offset), CInt(If(length < 0, data.Length - offset, length)))
    End Sub

    Public Overrides Sub EndOfRequest()
        context.Response.ContentLength64 = output.Length
        output.WriteTo(context.Response.OutputStream)
        context.Response.Close()
        Done.Set()
    End Sub

End Class
