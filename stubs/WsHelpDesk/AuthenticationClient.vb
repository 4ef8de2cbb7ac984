' Stands in for the bank's help-desk web service and its generated client: the authentication service.
Imports System.Data

Namespace MelleLio.WsHelpDesk.Proxy

    Public Class AuthenticationClient

        ''' <summary>The accounts of the customer whose login id is parentLoginId, in the table "Account".</summary>
        Public Function GetHdAccountsAndMenus(ByVal userId As Integer, ByVal parentLoginId As Integer) As DataSet
            Dim result As New DataSet()
            result.Tables.Add(HelpDeskStore.Query("Account", String.Format("LoginId = {0}", parentLoginId), False))
            Return result
        End Function

        Public Sub Close()
        End Sub

    End Class

End Namespace
