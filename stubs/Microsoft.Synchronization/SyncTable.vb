' Stand-in for Sync Services for ADO.NET (not served by any package registry): the client-side
' description of one synchronized table, its group and the providers' bases.
Namespace Microsoft.Synchronization.Data

    Public Enum TableCreationOption
        UploadExistingOrCreateNewTable
    End Enum

    Public Class SyncGroup

        Public Sub New(ByVal groupName As String)
            Me.GroupName = groupName
        End Sub

        Public ReadOnly Property GroupName As String
    End Class

    Public Class SyncTable

        Public Property TableName As String
        Public Property CreationOption As TableCreationOption
        Public Property SyncGroup As SyncGroup
    End Class

    Public MustInherit Class ServerSyncProvider
    End Class

    Public MustInherit Class ClientSyncProvider
    End Class
End Namespace
