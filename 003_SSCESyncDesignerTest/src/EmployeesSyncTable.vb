' Describes the Employees table for synchronization, with its name and creation option set by the
' constructor once base construction has finished.
Imports Microsoft
Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data

Public Class EmployeesSyncTable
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
		Me.TableName = "Employees"
		' An existing client table keeps its rows and uploads them, and a missing one is created.
		Me.CreationOption = Microsoft.Synchronization.Data.TableCreationOption.UploadExistingOrCreateNewTable
	End Sub
End Class
