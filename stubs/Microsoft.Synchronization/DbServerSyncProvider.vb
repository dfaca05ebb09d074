' Stand-in for Sync Services for ADO.NET (not served by any package registry): the server
' provider, which holds the connection, one SyncAdapter a table and the new-anchor command.
Imports System.Data
Imports Microsoft.Synchronization.Data

Namespace Microsoft.Synchronization.Data.Server

    Public Class SyncAdapter

        Public Property TableName As String
        Public Property InsertCommand As IDbCommand
        Public Property UpdateCommand As IDbCommand
        Public Property DeleteCommand As IDbCommand
        Public Property SelectIncrementalInsertsCommand As IDbCommand
        Public Property SelectIncrementalUpdatesCommand As IDbCommand
        Public Property SelectIncrementalDeletesCommand As IDbCommand
        Public Property SelectConflictUpdatedRowsCommand As IDbCommand
        Public Property SelectConflictDeletedRowsCommand As IDbCommand
    End Class

    Public Class DbServerSyncProvider
        Inherits ServerSyncProvider

        Public Property Connection As IDbConnection
        Public Property SelectNewAnchorCommand As IDbCommand
        Public ReadOnly Property SyncAdapters As New List(Of SyncAdapter)
    End Class
End Namespace
