Imports System.Data.SqlClient
Imports System.IO
Imports Microsoft.Synchronization.Data
Imports Xunit

' Each test gets its own SQL Server stand-in (in-process, on a free port, with NwindOCS.sql) and
' its own client database folder (the DataDirectory of the client connection string).
Public Class SyncTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for every test, so each test gets a new GUID-named folder.
    ''' </summary>
    Private ReadOnly _folder As String = Path.Combine(Path.GetTempPath(), "sync-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _server As SqlServer.TdsServer
    Private ReadOnly _connectionString As String
    ''' <summary>
    ''' The constructor replaces this agent's server provider so that it targets this test's server.
    ''' </summary>
    Private ReadOnly _agent As New NwindOCSSyncAgent()

    Public Sub New()
        Directory.CreateDirectory(_folder)
        _server = New SqlServer.TdsServer(Path.Combine(_folder, "server.db"))
        ' The schema script runs before the server starts.
        _server.RunScript(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "NwindOCS.sql"))
        ' The port returned by Start goes into the connection string, which serves both seeding
        ' and the server provider.
        _connectionString = "Data Source=127.0.0.1," & _server.Start(0) & ";Initial Catalog=NwindOCS;User ID=sync;Password=sync"
        _agent.ServerSyncProvider = New NwindOCSServerSyncProvider(_connectionString)
        ' This must be set before the first Synchronize or LoadDatabase, so the client database
        ' file resolves to this test's folder.
        AppDomain.CurrentDomain.SetData("DataDirectory", _folder)
        ' Seeds six rows: two customers, one employee, one product and two shippers. The tracking
        ' columns are stamped with GETUTCDATE, like the anchor.
        Server("INSERT INTO Customers (CustomerID, CompanyName, City, LastEditDate, CreationDate) VALUES (@p0, @p1, @p2, GETUTCDATE(), GETUTCDATE())", "ALFKI", "Alfreds Futterkiste", "Berlin")
        ' DBNull.Value leaves BONAP's City null, which the first-sync test reads back.
        Server("INSERT INTO Customers (CustomerID, CompanyName, City, LastEditDate, CreationDate) VALUES (@p0, @p1, @p2, GETUTCDATE(), GETUTCDATE())", "BONAP", "Bon app'", DBNull.Value)
        ' A 5000-character note and a byte array exercise long text and binary columns through the
        ' sync.
        Server("INSERT INTO Employees (EmployeeID, LastName, FirstName, BirthDate, Photo, Notes, LastEditDate, CreationDate) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, GETUTCDATE(), GETUTCDATE())",
               1, "Davolio", "Nancy", New Date(1948, 12, 8), New Byte() {1, 2, 3}, New String("n"c, 5000))
        ' 18.5D is a Decimal, so Server sends it as Money.
        Server("INSERT INTO Products (ProductID, ProductName, UnitPrice, UnitsInStock, Discontinued, LastEditDate, CreationDate) VALUES (@p0, @p1, @p2, @p3, @p4, GETUTCDATE(), GETUTCDATE())", 1, "Chai", 18.5D, CShort(39), False)
        Server("INSERT INTO Shippers (ShipperID, CompanyName, Phone, LastEditDate, CreationDate) VALUES (@p0, @p1, @p2, GETUTCDATE(), GETUTCDATE())", 1, "Speedy Express", "(503) 555-9831")
        ' No ShipperID is given, so the identity column assigns it; the first-sync test finds this
        ' row under key 2.
        Server("INSERT INTO Shippers (CompanyName, Phone, LastEditDate, CreationDate) VALUES (@p0, @p1, GETUTCDATE(), GETUTCDATE())", "United Package", "(503) 555-3199")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _server.Stop()
        ' Pooled connections to the stopped server are cleared before the folder is deleted.
        SqlConnection.ClearAllPools()
        Directory.Delete(_folder, True)
    End Sub

    Private Function Server(ByVal sql As String, ByVal ParamArray values As Object()) As Object
        Using connection As New SqlConnection(_connectionString)
            connection.Open()
            Dim command As New SqlCommand(sql, connection)
            For index As Integer = 0 To values.Length - 1
                Dim parameter As SqlParameter = command.Parameters.AddWithValue("@p" & index, values(index))
                ' Decimal values are sent as SqlDbType.Money instead of the type AddWithValue
                ' infers.
                If TypeOf values(index) Is Decimal Then parameter.SqlDbType = SqlDbType.Money
            Next
            Return command.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' The client database is loaded fresh on every call, so it shows the state after the latest
    ''' sync.
    ''' </summary>
    Private Shared Function Client() As DataSet
        Return New NwindOCSClientSyncProvider().LoadDatabase()
    End Function

    ''' <summary>
    ''' Loads the client database, applies the edit and saves it back; the next Synchronize uploads
    ''' these edits, as the tests check.
    ''' </summary>
    Private Shared Sub EditClient(ByVal edit As Action(Of DataSet))
        Dim provider As New NwindOCSClientSyncProvider()
        Dim database As DataSet = provider.LoadDatabase()
        edit(database)
        provider.SaveDatabase(database)
    End Sub

    <Fact>
    Public Sub FirstSync_CreatesTheClientTablesAndDownloadsEveryRow()
        Dim statistics As SyncStatistics = _agent.Synchronize()

        ' Six seeded rows come down and nothing goes up, since the client has no changes yet.
        Assert.Equal(6, statistics.DownloadChangesApplied)
        Assert.Equal(0, statistics.UploadChangesApplied + statistics.UploadChangesFailed)
        ' The first sync creates the client database file in the DataDirectory folder.
        Assert.True(File.Exists(Path.Combine(_folder, "NwindOCS.sdf")))
        Dim data As New NwindOCSDataSet()
        data.Merge(Client())
        Assert.Equal("Alfreds Futterkiste", data.Customers.FindByCustomerID("ALFKI").CompanyName)
        Assert.True(data.Customers.FindByCustomerID("BONAP").IsCityNull())
        Dim employee As NwindOCSDataSet.EmployeesRow = data.Employees(0)
        Assert.Equal("Davolio", employee.LastName)
        Assert.Equal(New Date(1948, 12, 8), employee.BirthDate)
        Assert.Equal(New Byte() {1, 2, 3}, employee.Photo)
        Assert.Equal(5000, employee.Notes.Length)
        Assert.Equal(18.5D, CDec(data.Products.Rows(0)("UnitPrice")))
        Assert.Equal(39S, CShort(data.Products.Rows(0)("UnitsInStock")))
        ' Shipper 2 is the row whose key the server's identity column assigned.
        Assert.Equal("United Package", Client().Tables("Shippers").Rows.Find(2)("CompanyName"))
        Assert.Equal(New String() {"CustomerID"}, Client().Tables("Customers").PrimaryKey.Select(Function(column) column.ColumnName))
    End Sub

    <Fact>
    Public Sub LaterSync_DownloadsEachServerChangeOnce()
        ' The first sync sets the last anchor, so the changes below fall inside the next window.
        _agent.Synchronize()
        Server("INSERT INTO Customers (CustomerID, CompanyName, LastEditDate, CreationDate) VALUES (@p0, @p1, GETUTCDATE(), GETUTCDATE())", "COMMI", "Comercio Mineiro")
        Server("UPDATE Shippers SET CompanyName = @p0, LastEditDate = GETUTCDATE() WHERE ShipperID = @p1", "Speedier Express", 1)
        Server("DELETE FROM Products WHERE ProductID = @p0", 1)
        ' Server deletes are found through the tombstone table, so the test writes the tombstone
        ' row itself.
        Server("INSERT INTO Products_Tombstone (ProductID, DeletionDate) VALUES (@p0, GETUTCDATE())", 1)

        ' Three changes come down: the insert, the update and the delete.
        Assert.Equal(3, _agent.Synchronize().DownloadChangesApplied)
        Dim database As DataSet = Client()
        Assert.NotNull(database.Tables("Customers").Rows.Find("COMMI"))
        Assert.Equal("Speedier Express", database.Tables("Shippers").Rows.Find(1)("CompanyName"))
        Assert.Equal(0, database.Tables("Products").Rows.Count)
        ' With no server change since the last anchor, nothing is downloaded, so each change
        ' reaches the client once.
        Assert.Equal(0, _agent.Synchronize().DownloadChangesApplied)
    End Sub

    <Fact>
    Public Sub ClientChanges_ReachTheServerWithTheirKeys()
        _agent.Synchronize()
        EditClient(Sub(database)
                       ' The client picks ShipperID 10, and the adapter's IDENTITY_INSERT keeps
                       ' that key on the server.
                       database.Tables("Shippers").Rows.Add(10, "Federal Shipping", "(503) 555-9931")
                       database.Tables("Products").Rows.Find(1)("ProductName") = "Chai tea"
                       database.Tables("Employees").Rows.Find(1).Delete()
                       database.Tables("Employees").Rows.Add(2, "Fuller", "Andrew")
                       database.Tables("Products").Rows.Add(2, "Chang")("Discontinued") = False
                       database.Tables("Customers").Rows.Add("COMMI", "Comercio Mineiro")
                       database.Tables("Customers").Rows.Find("ALFKI")("City") = "Hamburg"
                       database.Tables("Customers").Rows.Find("BONAP").Delete()
                       ' Shipper 1 has no server edit since the first sync, so its delete passes
                       ' the anchor check.
                       database.Tables("Shippers").Rows.Find(1).Delete()
                       database.Tables("Shippers").Rows.Find(2)("Phone") = "(503) 555-0000"
                   End Sub)

        Dim statistics As SyncStatistics = _agent.Synchronize()

        ' Ten uploads: four inserts, three updates and three deletes.
        Assert.Equal(10, statistics.UploadChangesApplied)
        Assert.Equal(0, statistics.UploadChangesFailed)
        Assert.Equal("Federal Shipping", Server("SELECT CompanyName FROM Shippers WHERE ShipperID = @p0", 10))
        Assert.Equal("Chai tea", Server("SELECT ProductName FROM Products WHERE ProductID = @p0", 1))
        Assert.Equal("Fuller", Server("SELECT LastName FROM Employees"))
        Assert.Equal("Chang", Server("SELECT ProductName FROM Products WHERE ProductID = @p0", 2))
        Assert.Equal("Comercio Mineiro", Server("SELECT CompanyName FROM Customers WHERE CustomerID = @p0", "COMMI"))
        Assert.Equal("Hamburg", Server("SELECT City FROM Customers WHERE CustomerID = @p0", "ALFKI"))
        ' ALFKI and COMMI remain after BONAP is deleted.
        Assert.Equal(2L, Server("SELECT COUNT(*) FROM Customers"))
        Assert.Equal("(503) 555-0000", Server("SELECT Phone FROM Shippers WHERE ShipperID = @p0", 2))
        ' Shipper 1 is deleted, shipper 2 is kept and shipper 10 is added.
        Assert.Equal(2L, Server("SELECT COUNT(*) FROM Shippers"))

        EditClient(Sub(database)
                       database.Tables("Products").Rows.Find(1)("ProductName") = "Chai tea, 20 bags"
                       database.Tables("Products").Rows.Find(2).Delete()
                       database.Tables("Employees").Rows.Find(2)("Title") = "Vice President, Sales"
                   End Sub)
        ' A second round makes two updates and deletes product 2, a row the client itself inserted
        ' in the first round.
        Assert.Equal(3, _agent.Synchronize().UploadChangesApplied)
        Assert.Equal("Chai tea, 20 bags", Server("SELECT ProductName FROM Products WHERE ProductID = @p0", 1))
        Assert.Equal(1L, Server("SELECT COUNT(*) FROM Products"))
        Assert.Equal("Vice President, Sales", Server("SELECT Title FROM Employees WHERE EmployeeID = @p0", 2))
    End Sub

    <Fact>
    Public Sub FirstSync_UploadsTheRowsOfAnExistingClientTable()
        ' The Shippers table exists on the client before any sync, and AcceptChanges marks its row
        ' unchanged.
        EditClient(Sub(database)
                       Dim shippers As DataTable = database.Tables.Add("Shippers")
                       shippers.Columns.Add("ShipperID", GetType(Integer))
                       shippers.Columns.Add("CompanyName", GetType(String))
                       shippers.Columns.Add("Phone", GetType(String))
                       shippers.Rows.Add(3, "Federal Shipping", "(503) 555-9931")
                       shippers.AcceptChanges()
                   End Sub)

        Dim statistics As SyncStatistics = _agent.Synchronize()

        ' Only the row that already existed is uploaded; the two server shippers then come down,
        ' giving three client rows.
        Assert.Equal(1, statistics.UploadChangesApplied)
        Assert.Equal("Federal Shipping", Server("SELECT CompanyName FROM Shippers WHERE ShipperID = @p0", 3))
        Assert.Equal(3, Client().Tables("Shippers").Rows.Count)
    End Sub

    <Fact>
    Public Sub Conflicts_FailAndTheClientTakesTheServersVersion()
        ' After the first sync, the server edits ALFKI and deletes shipper 2 with a tombstone, and
        ' the client then edits the same two rows.
        _agent.Synchronize()
        Server("UPDATE Customers SET CompanyName = @p0, LastEditDate = GETUTCDATE() WHERE CustomerID = @p1", "Alfreds (server)", "ALFKI")
        Server("DELETE FROM Shippers WHERE ShipperID = @p0", 2)
        Server("INSERT INTO Shippers_Tombstone (ShipperID, DeletionDate) VALUES (@p0, GETUTCDATE())", 2)
        EditClient(Sub(database)
                       database.Tables("Customers").Rows.Find("ALFKI")("CompanyName") = "Alfreds (client)"
                       database.Tables("Shippers").Rows.Find(2)("Phone") = "(503) 555-0000"
                   End Sub)

        Dim statistics As SyncStatistics = _agent.Synchronize()

        ' Both client edits touch rows the server changed after the last anchor, so both count as
        ' failed and neither is applied; for shipper 2 the update finds no row.
        Assert.Equal(2, statistics.UploadChangesFailed)
        Assert.Equal(0, statistics.UploadChangesApplied)
        ' The failed upload leaves the server's value in place, and the same sync brings it down
        ' over the client's edit.
        Assert.Equal("Alfreds (server)", Client().Tables("Customers").Rows.Find("ALFKI")("CompanyName"))
        Assert.Equal("Alfreds (server)", Server("SELECT CompanyName FROM Customers WHERE CustomerID = @p0", "ALFKI"))
        ' The server's tombstone removes shipper 2 from the client.
        Assert.Null(Client().Tables("Shippers").Rows.Find(2))
    End Sub

    <Fact>
    Public Sub Synchronize_RefusesATableThatNoAdapterHas()
        ' Orders has no adapter in NwindOCSServerSyncProvider.
        _agent.SyncTables.Add(New SyncTable With {.TableName = "Orders"})
        Dim refused As InvalidOperationException = Assert.Throws(Of InvalidOperationException)(Function() _agent.Synchronize())
        Assert.Contains("Orders", refused.Message)
        ' Synchronize refuses before the client database file is created.
        Assert.False(File.Exists(Path.Combine(_folder, "NwindOCS.sdf")))
    End Sub
End Class
