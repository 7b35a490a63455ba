Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' User control class for TradeFinanceGrid.ascx, derived from the TradeFinanceGrid code-behind. Its tree
    ''' is one grid of applications, one row each, with the columns below.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class usercontrols_tradefinancegrid_ascx
        Inherits Global.Pelravia.UserControls.TradeFinanceGrid

        <DebuggerNonUserCode()>
        Public Sub New()
            ' Relative URLs inside this control resolve against this path.
            Me.AppRelativeVirtualPath = "~/UserControls/TradeFinanceGrid.ascx"
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                ' With False, Page_Load-style methods are not hooked up by name; only explicit
                ' event bindings run.
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As DataControlFieldCollection)
            Dim field As BoundField
            field = New BoundField()
            ' If the bound data lacks any DataField named here, binding throws an exception rather
            ' than leaving the cell blank.
            field.DataField = "LCReferenceNo"
            field.HeaderText = "Reference No"
            __ctrl.Add(field)
            field = New BoundField()
            field.DataField = "ApplicantName"
            field.HeaderText = "Applicant Name"
            __ctrl.Add(field)
            field = New BoundField()
            field.DataField = "BeneficiaryName"
            field.HeaderText = "Beneficiary"
            __ctrl.Add(field)
            field = New BoundField()
            field.DataField = "Amount"
            ' Amount is shown as bound, with no DataFormatString, so it is not rounded the way the
            ' detail loaders round amounts to two decimals.
            field.HeaderText = "Amount"
            __ctrl.Add(field)
            field = New BoundField()
            field.DataField = "CurrencyCode"
            field.HeaderText = "Currency"
            __ctrl.Add(field)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControluxGrid() As GridView
            Dim ctrl As GridView = New GridView()
            ' Storing the grid in the uxGrid field is what gives the code-behind its reference to
            ' this control.
            Me.uxGrid = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "uxGrid"
            ctrl.AutoGenerateColumns = False
            ctrl.CssClass = "grid"
            ' This text replaces the grid's rows when the bound source has no rows.
            ctrl.EmptyDataText = "There are no applications awaiting the bank."
            ctrl.Width = New Unit(100, UnitType.Percentage)
            Me.__BuildControl__control2(ctrl.Columns)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_tradefinancegrid_ascx)
            Dim parser As IParserAccessor = __ctrl
            ' AddParsedSubObject adds the grid as this control's only child.
            parser.AddParsedSubObject(Me.__BuildControluxGrid())
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base call runs first, then the tree is built, so the grid exists before the
            ' control's Init stage.
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
        End Sub

    End Class
End Namespace
