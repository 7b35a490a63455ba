Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Pelravia.WebLibrary
Imports MelleLio.WsHelpDesk.Proxy

Namespace Pelravia.UserControls

    ''' <summary>
    ''' Grid of the signed-in org's bank guarantee applications in BGStatus. Clicking a row opens
    ''' the application on the page that holds the grid.
    ''' </summary>
    Public Class TradeFinanceBGGrid
        Inherits UserControl

        Protected WithEvents uxGrid As GridView

        Public Property BGStatus As String

        Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            ' On postbacks the grid's view state keeps the rows.
            If Not IsPostBack Then LoadOngoingTasks()
        End Sub

        Public Sub LoadOngoingTasks()
            Dim tasks As DataSet = New RequestClient().GetMessage_BgGridCount(SessionHelper.SelectedAccountOrgElementId)
            Dim view As New DataView(tasks.Tables(0))
            view.RowFilter = String.Format("BGStatus = '{0}'", Me.BGStatus)
            Me.uxGrid.DataSource = view
            Me.uxGrid.DataBind()
        End Sub

        Protected Sub uxGrid_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles uxGrid.RowDataBound
            If e.Row.RowType = DataControlRowType.DataRow Then
                e.Row.Attributes("onclick") = "location.href = _bgpage + 'bgid=" & DataBinder.Eval(e.Row.DataItem, "BGApplicationId").ToString() & "';"
            End If
        End Sub

    End Class
End Namespace
