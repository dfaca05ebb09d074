' Stand-in for Sync Services for ADO.NET (not served by any package registry): the client
' provider for SQL Server Compact.
Imports Microsoft.Synchronization.Data

Namespace Microsoft.Synchronization.Data.Client

    Public Class SqlCeClientSyncProvider
        Inherits ClientSyncProvider

        Public Property ConnectionString As String
    End Class
End Namespace
