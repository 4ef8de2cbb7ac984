' Lets a help-desk user pick one of the session's accounts that has a cheque book facility and
' request cheque books for it. On first load Page_Load binds the account grid from the
' authentication service, and LoadDetails reads the checked row's account type. That type drives
' BindChequeNo and, through the count dropdown's change handler, BindNoOfLeaves. ViewState
' "AccountID" holds the account last loaded, and Page_Load reloads details when the checked radio
' no longer matches it. On submit, the checked account is verified against the session account
' list and the service's eligibility check before a pipe-separated parameter string is saved and
' the returned request ID shown.
Imports System.Data
Imports System.ServiceModel
Imports System.Drawing
Imports System.Text
Imports System.Web.UI.WebControls
Imports Pelravia.UserControls
Imports Pelravia.UserControls.MessageBox
Imports MelleLio.WsHelpDesk

Partial Class ChequeBookRequest
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Validates the inputs, resolves the selected account, checks eligibility and saves; every
    ''' failure ends in a message rather than an exception, because the Catch shows any error text.
    ''' </summary>
    Protected Sub uxSubmit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxSubmit.Click

        Try
            Dim Dt As DataSet
            Dim Hidacc As New System.Web.UI.WebControls.HiddenField
            Dim clnt As Proxy.RequestClient

            ' Val gives 0 for the "Select" placeholder, whose value is 0, so an untouched dropdown
            ' counts as not chosen.
            If Val(uxNoOfChequeBook.SelectedValue) = 0 Then
                Show("Enter Number Of ChequeBook")
                Exit Sub
            End If
            If Val(uxNoOfleaves.SelectedValue) = 0 Then
                Show("Enter Number Of Leaves Per Book.")
                Exit Sub
            End If
            If uxRemarks.Text = String.Empty Then
                Show("Enter Remarks.")
                Exit Sub
            End If

            If Val(uxNoOfleaves.Text) <= 0 Or Val(uxNoOfleaves.Text) < 1 Then
                Show("Number Of Leaves should be positive numeric value.")
                Exit Sub
            End If
            Dim i As Integer
            Dim accid As Integer

            ' Each checked row overwrites the previous one, so the last checked row supplies both
            ' the hidden account id and the OrgElementId data key, and the two always come from
            ' the same row.
            For i = 0 To uxChequeBookGrid.Rows.Count - 1
                Dim rdo As RadioButton = CType(uxChequeBookGrid.Rows(i).Cells(0).FindControl("uxselectrdo"), RadioButton)
                If (rdo.Checked) Then
                    Hidacc = CType(uxChequeBookGrid.Rows(i).Cells(0).FindControl("hidgridaccountId"), Web.UI.WebControls.HiddenField)
                    accid = Convert.ToInt32(uxChequeBookGrid.DataKeys(i).Item("OrgElementId"))
                End If
            Next
            ' When no row is checked, Hidacc is still the new HiddenField with an empty value,
            ' which fails to parse, so the request stops here; a posted id absent from the session
            ' list also stops here.
            If Not IsSessionAccount(Hidacc.Value) Then
                Show("Cheque Book facility Is Not available to this account", MessageBox.eMessageType.Information)
                Exit Sub
            End If
            clnt = New Proxy.RequestClient
            Dt = clnt.CheckChequeBookExistorNot(Hidacc.Value, accid)
            Dim eligibility As Integer

            If Dt.Tables.Count > 0 AndAlso Dt.Tables(0).Rows.Count > 0 Then
                eligibility = Dt.Tables(0).Rows(0)("value").ToString()
            End If

            ' Only a returned "value" of 1 allows the request. If the service returns no table or
            ' no rows, eligibility stays 0 and the account is reported as not eligible.
            If eligibility = 1 Then
                Dim RequestId As Integer
                ' A positive ID means the request was saved; any other value is reported as a
                ' duplicate. The client is closed on both the eligible and ineligible paths before
                ' the message is shown.
                RequestId = clnt.SaveChequeBookRequestWithChannel(GenerateXMLForSaving(Hidacc.Value, accid).ToString())
                clnt.Close()
                If RequestId > 0 Then
                    Show(String.Format("Chequebook Request submitted successfully and your Request ID is [ {0} ]", RequestId.ToString()), MessageBox.eMessageType.Success)
                    Clear()
                Else
                    Show("Request already submitted.")
                End If
            Else
                clnt.Close()
                Show("Cheque Book facility Is Not available to this account", MessageBox.eMessageType.Information)
            End If
        Catch ex As Exception
            Show(ex.Message, MessageBox.eMessageType.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the trimmed text parses as an integer and matches a non-null
    ''' "accountid" in the session's "account" table; a null id, unparsable text, missing DataSet or
    ''' missing table give False. Example: " 42 " parses to 42 and matches a row holding 42.
    ''' </summary>
    Private Function IsSessionAccount(ByVal accountId As String) As Boolean
        Dim id As Integer
        If accountId Is Nothing OrElse Not Integer.TryParse(accountId.Trim(), id) Then Return False
        Dim accounts As DataSet = TryCast(Session("HelpDesk_AccountList"), DataSet)
        If accounts Is Nothing OrElse Not accounts.Tables.Contains("account") Then Return False
        For Each dr As DataRow In accounts.Tables("account").Rows
            If Not IsDBNull(dr("accountid")) AndAlso CInt(dr("accountid")) = id Then Return True
        Next
        Return False
    End Function

    Private Function GenerateXMLForSaving(ByVal AccountID As Integer, ByVal OrgElementId As Integer) As StringBuilder
        Dim sbRequestParamList As StringBuilder
        Try
            sbRequestParamList = New StringBuilder()
            sbRequestParamList.AppendFormat("@p_AccountId : {0} |", AccountID.ToString())
            sbRequestParamList.AppendFormat("@p_LoginId : {0} |", Pelravia.Bank.SessionHelper.User.UserId)
            sbRequestParamList.AppendFormat("@p_OrgElementId : {0} |", OrgElementId.ToString())
            sbRequestParamList.AppendFormat("@p_RequestStatusId : {0} |", 201)
            sbRequestParamList.AppendFormat("@p_RequestDateTime : {0} |", DateTime.Now.ToShortDateString())
            ' A "|" in the remarks goes doubled, so that it is not read as the separator.
            sbRequestParamList.AppendFormat("@p_RequestDetails : {0} |", uxRemarks.Text.Replace("|", "||"))
            sbRequestParamList.AppendFormat("@p_RequestType : {0} |", 2)
            ' CInt throws on non-numeric text; the Catch rethrows it, and the submit handler
            ' displays the message.
            sbRequestParamList.AppendFormat("@p_NumberOfLeaves : {0} |", CInt(uxNoOfleaves.Text.Trim))
            sbRequestParamList.AppendFormat("@p_NumberOfChequeBook : {0} |", CInt(uxNoOfChequeBook.Text))
            sbRequestParamList.AppendFormat("@p_CreatedBy : {0} |", Pelravia.Bank.SessionHelper.User.UserId)
            sbRequestParamList.AppendFormat("@p_CreatedOn : {0} |", DateTime.Now.ToShortDateString())
            sbRequestParamList.AppendFormat("@p_Channel : {0} |", 3)
            sbRequestParamList.AppendFormat("@p_Out_RequestID : {0} |", 0)
            sbRequestParamList.AppendFormat("@error : {0} ", String.Empty)
            Return sbRequestParamList
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Called after a successful save so the next request starts from default inputs; the grid
    ''' selection is kept.
    ''' </summary>
    Public Sub Clear()

        Pelravia.WebLibrary.PageHelper.ResetControls(Pelravia.WebLibrary.eControlState.Default, uxNoOfleaves, uxRemarks, uxQuantityPerBook, uxNoOfChequeBook)

    End Sub

    ''' <summary>
    ''' On the first request the grid is bound only when the session holds an account list; if
    ''' BindAccountGrid throws because no account has the facility, LoadDetails is skipped and the
    ''' error is displayed.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If Not IsPostBack Then

                If Session("HelpDesk_AccountList") IsNot Nothing Then
                    Me.BindAccountGrid()
                End If
                Me.LoadDetails()
            End If

            ' On later postbacks the checked radio is compared with the account stored by
            ' LoadDetails, and details reload only when they differ, so choosing another row
            ' refreshes the account number and dropdowns.
            If Me.ViewState("AccountID") IsNot Nothing Then
                Dim txtAccountId As String
                Dim row As GridViewRow
                For Each row In uxChequeBookGrid.Rows

                    txtAccountId = CType(row.Cells(0).FindControl("hidgridaccountId"), HiddenField).Value

                    If CType(row.Cells(0).FindControl("uxselectrdo"), Web.UI.WebControls.RadioButton).Checked Then

                        If Me.ViewState("AccountID") <> txtAccountId Then
                            Me.LoadDetails()
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            Show(ex.Message, MessageBox.eMessageType.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the user's accounts, keeps only those with ChequeBookFacility set, binds them to the
    ''' grid and checks the first row of the current page. When none qualify it disables submit and
    ''' throws "Accounts not found.", which the callers catch and show.
    ''' </summary>
    Public Sub BindAccountGrid()
        Dim Flag As Integer
        Dim Dt As System.Data.DataSet
        Dim authClnt As Proxy.AuthenticationClient = New Proxy.AuthenticationClient
        Dt = authClnt.GetHdAccountsAndMenus(Pelravia.Bank.SessionHelper.User.UserId, CInt(Session("ParentLoginId")))
        authClnt.Close()
        Dim Dr As DataRow
        Flag = 0
        For Each Dr In Dt.Tables("Account").Rows
            If Dr("ChequeBookFacility") = True Then
                Flag = Flag + 1
            End If
        Next

        If Flag > 0 Then
            Dim chequeBookAccounts As DataTable
            ' The rows are counted first because CopyToDataTable throws when Select returns no
            ' rows. The filtered copy then replaces the table's contents, so the grid sees only
            ' facility accounts.
            chequeBookAccounts = Dt.Tables("Account").Select("ChequeBookFacility = True ").CopyToDataTable()
            Dt.Tables("Account").Clear()
            Dt.Tables("Account").Merge(chequeBookAccounts)
            chequeBookAccounts.Dispose()

            uxChequeBookGrid.DataSource = Dt.Tables("Account")

            uxChequeBookGrid.DataBind()

            ' Checking a row here gives LoadDetails a selected account to load straight after
            ' binding.
            Dim firstRowRadio As Web.UI.WebControls.RadioButton = CType(uxChequeBookGrid.Rows(0).Cells(0).FindControl("uxselectrdo"), Web.UI.WebControls.RadioButton)
            firstRowRadio.Checked = True
        Else
            uxSubmit.Enabled = False
            Throw New ApplicationException("Accounts not found.")

        End If
    End Sub

    ''' <summary>
    ''' For the checked row, records its account id in ViewState, fetches account details, shows the
    ''' account number from the session list and rebinds the cheque book count for the account type.
    ''' StateBag.Add replaces an existing "AccountID", so the stored value follows the latest
    ''' selection.
    ''' </summary>
    Private Sub LoadDetails()
        Dim dsAccountDetails As DataSet = New DataSet()
        For i As Integer = 0 To uxChequeBookGrid.Rows.Count - 1
            Dim rdo As RadioButton = CType(uxChequeBookGrid.Rows(i).Cells(0).FindControl("uxselectrdo"), RadioButton)
            Dim txtAccountId As HiddenField = CType(uxChequeBookGrid.Rows(i).Cells(0).FindControl("hidgridaccountId"), Web.UI.WebControls.HiddenField)
            Dim OrgElementId = CType(uxChequeBookGrid.DataKeys(i).Item("OrgElementId"), Int32)

            If rdo.Checked Then
                Me.ViewState.Add("AccountID", txtAccountId.Value)
                Dim client As New Proxy.ClientClient
                dsAccountDetails = client.GetAccountDetails(OrgElementId, txtAccountId.Value)
                client.Close()
                uxSubmit.Enabled = True
                Dim dtx As DataSet
                dtx = DirectCast(Session("HelpDesk_AccountList"), DataSet)
                For Each dr As Data.DataRow In dtx.Tables("account").Rows
                    If CInt(dr("accountid")) = txtAccountId.Value Then
                        uxAccountNumberForDisplay.Text = dr("AccountNumberWithHead")
                        Exit For
                    End If
                Next
                ' The type code is read from the first row of the first returned table and kept in
                ' uxhdAccountType so BindNoOfLeaves can reuse it on later postbacks.
                Dim AccountType As Integer = dsAccountDetails.Tables(0).Rows(0).Item("AccountTypeCode").ToString
                uxhdAccountType.Value = AccountType
                Me.BindChequeNo(AccountType)
                ' Types 75, 81 and 83 show a message fetched by key and disable submit; 78, 79 and
                ' 82 hide the message and enable submit. Cases 76, 77 and 80 are empty, and VB
                ' cases do not fall through, so they leave submit enabled from above and the
                ' message as it was.
                Select Case AccountType
                    Case 75
                        uxMessageInfo.Visible = True
                        uxMessageInfo.Text = ApplicationHelper.GetMessage("ChequeBookRequest", "Hd_FdAccount", 3220)
                        Pelravia.WebLibrary.PageHelper.ResetControls(Pelravia.WebLibrary.eControlState.Disabled, uxSubmit)
                    Case 76
                    Case 77
                    Case 78, 79, 82
                        uxMessageInfo.Visible = False
                        Pelravia.WebLibrary.PageHelper.ResetControls(Pelravia.WebLibrary.eControlState.Enabled, uxSubmit)
                    Case 80
                    Case 81
                        uxMessageInfo.Visible = True
                        uxMessageInfo.Text = ApplicationHelper.GetMessage("ChequeBookRequest", "Hd_LoanAccount", 3221)
                        Pelravia.WebLibrary.PageHelper.ResetControls(Pelravia.WebLibrary.eControlState.Disabled, uxSubmit)
                    Case 83
                        uxMessageInfo.Visible = True
                        uxMessageInfo.Text = ApplicationHelper.GetMessage("ChequeBookRequest", "Hd_OdAccount", 3222)
                        Pelravia.WebLibrary.PageHelper.ResetControls(Pelravia.WebLibrary.eControlState.Disabled, uxSubmit)
                End Select
            End If
        Next
        ' When no row was checked and nothing was stored earlier, submit stays disabled.
        If Me.ViewState("AccountID") Is Nothing Then

            uxSubmit.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Hides the message box and resets the inputs and info label; the grid selection and the
    ''' loaded account stay as they are.
    ''' </summary>
    Protected Sub uxCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxCancel.Click
        Pelravia.UserControls.MessageBox.DisplayNone()
        Pelravia.WebLibrary.PageHelper.ResetControls(Pelravia.WebLibrary.eControlState.Default, uxRemarks, uxMessageInfo, uxNoOfleaves, uxNoOfChequeBook, uxQuantityPerBook)

    End Sub
    ''' <summary>
    ''' Paging rebinds the filtered list for the new page, which checks its first row, and then
    ''' reloads details for that row.
    ''' </summary>
    Protected Sub uxChequeBookGrid_PageIndexChanging(sender As Object, e As GridViewPageEventArgs) Handles uxChequeBookGrid.PageIndexChanging
        Try
            uxChequeBookGrid.PageIndex = e.NewPageIndex
            BindAccountGrid()
            LoadDetails()
        Catch ex As Exception
            Show(ex.Message, MessageBox.eMessageType.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The Show Balance link's text doubles as toggle state, and EditIndex is never set, so the row
    ''' stays out of edit mode. Example: hdBalance "-1500.5" shows "1500.50 Dr "; only a balance
    ''' above zero shows Cr, so zero shows Dr.
    ''' </summary>
    Private Sub uxChequeBookGrid_RowEditing(sender As Object, e As GridViewEditEventArgs) Handles uxChequeBookGrid.RowEditing
        If DirectCast(uxChequeBookGrid.Rows(e.NewEditIndex).FindControl("uxShowBalance"), LinkButton).Text = "Show Balance" Then
            Dim accountBalance As String = DirectCast(uxChequeBookGrid.Rows(e.NewEditIndex).FindControl("hdBalance"), HiddenField).Value
            DirectCast(uxChequeBookGrid.Rows(e.NewEditIndex).FindControl("uxShowBalance"), LinkButton).Text = Math.Abs(CDbl(accountBalance)).ToString("F2") + IIf(accountBalance > 0, " Cr ", " Dr ")
            DirectCast(uxChequeBookGrid.Rows(e.NewEditIndex).FindControl("uxShowBalance"), LinkButton).ForeColor = Color.Navy
            DirectCast(uxChequeBookGrid.Rows(e.NewEditIndex).FindControl("uxHideBalance"), LinkButton).Visible = True
        Else
            DirectCast(uxChequeBookGrid.Rows(e.NewEditIndex).FindControl("uxHideBalance"), LinkButton).Visible = False
            DirectCast(uxChequeBookGrid.Rows(e.NewEditIndex).FindControl("uxShowBalance"), LinkButton).Text = "Show Balance"
        End If
    End Sub

    ''' <summary>
    ''' Fetches count options for the account type with a count of 0, prepends and selects the
    ''' "Select" placeholder, then calls the change handler directly so the leaves list resets to
    ''' its placeholder too.
    ''' </summary>
    Private Sub BindChequeNo(ByVal Accounttype As Integer)
        Try
            uxNoOfChequeBook.Items.Clear()
            Dim ds As DataSet
            Dim clnt As Proxy.RequestClient = New Proxy.RequestClient
            ds = clnt.GetChequeDetailsToRequest(Accounttype, 0)
            clnt.Close()
            uxNoOfChequeBook.DataSource = ds
            uxNoOfChequeBook.DataTextField = "NoOfChequeBook"
            uxNoOfChequeBook.DataValueField = "NoOfChequeBook"
            uxNoOfChequeBook.DataBind()
            uxNoOfChequeBook.Items.Insert(0, New ListItem("Select", 0))
            uxNoOfChequeBook.SelectedValue = 0
            uxNoOfChequeBook_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
            Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the stored account type and the chosen count to fetch leaves options; the "Select" item
    ''' is prepended but not preselected.
    ''' </summary>
    Private Sub BindNoOfLeaves()
        Try
            uxNoOfleaves.Items.Clear()
            Dim ds As DataSet
            Dim clnt As Proxy.RequestClient = New Proxy.RequestClient
            ds = clnt.GetChequeDetailsToRequest(CInt(uxhdAccountType.Value), CInt(uxNoOfChequeBook.SelectedValue))
            clnt.Close()
            uxNoOfleaves.DataSource = ds
            uxNoOfleaves.DataTextField = "NoOfLeavesPerBook"
            uxNoOfleaves.DataValueField = "NoOfLeavesPerBook"
            uxNoOfleaves.DataBind()
            uxNoOfleaves.Items.Insert(0, New ListItem("Select", 0))
        Catch ex As Exception
            Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Placeholder 0 resets the leaves list to a single placeholder; any real count reloads the
    ''' leaves options. BindChequeNo also calls this with Nothing arguments.
    ''' </summary>
    Private Sub uxNoOfChequeBook_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles uxNoOfChequeBook.SelectedIndexChanged
        If uxNoOfChequeBook.SelectedValue = 0 Then
            uxNoOfleaves.Items.Clear()
            uxNoOfleaves.Items.Add(New ListItem("Select", 0))
            Exit Sub
        Else
            BindNoOfLeaves()
        End If
    End Sub

End Class
