' Stands in for the bank's help-desk web service and its generated client: the service's data,
' loaded once per process from the seed file HelpDeskData.xml; saved requests stay in memory.
Imports System.Data

Namespace MelleLio.WsHelpDesk.Proxy

    Friend NotInheritable Class HelpDeskStore

        Friend Shared ReadOnly Data As DataSet = Load()

        Private Shared Function Load() As DataSet
            Dim ds As New DataSet()
            Using seed = GetType(HelpDeskStore).Assembly.GetManifestResourceStream("HelpDeskData.xml")
                ds.ReadXml(seed, XmlReadMode.ReadSchema)
            End Using
            Return ds
        End Function

        ''' <summary>The rows of a seed table that pass the filter, as the table of a new DataSet.</summary>
        Friend Shared Function Query(ByVal tableName As String, ByVal filter As String, ByVal distinct As Boolean, ByVal ParamArray columns() As String) As DataSet
            SyncLock Data
                Dim view As New DataView(Data.Tables(tableName), filter, String.Join(",", columns), DataViewRowState.CurrentRows)
                Dim result As New DataSet()
                result.Tables.Add(If(columns.Length = 0, view.ToTable(tableName), view.ToTable(tableName, distinct, columns)))
                Return result
            End SyncLock
        End Function

    End Class

End Namespace
