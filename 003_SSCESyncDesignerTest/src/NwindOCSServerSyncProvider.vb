Public Class ShippersSyncAdapter
    Inherits Global.Microsoft.Synchronization.Data.Server.SyncAdapter
    
    ''' <summary>
    ''' The commands and the TableName must both be set before the adapter is added to a provider;
    ''' TableName ties the adapter to the sync table of the same name.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.InitializeCommands
        Me.InitializeAdapterProperties
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitializeCommands()
        Me.InsertCommand = New Global.System.Data.SqlClient.SqlCommand
        ' The client sends its own ShipperID, so IDENTITY_INSERT is switched on around the insert
        ' and the client's key is kept on the server. SQL Server allows it on only one table per
        ' session, so it is switched off again at the end.
        Me.InsertCommand.CommandText = " SET IDENTITY_INSERT NwindOCS.dbo.Shippers ON INSERT INTO NwindOCS.dbo.Shipp"& _ 
            "ers ([ShipperID], [CompanyName], [Phone], [LastEditDate], [CreationDate]) VALUE"& _ 
            "S (@ShipperID, @CompanyName, @Phone, @LastEditDate, @CreationDate) SET @sync_ro"& _ 
            "wcount = @@rowcount SET IDENTITY_INSERT NwindOCS.dbo.Shippers OFF "
        Me.InsertCommand.CommandType = Global.System.Data.CommandType.Text
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShipperID", Global.System.Data.SqlDbType.Int))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CompanyName", Global.System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Phone", Global.System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LastEditDate", Global.System.Data.SqlDbType.DateTime))
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CreationDate", Global.System.Data.SqlDbType.DateTime))
        ' @sync_rowcount is an output parameter: a value of 0 means the row was not written, and
        ' the upload counts as a conflict instead of an applied change.
        Me.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_rowcount", Global.System.Data.SqlDbType.Int) With {.Direction = Global.System.Data.ParameterDirection.Output})
        Me.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand
        ' The row is deleted only if the server hasn't edited it since the client's last download,
        ' unless @sync_force_write is 1. For example, with a last anchor of 10:00 and a server
        ' edit at 10:05, no row matches and @sync_rowcount is 0.
        Me.DeleteCommand.CommandText = "DELETE FROM NwindOCS.dbo.Shippers WHERE ([ShipperID] = @ShipperID) AND (@sync_"& _ 
            "force_write = 1 OR ([LastEditDate] <= @sync_last_received_anchor)) SET @sync_ro"& _ 
            "wcount = @@rowcount"
        Me.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
        Me.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShipperID", Global.System.Data.SqlDbType.Int))
        Me.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_force_write", Global.System.Data.SqlDbType.Bit))
        Me.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_rowcount", Global.System.Data.SqlDbType.Int) With {.Direction = Global.System.Data.ParameterDirection.Output})
        Me.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand
        ' This uses the same anchor guard as the delete. CreationDate is not updated, so an edited
        ' row stays out of the incremental inserts query.
        Me.UpdateCommand.CommandText = "UPDATE NwindOCS.dbo.Shippers SET [CompanyName] = @CompanyName, [Phone] = @Phone"& _ 
            ", [LastEditDate] = @LastEditDate WHERE ([ShipperID] = @ShipperID) AND (@sync_fo"& _ 
            "rce_write = 1 OR ([LastEditDate] <= @sync_last_received_anchor)) SET @sync_rowcou"& _ 
            "nt = @@rowcount"
        Me.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CompanyName", Global.System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Phone", Global.System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LastEditDate", Global.System.Data.SqlDbType.DateTime))
        ' SqlClient binds parameters by name, so @ShipperID being added after the SET values does
        ' not matter.
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShipperID", Global.System.Data.SqlDbType.Int))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_force_write", Global.System.Data.SqlDbType.Bit))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_rowcount", Global.System.Data.SqlDbType.Int) With {.Direction = Global.System.Data.ParameterDirection.Output})
        ' Both conflict lookups use the key alone: the deleted-rows query reads the tombstone row,
        ' and the updated-rows query reads the current server row with its tracking columns.
        Me.SelectConflictDeletedRowsCommand = New Global.System.Data.SqlClient.SqlCommand
        Me.SelectConflictDeletedRowsCommand.CommandText = "SELECT [ShipperID], [DeletionDate] FROM [Shippers_Tombstone] WHERE ([ShipperID] ="& _ 
            " @ShipperID)"
        Me.SelectConflictDeletedRowsCommand.CommandType = Global.System.Data.CommandType.Text
        Me.SelectConflictDeletedRowsCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShipperID", Global.System.Data.SqlDbType.Int))
        Me.SelectConflictUpdatedRowsCommand = New Global.System.Data.SqlClient.SqlCommand
        Me.SelectConflictUpdatedRowsCommand.CommandText = "SELECT [ShipperID], [CompanyName], [Phone], [LastEditDate], [CreationDate] FROM "& _ 
            "NwindOCS.dbo.Shippers WHERE ([ShipperID] = @ShipperID)"
        Me.SelectConflictUpdatedRowsCommand.CommandType = Global.System.Data.CommandType.Text
        Me.SelectConflictUpdatedRowsCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ShipperID", Global.System.Data.SqlDbType.Int))
        ' This picks rows created in the window after the last anchor, up to and including the new
        ' one. With a last anchor of 10:00 and a new one of 10:10, a row created at 10:05 is sent
        ' and one created at 10:00 is not. Only the three data columns go to the client.
        Me.SelectIncrementalInsertsCommand = New Global.System.Data.SqlClient.SqlCommand
        Me.SelectIncrementalInsertsCommand.CommandText = "SELECT [ShipperID], [CompanyName], [Phone] FROM NwindOCS.dbo.Shippers WHERE ([Cre"& _ 
            "ationDate] > @sync_last_received_anchor AND [CreationDate] <= @sync_new_receive"& _ 
            "d_anchor)"
        Me.SelectIncrementalInsertsCommand.CommandType = Global.System.Data.CommandType.Text
        Me.SelectIncrementalInsertsCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalInsertsCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalDeletesCommand = New Global.System.Data.SqlClient.SqlCommand
        ' The IS NOT NULL test returns no tombstones when there is no last anchor, so a client's
        ' first download never carries deletions.
        Me.SelectIncrementalDeletesCommand.CommandText = "SELECT [ShipperID], [DeletionDate] FROM [Shippers_Tombstone] WHERE (@sync_last_r"& _ 
            "eceived_anchor IS NOT NULL AND [DeletionDate] > @sync_last_received_anchor AND ["& _ 
            "DeletionDate] <= @sync_new_received_anchor)"
        Me.SelectIncrementalDeletesCommand.CommandType = Global.System.Data.CommandType.Text
        Me.SelectIncrementalDeletesCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalDeletesCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalUpdatesCommand = New Global.System.Data.SqlClient.SqlCommand
        ' The condition CreationDate <= last anchor keeps rows created inside the window out of
        ' the updates query. A row created at 10:05 and edited at 10:07 is therefore sent once, as
        ' an insert.
        Me.SelectIncrementalUpdatesCommand.CommandText = "SELECT [ShipperID], [CompanyName], [Phone] FROM NwindOCS.dbo.Shippers WHERE ([Las"& _ 
            "tEditDate] > @sync_last_received_anchor AND [LastEditDate] <= @sync_new_received"& _ 
            "_anchor AND [CreationDate] <= @sync_last_received_anchor)"
        Me.SelectIncrementalUpdatesCommand.CommandType = Global.System.Data.CommandType.Text
        Me.SelectIncrementalUpdatesCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", Global.System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalUpdatesCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", Global.System.Data.SqlDbType.DateTime))
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitializeAdapterProperties()
        ' Adapters are matched to the agent's sync tables by this name; SyncTests checks that a
        ' sync table with no matching adapter makes Synchronize throw.
        Me.TableName = "Shippers"
    End Sub
End Class

Public Class NwindOCSServerSyncProvider
    Inherits Global.Microsoft.Synchronization.Data.Server.DbServerSyncProvider
    
    ''' <summary>
    ''' Each field holds the same adapter that InitializeSyncAdapters puts into SyncAdapters. A
    ''' property setter replaces only the field, not the entry in that list.
    ''' </summary>
    Private _customersSyncAdapter As CustomersSyncAdapter
    
    Private _employeesSyncAdapter As EmployeesSyncAdapter
    
    Private _productsSyncAdapter As ProductsSyncAdapter
    
    Private _shippersSyncAdapter As ShippersSyncAdapter
    
    ''' <summary>
    ''' The connection string comes from the application settings. Construction runs in a fixed
    ''' order: connection, then adapters, then the anchor command.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Dim connectionString As String = My.MySettings.Default.ServerNwindOCSConnectionString
        Me.InitializeConnection(connectionString)
        Me.InitializeSyncAdapters
        Me.InitializeNewAnchorCommand
    End Sub
    
    ''' <summary>
    ''' This lets a caller point the provider at another server; SyncTests passes the connection
    ''' string of its own per-test server here.
    ''' </summary>
    Public Sub New(ByVal connectionString As String)
        MyBase.New
        Me.InitializeConnection(connectionString)
        Me.InitializeSyncAdapters
        Me.InitializeNewAnchorCommand
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property CustomersSyncAdapter() As CustomersSyncAdapter
        Get
            Return Me._customersSyncAdapter
        End Get
        Set
            Me._customersSyncAdapter = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property EmployeesSyncAdapter() As EmployeesSyncAdapter
        Get
            Return Me._employeesSyncAdapter
        End Get
        Set
            Me._employeesSyncAdapter = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property ProductsSyncAdapter() As ProductsSyncAdapter
        Get
            Return Me._productsSyncAdapter
        End Get
        Set
            Me._productsSyncAdapter = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property ShippersSyncAdapter() As ShippersSyncAdapter
        Get
            Return Me._shippersSyncAdapter
        End Get
        Set
            Me._shippersSyncAdapter = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitializeConnection(ByVal connectionString As String)
        ' The connection is created here but not opened.
        Me.Connection = New Global.System.Data.SqlClient.SqlConnection(connectionString)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitializeSyncAdapters()
        ' The adapters are registered in this order: customers, employees, products, then
        ' shippers.
        Me._customersSyncAdapter = New CustomersSyncAdapter
        Me.SyncAdapters.Add(Me._customersSyncAdapter)
        Me._employeesSyncAdapter = New EmployeesSyncAdapter
        Me.SyncAdapters.Add(Me._employeesSyncAdapter)
        Me._productsSyncAdapter = New ProductsSyncAdapter
        Me.SyncAdapters.Add(Me._productsSyncAdapter)
        Me._shippersSyncAdapter = New ShippersSyncAdapter
        Me.SyncAdapters.Add(Me._shippersSyncAdapter)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitializeNewAnchorCommand()
        Me.SelectNewAnchorCommand = New Global.System.Data.SqlClient.SqlCommand
        ' The anchor is read from the server clock in UTC, so the window doesn't depend on the
        ' client's clock and matches tracking columns stamped with GETUTCDATE.
        Me.SelectNewAnchorCommand.CommandText = "select @sync_new_received_anchor = GETUTCDATE()"
        Me.SelectNewAnchorCommand.CommandType = Global.System.Data.CommandType.Text
        Me.SelectNewAnchorCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", Global.System.Data.SqlDbType.DateTime) With {.Direction = Global.System.Data.ParameterDirection.Output})
    End Sub
End Class
