Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports Microsoft.Synchronization.Data
Imports Microsoft.Synchronization.Data.Server

Public Class NwindOCSSyncAgent
	Inherits SyncAgent

	Public Sub New()
		MyBase.New
		Me.InitializeSyncProviders
		Me.InitializeSyncTables
	End Sub

	Private Shared _defaultInstance As NwindOCSSyncAgent = Nothing

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Shared ReadOnly Property Instance() As NwindOCSSyncAgent
		Get
			If _defaultInstance Is Nothing Then
				_defaultInstance = New NwindOCSSyncAgent
			End If
			Return _defaultInstance
		End Get
	End Property

	Private _customersSyncTable As CustomersSyncTable
	Private _employeesSyncTable As EmployeesSyncTable
	Private _productsSyncTable As ProductsSyncTable
	Private _shippersSyncTable As ShippersSyncTable

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Property CustomersSyncTable() As CustomersSyncTable
		Get
			Return Me._customersSyncTable
		End Get
		Set
			Me.SyncTables.Remove(Me._customersSyncTable)
			Me._customersSyncTable = value
			Me.SyncTables.Add(Me._customersSyncTable)
		End Set
	End Property

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Property EmployeesSyncTable() As EmployeesSyncTable
		Get
			Return Me._employeesSyncTable
		End Get
		Set
			Me.SyncTables.Remove(Me._employeesSyncTable)
			Me._employeesSyncTable = value
			Me.SyncTables.Add(Me._employeesSyncTable)
		End Set
	End Property

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Property ProductsSyncTable() As ProductsSyncTable
		Get
			Return Me._productsSyncTable
		End Get
		Set
			Me.SyncTables.Remove(Me._productsSyncTable)
			Me._productsSyncTable = value
			Me.SyncTables.Add(Me._productsSyncTable)
		End Set
	End Property

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Property ShippersSyncTable() As ShippersSyncTable
		Get
			Return Me._shippersSyncTable
		End Get
		Set
			Me.SyncTables.Remove(Me._shippersSyncTable)
			Me._shippersSyncTable = value
			Me.SyncTables.Add(Me._shippersSyncTable)
		End Set
	End Property

	<System.Diagnostics.DebuggerNonUserCode()> _
	Private Sub InitializeSyncProviders()
		MyBase.ServerSyncProvider = New NwindOCSServerSyncProvider
		MyBase.ClientSyncProvider = New NwindOCSClientSyncProvider
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Private Sub InitializeSyncTables()
		Me._customersSyncTable = New CustomersSyncTable
		Me._customersSyncTable.SyncGroup = New SyncGroup("CustomersSyncTableSyncGroup")
		Me.SyncTables.Add(Me._customersSyncTable)

		Me._employeesSyncTable = New EmployeesSyncTable
		Me._employeesSyncTable.SyncGroup = New SyncGroup("EmployeesSyncTableSyncGroup")
		Me.SyncTables.Add(Me._employeesSyncTable)

		Me._productsSyncTable = New ProductsSyncTable
		Me._productsSyncTable.SyncGroup = New SyncGroup("ProductsSyncTableSyncGroup")
		Me.SyncTables.Add(Me._productsSyncTable)

		Me._shippersSyncTable = New ShippersSyncTable
		Me._shippersSyncTable.SyncGroup = New SyncGroup("ShippersSyncTableSyncGroup")
		Me.SyncTables.Add(Me._shippersSyncTable)
	End Sub
End Class

