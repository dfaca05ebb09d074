' Configures a server-side Sync Framework adapter for NwindOCS.dbo.Employees: the constructor
' builds eight SQL commands keyed on EmployeeID and then names the table the adapter serves. Three
' incremental selects find server changes inside the anchor window (@sync_last_received_anchor,
' @sync_new_received_anchor] through the CreationDate, LastEditDate and DeletionDate columns, so a
' server change is seen only if those columns carry its time. The insert, update and delete
' statements apply client changes and report @sync_rowcount. The two conflict selects return the
' server's live row or its tombstone when that count shows a change was not applied.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Microsoft.Synchronization.Data
Imports Microsoft.Synchronization.Data.Server

Public Class EmployeesSyncAdapter
    Inherits Microsoft.Synchronization.Data.Server.SyncAdapter

    ''' <summary>
    ''' Builds every command and then sets TableName. No command gets a connection or transaction
    ''' here, so whatever executes them has to attach one first.
    ''' </summary>
    Public Sub New()
        Me.InitializeCommands()
        Me.InitializeAdapterProperties()
    End Sub

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this method. Every command is text SQL
    ''' whose parameters SqlClient binds by name, so the order of the Parameters.Add calls need not
    ''' follow the order the names appear in the text.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeCommands()
        Me.InsertCommand = New System.Data.SqlClient.SqlCommand()
        ' IDENTITY_INSERT is switched on around the INSERT so the EmployeeID sent by the client is
        ' stored as is. @@rowcount is copied into @sync_rowcount straight after the INSERT because
        ' the trailing SET statement resets @@rowcount to 0. CreationDate and LastEditDate come
        ' from parameters, so the new row's tracking dates are whatever values are bound.
        Me.InsertCommand.CommandText = " SET IDENTITY_INSERT NwindOCS.dbo.Employees ON INSERT INTO NwindOCS.dbo.Employees"& _ 
        " ([EmployeeID], [LastName], [FirstName], [Title], [TitleOfCourtesy], [BirthDate]"& _ 
        ", [HireDate], [Address], [City], [Region], [PostalCode], [Country], [HomePhone],"& _ 
        " [Extension], [Photo], [Notes], [ReportsTo], [PhotoPath], [LastEditDate], [Creat"& _ 
        "ionDate]) VALUES (@EmployeeID, @LastName, @FirstName, @Title, @TitleOfCourtesy, "& _ 
        "@BirthDate, @HireDate, @Address, @City, @Region, @PostalCode, @Country, @HomePho"& _ 
        "ne, @Extension, @Photo, @Notes, @ReportsTo, @PhotoPath, @LastEditDate, @Creation"& _ 
        "Date) SET @sync_rowcount = @@rowcount SET IDENTITY_INSERT NwindOCS.dbo.Employees "& _ 
        "OFF "
        Me.InsertCommand.CommandType = System.Data.CommandType.Text
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LastName", System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@FirstName", System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Title", System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TitleOfCourtesy", System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@BirthDate", System.Data.SqlDbType.DateTime))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@HireDate", System.Data.SqlDbType.DateTime))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Address", System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@City", System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Region", System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@PostalCode", System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Country", System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@HomePhone", System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Extension", System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Photo", System.Data.SqlDbType.Image))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Notes", System.Data.SqlDbType.NText))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ReportsTo", System.Data.SqlDbType.Int))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@PhotoPath", System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LastEditDate", System.Data.SqlDbType.DateTime))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CreationDate", System.Data.SqlDbType.DateTime))
        ' Output parameter that the runtime reads after execution; 1 means the row went in, and 0
        ' marks the insert as not applied.
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_rowcount", System.Data.SqlDbType.Int) With {.Direction = System.Data.ParameterDirection.Output})
        Me.DeleteCommand = New System.Data.SqlClient.SqlCommand()
        ' The row is removed only when @sync_force_write is 1 or the server copy was last edited
        ' at or before the last download anchor. Example: anchor 10:00 and LastEditDate 10:20
        ' means the server changed the row after the client last received it, so nothing is
        ' deleted and @sync_rowcount is 0. A missing EmployeeID also yields 0.
        Me.DeleteCommand.CommandText = "DELETE FROM NwindOCS.dbo.Employees WHERE ([EmployeeID] = @EmployeeID) AND (@sync"& _ 
        "_force_write = 1 OR ([LastEditDate] <= @sync_last_received_anchor)) SET @sync_ro"& _ 
        "wcount = @@rowcount"
        Me.DeleteCommand.CommandType = System.Data.CommandType.Text
        Me.DeleteCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int))
        Me.DeleteCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_force_write", System.Data.SqlDbType.Bit))
        ' If this anchor is NULL and force_write is 0, the LastEditDate comparison is unknown and
        ' no row matches.
        Me.DeleteCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))
        Me.DeleteCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_rowcount", System.Data.SqlDbType.Int) With {.Direction = System.Data.ParameterDirection.Output})
        Me.UpdateCommand = New System.Data.SqlClient.SqlCommand()
        ' Uses the same guard as the delete, so a server edit after the last anchor blocks the
        ' update unless it is forced. CreationDate is not in the SET list, so an updated row keeps
        ' its creation time and still falls in the window it was first created in. LastEditDate
        ' takes the bound value.
        Me.UpdateCommand.CommandText = "UPDATE NwindOCS.dbo.Employees SET [LastName] = @LastName, [FirstName] = @FirstNa"& _ 
        "me, [Title] = @Title, [TitleOfCourtesy] = @TitleOfCourtesy, [BirthDate] = @BirthD"& _ 
        "ate, [HireDate] = @HireDate, [Address] = @Address, [City] = @City, [Region] = @R"& _ 
        "egion, [PostalCode] = @PostalCode, [Country] = @Country, [HomePhone] = @HomePhon"& _ 
        "e, [Extension] = @Extension, [Photo] = @Photo, [Notes] = @Notes, [ReportsTo] = @"& _ 
        "ReportsTo, [PhotoPath] = @PhotoPath, [LastEditDate] = @LastEditDate WHERE ([Emplo"& _ 
        "yeeID] = @EmployeeID) AND (@sync_force_write = 1 OR ([LastEditDate] <= @sync_las"& _ 
        "t_received_anchor)) SET @sync_rowcount = @@rowcount"
        Me.UpdateCommand.CommandType = System.Data.CommandType.Text
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LastName", System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@FirstName", System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Title", System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TitleOfCourtesy", System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@BirthDate", System.Data.SqlDbType.DateTime))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@HireDate", System.Data.SqlDbType.DateTime))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Address", System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@City", System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Region", System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@PostalCode", System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Country", System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@HomePhone", System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Extension", System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Photo", System.Data.SqlDbType.Image))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Notes", System.Data.SqlDbType.NText))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ReportsTo", System.Data.SqlDbType.Int))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@PhotoPath", System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LastEditDate", System.Data.SqlDbType.DateTime))
        ' The key comes after the column values here, which works only because binding is by name.
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_force_write", System.Data.SqlDbType.Bit))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_rowcount", System.Data.SqlDbType.Int) With {.Direction = System.Data.ParameterDirection.Output})
        ' Returns the tombstone entry for one EmployeeID. This lets a change that affected 0 rows
        ' be matched to a row the server has already deleted, along with when it was deleted.
        Me.SelectConflictDeletedRowsCommand = New System.Data.SqlClient.SqlCommand()
        Me.SelectConflictDeletedRowsCommand.CommandText = "SELECT [EmployeeID], [DeletionDate] FROM [Employees_Tombstone] WHERE ([EmployeeID"& _ 
        "] = @EmployeeID)"
        Me.SelectConflictDeletedRowsCommand.CommandType = System.Data.CommandType.Text
        Me.SelectConflictDeletedRowsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int))
        ' Returns the server's complete current row, including both tracking dates, for the
        ' conflict case where the row still exists.
        Me.SelectConflictUpdatedRowsCommand = New System.Data.SqlClient.SqlCommand()
        Me.SelectConflictUpdatedRowsCommand.CommandText = "SELECT [EmployeeID], [LastName], [FirstName], [Title], [TitleOfCourtesy], [BirthD"& _ 
        "ate], [HireDate], [Address], [City], [Region], [PostalCode], [Country], [HomePho"& _ 
        "ne], [Extension], [Photo], [Notes], [ReportsTo], [PhotoPath], [LastEditDate], [C"& _ 
        "reationDate] FROM NwindOCS.dbo.Employees WHERE ([EmployeeID] = @EmployeeID)"
        Me.SelectConflictUpdatedRowsCommand.CommandType = System.Data.CommandType.Text
        Me.SelectConflictUpdatedRowsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@EmployeeID", System.Data.SqlDbType.Int))
        ' Selects rows created inside the window. The lower bound is exclusive and the upper bound
        ' inclusive, so consecutive windows neither skip nor repeat a row. The tracking columns
        ' are not selected, so only data columns are sent.
        Me.SelectIncrementalInsertsCommand = New System.Data.SqlClient.SqlCommand()
        Me.SelectIncrementalInsertsCommand.CommandText = "SELECT [EmployeeID], [LastName], [FirstName], [Title], [TitleOfCourtesy], [BirthD"& _ 
        "ate], [HireDate], [Address], [City], [Region], [PostalCode], [Country], [HomePho"& _ 
        "ne], [Extension], [Photo], [Notes], [ReportsTo], [PhotoPath] FROM NwindOCS.dbo.E"& _ 
        "mployees WHERE ([CreationDate] > @sync_last_received_anchor AND [CreationDate] <"& _ 
        "= @sync_new_received_anchor)"
        Me.SelectIncrementalInsertsCommand.CommandType = System.Data.CommandType.Text
        Me.SelectIncrementalInsertsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalInsertsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", System.Data.SqlDbType.DateTime))
        ' Selects tombstones whose DeletionDate falls in the same window. The IS NOT NULL test
        ' returns nothing when there is no earlier anchor.
        Me.SelectIncrementalDeletesCommand = New System.Data.SqlClient.SqlCommand()
        Me.SelectIncrementalDeletesCommand.CommandText = "SELECT [EmployeeID], [DeletionDate] FROM [Employees_Tombstone] WHERE (@sync_last"& _ 
        "_received_anchor IS NOT NULL AND [DeletionDate] > @sync_last_received_anchor AND"& _ 
        " [DeletionDate] <= @sync_new_received_anchor)"
        Me.SelectIncrementalDeletesCommand.CommandType = System.Data.CommandType.Text
        Me.SelectIncrementalDeletesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalDeletesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", System.Data.SqlDbType.DateTime))
        ' Selects rows edited inside the window but created at or before the last anchor. Example:
        ' with a last anchor of 10:00 and a new anchor of 11:00, a row created at 10:30 and edited
        ' at 10:45 is sent only by the inserts select. A row created at 09:00 and edited at 10:45
        ' is sent here. So no row is reported as both an insert and an update.
        Me.SelectIncrementalUpdatesCommand = New System.Data.SqlClient.SqlCommand()
        Me.SelectIncrementalUpdatesCommand.CommandText = "SELECT [EmployeeID], [LastName], [FirstName], [Title], [TitleOfCourtesy], [BirthD"& _ 
        "ate], [HireDate], [Address], [City], [Region], [PostalCode], [Country], [HomePho"& _ 
        "ne], [Extension], [Photo], [Notes], [ReportsTo], [PhotoPath] FROM NwindOCS.dbo.E"& _ 
        "mployees WHERE ([LastEditDate] > @sync_last_received_anchor AND [LastEditDate] <"& _ 
        "= @sync_new_received_anchor AND [CreationDate] <= @sync_last_received_anchor)"
        Me.SelectIncrementalUpdatesCommand.CommandType = System.Data.CommandType.Text
        Me.SelectIncrementalUpdatesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalUpdatesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", System.Data.SqlDbType.DateTime))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeAdapterProperties()
        ' This is the name the runtime uses to pair the adapter with the client table of the same
        ' name.
        Me.TableName = "Employees"
    End Sub

End Class
