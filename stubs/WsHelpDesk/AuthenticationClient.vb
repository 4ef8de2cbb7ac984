' Stands in for the bank's help-desk web service and its generated client: the authentication service.
Imports System.Data

Namespace MelleLio.WsHelpDesk.Proxy

    Public Class AuthenticationClient

        ''' <summary>The accounts of the customer whose login id is parentLoginId, in the table "Account".</summary>
        Public Function GetHdAccountsAndMenus(ByVal userId As Integer, ByVal parentLoginId As Integer) As DataSet
            Return HelpDeskStore.Query("Account", String.Format("LoginId = {0}", parentLoginId), False)
        End Function

        Public Sub Close()
        End Sub

    End Class

End Namespace
