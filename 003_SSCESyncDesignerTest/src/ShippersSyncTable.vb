' Describes the Shippers table for synchronization, with its name and creation option set by the
' constructor once base construction has finished.
Imports Microsoft
Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data

Public Class ShippersSyncTable
	Inherits SyncTable
	Public Sub New()
		MyBase.New
		Me.InitializeTableOptions
	End Sub
	
	'''<summary>
	''' Initializes the table's configuration.
	'''</summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Private Sub InitializeTableOptions()
		Me.TableName = "Shippers"
		' Uploads the client's existing table if present, or creates it when absent.
		Me.CreationOption = Microsoft.Synchronization.Data.TableCreationOption.UploadExistingOrCreateNewTable
	End Sub
End Class
