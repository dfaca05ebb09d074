' Stand-in for SQL Server (not SQL Server itself): starts the TDS server on 127.0.0.1.
Imports System.Threading

Module Program

    ' mono SqlServer.exe <port> <database file> [script.sql ...]
    Function Main(ByVal args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: mono SqlServer.exe <port> <database file> [script.sql ...]")
            Return 2
        End If
        Dim server As New TdsServer(args(1))
        For Each script As String In args.Skip(2)
            server.RunScript(script)
        Next
        Dim port As Integer = server.Start(Integer.Parse(args(0)))
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:{0}, database {1}", port, args(1))
        Thread.Sleep(Timeout.Infinite)
        Return 0
    End Function
End Module
