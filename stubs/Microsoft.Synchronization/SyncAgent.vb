' Stand-in for Sync Services for ADO.NET (not served by any package registry): the agent that
' pairs each SyncTable with the server's SyncAdapter of the same name.
Imports Microsoft.Synchronization.Data

Namespace Microsoft.Synchronization

    Public Class SyncAgent

        Public Property ServerSyncProvider As ServerSyncProvider
        Public Property ClientSyncProvider As ClientSyncProvider
        Public ReadOnly Property SyncTables As New List(Of SyncTable)
    End Class
End Namespace
