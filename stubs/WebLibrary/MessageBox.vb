' Stand-in for the maker's web library (Pelravia.WebLibrary), which is not to be had:
' shows a message to the user as a browser alert when the page being processed renders.
Imports System.Web
Imports System.Web.UI

Namespace Pelravia.WebLibrary

    Public NotInheritable Class MessageBox

        Public Enum eMessageType
            Information
            Warning
        End Enum

        ''' <summary>
        ''' Registers the message as a startup script of the current page, under one key for the
        ''' type: the first call in a request is the message shown, and later calls in the same
        ''' request add nothing. An alert looks the same for either message type.
        ''' </summary>
        Public Shared Sub Show(ByVal message As String, Optional ByVal messageType As eMessageType = eMessageType.Information)
            Dim page As Page = CType(HttpContext.Current.Handler, Page)
            page.ClientScript.RegisterStartupScript(GetType(MessageBox), "MessageBox", "alert(" & HttpUtility.JavaScriptStringEncode(message, True) & ");", True)
        End Sub

    End Class
End Namespace
