Imports Xunit

''' <summary>The jobs that only read, on one server.</summary>
Public Class PageTests
    Implements IClassFixture(Of Server)

    ''' <summary>
    ''' Each fact gets a new Browser and so a new session; no fact here saves, so the shared
    ''' server's data stays as seeded.
    ''' </summary>
    Private ReadOnly browser As Browser

    Public Sub New(ByVal server As Server)
        browser = New Browser(server)
    End Sub

    <Fact>
    Public Sub OpenShowsTheOrgsImportLettersOfCreditAwaitingTheBank()
        ' With no query the page opens on import letters of credit, with the LC radio checked and
        ' Save disabled until an application is loaded.
        Dim page As String = browser.Open("")
        Assert.Contains("<form method=""post""", page)
        Assert.Contains("href=""App_Themes/bank_theme1/bank_theme1.css""", page)
        Assert.Equal("Message From Bank", Browser.Text(page, "uxTitle"))
        Assert.True(Browser.Has(page, "uxLC", "checked"))
        ' GridIds reads the ids from the rows' onclick scripts, whose quotes the page renders as
        ' &#39;, in row order.
        Assert.Equal({"101", "102"}, Browser.GridIds(page, "id"))
        Assert.True(Browser.Has(page, "uxSave", "disabled"))
    End Sub

    <Fact>
    Public Sub SwitchingProductShowsThatProductsViewAndGrid()
        ' Choose posts the radio as the event target, as its automatic postback does; the shipping
        ' guarantee view renders with an empty system id.
        Dim page As String = browser.Choose(browser.Open(""), "uxSG")
        Assert.Equal("", Browser.Text(page, "uxSGSystemId"))
        Assert.Equal({"201", "202"}, Browser.GridIds(page, "sgid"))
        page = browser.Choose(page, "uxBG")
        ' Text gives Nothing where no element has the id: the shipping guarantee view is not
        ' rendered once bank guarantees are chosen.
        Assert.Null(Browser.Text(page, "uxSGSystemId"))
        Assert.Equal({"301", "302"}, Browser.GridIds(page, "bgid"))
        page = browser.Choose(page, "uxLC")
        Assert.Equal({"101", "102"}, Browser.GridIds(page, "id"))
    End Sub

    <Fact>
    Public Sub OpeningALetterOfCreditShowsItsDetails()
        Dim page As String = browser.Open("?id=101")
        Assert.Equal("101", Browser.Text(page, "uxSystemId"))
        Assert.Equal("Anatolia Cotton Mills", Browser.Text(page, "uxNameOfBeneficiary"))
        ' 10.125 rounds away from zero.
        Assert.Equal("10.13", Browser.Text(page, "uxAmount"))
        ' 101 is on the grid, which holds only applications in the awaiting status, and that
        ' status is shown as Submit.
        Assert.Equal("Submit", Browser.Text(page, "uxLCType"))
        Assert.False(Browser.Has(page, "uxSave", "disabled"))
    End Sub

    <Fact>
    Public Sub CancelOnTheLetterOfCreditViewClearsItAndDisablesSave()
        ' Cancel clears the typed remarks and the posted check box too.
        Dim page As String = browser.Press(browser.Open("?id=101"), "uxCancel", "uxRemarks", "draft", "uxIsAccepted", "on")
        Assert.Equal("", Browser.Text(page, "uxSystemId"))
        Assert.Equal("", Browser.Text(page, "uxAmount"))
        Assert.Equal("", Browser.Text(page, "uxRemarks"))
        Assert.False(Browser.Has(page, "uxIsAccepted", "checked"))
        Assert.True(Browser.Has(page, "uxSave", "disabled"))
    End Sub

    <Fact>
    Public Sub OpeningAShippingGuaranteeShowsItsDetails()
        Dim page As String = browser.Open("?sgid=201")
        Assert.True(Browser.Has(page, "uxSG", "checked"))
        Assert.Equal("MV Aegean Star", Browser.Text(page, "uxSGVesselName"))
        Assert.Equal("2.35", Browser.Text(page, "uxSGGoodsAmount"))
        Assert.Equal("Submit", Browser.Text(page, "uxSGStatus"))
        Assert.False(Browser.Has(page, "uxSGSave", "disabled"))
    End Sub

    <Fact>
    Public Sub CancelOnTheShippingGuaranteeViewClearsItAndDisablesSave()
        Dim page As String = browser.Press(browser.Open("?sgid=201"), "uxSGCancel", "uxSGRemarks", "draft")
        Assert.Equal("", Browser.Text(page, "uxSGSystemId"))
        Assert.Equal("", Browser.Text(page, "uxSGGoodsDescription"))
        Assert.Equal("", Browser.Text(page, "uxSGRemarks"))
        Assert.True(Browser.Has(page, "uxSGSave", "disabled"))
    End Sub

    <Fact>
    Public Sub OpeningABankGuaranteeShowsItsDetails()
        Dim page As String = browser.Open("?bgid=301")
        Assert.True(Browser.Has(page, "uxBG", "checked"))
        Assert.Equal("BG/2026/0150", Browser.Text(page, "uxBgNo"))
        Assert.Equal("5000.01", Browser.Text(page, "uxBgLimitSanctioned"))
        Assert.Equal("4200.13", Browser.Text(page, "uxBgGuranteeAmount"))
        Assert.Equal("-12.35", Browser.Text(page, "uxBgCommission"))
        Assert.Equal("Submit", Browser.Text(page, "uxBgStatus"))
        Assert.False(Browser.Has(page, "uxBgSave", "disabled"))
    End Sub

    <Fact>
    Public Sub CancelOnTheBankGuaranteeViewClearsItAndLeavesSave()
        ' Unlike the other two views, Cancel here leaves Save enabled.
        Dim page As String = browser.Press(browser.Open("?bgid=301"), "uxBgCancel", "uxBGRemarks", "draft", "uxBGIsAccepted", "on")
        Assert.Equal("", Browser.Text(page, "uxBgSystemId"))
        Assert.Equal("", Browser.Text(page, "uxBgCommission"))
        Assert.Equal("", Browser.Text(page, "uxBGRemarks"))
        Assert.False(Browser.Has(page, "uxBGIsAccepted", "checked"))
        Assert.False(Browser.Has(page, "uxBgSave", "disabled"))
    End Sub

    <Fact>
    Public Sub ExportLettersOfCreditHideTheProductChoice()
        ' IsImport=0 switches to export letters of credit: the title changes and none of the three
        ' product radio buttons is rendered.
        Dim page As String = browser.Open("?IsImport=0")
        Assert.Equal("Message From Bank Export Letter Of Credit", Browser.Text(page, "uxTitle"))
        Assert.Null(Browser.Text(page, "uxLC"))
        Assert.Null(Browser.Text(page, "uxSG"))
        Assert.Null(Browser.Text(page, "uxBG"))
    End Sub

    <Fact>
    Public Sub MenuCaptionIsTheEncodedTitle()
        ' The query decodes to "Bills & Guarantees", and the title shows it HTML-encoded.
        Dim page As String = browser.Open("?MenuCaption=Bills%20%26%20Guarantees")
        Assert.Matches("<title>\s*Bills &amp; Guarantees\s*</title>", page)
    End Sub

    <Fact>
    Public Sub ApplicationOfAnotherOrgLoadsNothing()
        ' Details filters on the session's org and returns Nothing where that org has no such
        ' application, so the view stays empty with Save disabled.
        Dim page As String = browser.Open("?id=104")
        Assert.Equal("", Browser.Text(page, "uxSystemId"))
        Assert.True(Browser.Has(page, "uxSave", "disabled"))
    End Sub

    <Fact>
    Public Sub ShippingGuaranteeIdWinsOverLetterOfCreditId()
        ' With both keys the shipping guarantee view wins, and the letter of credit view is not
        ' rendered at all.
        Dim page As String = browser.Open("?id=101&sgid=201")
        Assert.Equal("201", Browser.Text(page, "uxSGSystemId"))
        Assert.Null(Browser.Text(page, "uxSystemId"))
    End Sub

    <Fact>
    Public Sub BankGuaranteeStatusOtherThanSubmitIsShownAsItIs()
        ' 303 is not on the bank guarantee grid, so it does not await the bank; a status other
        ' than the awaiting one is shown as stored.
        Assert.Equal("2", Browser.Text(browser.Open("?bgid=303"), "uxBgStatus"))
    End Sub

    <Fact>
    Public Sub EmptyMoneyFieldStaysBlank()
        ' The Amount column is typed Decimal, so a row with no amount holds no value and the field
        ' stays blank rather than showing a formatted zero.
        Dim page As String = browser.Open("?id=102")
        Assert.Equal("102", Browser.Text(page, "uxSystemId"))
        Assert.Equal("", Browser.Text(page, "uxAmount"))
    End Sub

End Class
