' Stands in for the bank's help-desk web service and its generated client: the request service.
Imports System.Data

Namespace MelleLio.WsHelpDesk.Proxy

    Public Class RequestClient

        Private Const PendingStatus As Integer = 201

        ''' <summary>
        ''' With noOfChequeBook 0, the numbers of books offered for the account type (NoOfChequeBook);
        ''' else the numbers of leaves per book offered for that type and number (NoOfLeavesPerBook).
        ''' </summary>
        Public Function GetChequeDetailsToRequest(ByVal accountTypeCode As Integer, ByVal noOfChequeBook As Integer) As DataSet
            If noOfChequeBook = 0 Then
                Return HelpDeskStore.Query("ChequeBookOffer", String.Format("AccountTypeCode = {0}", accountTypeCode), True, "NoOfChequeBook")
            End If
            Return HelpDeskStore.Query("ChequeBookOffer", String.Format("AccountTypeCode = {0} AND NoOfChequeBook = {1}", accountTypeCode, noOfChequeBook), True, "NoOfLeavesPerBook")
        End Function

        ''' <summary>One row whose "value" is 1 when the account exists under that OrgElementId with the cheque book facility, else 0.</summary>
        Public Function CheckChequeBookExistorNot(ByVal accountId As Integer, ByVal orgElementId As Integer) As DataSet
            Dim found As DataTable = HelpDeskStore.Query("Account", String.Format("AccountId = {0} AND OrgElementId = {1} AND ChequeBookFacility = True", accountId, orgElementId), False).Tables(0)
            Dim result As New DataSet()
            Dim table As DataTable = result.Tables.Add()
            table.Columns.Add("value", GetType(Integer))
            table.Rows.Add(If(found.Rows.Count > 0, 1, 0))
            Return result
        End Function

        ''' <summary>
        ''' Saves the request given as "@p_Name : value |" pairs, where a "|" within a value goes doubled,
        ''' and returns its new id, or 0 when the account already has a pending request.
        ''' </summary>
        Public Function SaveChequeBookRequestWithChannel(ByVal parameters As String) As Integer
            Dim values As New Dictionary(Of String, String)
            For Each pair As String In Text.RegularExpressions.Regex.Split(parameters, "(?<!\|)\|(?!\|)")
                Dim colon As Integer = pair.IndexOf(":"c)
                If colon > 0 Then values(pair.Substring(0, colon).Trim()) = pair.Substring(colon + 1).Trim().Replace("||", "|")
            Next
            Dim accountId As Integer = CInt(values("@p_AccountId"))
            SyncLock HelpDeskStore.Data
                Dim requests As DataTable = HelpDeskStore.Data.Tables("Request")
                Dim lastId As Integer = 0
                For Each request As DataRow In requests.Rows
                    If CInt(request("AccountId")) = accountId AndAlso CInt(request("RequestStatusId")) = PendingStatus Then Return 0
                    lastId = Math.Max(lastId, CInt(request("RequestId")))
                Next
                requests.Rows.Add(lastId + 1, accountId, CInt(values("@p_OrgElementId")), CInt(values("@p_RequestStatusId")),
                                  CInt(values("@p_NumberOfChequeBook")), CInt(values("@p_NumberOfLeaves")), values("@p_RequestDetails"), CInt(values("@p_CreatedBy")))
                Return lastId + 1
            End SyncLock
        End Function

        Public Sub Close()
        End Sub

    End Class

End Namespace