Public Class CustomersSyncAdapter
	Inherits SyncAdapter

	Public Sub New()
		MyBase.New
		Me.InitializeCommands
		Me.InitializeAdapterProperties
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Private Sub InitializeCommands()
		MyBase.InsertCommand = New SqlCommand
		MyBase.InsertCommand.CommandText = "INSERT INTO NwindOCS.dbo.Customers ([CustomerID], [CompanyName], [ContactName]"& _ 
					", [ContactTitle], [Address], [City], [Region], [PostalCode], [Country], [Phone]"& _ 
					", [Fax], [LastEditDate], [CreationDate]) VALUES (@CustomerID, @CompanyName, @Co"& _ 
					"ntactName, @ContactTitle, @Address, @City, @Region, @PostalCode, @Country, @Pho"& _ 
					"ne, @Fax, @LastEditDate, @CreationDate) SET @sync_rowcount = @@rowcount"
		MyBase.InsertCommand.CommandType = CommandType.Text
		MyBase.InsertCommand.Parameters.Add(New SqlParameter("@CustomerID", SqlDbType.NChar))
		MyBase.InsertCommand.Parameters.Add(New SqlParameter("@CompanyName", SqlDbType.NVarChar))
		MyBase.InsertCommand.Parameters.Add(New SqlParameter("@ContactName", SqlDbType.NVarChar))
		MyBase.InsertCommand.Parameters.Add(New SqlParameter("@ContactTitle", SqlDbType.NVarChar))
		MyBase.InsertCommand.Parameters.Add(New SqlParameter("@Address", SqlDbType.NVarChar))
		MyBase.InsertCommand.Parameters.Add(New SqlParameter("@City", SqlDbType.NVarChar))
		MyBase.InsertCommand.Parameters.Add(New SqlParameter("@Region", SqlDbType.NVarChar))
		MyBase.InsertCommand.Parameters.Add(New SqlParameter("@PostalCode", SqlDbType.NVarChar))
		MyBase.InsertCommand.Parameters.Add(New SqlParameter("@Country", SqlDbType.NVarChar))
		MyBase.InsertCommand.Parameters.Add(New SqlParameter("@Phone", SqlDbType.NVarChar))
		MyBase.InsertCommand.Parameters.Add(New SqlParameter("@Fax", SqlDbType.NVarChar))
		MyBase.InsertCommand.Parameters.Add(New SqlParameter("@LastEditDate", SqlDbType.DateTime))
		MyBase.InsertCommand.Parameters.Add(New SqlParameter("@CreationDate", SqlDbType.DateTime))
		MyBase.InsertCommand.Parameters.Add(New SqlParameter("@sync_rowcount", SqlDbType.Int) With {.Direction = ParameterDirection.Output})

		MyBase.DeleteCommand = New SqlCommand
		MyBase.DeleteCommand.CommandText = "DELETE FROM NwindOCS.dbo.Customers WHERE ([CustomerID] = @CustomerID) AND (@sy"& _ 
					"nc_force_write = 1 OR ([LastEditDate] <= @sync_last_received_anchor)) SET @sync"& _ 
					"_rowcount = @@rowcount"
		MyBase.DeleteCommand.CommandType = CommandType.Text
		MyBase.DeleteCommand.Parameters.Add(New SqlParameter("@CustomerID", SqlDbType.NChar))
		MyBase.DeleteCommand.Parameters.Add(New SqlParameter("@sync_force_write", SqlDbType.Bit))
		MyBase.DeleteCommand.Parameters.Add(New SqlParameter("@sync_last_received_anchor", SqlDbType.DateTime))
		MyBase.DeleteCommand.Parameters.Add(New SqlParameter("@sync_rowcount", SqlDbType.Int) With {.Direction = ParameterDirection.Output})

		MyBase.UpdateCommand = New SqlCommand
		MyBase.UpdateCommand.CommandText = "UPDATE NwindOCS.dbo.Customers SET [CompanyName] = @CompanyName, [ContactName] ="& _ 
					" @ContactName, [ContactTitle] = @ContactTitle, [Address] = @Address, [City] = @"& _ 
					"City, [Region] = @Region, [PostalCode] = @PostalCode, [Country] = @Country, [Ph"& _ 
					"one] = @Phone, [Fax] = @Fax, [LastEditDate] = @LastEditDate WHERE ([CustomerID]"& _ 
					" = @CustomerID) AND (@sync_force_write = 1 OR ([LastEditDate] <= @sync_last_rec"& _ 
					"eived_anchor)) SET @sync_rowcount = @@rowcount"
		MyBase.UpdateCommand.CommandType = CommandType.Text
		MyBase.UpdateCommand.Parameters.Add(New SqlParameter("@CompanyName", SqlDbType.NVarChar))
		MyBase.UpdateCommand.Parameters.Add(New SqlParameter("@ContactName", SqlDbType.NVarChar))
		MyBase.UpdateCommand.Parameters.Add(New SqlParameter("@ContactTitle", SqlDbType.NVarChar))
		MyBase.UpdateCommand.Parameters.Add(New SqlParameter("@Address", SqlDbType.NVarChar))
		MyBase.UpdateCommand.Parameters.Add(New SqlParameter("@City", SqlDbType.NVarChar))
		MyBase.UpdateCommand.Parameters.Add(New SqlParameter("@Region", SqlDbType.NVarChar))
		MyBase.UpdateCommand.Parameters.Add(New SqlParameter("@PostalCode", SqlDbType.NVarChar))
		MyBase.UpdateCommand.Parameters.Add(New SqlParameter("@Country", SqlDbType.NVarChar))
		MyBase.UpdateCommand.Parameters.Add(New SqlParameter("@Phone", SqlDbType.NVarChar))
		MyBase.UpdateCommand.Parameters.Add(New SqlParameter("@Fax", SqlDbType.NVarChar))
		MyBase.UpdateCommand.Parameters.Add(New SqlParameter("@LastEditDate", SqlDbType.DateTime))
		MyBase.UpdateCommand.Parameters.Add(New SqlParameter("@CustomerID", SqlDbType.NChar))
		MyBase.UpdateCommand.Parameters.Add(New SqlParameter("@sync_force_write", SqlDbType.Bit))
		MyBase.UpdateCommand.Parameters.Add(New SqlParameter("@sync_last_received_anchor", SqlDbType.DateTime))
		MyBase.UpdateCommand.Parameters.Add(New SqlParameter("@sync_rowcount", SqlDbType.Int) With {.Direction = ParameterDirection.Output})

		MyBase.SelectConflictDeletedRowsCommand = New SqlCommand
		MyBase.SelectConflictDeletedRowsCommand.CommandText = "SELECT [CustomerID], [DeletionDate] FROM [Customers_Tombstone] WHERE ([CustomerI"& _ 
					"D] = @CustomerID)"
		MyBase.SelectConflictDeletedRowsCommand.CommandType = CommandType.Text
		MyBase.SelectConflictDeletedRowsCommand.Parameters.Add(New SqlParameter("@CustomerID", SqlDbType.NChar))

		MyBase.SelectConflictUpdatedRowsCommand = New SqlCommand
		MyBase.SelectConflictUpdatedRowsCommand.CommandText = "SELECT [CustomerID], [CompanyName], [ContactName], [ContactTitle], [Address], [Ci"& _ 
					"ty], [Region], [PostalCode], [Country], [Phone], [Fax], [LastEditDate], [Creatio"& _ 
					"nDate] FROM NwindOCS.dbo.Customers WHERE ([CustomerID] = @CustomerID)"
		MyBase.SelectConflictUpdatedRowsCommand.CommandType = CommandType.Text
		MyBase.SelectConflictUpdatedRowsCommand.Parameters.Add(New SqlParameter("@CustomerID", SqlDbType.NChar))

		MyBase.SelectIncrementalInsertsCommand = New SqlCommand
		MyBase.SelectIncrementalInsertsCommand.CommandText = "SELECT [CustomerID], [CompanyName], [ContactName], [ContactTitle], [Address], [Ci"& _ 
					"ty], [Region], [PostalCode], [Country], [Phone], [Fax] FROM NwindOCS.dbo.Custom"& _ 
					"ers WHERE ([CreationDate] > @sync_last_received_anchor AND [CreationDate] <= @s"& _ 
					"ync_new_received_anchor)"
		MyBase.SelectIncrementalInsertsCommand.CommandType = CommandType.Text
		MyBase.SelectIncrementalInsertsCommand.Parameters.Add(New SqlParameter("@sync_last_received_anchor", SqlDbType.DateTime))
		MyBase.SelectIncrementalInsertsCommand.Parameters.Add(New SqlParameter("@sync_new_received_anchor", SqlDbType.DateTime))

		MyBase.SelectIncrementalDeletesCommand = New SqlCommand
		MyBase.SelectIncrementalDeletesCommand.CommandText = "SELECT [CustomerID], [DeletionDate] FROM [Customers_Tombstone] WHERE (@sync_last_"& _ 
					"received_anchor IS NOT NULL AND [DeletionDate] > @sync_last_received_anchor AND "& _ 
					"[DeletionDate] <= @sync_new_received_anchor)"
		MyBase.SelectIncrementalDeletesCommand.CommandType = CommandType.Text
		MyBase.SelectIncrementalDeletesCommand.Parameters.Add(New SqlParameter("@sync_last_received_anchor", SqlDbType.DateTime))
		MyBase.SelectIncrementalDeletesCommand.Parameters.Add(New SqlParameter("@sync_new_received_anchor", SqlDbType.DateTime))

		MyBase.SelectIncrementalUpdatesCommand = New SqlCommand
		MyBase.SelectIncrementalUpdatesCommand.CommandText = "SELECT [CustomerID], [CompanyName], [ContactName], [ContactTitle], [Address], [Ci"& _ 
					"ty], [Region], [PostalCode], [Country], [Phone], [Fax] FROM NwindOCS.dbo.Custom"& _ 
					"ers WHERE ([LastEditDate] > @sync_last_received_anchor AND [LastEditDate] <= @s"& _ 
					"ync_new_received_anchor AND [CreationDate] <= @sync_last_received_anchor)"
		MyBase.SelectIncrementalUpdatesCommand.CommandType = CommandType.Text
		MyBase.SelectIncrementalUpdatesCommand.Parameters.Add(New SqlParameter("@sync_last_received_anchor", SqlDbType.DateTime))
		MyBase.SelectIncrementalUpdatesCommand.Parameters.Add(New SqlParameter("@sync_new_received_anchor", SqlDbType.DateTime))
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Private Sub InitializeAdapterProperties()
		MyBase.TableName = "Customers"
	End Sub
End Class
