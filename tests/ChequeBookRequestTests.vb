Imports System.Text.RegularExpressions

''' <summary>The jobs of the Cheque Book Request page, on the seed data of the help-desk service stand-in.</summary>
Public Class ChequeBookRequestTests

    Private Const Grid As String = PageBrowser.Grid
    Private Const Content As String = PageBrowser.Content
    ''' <summary>
    ''' These are the notices the page shows when a fixed deposit, loan or overdraft account row is
    ''' selected; the tests look for them in the page HTML.
    ''' </summary>
    Private Const FdNotice As String = "Cheque books are not issued for fixed deposit accounts."
    Private Const LoanNotice As String = "Cheque books are not issued for loan accounts."
    Private Const OdNotice As String = "Cheque books are not issued for overdraft accounts."

    ''' <summary>
    ''' Collects each grid row's hidden account id in page order, so the array shows which accounts
    ''' the current grid page lists.
    ''' </summary>
    Private Shared Function GridAccounts(ByVal page As PageBrowser) As String()
        Return Regex.Matches(page.Html, "hidgridaccountId"" value=""(\d+)""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    Private Shared Function CheckedRow(ByVal page As PageBrowser) As String
        ' Gives the row segment whose radio button is rendered checked, such as ctl02 for the
        ' first row, or an empty string when none is.
        Return Regex.Match(page.Html, "uxChequeBookGrid\$(ctl\d+)\$uxselectrdo"" value=""uxselectrdo"" checked=""checked""").Groups(1).Value
    End Function

    Private Shared Function AccountNumberShown(ByVal page As PageBrowser) As String
        Return Regex.Match(page.Html, "id=""ctl00_CPH_HelpDesk_uxAccountNumberForDisplay"">([^<]*)<").Groups(1).Value
    End Function

    Private Shared Function SubmitEnabled(ByVal page As PageBrowser) As Boolean
        ' Submit counts as enabled unless its input tag carries a disabled attribute.
        Return Not Regex.IsMatch(page.Html, "name=""ctl00\$CPH_HelpDesk\$uxSubmit""[^>]*disabled=")
    End Function

    ''' <summary>
    ''' The books list is posted back before leaves and remarks are set, because each postback
    ''' refills the leaves list and rebuilds Fields from the new page; later values go out with the
    ''' next postback or click.
    ''' </summary>
    Private Shared Sub FillRequest(ByVal page As PageBrowser, ByVal books As String, ByVal leaves As String, ByVal remarks As String)
        page.Fields(Content & "uxNoOfChequeBook") = books
        page.PostBack(Content & "uxNoOfChequeBook")
        page.Fields(Content & "uxNoOfleaves") = leaves
        page.Fields(Content & "uxRemarks") = remarks
    End Sub

    <Fact>
    Public Sub OpenListsTheFacilityAccountsWithTheFirstShown()
        Dim page As New PageBrowser()
        ' Seed data puts five facility accounts on the first grid page; the sixth, 5006, is on
        ' page 2.
        Assert.Equal({"5001", "5002", "5003", "5004", "5005"}, GridAccounts(page))
        Assert.Equal("ctl02", CheckedRow(page))
        Assert.Equal("SB-0011-0101-0005001", AccountNumberShown(page))
        Assert.Equal({"0", "1", "2"}, page.Options("uxNoOfChequeBook"))
    End Sub

    <Fact>
    Public Sub SelectingAnAccountShowsItsNoticeAndSetsSubmit()
        Dim page As New PageBrowser()
        ' Rows ctl04 to ctl06 hold the fixed deposit, loan and overdraft accounts; each shows its
        ' notice and disables Submit.
        For Each account In {("ctl04", FdNotice), ("ctl05", LoanNotice), ("ctl06", OdNotice)}
            page.SelectRow(account.Item1)
            Assert.Contains(account.Item2, page.Html)
            Assert.False(SubmitEnabled(page))
        Next
        ' Moving to the second account clears the previous notice and enables Submit again; that
        ' account is offered up to three books.
        page.SelectRow("ctl03")
        Assert.Equal("CA-0012-0102-0005002", AccountNumberShown(page))
        Assert.Equal({"0", "1", "2", "3"}, page.Options("uxNoOfChequeBook"))
        Assert.DoesNotContain(OdNotice, page.Html)
        Assert.True(SubmitEnabled(page))
    End Sub

    <Fact>
    Public Sub PagingShowsTheRemainingAccounts()
        Dim page As New PageBrowser()
        ' Page$2 is the grid's paging argument for its second page; selection starts again at that
        ' page's first row.
        page.PostBack(Grid, "Page$2")
        Assert.Equal({"5006"}, GridAccounts(page))
        Assert.Equal("ctl02", CheckedRow(page))
        Assert.Equal("SS-0014-0106-0005006", AccountNumberShown(page))
    End Sub

    <Fact>
    Public Sub ShowAndHideBalance()
        Dim page As New PageBrowser()
        page.PostBack(Grid & "$ctl03$uxShowBalance")
        ' Balances show with a Dr or Cr suffix, and the row's Show link gives way to a Hide link.
        Assert.Contains(">2340.50 Dr </a>", page.Html)
        Assert.Contains("uxChequeBookGrid$ctl03$uxHideBalance", page.Html)
        page.PostBack(Grid & "$ctl02$uxShowBalance")
        Assert.Contains(">15250.75 Cr </a>", page.Html)
        page.PostBack(Grid & "$ctl03$uxHideBalance")
        Assert.DoesNotContain("2340.50 Dr", page.Html)
        Assert.DoesNotContain("uxChequeBookGrid$ctl03$uxHideBalance", page.Html)
        Assert.Matches("uxChequeBookGrid\$ctl03\$uxShowBalance[^>]*>Show Balance</a>", page.Html)
    End Sub

    <Fact>
    Public Sub ChoosingBooksListsTheLeavesOffered()
        Dim page As New PageBrowser()
        FillRequest(page, "2", "0", "")
        ' Two books offer 25 or 50 leaves besides 0; with 0 books only 0 is left.
        Assert.Equal({"0", "25", "50"}, page.Options("uxNoOfleaves"))
        FillRequest(page, "0", "0", "")
        Assert.Equal({"0"}, page.Options("uxNoOfleaves"))
    End Sub

    <Fact>
    Public Sub SubmitSavesOneRequestPerAccount()
        Dim page As New PageBrowser()
        FillRequest(page, "1", "10", "Please send by post")
        page.Click("uxSubmit")
        Assert.Matches("Chequebook Request submitted successfully and your Request ID is \[ [1-9]\d* \]", page.Html)
        Assert.Equal("", page.Fields(Content & "uxRemarks"))
        Assert.Equal("0", page.Fields(Content & "uxNoOfChequeBook"))
        ' Requests stay in the service's memory, so the first submit succeeds only while the first
        ' account has no pending request from an earlier run; the repeat is refused as already
        ' pending.
        FillRequest(page, "1", "10", "Once more")
        page.Click("uxSubmit")
        Assert.Contains("Request already submitted.", page.Html)
    End Sub

    <Fact>
    Public Sub CancelClearsTheInputsAndTheNotice()
        Dim page As New PageBrowser()
        page.SelectRow("ctl04")
        FillRequest(page, "1", "10", "Please send by post")
        page.Click("uxCancel")
        Assert.DoesNotContain(FdNotice, page.Html)
        Assert.Equal("", page.Fields(Content & "uxRemarks"))
        Assert.Equal("0", page.Fields(Content & "uxNoOfChequeBook"))
        Assert.Equal("0", page.Fields(Content & "uxNoOfleaves"))
        ' No message box is rendered, since Cancel leaves no message for it to show.
        Assert.DoesNotContain("class=""messagebox", page.Html)
    End Sub

    <Fact>
    Public Sub SubmitAsksForEachMissingInput()
        Dim page As New PageBrowser()
        ' Each attempt leaves out one input, in the order books, leaves, remarks, and expects the
        ' prompt for that input.
        For Each attempt In {("0", "0", "Remarks", "Enter Number Of ChequeBook"), ("1", "0", "Remarks", "Enter Number Of Leaves Per Book."), ("1", "10", "", "Enter Remarks.")}
            FillRequest(page, attempt.Item1, attempt.Item2, attempt.Item3)
            page.Click("uxSubmit")
            Assert.Contains(attempt.Item4, page.Html)
        Next
    End Sub

    <Fact>
    Public Sub SubmitRefusesAnAccountOutsideTheSessionList()
        Dim page As New PageBrowser()
        ' The first postback of the changed id reloads the row's details, the second fills them in.
        page.Fields(Grid & "$ctl02$hidgridaccountId") = "5201"
        FillRequest(page, "0", "0", "")
        FillRequest(page, "1", "10", "Please send by post")
        ' The id is not among the session's accounts, so Submit is refused even though every input
        ' is filled.
        page.Click("uxSubmit")
        Assert.Contains("Cheque Book facility Is Not available to this account", page.Html)
        Assert.DoesNotContain("submitted successfully", page.Html)
    End Sub

End Class
