' Stands in for the help desk's sign-in and customer selection, which are not part of this site:
' each new session is signed in as the user and customer that web.config names.
Imports System.Web.Configuration
Imports MelleLio.WsHelpDesk

Public Class Global_asax
    Inherits System.Web.HttpApplication

    Protected Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
        Dim userId As Integer = CInt(WebConfigurationManager.AppSettings("HelpDeskUserId"))
        Dim parentLoginId As Integer = CInt(WebConfigurationManager.AppSettings("ParentLoginId"))
        Pelravia.Bank.SessionHelper.User = New Pelravia.Bank.Model.g_User With {.UserId = userId}
        Session("ParentLoginId") = parentLoginId
        Dim client As New Proxy.AuthenticationClient
        Session("HelpDesk_AccountList") = client.GetHdAccountsAndMenus(userId, parentLoginId)
        client.Close()
    End Sub

End Class
