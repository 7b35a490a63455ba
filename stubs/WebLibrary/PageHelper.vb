' Stand-in for the maker's web library (Pelravia.WebLibrary), which is not to be had:
' resets the controls of a page to their idle or their starting state.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Pelravia.WebLibrary

    Public Enum eControlState
        Idle
        Control
    End Enum

    Public NotInheritable Class PageHelper

        ''' <summary>
        ''' Idle clears the text of each label and text box; Control disables each control, as
        ''' the Save buttons are when the page starts.
        ''' </summary>
        Public Shared Sub ResetControls(ByVal state As eControlState, ByVal ParamArray controls() As Control)
            For Each ctrl As Control In controls
                If state = eControlState.Idle Then
                    If TypeOf ctrl Is ITextControl Then CType(ctrl, ITextControl).Text = String.Empty
                ElseIf TypeOf ctrl Is WebControl Then
                    CType(ctrl, WebControl).Enabled = False
                End If
            Next
        End Sub

    End Class
End Namespace
