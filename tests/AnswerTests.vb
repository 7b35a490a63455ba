Imports Xunit

''' <summary>The bank's answers, on a server of their own: each answer changes its data.</summary>
Public Class AnswerTests
    Implements IClassFixture(Of Server)

    ''' <summary>
    ''' A new Browser per fact means a new cookie jar and so a new session, while the class fixture
    ''' keeps one server, and so one in-memory data set, for every fact here.
    ''' </summary>
    Private ReadOnly browser As Browser

    Public Sub New(ByVal server As Server)
        browser = New Browser(server)
    End Sub

    <Fact>
    Public Sub AnsweringALetterOfCreditSavesItAndTakesItOffTheGrid()
        ' A posted check box value of "on" marks it checked. Saving moves 102 off the awaiting
        ' status that the grid's query selects on, so the redrawn grid no longer lists it.
        Dim page As String = browser.Press(browser.Open("?id=102"), "uxSave", "uxIsAccepted", "on", "uxRemarks", "Documents in order")
        Assert.Equal({"Record saved successfully."}, Browser.Alerts(page))
        Assert.Equal("", Browser.Text(page, "uxSystemId"))
        Assert.Equal("", Browser.Text(page, "uxRemarks"))
        Assert.True(Browser.Has(page, "uxSave", "disabled"))
        Assert.DoesNotContain("102", Browser.GridIds(page, "id"))
    End Sub

    <Fact>
    Public Sub AnsweringAShippingGuaranteeSavesItAndTakesItOffTheGrid()
        ' No uxSGIsAccepted field is posted, so the check box reads as unchecked and the answer is
        ' saved as not accepted.
        Dim page As String = browser.Press(browser.Open("?sgid=202"), "uxSGSave", "uxSGRemarks", "Refused: bill of lading missing")
        Assert.Equal({"Record saved successfully."}, Browser.Alerts(page))
        Assert.Equal("", Browser.Text(page, "uxSGSystemId"))
        Assert.True(Browser.Has(page, "uxSGSave", "disabled"))
        ' No other fact of this class touches shipping guarantees, so only 201 still awaits the
        ' bank.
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
        ' Remarks of spaces only count as blank: the page alerts, saves nothing and keeps 101
        ' loaded.
        Dim page As String = browser.Press(browser.Open("?id=101"), "uxSave", "uxRemarks", "   ")
        Assert.Equal({"Enter Remarks"}, Browser.Alerts(page))
        Assert.Equal("101", Browser.Text(page, "uxSystemId"))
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
        ' Answering both bank guarantees leaves the org none awaiting the bank; the alerts of
        ' these two saves are not checked.
        For Each id As String In {"301", "302"}
            browser.Press(browser.Open("?bgid=" & id), "uxBgSave", "uxBGRemarks", "Approved")
        Next
        ' Details looks an application up by id whatever its status, so 301 still loads, but
        ' Answer finds nothing awaiting. The message differs from the one AnsweredMeanwhileTests
        ' expects, where other applications still await.
        Dim page As String = browser.Press(browser.Open("?bgid=301"), "uxBgSave", "uxBGRemarks", "Approved")
        Assert.Equal({"Their is no record to save."}, Browser.Alerts(page))
    End Sub

End Class

''' <summary>Two tabs on the same applications, on a server of its own.</summary>
Public Class AnsweredMeanwhileTests
    Implements IClassFixture(Of Server)

    Private ReadOnly browser As Browser

    Public Sub New(ByVal server As Server)
        browser = New Browser(server)
    End Sub

    <Fact>
    Public Sub AnApplicationAnsweredMeanwhileIsNotSavedAgainAndKeepsTheForm()
        ' Query, save button, system id and remarks of each product.
        For Each product As String() In {({"?id=101", "uxSave", "uxSystemId", "uxRemarks"}), ({"?sgid=201", "uxSGSave", "uxSGSystemId", "uxSGRemarks"}), ({"?bgid=301", "uxBgSave", "uxBgSystemId", "uxBGRemarks"})}
            ' Two opens on one cookie jar give two copies of the form in one session, each with
            ' its own view state, as two tabs would.
            Dim first As String = browser.Open(product(0))
            Dim second As String = browser.Open(product(0))
            browser.Press(first, product(1), product(3), "Accepted")
            ' The first save already moved the application off the awaiting status, so Answer
            ' returns 1 for this stale post.
            Dim page As String = browser.Press(second, product(1), product(3), "Accepted again")
            Assert.Equal({"Select record to submit."}, Browser.Alerts(page))
            ' The id is the part of the query after the equals sign: "?sgid=201" gives "201". The
            ' form keeps the id and the remarks just typed.
            Assert.Equal(product(0).Split("="c)(1), Browser.Text(page, product(2)))
            Assert.Equal("Accepted again", Browser.Text(page, product(3)))
        Next
    End Sub

End Class
