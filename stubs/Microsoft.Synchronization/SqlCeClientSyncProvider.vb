' Stand-in for Sync Services for ADO.NET (not served by any package registry): the client
' provider, which also stands in for SQL Server Compact. The client database is the file that
' the connection string's Data Source names (|DataDirectory| is the AppDomain's "DataDirectory"
' data, else the program's folder). Its format: one System.Data.DataSet written with
' BinaryFormatter, so that schema and row states survive. It holds a DataTable for each synced
' table, keyed on the table's key, and the table AnchorTableName with a row for each synced
' table: TableName and LastReceivedAnchor (the server time of its last sync).
Imports System.Data
Imports System.Data.Common
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.Synchronization.Data

Namespace Microsoft.Synchronization.Data.Client

    Public Class SqlCeClientSyncProvider
        Inherits ClientSyncProvider

        Public Const AnchorTableName As String = "__SyncAnchors"

        Public Property ConnectionString As String

        ' The full path of the client database file.
        Public Function DatabasePath() As String
            Dim builder As New DbConnectionStringBuilder()
            builder.ConnectionString = ConnectionString
            Dim dataDirectory As String = CStr(AppDomain.CurrentDomain.GetData("DataDirectory"))
            If String.IsNullOrEmpty(dataDirectory) Then dataDirectory = AppDomain.CurrentDomain.BaseDirectory
            Dim source As String = CStr(builder("Data Source")).Replace("|DataDirectory|", dataDirectory.TrimEnd("\"c, "/"c) & "\")
            Return Path.GetFullPath(source.Replace("\"c, Path.DirectorySeparatorChar))
        End Function

        ' The client database; a new one, with no tables, where the file is missing.
        Public Function LoadDatabase() As DataSet
            Dim database As DataSet
            If File.Exists(DatabasePath()) Then
                Using stream As FileStream = File.OpenRead(DatabasePath())
                    database = CType(New BinaryFormatter().Deserialize(stream), DataSet)
                End Using
            Else
                database = New DataSet("NwindOCS")
            End If
            If Not database.Tables.Contains(AnchorTableName) Then
                Dim anchors As DataTable = database.Tables.Add(AnchorTableName)
                anchors.Columns.Add("TableName", GetType(String))
                anchors.Columns.Add("LastReceivedAnchor", GetType(Date))
                anchors.PrimaryKey = New DataColumn() {anchors.Columns("TableName")}
            End If
            Return database
        End Function

        Public Sub SaveDatabase(ByVal database As DataSet)
            Using stream As FileStream = File.Create(DatabasePath())
                Dim formatter As New BinaryFormatter()
                formatter.Serialize(stream, database)
            End Using
        End Sub
    End Class
End Namespace
