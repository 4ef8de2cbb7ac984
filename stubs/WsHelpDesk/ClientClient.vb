' Stands in for the bank's help-desk web service and its generated client: the client (customer) service.
Imports System.Data

Namespace MelleLio.WsHelpDesk.Proxy

    Public Class ClientClient

        ''' <summary>The account's row, with its AccountTypeCode, as the first table.</summary>
        Public Function GetAccountDetails(ByVal orgElementId As Integer, ByVal accountId As Integer) As DataSet
            Return HelpDeskStore.Query("Account", String.Format("OrgElementId = {0} AND AccountId = {1}", orgElementId, accountId), False)
        End Function

        Public Sub Close()
        End Sub

    End Class

End Namespace
