' Shows a bank-side review screen for three kinds of trade-finance application: letters of credit,
' SG applications and BG applications. Each kind has its own view in one multiview, with its own
' fields, Save and Cancel buttons. On first load the query string picks the record and the view:
' sgid, id or bgid is sent to a RequestClient load method together with the selected account org
' element id, and the first table it returns fills that view's fields. Each Save checks that the
' matching pending-record count is above zero and that remarks are not blank, then sends the
' accept flag and remarks to RequestClient. On success it resets the fields through Cancel and
' reloads the matching task control. Errors rethrown by the private helpers surface in the event
' handlers as a message box.
Imports System.Web.Mail
Imports System.Web.UI.WebControls
Imports System.Web.UI

Imports Pelravia.UserControls
Imports Pelravia.WebLibrary
Imports Pelravia.Bank

Imports MelleLio.WsHelpDesk.Proxy


Partial Class LCBankMessage
    Inherits Page
    Implements System.Web.SessionState.IRequiresSessionState
    '---------------------------------------------------------------------------------------------------------------
    'METHOD:    Page_Init
    'Remarks
    '---------------------------------------------------------------------------------------------------------------
    Protected Sub Page_Init(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Init
        'To Set the Page Title
        Me.Master.Page.Title = Server.HtmlEncode(Request("MenuCaption"))

    End Sub

    ''' <summary>
    ''' Sets the status filters of the three embedded controls on every request, then picks the
    ''' active view from the query string on the first request only. Keys are checked in the order
    ''' sgid, id, bgid, so a URL carrying both sgid and id opens the SG view and loads only the SG
    ''' record. With none of them the LC view is shown and nothing is loaded.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        Try
            ' Status code "3" is the code that the load methods below display as "Submit". It is
            ' assigned on every request, postbacks included, so the embedded controls receive it
            ' on each round trip.
            Me.uxTDVBankMessage.LCStatus = "3"
            Me.uxTDVBankMessage.IsImport = True
            Me.uxTradeFinanceSGGrid.SGStatus = "3"
            Me.uxTradeFinanceBGGrid.BGStatus = "3"
            If Not IsPostBack Then
                ' IsImport is copied into session as its raw string, and only when the key is
                ' present, overwriting any earlier value; a request without the key leaves the
                ' session entry as it was.
                If Request.QueryString("IsImport") IsNot Nothing Then
                    Session.Add("IsImport", Request.QueryString("IsImport"))
                    ' Only the value "0" changes the page. The existing title text gains the
                    ' suffix " Export Letter Of Credit", and all three view selectors are hidden,
                    ' so the user cannot switch away from whichever view is set below.
                    If Request.QueryString("IsImport") = "0" Then
                        Me.uxTitle.Text = String.Format("{0} Export Letter Of Credit", Me.uxTitle.Text)
                        Me.uxSG.Visible = False
                        Me.uxBG.Visible = False
                        Me.uxLC.Visible = False
                    End If
                End If
                ' Loading happens before the selector is checked and the view is activated, so the
                ' fields already hold the record when the view first renders.
                If Request.QueryString("sgid") IsNot Nothing Then
                    Me.LoadSGDetails(Request.QueryString("sgid"))
                    Me.uxSG.Checked = True
                    Me.uxBankMessageMultiview.SetActiveView(Me.uxSGBankMessageView)
                ElseIf Request.QueryString("id") IsNot Nothing Then
                    Me.LoadLcDetails(Request.QueryString("id"))
                    Me.uxLC.Checked = True
                    Me.uxBankMessageMultiview.SetActiveView(Me.uxLCBankMessageView)
                ElseIf Request.QueryString("bgid") IsNot Nothing Then
                    Me.LoadBGDetails(Request.QueryString("bgid"))
                    Me.uxBG.Checked = True
                    Me.uxBankMessageMultiview.SetActiveView(Me.uxBgBankMessageView)
                Else

                    ' No key was given, so only the LC selector and view are set and no load call
                    ' is made.
                    Me.uxLC.Checked = True
                    Me.uxBankMessageMultiview.SetActiveView(Me.uxLCBankMessageView)
                End If
            End If
        Catch ex As Exception
            ' Failures in the loads, including those rethrown by the private load methods, end up
            ' here as a message box instead of an error page.
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Fills the LC view from the first table returned by Load_LcDetails for this id and the
    ''' selected account org element. Each row writes to the same controls, so with several rows the
    ''' last row's values stay. With a null dataset nothing changes and uxSave keeps its previous
    ''' enabled state.
    ''' </summary>
    Private Sub LoadLcDetails(ByVal LCId As String)
        'To get the details on the View
        Dim objLCDetails As DataSet
        Dim objDataRow As DataRow

        Dim objRequestClient = New RequestClient()

        ' This service call sits outside the Try. Its failures still reach Page_Load's handler,
        ' because this method is only called from there.
        objLCDetails = objRequestClient.Load_LcDetails(LCId, SessionHelper.SelectedAccountOrgElementId)

        Try

            If objLCDetails IsNot Nothing Then
                Me.uxSave.Enabled = True

                '-----------------------


                For Each objDataRow In objLCDetails.Tables(0).Rows


                    ''''------------------------------------

                    Me.uxSystemId.Text = objDataRow("LCApplicationId").ToString()
                    ' DBNull converts to an empty string, so a null amount skips the rounding and
                    ' the textbox keeps its previous text.
                    If objDataRow("Amount").ToString <> "" Then
                        ' Rounds to two decimals with ties away from zero: 1250.125 shows as
                        ' 1250.13 and -0.125 as -0.13, where banker's rounding would give 1250.12
                        ' and -0.12.
                        Me.uxAmount.Text = Math.Round(objDataRow("Amount"), 2, MidpointRounding.AwayFromZero)
                    End If

                    Me.uxApplicantAddress.Text = objDataRow("ApplicantAddrLine1").ToString
                    Me.uxApplicantName.Text = objDataRow("ApplicantName").ToString()
                    Me.uxBeneficiaryAddress.Text = objDataRow("BeneficiaryAddrLine1").ToString()
                    Me.uxCurrencyCode.Text = objDataRow("CurrencyCode").ToString()
                    ' Only status "3" is translated. Any other status leaves uxLCType as it was,
                    ' unlike LoadBGDetails, which shows the raw status.
                    If (objDataRow("LcStatus").ToString() = "3") Then
                        Me.uxLCType.Text = "Submit"
                    End If
                    Me.uxNameOfBeneficiary.Text = objDataRow("BeneficiaryName").ToString()
                    Me.uxLCExpiryDate.Text = objDataRow("LCExpiryDate").ToString()
                    Me.uxRefNumber.Text = objDataRow("LCReferenceNo").ToString()
                    Me.uxDescription.Text = objDataRow("LcDescription").ToString()


                Next

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Saves the LC review for the record named by the query-string id, along with the system id
    ''' shown in uxSystemId. The checks run in order: first a pending LC count above zero, then
    ''' non-blank remarks. If either fails, a warning is shown and nothing is sent.
    ''' </summary>
    Protected Sub uxSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxSave.Click
        Dim intValue As Integer = 1
        Try

            ' Reads as count > 0. An empty or null dataset from GetLcGridCount gives 0 and takes
            ' the "no record" branch.
            If Not GetLcGridCount() <= 0 Then

                ' Whitespace-only remarks count as blank, but the untrimmed text is what gets
                ' sent.
                If Not (Me.uxRemarks.Text.Trim = "") Then
                    Dim ReqServiceLc As New RequestClient()
                    intValue = ReqServiceLc.saveLCBankMessage(Request.QueryString("id"), Me.uxIsAccepted.Checked, Me.uxRemarks.Text, SessionHelper.User.UserId, Me.uxSystemId.Text.Trim(), SessionHelper.SelectedAccountOrgElementId)

                    ' A result of 1 is treated as nothing selected: the warning shows, the fields
                    ' are kept and the user can retry. Any other value counts as success. intValue
                    ' starts at 1, but it is overwritten by the save call before this test runs.
                    If (intValue = 1) Then
                        MessageBox.Show("Select record to submit.", MessageBox.eMessageType.Warning)
                        Exit Sub
                    End If
                    MessageBox.Show("Record saved successfully.")
                    'So reset the other group of controls to idle state
                    Cancel()
                    ' Only the LC task control is reloaded here; the SG and BG task controls are
                    ' left as they were.
                    Me.uxTDVBankMessage.LoadOngoingTasks()
                Else
                    MessageBox.Show("Enter Remarks", MessageBox.eMessageType.Warning)

                End If
            Else
                MessageBox.Show("Their is no record to save.", MessageBox.eMessageType.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Delegates to Cancel, which picks the field group from the query string rather than from the
    ''' view on screen.
    ''' </summary>
    Protected Sub uxCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxCancel.Click
        Try
            Cancel()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Resets one field group with eControlState.Idle and clears its accept box, then resets all
    ''' three Save buttons with eControlState.Control. The group follows the query-string key in the
    ''' same sgid, id order as Page_Load. Any other case, including a request with no key, resets
    ''' the BG group. The group reset is therefore tied to the opening URL, not to the selected
    ''' view.
    ''' </summary>
    Private Sub Cancel()
        Try
            If Request.QueryString("sgid") IsNot Nothing Then
                PageHelper.ResetControls(eControlState.Idle, Me.uxSGApplicantAccNo, Me.uxSGApplicantAddress, Me.uxSGApplicantName, Me.uxSGBillOfLadingNo, Me.uxSGConsigneeAddress, Me.uxSGConsigneeName, Me.uxSGConsigneeName, Me.uxSGCustomerRefNo, Me.uxSGGoodsAmount, Me.uxSGGoodsDescription, Me.uxSGGoodsQty, Me.uxSGShipperName, Me.uxSGShippingCompanyName, Me.uxSGShippingDocumentNo, Me.uxSGStatus, Me.uxSGSystemId, Me.uxSGVesselName, Me.uxSGVoyageFlightNo, Me.uxSGGoodsCurrency, Me.uxSGRemarks)
                Me.uxSGIsAccepted.Checked = False
            ElseIf Request.QueryString("id") IsNot Nothing Then
                PageHelper.ResetControls(eControlState.Idle, Me.uxAmount, Me.uxApplicantAddress, Me.uxApplicantName, Me.uxBeneficiaryAddress, Me.uxCurrencyCode, Me.uxDescription, Me.uxSystemId, Me.uxLCExpiryDate, Me.uxLCType, Me.uxNameOfBeneficiary, Me.uxRefNumber, Me.uxRemarks)
                Me.uxIsAccepted.Checked = False
            Else
                PageHelper.ResetControls(eControlState.Idle, Me.uxBgApplicantAddress, Me.uxBgApplicantName, Me.uxBgBeneficiary, Me.uxBgCommission, Me.uxBgCurrencyCode, Me.uxBgExpiryDate, Me.uxBgGuranteeAmount, Me.uxBgLimitSanctioned, Me.uxBgMargin, Me.uxBgMarginDetails, Me.uxBgNo, Me.uxBgPurpose, Me.uxBGRemarks, Me.uxBgSanctionDate, Me.uxBgStatus, Me.uxBgSystemId, Me.uxBgType)
                Me.uxBGIsAccepted.Checked = False
            End If


            'For resetting button
            PageHelper.ResetControls(eControlState.Control, Me.uxSave, Me.uxSGSave, Me.uxBgSave)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Has the same shape as LoadLcDetails, for the SG view: it reads the first table of
    ''' Load_SGDetails and the last row wins. A null dataset leaves the fields and uxSGSave
    ''' unchanged.
    ''' </summary>
    Private Sub LoadSGDetails(ByVal SGId As String)
        'To get the details on the View
        Dim objSGDetails As DataSet
        Dim objDataRow As DataRow
        Dim objRequestClient As RequestClient
        Try
            objRequestClient = New RequestClient()
            objSGDetails = objRequestClient.Load_SGDetails(SGId, SessionHelper.SelectedAccountOrgElementId)
            If objSGDetails IsNot Nothing Then

                Me.uxSGSave.Enabled = True
                ' Every field except GoodsAmount is shown as its string form, which is blank for
                ' nulls.
                For Each objDataRow In objSGDetails.Tables(0).Rows
                    Me.uxSGSystemId.Text = objDataRow("SGApplicationId").ToString()
                    Me.uxSGApplicantName.Text = objDataRow("ApplicantName").ToString()
                    Me.uxSGApplicantAddress.Text = objDataRow("ApplicantAddress").ToString()
                    Me.uxSGApplicantAccNo.Text = objDataRow("ApplicantAccountNo").ToString()
                    Me.uxSGBillOfLadingNo.Text = objDataRow("BillOfLadingNo").ToString()
                    Me.uxSGConsigneeAddress.Text = objDataRow("ConsigneeAddress").ToString()
                    Me.uxSGConsigneeName.Text = objDataRow("ConsigneeName").ToString()
                    Me.uxSGCustomerRefNo.Text = objDataRow("CustomerRefNo").ToString()
                    Me.uxSGGoodsDescription.Text = objDataRow("GoodsDescription").ToString()
                    ' Only GoodsAmount is rounded, to two places with ties away from zero. A null
                    ' value keeps the previous text.
                    If objDataRow("GoodsAmount").ToString <> "" Then
                        Me.uxSGGoodsAmount.Text = Math.Round(objDataRow("GoodsAmount"), 2, MidpointRounding.AwayFromZero)
                    End If
                    Me.uxSGGoodsCurrency.Text = objDataRow("GoodsCurrency").ToString()
                    Me.uxSGGoodsQty.Text = objDataRow("GoodsQty").ToString()
                    Me.uxSGShipperName.Text = objDataRow("ShipperName").ToString()
                    Me.uxSGShippingCompanyName.Text = objDataRow("ShippingCompanyName").ToString()
                    Me.uxSGShippingDocumentNo.Text = objDataRow("ShippingDocumentNo").ToString()
                    Me.uxSGVesselName.Text = objDataRow("VesselName").ToString()
                    Me.uxSGVoyageFlightNo.Text = objDataRow("VoyageFlightNo").ToString()

                    ' As in the LC view, status "3" shows as "Submit" and any other value leaves
                    ' uxSGStatus untouched.
                    If (objDataRow("SgStatus").ToString() = "3") Then
                        Me.uxSGStatus.Text = "Submit"
                    End If

                Next

            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Sub


    Protected Sub uxSGCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxSGCancel.Click
        Try
            Cancel()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only when uxSG becomes checked; a change to unchecked is ignored. It only switches the
    ''' view and loads nothing, so the view shows whatever its fields currently hold. The LC and BG
    ''' handlers below follow the same pattern.
    ''' </summary>
    Protected Sub uxSG_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles uxSG.CheckedChanged
        Try
            If Me.uxSG.Checked = True Then
                Me.uxBankMessageMultiview.SetActiveView(Me.uxSGBankMessageView)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Protected Sub uxLC_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles uxLC.CheckedChanged
        Try
            If Me.uxLC.Checked = True Then
                Me.uxBankMessageMultiview.SetActiveView(Me.uxLCBankMessageView)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Protected Sub uxBG_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles uxBG.CheckedChanged
        Try
            If Me.uxBG.Checked = True Then
                Me.uxBankMessageMultiview.SetActiveView(Me.uxBgBankMessageView)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors uxSave_Click for SG applications. The record key is the query-string sgid, the
    ''' pending count comes from GetSgGridCount, and a result of 1 means no record was selected.
    ''' </summary>
    Protected Sub uxSGSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxSGSave.Click
        Dim intValue As Integer = 1
        Try

            If Not GetSgGridCount() <= 0 Then

                If Not (Me.uxSGRemarks.Text.Trim = "") Then
                    Dim ReqServiceSg As New RequestClient()
                    ' sgid is Nothing when the page was opened with id or bgid, and it is passed
                    ' on as is.
                    intValue = ReqServiceSg.SaveSGBankMessage(Request.QueryString("sgid"), Me.uxSGIsAccepted.Checked, Me.uxSGRemarks.Text, SessionHelper.User.UserId, Me.uxSGSystemId.Text.Trim(), SessionHelper.SelectedAccountOrgElementId)

                    If (intValue = 1) Then
                        MessageBox.Show("Select record to submit.", MessageBox.eMessageType.Warning)
                        Exit Sub
                    End If
                    MessageBox.Show("Record saved successfully.")
                    'So reset the other group of controls to idle state
                    Cancel()
                    ' After success, only the SG task control is reloaded.
                    Me.uxTradeFinanceSGGrid.LoadOngoingTasks()
                Else
                    MessageBox.Show("Enter Remarks", MessageBox.eMessageType.Warning)
                    Exit Sub
                End If
            Else
                MessageBox.Show("Their is no record to save.", MessageBox.eMessageType.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the rows in the first table of Get_LcGridCount for the selected account org element.
    ''' iCount starts at 0, so a null dataset yields 0. The save handler only checks whether the
    ''' count is above zero.
    ''' </summary>
    Private Function GetLcGridCount() As Integer
        Dim dsRecord As DataSet
        Dim RequestClient As RequestClient
        Dim iCount As Integer
        Try

            RequestClient = New RequestClient()
            dsRecord = RequestClient.Get_LcGridCount(SessionHelper.SelectedAccountOrgElementId)

            If dsRecord IsNot Nothing Then
                iCount = dsRecord.Tables(0).Rows.Count
            End If

        Catch ex As Exception
            Throw ex
        End Try
        Return iCount
    End Function

    ''' <summary>
    ''' SG counterpart of GetLcGridCount, using GetSgMessage_GridCount; a null dataset gives 0.
    ''' </summary>
    Private Function GetSgGridCount() As Integer
        Dim dsRecord As DataSet
        Dim RequestClient As RequestClient
        Dim iCount As Integer
        Try

            RequestClient = New RequestClient()
            dsRecord = RequestClient.GetSgMessage_GridCount(SessionHelper.SelectedAccountOrgElementId)

            If dsRecord IsNot Nothing Then
                iCount = dsRecord.Tables(0).Rows.Count
            End If

        Catch ex As Exception
            Throw ex
        End Try
        Return iCount
    End Function

    ''' <summary>
    ''' BG counterpart, using GetMessage_BgGridCount; only uxBGSave_Click uses it.
    ''' </summary>
    Private Function GetBgGridCount() As Integer
        Dim dsRecord As DataSet
        Dim RequestClient As RequestClient
        Dim iCount As Integer
        Try

            RequestClient = New RequestClient()
            dsRecord = RequestClient.GetMessage_BgGridCount(SessionHelper.SelectedAccountOrgElementId)

            If dsRecord IsNot Nothing Then
                iCount = dsRecord.Tables(0).Rows.Count

            End If

        Catch ex As Exception
            Throw ex
        End Try
        Return iCount
    End Function

    ''' <summary>
    ''' BG counterpart of uxSave_Click. It is keyed by the query-string bgid and checked against
    ''' GetBgGridCount and uxBGRemarks.
    ''' </summary>
    Protected Sub uxBGSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxBgSave.Click
        Dim intValue As Integer = 1
        Try

            If Not GetBgGridCount() <= 0 Then

                If Not (Me.uxBGRemarks.Text.Trim = "") Then
                    Dim ReqServiceBg As New RequestClient()
                    intValue = ReqServiceBg.SaveBGBankMessage(Request.QueryString("bgid"), Me.uxBGIsAccepted.Checked, Me.uxBGRemarks.Text, SessionHelper.User.UserId, Me.uxBgSystemId.Text.Trim(), SessionHelper.SelectedAccountOrgElementId)

                    If (intValue = 1) Then
                        MessageBox.Show("Select record to submit.", MessageBox.eMessageType.Warning)
                        Exit Sub
                    End If
                    MessageBox.Show("Record saved successfully.")
                    'So reset the other group of controls to idle state
                    Cancel()
                    ' Cancel resets the BG fields here only when the URL carries neither sgid nor
                    ' id, because it picks the group from the query string.
                    Me.uxTradeFinanceBGGrid.LoadOngoingTasks()
                Else
                    MessageBox.Show("Enter Remarks", MessageBox.eMessageType.Warning)
                    Exit Sub
                End If
            Else
                MessageBox.Show("Their is no record to save.", MessageBox.eMessageType.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    '---------------------------------------------------------------------------------------------------------------
    'PROCEDURE NAME :   LoadBGDetails()
    'DESCRIPTION    :   Loads the Bg Application Details after Selecting from Grid
    '---------------------------------------------------------------------------------------------------------------
    Private Sub LoadBGDetails(ByVal BGId As String)
        'To get the details on the View
        Dim objBGDetails As DataSet
        Dim objDataRow As DataRow
        Dim objRequestClient As RequestClient
        Try
            objRequestClient = New RequestClient()
            ' Fills the BG view from the first table of Load_BGDetails, and the last row wins.
            ' LimitSanctioned, GuranteeAmount and Commission are each rounded to two places with
            ' ties away from zero, and each keeps the previous text when it is null.
            objBGDetails = objRequestClient.Load_BGDetails(BGId, SessionHelper.SelectedAccountOrgElementId)

            If objBGDetails IsNot Nothing Then

                Me.uxBgSave.Enabled = True
                For Each objDataRow In objBGDetails.Tables(0).Rows
                    Me.uxBgSystemId.Text = objDataRow("BGApplicationId").ToString()
                    Me.uxBgApplicantName.Text = objDataRow("ApplicantName").ToString()
                    Me.uxBgApplicantAddress.Text = objDataRow("ApplicantAddress").ToString()
                    Me.uxBgBeneficiary.Text = objDataRow("Beneficiary").ToString()

                    If objDataRow("LimitSanctioned").ToString <> "" Then
                        Me.uxBgLimitSanctioned.Text = Math.Round(objDataRow("LimitSanctioned"), 2, MidpointRounding.AwayFromZero)
                    End If

                    Me.uxBgSanctionDate.Text = objDataRow("SanctionDate").ToString()
                    Me.uxBgExpiryDate.Text = objDataRow("ExpiryDate").ToString()
                    Me.uxBgNo.Text = objDataRow("BGNo").ToString()
                    Me.uxBgType.Text = objDataRow("BGType").ToString()

                    If objDataRow("GuranteeAmount").ToString <> "" Then
                        Me.uxBgGuranteeAmount.Text = Math.Round(objDataRow("GuranteeAmount"), 2, MidpointRounding.AwayFromZero)
                    End If

                    Me.uxBgPurpose.Text = objDataRow("Purpose").ToString()
                    Me.uxBgMargin.Text = objDataRow("Margin").ToString()

                    Me.uxBgMarginDetails.Text = objDataRow("MarginDetails").ToString()

                    If objDataRow("Commission").ToString <> "" Then
                        Me.uxBgCommission.Text = Math.Round(objDataRow("Commission"), 2, MidpointRounding.AwayFromZero)
                    End If

                    Me.uxBgCurrencyCode.Text = objDataRow("CurrencyCode").ToString()

                    ' Unlike the LC and SG loaders, every status is displayed: "3" as "Submit" and
                    ' anything else as its raw value. uxBgStatus is therefore overwritten for each
                    ' row.
                    If (objDataRow("BGStatus").ToString() = "3") Then
                        Me.uxBgStatus.Text = "Submit"
                    Else
                        Me.uxBgStatus.Text = objDataRow("BGStatus").ToString()
                    End If


                Next

            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Resets the BG fields directly, whatever the query string holds, and clears the accept box.
    ''' Unlike Cancel, it leaves all three Save buttons untouched.
    ''' </summary>
    Protected Sub uxBGCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxBgCancel.Click
        Try

            PageHelper.ResetControls(eControlState.Idle, Me.uxBgApplicantAddress, Me.uxBgApplicantName, Me.uxBgBeneficiary, Me.uxBgCommission, Me.uxBgCurrencyCode, Me.uxBgExpiryDate, Me.uxBgGuranteeAmount, Me.uxBgLimitSanctioned, Me.uxBgMargin, Me.uxBgMarginDetails, Me.uxBgNo, Me.uxBgPurpose, Me.uxBGRemarks, Me.uxBgSanctionDate, Me.uxBgStatus, Me.uxBgSystemId, Me.uxBgType)
            Me.uxBGIsAccepted.Checked = False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
