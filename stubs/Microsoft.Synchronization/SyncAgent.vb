' Stand-in for Sync Services for ADO.NET (not served by any package registry): the agent that
' pairs each SyncTable with the server's SyncAdapter of the same name and synchronizes them with
' the adapters' own commands on the server provider's own connection.
Imports System.Data
Imports System.Data.Common
Imports Microsoft.Synchronization.Data
Imports Microsoft.Synchronization.Data.Client
Imports Microsoft.Synchronization.Data.Server

Namespace Microsoft.Synchronization

    Public Class SyncAgent

        ' SQL Server's lowest datetime: the insert window of a table's first sync starts here.
        Private Shared ReadOnly LowestAnchor As New Date(1753, 1, 1)

        Public Property ServerSyncProvider As ServerSyncProvider
        Public Property ClientSyncProvider As ClientSyncProvider
        Public ReadOnly Property SyncTables As New List(Of SyncTable)

        Public Function Synchronize() As SyncStatistics
            ' Only a DbServerSyncProvider and a SqlCeClientSyncProvider are accepted here, and any
            ' other provider throws InvalidCastException, unlike the library's agent, which drives
            ' any provider through its base class.
            Dim server As DbServerSyncProvider = CType(ServerSyncProvider, DbServerSyncProvider)
            Dim client As SqlCeClientSyncProvider = CType(ClientSyncProvider, SqlCeClientSyncProvider)
            Dim adapters As New List(Of SyncAdapter)
            For Each table As SyncTable In SyncTables
                Dim adapter As SyncAdapter = server.SyncAdapters.FirstOrDefault(Function(candidate) candidate.TableName = table.TableName)
                If adapter Is Nothing Then Throw New InvalidOperationException("No SyncAdapter has the TableName of the SyncTable '" & table.TableName & "'.")
                adapters.Add(adapter)
            Next

            Dim statistics As New SyncStatistics()
            Dim database As DataSet = client.LoadDatabase()
            Dim anchors As DataTable = database.Tables(SqlCeClientSyncProvider.AnchorTableName)
            ' Every command runs on this one connection with no transaction, and SyncGroup is
            ' never read, unlike the library, which applies each sync group's changes on the
            ' server in one transaction.
            server.Connection.Open()
            Try
                ' The new anchor comes back in the command's output parameter @sync_new_received_anchor.
                server.SelectNewAnchorCommand.Connection = server.Connection
                server.SelectNewAnchorCommand.ExecuteNonQuery()
                Dim newAnchor As Date = CDate(CType(server.SelectNewAnchorCommand.Parameters("@sync_new_received_anchor"), IDataParameter).Value)
                For Each adapter As SyncAdapter In adapters
                    Dim anchorRow As DataRow = anchors.Rows.Find(adapter.TableName)
                    Dim lastAnchor As Object = If(anchorRow Is Nothing, DBNull.Value, anchorRow("LastReceivedAnchor"))
                    Dim keys As String() = (From parameter As IDataParameter In adapter.SelectConflictDeletedRowsCommand.Parameters
                                            Select parameter.ParameterName.TrimStart("@"c)).ToArray()
                    Dim clientTable As DataTable = database.Tables(adapter.TableName)

                    If clientTable IsNot Nothing Then
                        If anchorRow Is Nothing Then
                            ' UploadExistingOrCreateNewTable: a table that was there before its first sync is uploaded whole.
                            clientTable.AcceptChanges()
                            For Each row As DataRow In clientTable.Rows
                                row.SetAdded()
                            Next
                        End If
                        If clientTable.PrimaryKey.Length = 0 Then clientTable.PrimaryKey = keys.Select(Function(key) clientTable.Columns(key)).ToArray()
                        Upload(server.Connection, adapter, clientTable, lastAnchor, newAnchor, statistics)
                        clientTable.AcceptChanges()
                    End If

                    Dim inserts As DataTable = Query(server.Connection, adapter.SelectIncrementalInsertsCommand, Nothing, If(anchorRow Is Nothing, LowestAnchor, lastAnchor), newAnchor)
                    If clientTable Is Nothing Then
                        clientTable = inserts.Clone()
                        clientTable.TableName = adapter.TableName
                        clientTable.PrimaryKey = keys.Select(Function(key) clientTable.Columns(key)).ToArray()
                        database.Tables.Add(clientTable)
                    End If
                    For Each row As DataRow In inserts.Rows
                        Store(row, clientTable)
                        statistics.DownloadChangesApplied += 1
                    Next
                    For Each row As DataRow In Query(server.Connection, adapter.SelectIncrementalUpdatesCommand, Nothing, lastAnchor, newAnchor).Rows
                        Store(row, clientTable)
                        statistics.DownloadChangesApplied += 1
                    Next
                    For Each row As DataRow In Query(server.Connection, adapter.SelectIncrementalDeletesCommand, Nothing, lastAnchor, newAnchor).Rows
                        Dim deleted As DataRow = clientTable.Rows.Find(keys.Select(Function(key) row(key)).ToArray())
                        If deleted IsNot Nothing Then
                            deleted.Delete()
                            statistics.DownloadChangesApplied += 1
                        End If
                    Next

                    clientTable.AcceptChanges()
                    If anchorRow Is Nothing Then anchorRow = anchors.Rows.Add(adapter.TableName)
                    anchorRow("LastReceivedAnchor") = newAnchor
                Next
                anchors.AcceptChanges()
                client.SaveDatabase(database)
            Finally
                server.Connection.Close()
            End Try
            Return statistics
        End Function

        ' Sends the client's inserts, updates and deletions; a write that changes no row, or that
        ' the server refuses, is a conflict, and the client row takes the server's version.
        Private Shared Sub Upload(ByVal connection As IDbConnection, ByVal adapter As SyncAdapter, ByVal clientTable As DataTable, ByVal lastAnchor As Object, ByVal newAnchor As Date, ByVal statistics As SyncStatistics)
            For Each row As DataRow In clientTable.Rows.Cast(Of DataRow)().ToList()
                Dim command As IDbCommand
                Select Case row.RowState
                    Case DataRowState.Added : command = adapter.InsertCommand
                    Case DataRowState.Modified : command = adapter.UpdateCommand
                    Case DataRowState.Deleted : command = adapter.DeleteCommand
                    Case Else : Continue For
                End Select
                Dim written As Boolean
                Try
                    SetParameters(connection, command, row, lastAnchor, newAnchor)
                    command.ExecuteNonQuery()
                    written = CInt(CType(command.Parameters("@sync_rowcount"), IDataParameter).Value) > 0
                Catch ex As DbException
                    written = False
                End Try
                If written Then
                    statistics.UploadChangesApplied += 1
                    Continue For
                End If

                ' This stub raises no ApplyChangeFailed event, so handler code cannot resolve a
                ' conflict: the client row always takes the server's version, or is deleted when
                ' only the server's deleted-rows query finds it.
                statistics.UploadChangesFailed += 1
                Dim serverRows As DataTable = Query(connection, adapter.SelectConflictUpdatedRowsCommand, row, lastAnchor, newAnchor)
                If serverRows.Rows.Count > 0 Then
                    If row.RowState = DataRowState.Deleted Then row.RejectChanges()
                    Store(serverRows.Rows(0), row)
                ElseIf row.RowState <> DataRowState.Deleted AndAlso Query(connection, adapter.SelectConflictDeletedRowsCommand, row, lastAnchor, newAnchor).Rows.Count > 0 Then
                    row.Delete()
                End If
            Next
        End Sub

        ' A parameter named like a client column takes its value (the original one of a deleted
        ' row); the server's own tracking dates take the new anchor.
        Private Shared Sub SetParameters(ByVal connection As IDbConnection, ByVal command As IDbCommand, ByVal row As DataRow, ByVal lastAnchor As Object, ByVal newAnchor As Object)
            command.Connection = connection
            For Each parameter As IDataParameter In command.Parameters
                Dim name As String = parameter.ParameterName.TrimStart("@"c)
                Select Case name
                    Case "sync_force_write"
                        ' Always false here, since the stub never retries a conflicting write,
                        ' unlike the library, where the RetryWithForceWrite action sets it to
                        ' true.
                        parameter.Value = False
                    Case "sync_last_received_anchor"
                        parameter.Value = lastAnchor
                    Case "sync_new_received_anchor"
                        parameter.Value = newAnchor
                    Case "sync_rowcount"
                        parameter.Value = DBNull.Value
                    Case Else
                        If row IsNot Nothing AndAlso row.Table.Columns.Contains(name) Then
                            parameter.Value = row(name, If(row.RowState = DataRowState.Deleted, DataRowVersion.Original, DataRowVersion.Current))
                        Else
                            ' Any other parameter that names no client column, such as
                            ' @sync_client_id, gets the new anchor time, unlike the library, which
                            ' fills its session variables with their own values.
                            parameter.Value = newAnchor
                        End If
                End Select
            Next
        End Sub

        Private Shared Function Query(ByVal connection As IDbConnection, ByVal command As IDbCommand, ByVal row As DataRow, ByVal lastAnchor As Object, ByVal newAnchor As Object) As DataTable
            SetParameters(connection, command, row, lastAnchor, newAnchor)
            Dim result As New DataTable()
            Using reader As IDataReader = command.ExecuteReader()
                For column As Integer = 0 To reader.FieldCount - 1
                    result.Columns.Add(reader.GetName(column), reader.GetFieldType(column))
                Next
                While reader.Read()
                    Dim values(reader.FieldCount - 1) As Object
                    reader.GetValues(values)
                    result.Rows.Add(values)
                End While
            End Using
            Return result
        End Function

        ' Writes a server row into the client table by key: a new row, or over the one there.
        Private Shared Sub Store(ByVal serverRow As DataRow, ByVal clientTable As DataTable)
            Dim key As Object() = clientTable.PrimaryKey.Select(Function(column) serverRow(column.ColumnName)).ToArray()
            Dim clientRow As DataRow = clientTable.Rows.Find(key)
            If clientRow Is Nothing Then
                clientRow = clientTable.NewRow()
                Store(serverRow, clientRow)
                clientTable.Rows.Add(clientRow)
            Else
                Store(serverRow, clientRow)
            End If
        End Sub

        ' The client row takes the server row's values, for the columns the client has.
        Private Shared Sub Store(ByVal serverRow As DataRow, ByVal clientRow As DataRow)
            For Each column As DataColumn In serverRow.Table.Columns
                If clientRow.Table.Columns.Contains(column.ColumnName) Then clientRow(column.ColumnName) = serverRow(column)
            Next
        End Sub
    End Class
End Namespace
