' Describes the Customers table for synchronization, with its name and creation option set by the
' constructor once base construction has finished.
Imports Microsoft
Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data

Public Class CustomersSyncTable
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
		Me.TableName = "Customers"
		' If the client database already holds this table, its rows are uploaded; otherwise the
		' table is created.
		Me.CreationOption = Microsoft.Synchronization.Data.TableCreationOption.UploadExistingOrCreateNewTable
	End Sub
End Class
