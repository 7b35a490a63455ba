Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Pelravia.WebLibrary
Imports MelleLio.WsHelpDesk.Proxy

Namespace Pelravia.UserControls

    ''' <summary>
    ''' Grid of the signed-in org's letter of credit applications in LCStatus, import or export
    ''' by IsImport. Clicking a row opens the application on the page that holds the grid.
    ''' </summary>
    Public Class TradeFinanceGrid
        Inherits UserControl

        Protected WithEvents uxGrid As GridView

        Public Property LCStatus As String
        Public Property IsImport As Boolean

        Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            ' On postbacks the grid's view state keeps the rows.
            If Not IsPostBack Then LoadOngoingTasks()
        End Sub

        Public Sub LoadOngoingTasks()
            Dim tasks As DataSet = New RequestClient().Get_LcGridCount(SessionHelper.SelectedAccountOrgElementId)
            Dim view As New DataView(tasks.Tables(0))
            view.RowFilter = String.Format("LcStatus = '{0}' AND IsImport = {1}", Me.LCStatus, Me.IsImport)
            Me.uxGrid.DataSource = view
            Me.uxGrid.DataBind()
        End Sub

        Protected Sub uxGrid_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles uxGrid.RowDataBound
            If e.Row.RowType = DataControlRowType.DataRow Then
                e.Row.Attributes("onclick") = "location.href = _page + 'id=" & DataBinder.Eval(e.Row.DataItem, "LCApplicationId").ToString() & "';"
            End If
        End Sub

    End Class
End Namespace
