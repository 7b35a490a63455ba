Imports Xunit

''' <summary>The bank's answers, on a server of their own: each answer changes its data.</summary>
Public Class AnswerTests
    Implements IClassFixture(Of Server)

    Private ReadOnly browser As Browser

    Public Sub New(ByVal server As Server)
        browser = New Browser(server)
    End Sub

    <Fact>
    Public Sub AnsweringALetterOfCreditSavesItAndTakesItOffTheGrid()
        Dim page As String = browser.Press(browser.Open("?id=102"), "uxSave", "uxIsAccepted", "on", "uxRemarks", "Documents in order")
        Assert.Equal({"Record saved successfully."}, Browser.Alerts(page))
        Assert.Equal("", Browser.Text(page, "uxSystemId"))
        Assert.Equal("", Browser.Text(page, "uxRemarks"))
        Assert.True(Browser.Has(page, "uxSave", "disabled"))
        Assert.DoesNotContain("102", Browser.GridIds(page, "id"))
    End Sub

    <Fact>
    Public Sub AnsweringAShippingGuaranteeSavesItAndTakesItOffTheGrid()
        Dim page As String = browser.Press(browser.Open("?sgid=202"), "uxSGSave", "uxSGRemarks", "Refused: bill of lading missing")
        Assert.Equal({"Record saved successfully."}, Browser.Alerts(page))
        Assert.Equal("", Browser.Text(page, "uxSGSystemId"))
        Assert.True(Browser.Has(page, "uxSGSave", "disabled"))
        Assert.Equal({"201"}, Browser.GridIds(page, "sgid"))
    End Sub

    <Fact>
    Public Sub AnsweringABankGuaranteeSavesItAndTakesItOffTheGrid()
        Dim page As String = browser.Press(browser.Open("?bgid=302"), "uxBgSave", "uxBGIsAccepted", "on", "uxBGRemarks", "Approved")
        Assert.Equal({"Record saved successfully."}, Browser.Alerts(page))
        Assert.Equal("", Browser.Text(page, "uxBgSystemId"))
        Assert.True(Browser.Has(page, "uxBgSave", "disabled"))
        Assert.Equal({"301"}, Browser.GridIds(page, "bgid"))
    End Sub

    <Fact>
    Public Sub BlankRemarksAreRefused()
        Dim page As String = browser.Press(browser.Open("?id=101"), "uxSave", "uxRemarks", "   ")
        Assert.Equal({"Enter Remarks"}, Browser.Alerts(page))
        Assert.Equal("101", Browser.Text(page, "uxSystemId"))
    End Sub

    <Fact>
    Public Sub AnApplicationAnsweredMeanwhileIsNotSavedAgain()
        Dim first As String = browser.Open("?id=101")
        Dim second As String = browser.Open("?id=101")
        browser.Press(first, "uxSave", "uxRemarks", "Accepted")
        Assert.Equal({"Select record to submit."}, Browser.Alerts(browser.Press(second, "uxSave", "uxRemarks", "Accepted again")))
    End Sub

End Class

''' <summary>An org with no application awaiting the bank, on a server of its own.</summary>
Public Class NoRecordTests
    Implements IClassFixture(Of Server)

    Private ReadOnly browser As Browser

    Public Sub New(ByVal server As Server)
        browser = New Browser(server)
    End Sub

    <Fact>
    Public Sub SavingWithNoApplicationAwaitingTheBankIsRefused()
        For Each id As String In {"301", "302"}
            browser.Press(browser.Open("?bgid=" & id), "uxBgSave", "uxBGRemarks", "Approved")
        Next
        Dim page As String = browser.Press(browser.Open("?bgid=301"), "uxBgSave", "uxBGRemarks", "Approved")
        Assert.Equal({"Their is no record to save."}, Browser.Alerts(page))
    End Sub

End Class
