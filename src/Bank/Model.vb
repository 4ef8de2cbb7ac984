Namespace Pelravia.Bank.Model

    <Serializable>
    Public Class g_User
        Public Property UserId As Integer
    End Class

    Public Class g_AccountHead
    End Class

End Namespace
