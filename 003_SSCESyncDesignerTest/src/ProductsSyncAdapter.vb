' Sets up a server-side Sync Framework adapter for NwindOCS.dbo.Products, keyed on ProductID, with
' the same eight-command layout as the Employees adapter. Anchor-window selects report created,
' edited and deleted rows using CreationDate, LastEditDate and the Products_Tombstone table.
' Guarded insert, update and delete statements apply client changes and return @sync_rowcount. Two
' lookups supply the server's row or tombstone when a change does not apply. The constructor fills
' in the commands first and then sets TableName.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Microsoft.Synchronization.Data
Imports Microsoft.Synchronization.Data.Server

Public Class ProductsSyncAdapter
    Inherits Microsoft.Synchronization.Data.Server.SyncAdapter

    ''' <summary>
    ''' Produces a fully configured adapter. Connections are not set on any command here.
    ''' </summary>
    Public Sub New()
        Me.InitializeCommands()
        Me.InitializeAdapterProperties()
    End Sub

    ''' <summary>
    ''' Parameters are matched to the SQL text by name rather than by position.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeCommands()
        Me.InsertCommand = New System.Data.SqlClient.SqlCommand()
        ' SQL Server lets only one table per session have IDENTITY_INSERT ON. Turning it OFF at
        ' the end of the batch frees it for another table's insert. The row count is stored before
        ' that SET, because a SET statement resets @@rowcount.
        Me.InsertCommand.CommandText = " SET IDENTITY_INSERT NwindOCS.dbo.Products ON INSERT INTO NwindOCS.dbo.Products"& _ 
        " ([ProductID], [ProductName], [SupplierID], [CategoryID], [QuantityPerUnit], [Uni"& _ 
        "tPrice], [UnitsInStock], [UnitsOnOrder], [ReorderLevel], [Discontinued], [LastEd"& _ 
        "itDate], [CreationDate]) VALUES (@ProductID, @ProductName, @SupplierID, @Categor"& _ 
        "yID, @QuantityPerUnit, @UnitPrice, @UnitsInStock, @UnitsOnOrder, @ReorderLevel, "& _ 
        "@Discontinued, @LastEditDate, @CreationDate) SET @sync_rowcount = @@rowcount SET "& _ 
        "IDENTITY_INSERT NwindOCS.dbo.Products OFF "
        Me.InsertCommand.CommandType = System.Data.CommandType.Text
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ProductID", System.Data.SqlDbType.Int))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ProductName", System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@SupplierID", System.Data.SqlDbType.Int))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CategoryID", System.Data.SqlDbType.Int))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@QuantityPerUnit", System.Data.SqlDbType.NVarChar))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@UnitPrice", System.Data.SqlDbType.Money))
        ' The three stock counts bind as SmallInt, so a value outside -32,768 to 32,767 fails when
        ' the command executes. UnitPrice binds as Money and Discontinued as Bit.
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@UnitsInStock", System.Data.SqlDbType.SmallInt))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@UnitsOnOrder", System.Data.SqlDbType.SmallInt))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ReorderLevel", System.Data.SqlDbType.SmallInt))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Discontinued", System.Data.SqlDbType.Bit))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LastEditDate", System.Data.SqlDbType.DateTime))
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CreationDate", System.Data.SqlDbType.DateTime))
        ' The runtime reads this after execution, and 0 means the client's insert was not applied.
        Me.InsertCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_rowcount", System.Data.SqlDbType.Int) With {.Direction = System.Data.ParameterDirection.Output})
        Me.DeleteCommand = New System.Data.SqlClient.SqlCommand()
        ' Example: with a last anchor of 14:00, a server LastEditDate of 13:50 lets the delete run
        ' and the count is 1. A LastEditDate of 14:05 leaves the row in place with a count of 0
        ' unless @sync_force_write is 1.
        Me.DeleteCommand.CommandText = "DELETE FROM NwindOCS.dbo.Products WHERE ([ProductID] = @ProductID) AND (@sync_fo"& _ 
        "rce_write = 1 OR ([LastEditDate] <= @sync_last_received_anchor)) SET @sync_rowco"& _ 
        "unt = @@rowcount"
        Me.DeleteCommand.CommandType = System.Data.CommandType.Text
        Me.DeleteCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ProductID", System.Data.SqlDbType.Int))
        Me.DeleteCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_force_write", System.Data.SqlDbType.Bit))
        Me.DeleteCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))
        Me.DeleteCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_rowcount", System.Data.SqlDbType.Int) With {.Direction = System.Data.ParameterDirection.Output})
        Me.UpdateCommand = New System.Data.SqlClient.SqlCommand()
        ' Writes every data column and LastEditDate under the same anchor guard as the delete.
        ' CreationDate stays untouched, so the product is not treated as newly created afterwards.
        Me.UpdateCommand.CommandText = "UPDATE NwindOCS.dbo.Products SET [ProductName] = @ProductName, [SupplierID] = @S"& _ 
        "upplierID, [CategoryID] = @CategoryID, [QuantityPerUnit] = @QuantityPerUnit, [Uni"& _ 
        "tPrice] = @UnitPrice, [UnitsInStock] = @UnitsInStock, [UnitsOnOrder] = @UnitsOnO"& _ 
        "rder, [ReorderLevel] = @ReorderLevel, [Discontinued] = @Discontinued, [LastEditD"& _ 
        "ate] = @LastEditDate WHERE ([ProductID] = @ProductID) AND (@sync_force_write = 1"& _ 
        " OR ([LastEditDate] <= @sync_last_received_anchor)) SET @sync_rowcount = @@rowcou"& _ 
        "nt"
        Me.UpdateCommand.CommandType = System.Data.CommandType.Text
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ProductName", System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@SupplierID", System.Data.SqlDbType.Int))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CategoryID", System.Data.SqlDbType.Int))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@QuantityPerUnit", System.Data.SqlDbType.NVarChar))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@UnitPrice", System.Data.SqlDbType.Money))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@UnitsInStock", System.Data.SqlDbType.SmallInt))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@UnitsOnOrder", System.Data.SqlDbType.SmallInt))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ReorderLevel", System.Data.SqlDbType.SmallInt))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Discontinued", System.Data.SqlDbType.Bit))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LastEditDate", System.Data.SqlDbType.DateTime))
        ' Placing the key last is harmless because SqlClient matches parameters by name.
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ProductID", System.Data.SqlDbType.Int))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_force_write", System.Data.SqlDbType.Bit))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))
        Me.UpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_rowcount", System.Data.SqlDbType.Int) With {.Direction = System.Data.ParameterDirection.Output})
        Me.SelectConflictDeletedRowsCommand = New System.Data.SqlClient.SqlCommand()
        ' Returns the tombstone row for one ProductID, giving its DeletionDate when a client
        ' change found the product already deleted on the server.
        Me.SelectConflictDeletedRowsCommand.CommandText = "SELECT [ProductID], [DeletionDate] FROM [Products_Tombstone] WHERE ([ProductID] ="& _ 
        " @ProductID)"
        Me.SelectConflictDeletedRowsCommand.CommandType = System.Data.CommandType.Text
        Me.SelectConflictDeletedRowsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ProductID", System.Data.SqlDbType.Int))
        Me.SelectConflictUpdatedRowsCommand = New System.Data.SqlClient.SqlCommand()
        ' Returns the whole live server row, tracking dates included, to compare against a client
        ' change that affected 0 rows.
        Me.SelectConflictUpdatedRowsCommand.CommandText = "SELECT [ProductID], [ProductName], [SupplierID], [CategoryID], [QuantityPerUnit],"& _ 
        " [UnitPrice], [UnitsInStock], [UnitsOnOrder], [ReorderLevel], [Discontinued], [La"& _ 
        "stEditDate], [CreationDate] FROM NwindOCS.dbo.Products WHERE ([ProductID] = @Pro"& _ 
        "ductID)"
        Me.SelectConflictUpdatedRowsCommand.CommandType = System.Data.CommandType.Text
        Me.SelectConflictUpdatedRowsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ProductID", System.Data.SqlDbType.Int))
        Me.SelectIncrementalInsertsCommand = New System.Data.SqlClient.SqlCommand()
        ' Selects products whose CreationDate lies in (last anchor, new anchor]. The tracking
        ' dates are left out of the result, so the client receives only product data.
        Me.SelectIncrementalInsertsCommand.CommandText = "SELECT [ProductID], [ProductName], [SupplierID], [CategoryID], [QuantityPerUnit],"& _ 
        " [UnitPrice], [UnitsInStock], [UnitsOnOrder], [ReorderLevel], [Discontinued] FROM"& _ 
        " NwindOCS.dbo.Products WHERE ([CreationDate] > @sync_last_received_anchor AND [C"& _ 
        "reationDate] <= @sync_new_received_anchor)"
        Me.SelectIncrementalInsertsCommand.CommandType = System.Data.CommandType.Text
        Me.SelectIncrementalInsertsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalInsertsCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalDeletesCommand = New System.Data.SqlClient.SqlCommand()
        ' Selects products deleted within the window. The NULL check makes this return no rows
        ' when no previous anchor exists.
        Me.SelectIncrementalDeletesCommand.CommandText = "SELECT [ProductID], [DeletionDate] FROM [Products_Tombstone] WHERE (@sync_last_re"& _ 
        "ceived_anchor IS NOT NULL AND [DeletionDate] > @sync_last_received_anchor AND [D"& _ 
        "eletionDate] <= @sync_new_received_anchor)"
        Me.SelectIncrementalDeletesCommand.CommandType = System.Data.CommandType.Text
        Me.SelectIncrementalDeletesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalDeletesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalUpdatesCommand = New System.Data.SqlClient.SqlCommand()
        ' Example: with a last anchor of 08:00 and a new anchor of 09:00, a product created at
        ' 07:00 and edited at 08:30 appears here. One created at 08:10 and edited at 08:30 is left
        ' to the inserts select, because its CreationDate is after the last anchor.
        Me.SelectIncrementalUpdatesCommand.CommandText = "SELECT [ProductID], [ProductName], [SupplierID], [CategoryID], [QuantityPerUnit],"& _ 
        " [UnitPrice], [UnitsInStock], [UnitsOnOrder], [ReorderLevel], [Discontinued] FROM"& _ 
        " NwindOCS.dbo.Products WHERE ([LastEditDate] > @sync_last_received_anchor AND [La"& _ 
        "stEditDate] <= @sync_new_received_anchor AND [CreationDate] <= @sync_last_receive"& _ 
        "d_anchor)"
        Me.SelectIncrementalUpdatesCommand.CommandType = System.Data.CommandType.Text
        Me.SelectIncrementalUpdatesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_last_received_anchor", System.Data.SqlDbType.DateTime))
        Me.SelectIncrementalUpdatesCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sync_new_received_anchor", System.Data.SqlDbType.DateTime))
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeAdapterProperties()
        ' The runtime matches this adapter to the client's "Products" table by this name.
        Me.TableName = "Products"
    End Sub

End Class
