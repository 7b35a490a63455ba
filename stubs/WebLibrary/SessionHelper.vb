' Stand-in for the maker's web library (Pelravia.WebLibrary), which is not to be had. The sign-in
' that would fill these values is not part of this project: they come from the appSettings
' "UserId" and "SelectedAccountOrgElementId" in web.config and are kept in the session.
Imports System.Configuration
Imports System.Web

Namespace Pelravia.WebLibrary

    Public Class SessionUser
        Public Property UserId As Integer
    End Class

    Public NotInheritable Class SessionHelper

        ''' <summary>The signed-in user.</summary>
        Public Shared ReadOnly Property User() As SessionUser
            Get
                Dim session = HttpContext.Current.Session
                If session("User") Is Nothing Then
                    session("User") = New SessionUser With {.UserId = CInt(ConfigurationManager.AppSettings("UserId"))}
                End If
                Return CType(session("User"), SessionUser)
            End Get
        End Property

        ''' <summary>The account org element selected at sign-in.</summary>
        Public Shared ReadOnly Property SelectedAccountOrgElementId() As Integer
            Get
                Dim session = HttpContext.Current.Session
                If session("SelectedAccountOrgElementId") Is Nothing Then
                    session("SelectedAccountOrgElementId") = CInt(ConfigurationManager.AppSettings("SelectedAccountOrgElementId"))
                End If
                Return CInt(session("SelectedAccountOrgElementId"))
            End Get
        End Property

    End Class
End Namespace
