-- The example's own rows for the server (run after NwindOCS.sql, on a new database file).
INSERT INTO Customers (CustomerID, CompanyName, City, LastEditDate, CreationDate) VALUES ('ALFKI', 'Alfreds Futterkiste', 'Berlin', GETUTCDATE(), GETUTCDATE());
INSERT INTO Employees (EmployeeID, LastName, FirstName, Title, LastEditDate, CreationDate) VALUES (1, 'Davolio', 'Nancy', 'Sales Representative', GETUTCDATE(), GETUTCDATE());
INSERT INTO Products (ProductID, ProductName, UnitPrice, Discontinued, LastEditDate, CreationDate) VALUES (1, 'Chai', 18, 0, GETUTCDATE(), GETUTCDATE());
INSERT INTO Shippers (ShipperID, CompanyName, Phone, LastEditDate, CreationDate) VALUES (1, 'Speedy Express', '(503) 555-9831', GETUTCDATE(), GETUTCDATE());
