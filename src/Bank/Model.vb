Namespace Pelravia.Bank.Model

    ''' <summary>
    ''' Marked serializable so session state that serializes objects can hold it.
    ''' </summary>
    <Serializable>
    Public Class g_User
        Public Property UserId As Integer
    End Class

End Namespace
