Partial Public Class LCBankMessage

    '''<summary>
    '''uxTitle control.
    '''</summary>
    Protected WithEvents uxTitle As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxLC control.
    '''</summary>
    Protected WithEvents uxLC As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''uxSG control.
    '''</summary>
    Protected WithEvents uxSG As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''uxBG control.
    '''</summary>
    Protected WithEvents uxBG As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''uxValidationSummary control.
    '''</summary>
    Protected WithEvents uxValidationSummary As Global.System.Web.UI.WebControls.ValidationSummary

    '''<summary>
    '''uxTDVBankMessage control.
    '''</summary>
    Protected WithEvents uxTDVBankMessage As Global.ASP.usercontrols_tradefinancegrid_ascx

    '''<summary>
    '''uxSystemId control.
    '''</summary>
    Protected WithEvents uxSystemId As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxApplicantName control.
    '''</summary>
    Protected WithEvents uxApplicantName As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxLCType control.
    '''</summary>
    Protected WithEvents uxLCType As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxApplicantAddress control.
    '''</summary>
    Protected WithEvents uxApplicantAddress As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxNameOfBeneficiary control.
    '''</summary>
    Protected WithEvents uxNameOfBeneficiary As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxBeneficiaryAddress control.
    '''</summary>
    Protected WithEvents uxBeneficiaryAddress As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxLCExpiryDate control.
    '''</summary>
    Protected WithEvents uxLCExpiryDate As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxAmount control.
    '''</summary>
    Protected WithEvents uxAmount As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxCurrencyCode control.
    '''</summary>
    Protected WithEvents uxCurrencyCode As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxRefNumber control.
    '''</summary>
    Protected WithEvents uxRefNumber As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxDescription control.
    '''</summary>
    Protected WithEvents uxDescription As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxIsAccepted control.
    '''</summary>
    Protected WithEvents uxIsAccepted As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''uxRemarks control.
    '''</summary>
    Protected WithEvents uxRemarks As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxSave control.
    '''</summary>
    Protected WithEvents uxSave As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxCancel control.
    '''</summary>
    Protected WithEvents uxCancel As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxLCBankMessageView control.
    '''</summary>
    Protected WithEvents uxLCBankMessageView As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''uxTradeFinanceSGGrid control.
    '''</summary>
    Protected WithEvents uxTradeFinanceSGGrid As Global.ASP.usercontrols_tradefinancesggrid_ascx

    '''<summary>
    '''uxSGSystemId control.
    '''</summary>
    Protected WithEvents uxSGSystemId As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxSGApplicantName control.
    '''</summary>
    Protected WithEvents uxSGApplicantName As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxSGApplicantAddress control.
    '''</summary>
    Protected WithEvents uxSGApplicantAddress As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxSGStatus control.
    '''</summary>
    Protected WithEvents uxSGStatus As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxSGApplicantAccNo control.
    '''</summary>
    Protected WithEvents uxSGApplicantAccNo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxSGCustomerRefNo control.
    '''</summary>
    Protected WithEvents uxSGCustomerRefNo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxSGShipperName control.
    '''</summary>
    Protected WithEvents uxSGShipperName As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxSGShippingCompanyName control.
    '''</summary>
    Protected WithEvents uxSGShippingCompanyName As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxSGConsigneeName control.
    '''</summary>
    Protected WithEvents uxSGConsigneeName As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxSGConsigneeAddress control.
    '''</summary>
    Protected WithEvents uxSGConsigneeAddress As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxSGBillOfLadingNo control.
    '''</summary>
    Protected WithEvents uxSGBillOfLadingNo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxSGVesselName control.
    '''</summary>
    Protected WithEvents uxSGVesselName As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxSGVoyageFlightNo control.
    '''</summary>
    Protected WithEvents uxSGVoyageFlightNo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxSGGoodsDescription control.
    '''</summary>
    Protected WithEvents uxSGGoodsDescription As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxSGGoodsQty control.
    '''</summary>
    Protected WithEvents uxSGGoodsQty As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxSGGoodsAmount control.
    '''</summary>
    Protected WithEvents uxSGGoodsAmount As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxSGGoodsCurrency control.
    '''</summary>
    Protected WithEvents uxSGGoodsCurrency As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxSGShippingDocumentNo control.
    '''</summary>
    Protected WithEvents uxSGShippingDocumentNo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxSGIsAccepted control.
    '''</summary>
    Protected WithEvents uxSGIsAccepted As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''uxSGRemarks control.
    '''</summary>
    Protected WithEvents uxSGRemarks As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxSGSave control.
    '''</summary>
    Protected WithEvents uxSGSave As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxSGCancel control.
    '''</summary>
    Protected WithEvents uxSGCancel As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxSGBankMessageView control.
    '''</summary>
    Protected WithEvents uxSGBankMessageView As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''uxTradeFinanceBGGrid control.
    '''</summary>
    Protected WithEvents uxTradeFinanceBGGrid As Global.ASP.usercontrols_tradefinancebggrid_ascx

    '''<summary>
    '''uxBgSystemId control.
    '''</summary>
    Protected WithEvents uxBgSystemId As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxBgApplicantName control.
    '''</summary>
    Protected WithEvents uxBgApplicantName As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxBgApplicantAddress control.
    '''</summary>
    Protected WithEvents uxBgApplicantAddress As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxBgBeneficiary control.
    '''</summary>
    Protected WithEvents uxBgBeneficiary As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxBgLimitSanctioned control.
    '''</summary>
    Protected WithEvents uxBgLimitSanctioned As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxBgSanctionDate control.
    '''</summary>
    Protected WithEvents uxBgSanctionDate As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxBgExpiryDate control.
    '''</summary>
    Protected WithEvents uxBgExpiryDate As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxBgStatus control.
    '''</summary>
    Protected WithEvents uxBgStatus As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxBgNo control.
    '''</summary>
    Protected WithEvents uxBgNo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxBgType control.
    '''</summary>
    Protected WithEvents uxBgType As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxBgGuranteeAmount control.
    '''</summary>
    Protected WithEvents uxBgGuranteeAmount As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxBgPurpose control.
    '''</summary>
    Protected WithEvents uxBgPurpose As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxBgMargin control.
    '''</summary>
    Protected WithEvents uxBgMargin As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxBgMarginDetails control.
    '''</summary>
    Protected WithEvents uxBgMarginDetails As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxBgCommission control.
    '''</summary>
    Protected WithEvents uxBgCommission As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxBgCurrencyCode control.
    '''</summary>
    Protected WithEvents uxBgCurrencyCode As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxBGIsAccepted control.
    '''</summary>
    Protected WithEvents uxBGIsAccepted As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''uxBGRemarks control.
    '''</summary>
    Protected WithEvents uxBGRemarks As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxBgSave control.
    '''</summary>
    Protected WithEvents uxBgSave As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxBgCancel control.
    '''</summary>
    Protected WithEvents uxBgCancel As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxBgBankMessageView control.
    '''</summary>
    Protected WithEvents uxBgBankMessageView As Global.System.Web.UI.WebControls.View

    '''<summary>
    '''uxBankMessageMultiview control.
    '''</summary>
    Protected WithEvents uxBankMessageMultiview As Global.System.Web.UI.WebControls.MultiView

    '''<summary>
    '''Profile property.
    '''</summary>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property
End Class
