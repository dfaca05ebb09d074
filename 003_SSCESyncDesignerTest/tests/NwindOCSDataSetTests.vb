Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml.Serialization
Imports Xunit

Public Class NwindOCSDataSetTests

    ''' <summary>
    ''' Puts one row in each table the tests rely on: a customer that FindByCustomerID can find, an
    ''' employee, and one order with one detail row, so relation tests have a parent and a child.
    ''' </summary>
    Private Shared Function Filled() As NwindOCSDataSet
        Dim data As New NwindOCSDataSet()
        data.Customers.AddCustomersRow("ALFKI", "Alfreds Futterkiste", "Maria Anders", Nothing, Nothing, "Berlin", Nothing, Nothing, "Germany", Nothing, Nothing)
        ' Rows.Add fills columns in schema order and leaves the remaining columns unset, so only
        ' the leading required columns are given.
        data.Employees.Rows.Add(1, "Davolio", "Nancy")
        data.Orders.Rows.Add(10248)
        ' The detail refers to order 10248, which must already exist or the foreign key constraint
        ' rejects the row.
        data.Order_Details.Rows.Add(10248)
        Return data
    End Function

    <Fact>
    Public Sub Customers_AddFindAndNullColumns()
        Dim data As NwindOCSDataSet = Filled()
        Dim row As NwindOCSDataSet.CustomersRow = data.Customers.FindByCustomerID("ALFKI")
        Assert.Equal("Alfreds Futterkiste", row.CompanyName)
        Assert.Equal("Berlin", row.City)
        Assert.Null(data.Customers.FindByCustomerID("BONAP"))

        Assert.True(row.IsAddressNull())
        ' A typed property throws StrongTypingException on a null column, which is why callers
        ' test IsAddressNull first.
        Assert.Throws(Of StrongTypingException)(Function() row.Address)
        Assert.False(row.IsContactNameNull())
        row.SetContactNameNull()
        Assert.True(row.IsContactNameNull())
        Assert.Throws(Of StrongTypingException)(Function() row.ContactName)
    End Sub

    <Fact>
    Public Sub Customers_TableRulesRejectBadRows()
        Dim customers As NwindOCSDataSet.CustomersDataTable = Filled().Customers
        ' A second row with the key ALFKI breaks the primary key.
        Assert.Throws(Of ConstraintException)(Function() customers.AddCustomersRow("ALFKI", "Other", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing))
        ' CompanyName does not allow null.
        Assert.Throws(Of NoNullAllowedException)(Function() customers.AddCustomersRow("BONAP", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing))
        ' TOOLONG is longer than the CustomerID column's MaxLength, so the add fails with
        ' ArgumentException.
        Assert.Throws(Of ArgumentException)(Function() customers.AddCustomersRow("TOOLONG", "Name", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing))
        ' None of the rejected adds left a row behind, so only the row from Filled remains.
        Assert.Equal(1, customers.Count)
    End Sub

    <Fact>
    Public Sub Customers_RaiseTheFourRowEvents()
        Dim customers As NwindOCSDataSet.CustomersDataTable = New NwindOCSDataSet().Customers
        Dim seen As New List(Of String)
        Dim rows As New List(Of DataRow)
        ' Builds one handler per event, each recording its event name with the action and the row,
        ' so the order across all four events lands in a single list.
        Dim record As Func(Of String, NwindOCSDataSet.CustomersRowChangeEventHandler) =
            Function(name) Sub(sender, e)
                               seen.Add(name & " " & e.Action.ToString())
                               rows.Add(e.Row)
                           End Sub
        AddHandler customers.CustomersRowChanging, record("Changing")
        AddHandler customers.CustomersRowChanged, record("Changed")
        AddHandler customers.CustomersRowDeleting, record("Deleting")
        AddHandler customers.CustomersRowDeleted, record("Deleted")

        Dim row As NwindOCSDataSet.CustomersRow = customers.AddCustomersRow("ALFKI", "Alfreds", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        row.Delete()

        ' Add raises Changing and then Changed; Delete raises Deleting and then Deleted. Every
        ' handler receives the same typed row.
        Assert.Equal(New String() {"Changing Add", "Changed Add", "Deleting Delete", "Deleted Delete"}, seen)
        Assert.All(rows, Sub(seenRow) Assert.Same(row, seenRow))
    End Sub

    <Fact>
    Public Sub Employees_RowsAreTypedEmployeesRows()
        Dim employees As NwindOCSDataSet.EmployeesDataTable = New NwindOCSDataSet().Employees
        Dim photo As Byte() = {1, 2, 3}
        ' The values follow the table's column order, ending with ReportsTo and PhotoPath.
        employees.Rows.Add(2, "Fuller", "Andrew", "Vice President", "Dr.", New Date(1952, 2, 19), New Date(1992, 8, 14),
                           "908 W. Capital Way", "Tacoma", "WA", "98401", "USA", "(206) 555-9482", "3457", photo, "Notes", 1, "http://x/p.bmp")
        Dim row As NwindOCSDataSet.EmployeesRow = Assert.IsType(Of NwindOCSDataSet.EmployeesRow)(employees.Rows(0))
        Assert.Equal(2, row.EmployeeID)
        Assert.Equal("Fuller", row.LastName)
        Assert.Equal("Andrew", row.FirstName)
        Assert.Equal("Vice President", row.Title)
        Assert.Equal("Dr.", row.TitleOfCourtesy)
        Assert.Equal(New Date(1952, 2, 19), row.BirthDate)
        Assert.Equal(New Date(1992, 8, 14), row.HireDate)
        Assert.Equal("908 W. Capital Way", row.Address)
        Assert.Equal("Tacoma", row.City)
        Assert.Equal("WA", row._Region)
        Assert.Equal("98401", row.PostalCode)
        Assert.Equal("USA", row.Country)
        Assert.Equal("(206) 555-9482", row.HomePhone)
        Assert.Equal("3457", row.Extension)
        Assert.Equal(photo, row.Photo)
        Assert.Equal("Notes", row.Notes)
        Assert.Equal(1, row.ReportsTo)
        Assert.Equal("http://x/p.bmp", row.PhotoPath)
        Assert.False(row.IsReportsToNull())
        ' LastName is the second column, and Nothing there breaks its not-null rule.
        Assert.Throws(Of NoNullAllowedException)(Function() employees.Rows.Add(3, Nothing, "Janet"))
    End Sub

    <Fact>
    Public Sub Orders_DeleteAndRekeyCascadeToOrderDetails()
        Dim data As NwindOCSDataSet = Filled()
        ' A second detail row for the same order must be accepted, so OrderID alone is not unique
        ' in Order_Details.
        data.Order_Details.Rows.Add(10248)
        Assert.IsType(Of NwindOCSDataSet.Order_DetailsRow)(data.Order_Details.Rows(0))

        ' Renaming the parent key cascades through the relation, so every detail row takes the new
        ' OrderID.
        data.Orders.Rows(0)("OrderID") = 10300
        Assert.All(data.Order_Details.Rows.Cast(Of DataRow)(), Sub(detail) Assert.Equal(10300, detail("OrderID")))
        ' An OrderID with no matching order breaks the foreign key constraint.
        Assert.Throws(Of InvalidConstraintException)(Function() data.Order_Details.Rows.Add(99999))

        data.Orders.Rows(0).Delete()
        ' Select() leaves out deleted rows, so a length of 0 shows that the delete cascaded to
        ' both details.
        Assert.Equal(0, data.Order_Details.Select().Length)
    End Sub

    ''' <summary>
    ''' Checks that a copy still uses the typed table classes, that the typed properties return the
    ''' same tables as the collection and that the relation exists. With rows, it also checks that
    ''' the data came through.
    ''' </summary>
    Private Shared Sub AssertTypedCopy(ByVal copy As NwindOCSDataSet, ByVal withRows As Boolean)
        Assert.IsType(Of NwindOCSDataSet.CustomersDataTable)(copy.Tables("Customers"))
        Assert.Same(copy.Tables("Employees"), copy.Employees)
        Assert.NotNull(copy.Relations("FK_Order_Details_Orders"))
        If withRows Then
            Assert.Equal("Alfreds Futterkiste", copy.Customers.FindByCustomerID("ALFKI").CompanyName)
            Assert.IsType(Of NwindOCSDataSet.EmployeesRow)(copy.Employees.Rows(0))
            Assert.Equal("Davolio", copy.Employees(0).LastName)
            Assert.Equal(1, copy.Order_Details.Count)
        End If
    End Sub

    <Fact>
    Public Sub DataSet_CloneAndSerializeKeepTheTypedTables()
        Dim data As NwindOCSDataSet = Filled()
        ' Clone copies only the schema, so its copy is checked without rows.
        data.AcceptChanges()
        AssertTypedCopy(CType(data.Clone(), NwindOCSDataSet), False)

        Dim serializer As New XmlSerializer(GetType(NwindOCSDataSet))
        Dim text As New StringWriter()
        serializer.Serialize(text, data)
        ' The XmlSerializer round trip gives back a typed set with its rows.
        AssertTypedCopy(CType(serializer.Deserialize(New StringReader(text.ToString())), NwindOCSDataSet), True)

        Dim formatter As New BinaryFormatter()
        Dim stream As New MemoryStream()
        formatter.Serialize(stream, data)
        stream.Position = 0
        ' The stream is rewound to 0 just before this, otherwise Deserialize would start reading
        ' at the end of the written data.
        AssertTypedCopy(CType(formatter.Deserialize(stream), NwindOCSDataSet), True)

        Dim xml As New StringWriter()
        data.WriteXml(xml)
        Dim read As New NwindOCSDataSet()
        read.ReadXml(New StringReader(xml.ToString()))
        ' ReadXml into a fresh typed set fills its existing typed tables.
        AssertTypedCopy(read, True)

        Dim schemas As New Xml.Schema.XmlSchemaSet()
        ' Both static schema methods are only checked for a non-null result.
        Assert.NotNull(NwindOCSDataSet.GetTypedDataSetSchema(schemas))
        Assert.NotNull(NwindOCSDataSet.CustomersDataTable.GetTypedTableSchema(schemas))
    End Sub
End Class
