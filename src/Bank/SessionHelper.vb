Imports System.Web

Namespace Pelravia.Bank

    Public NotInheritable Class SessionHelper

        ''' <summary>The signed-in help-desk user, kept in the session.</summary>
        Public Shared Property User As Model.g_User
            Get
                ' TryCast gives Nothing when no user is stored or the entry holds another type, so
                ' callers must check for Nothing.
                Return TryCast(HttpContext.Current.Session("User"), Model.g_User)
            End Get
            Set(ByVal value As Model.g_User)
                HttpContext.Current.Session("User") = value
            End Set
        End Property

    End Class

End Namespace
