' Stand-in for Sync Services for ADO.NET (not served by any package registry): what one
' SyncAgent.Synchronize did.
Namespace Microsoft.Synchronization.Data

    Public Class SyncStatistics

        Public Property UploadChangesApplied As Integer
        Public Property UploadChangesFailed As Integer
        Public Property DownloadChangesApplied As Integer
    End Class
End Namespace
