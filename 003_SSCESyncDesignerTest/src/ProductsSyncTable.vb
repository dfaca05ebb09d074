Imports Microsoft
Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data

''' <summary>
''' Describes the Products table for synchronization, with its name and creation option set by the
''' constructor once base construction has finished.
''' </summary>
Public Class ProductsSyncTable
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
		Me.TableName = "Products"
		' An existing client table is uploaded as is, and a missing one is created.
		Me.CreationOption = Microsoft.Synchronization.Data.TableCreationOption.UploadExistingOrCreateNewTable
	End Sub
End Class
