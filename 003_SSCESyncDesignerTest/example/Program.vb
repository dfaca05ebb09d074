Imports Microsoft.Synchronization.Data
Imports SSCESyncDesignerTest

' Syncs with the default agent, then shows the client data through NwindOCSDataSet.
Module Program

    Sub Main()
        ' Applied and failed uploads are counted apart; a failed upload is one the server did not
        ' write.
        Dim statistics As SyncStatistics = NwindOCSSyncAgent.Instance.Synchronize()
        Console.WriteLine("Uploaded {0} changes ({1} failed), downloaded {2}.", statistics.UploadChangesApplied, statistics.UploadChangesFailed, statistics.DownloadChangesApplied)

        Dim data As New NwindOCSDataSet()
        ' The client database is loaded as a plain DataSet and merged into the typed set, so the
        ' typed rows and their null checks can be used below.
        data.Merge(New NwindOCSClientSyncProvider().LoadDatabase())
        For Each customer As NwindOCSDataSet.CustomersRow In data.Customers
            ' Reading a typed column that holds null throws, so IsCityNull is tested before City
            ' is read.
            Console.WriteLine("Customer {0}: {1}, {2}", customer.CustomerID, customer.CompanyName, If(customer.IsCityNull(), "-", customer.City))
        Next
        For Each employee As NwindOCSDataSet.EmployeesRow In data.Employees
            Console.WriteLine("Employee {0}: {1} {2}, {3}", employee.EmployeeID, employee.FirstName, employee.LastName, If(employee.IsTitleNull(), "-", employee.Title))
        Next
        ' Products and Shippers are read by column name through plain DataRow, so a null value
        ' prints as empty text instead of throwing.
        For Each product As DataRow In data.Products.Rows
            Console.WriteLine("Product {0}: {1}, {2}", product("ProductID"), product("ProductName"), product("UnitPrice"))
        Next
        For Each shipper As DataRow In data.Shippers.Rows
            Console.WriteLine("Shipper {0}: {1}, {2}", shipper("ShipperID"), shipper("CompanyName"), shipper("Phone"))
        Next
    End Sub
End Module
