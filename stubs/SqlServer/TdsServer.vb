' Stand-in for SQL Server (not SQL Server itself): speaks as much TDS 7.4 as SqlClient needs on
' 127.0.0.1 (PRELOGIN without encryption, LOGIN7 with any login, SQL_BATCH, RPC sp_executesql,
' ATTENTION) and hands every statement to SqlEngine.
Imports System.Data.SqlTypes
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Class TdsServer

    ''' <summary>
    ''' Replies always go out in packets of this size, whatever packet size the client asked for in
    ''' LOGIN7, unlike SQL Server, which uses the size it negotiated.
    ''' </summary>
    Private Const PacketSize As Integer = 4096
    ' Latin1_General_CI_AS, the collation sent with every string.
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Private ReadOnly _engine As SqlEngine
    Private _listener As TcpListener

    Public Sub New(ByVal databaseFile As String)
        _engine = New SqlEngine(databaseFile)
    End Sub

    Public Sub RunScript(ByVal path As String)
        _engine.RunScript(path)
    End Sub

    ' Listens on 127.0.0.1; port 0 takes a free port. Returns the port.
    Public Function Start(ByVal port As Integer) As Integer
        _listener = New TcpListener(IPAddress.Loopback, port)
        _listener.Start()
        Dim acceptor As New Thread(AddressOf Accept)
        acceptor.IsBackground = True
        acceptor.Start()
        Return CType(_listener.LocalEndpoint, IPEndPoint).Port
    End Function

    Public Sub [Stop]()
        _listener.Stop()
    End Sub

    Private Sub Accept()
        Try
            While True
                Dim client As TcpClient = _listener.AcceptTcpClient()
                Dim session As New Thread(Sub() Serve(client))
                session.IsBackground = True
                session.Start()
            End While
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Private Sub Serve(ByVal client As TcpClient)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Try
                While True
                    Dim type As Integer
                    Dim message As Byte() = ReadMessage(stream, type)
                    If message Is Nothing Then Exit While
                    Dim reply As New MemoryStream()
                    Select Case type
                        Case &H12 : PreLogin(reply)
                        ' The login message is never read, so any user name and password are
                        ' accepted, unlike SQL Server, which checks the credentials and rejects a
                        ' failed login.
                        Case &H10 : Login(reply)
                        Case &H1 : Batch(message, reply)
                        Case &H3 : Rpc(message, reply)
                        ' A message is read only after the reply to the previous one is written,
                        ' so a batch is never cancelled: it runs to its end and ATTENTION is
                        ' acknowledged afterwards, unlike SQL Server, which stops the running
                        ' batch.
                        Case &H6 : Done(reply, &HFD, &H20, 0, 0)
                        Case Else : Done(reply, &HFD, &H2, 0, 0)
                    End Select
                    WriteMessage(stream, reply.ToArray())
                End While
            Catch ex As IOException
            End Try
        End Using
    End Sub

    ' One whole message: the packets up to the one whose status has bit 0x01.
    Private Shared Function ReadMessage(ByVal stream As Stream, ByRef type As Integer) As Byte()
        Dim message As New MemoryStream()
        Dim header(7) As Byte
        Do
            If Not ReadFully(stream, header, 8) Then Return Nothing
            type = header(0)
            Dim length As Integer = (CInt(header(2)) << 8) Or header(3)
            Dim body(length - 9) As Byte
            If Not ReadFully(stream, body, length - 8) Then Return Nothing
            message.Write(body, 0, length - 8)
        Loop While (header(1) And 1) = 0
        Return message.ToArray()
    End Function

    Private Shared Function ReadFully(ByVal stream As Stream, ByVal buffer As Byte(), ByVal count As Integer) As Boolean
        Dim offset As Integer = 0
        While offset < count
            Dim read As Integer = stream.Read(buffer, offset, count - offset)
            If read <= 0 Then Return False
            offset += read
        End While
        Return True
    End Function

    ' Type 4 packets, split at the packet size.
    Private Shared Sub WriteMessage(ByVal stream As Stream, ByVal data As Byte())
        Dim offset As Integer = 0
        Dim packetId As Integer = 1
        Do
            Dim size As Integer = Math.Min(PacketSize - 8, data.Length - offset)
            Dim last As Boolean = offset + size >= data.Length
            Dim packet(size + 7) As Byte
            packet(0) = 4
            packet(1) = CByte(If(last, 1, 0))
            packet(2) = CByte((size + 8) >> 8)
            packet(3) = CByte((size + 8) And &HFF)
            packet(6) = CByte(packetId And &HFF)
            Array.Copy(data, offset, packet, 8, size)
            stream.Write(packet, 0, packet.Length)
            offset += size
            packetId += 1
        Loop While offset < data.Length
        stream.Flush()
    End Sub

    Private Shared Sub PreLogin(ByVal reply As Stream)
        ' VERSION, ENCRYPTION (0x02: not supported), INSTOPT, THREADID (empty), MARS, terminator.
        Dim options As Byte()() = {New Byte() {11, 0, 0, 0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim offset As Integer = options.Length * 5 + 1
        For index As Integer = 0 To options.Length - 1
            reply.WriteByte(CByte(index))
            reply.WriteByte(CByte(offset >> 8)) : reply.WriteByte(CByte(offset And &HFF))
            reply.WriteByte(0) : reply.WriteByte(CByte(options(index).Length))
            offset += options(index).Length
        Next
        reply.WriteByte(&HFF)
        For Each data As Byte() In options
            reply.Write(data, 0, data.Length)
        Next
    End Sub

    Private Shared Sub Login(ByVal reply As Stream)
        Dim writer As New BinaryWriter(reply, Encoding.Unicode)
        ' ENVCHANGE 7: the collation; SqlClient needs it for every string parameter.
        writer.Write(CByte(&HE3)) : writer.Write(CUShort(3 + Collation.Length))
        ' Only the collation change is sent, whereas SQL Server also reports the database,
        ' language and packet size in ENVCHANGE tokens after a login.
        writer.Write(CByte(7)) : writer.Write(CByte(Collation.Length)) : writer.Write(Collation) : writer.Write(CByte(0))
        ' LOGINACK: interface SQL, TDS 7.4 (big-endian), program name, version 11.0.0.0.
        Dim name As String = "SqlServer stand-in"
        writer.Write(CByte(&HAD)) : writer.Write(CUShort(1 + 4 + 1 + name.Length * 2 + 4))
        writer.Write(CByte(1)) : writer.Write(New Byte() {&H74, 0, 0, &H4})
        WriteBVarChar(writer, name)
        writer.Write(New Byte() {11, 0, 0, 0})
        writer.Flush()
        Done(reply, &HFD, 0, 0, 0)
    End Sub

    Private Sub Batch(ByVal message As Byte(), ByVal reply As Stream)
        Dim headers As Integer = BitConverter.ToInt32(message, 0)
        Dim sql As String = Encoding.Unicode.GetString(message, headers, message.Length - headers)
        Dim outputs As New Dictionary(Of String, Object)
        Try
            Dim results As List(Of StatementResult) = _engine.Execute(sql, New Dictionary(Of String, Object), outputs)
            WriteResults(reply, results, &HFD)
            Done(reply, &HFD, 0, 0, 0)
        Catch ex As Exception When Not TypeOf ex Is IOException
            ' Every failure becomes error 50000, class 16, with the exception's message, so a
            ' SqlException from here never carries the specific error number SQL Server would
            ' give, such as that of a key violation.
            WriteError(reply, ex.Message)
            Done(reply, &HFD, &H2, 0, 0)
        End Try
    End Sub

    Private Sub Rpc(ByVal message As Byte(), ByVal reply As Stream)
        Dim reader As New BinaryReader(New MemoryStream(message), Encoding.Unicode)
        reader.BaseStream.Position = BitConverter.ToInt32(message, 0)
        Dim nameLength As Integer = reader.ReadUInt16()
        ' The procedure's name or id is skipped and every RPC is run as sp_executesql, unlike SQL
        ' Server, which runs the procedure that the request names.
        If nameLength = &HFFFF Then reader.ReadUInt16() Else reader.ReadChars(nameLength)
        reader.ReadUInt16()
        ' sp_executesql: @stmt, @params, then the command's own parameters.
        Dim sql As String = Nothing
        Dim parameters As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Dim outputOrdinals As New List(Of KeyValuePair(Of String, Integer))
        Dim ordinal As Integer = 0
        While reader.BaseStream.Position < reader.BaseStream.Length
            Dim name As String = New String(reader.ReadChars(reader.ReadByte()))
            Dim status As Byte = reader.ReadByte()
            Dim value As Object = ReadValue(reader)
            If ordinal = 0 Then
                sql = CStr(value)
            ElseIf ordinal > 1 Then
                parameters(name) = value
                If (status And 1) <> 0 Then outputOrdinals.Add(New KeyValuePair(Of String, Integer)(name, ordinal))
            End If
            ordinal += 1
        End While
        Dim outputs As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Try
            Dim results As List(Of StatementResult) = _engine.Execute(sql, parameters, outputs)
            WriteResults(reply, results, &HFF)
            Dim writer As New BinaryWriter(reply, Encoding.Unicode)
            For Each output As KeyValuePair(Of String, Integer) In outputOrdinals
                ' RETURNVALUE: ordinal, name, status, user type, flags, DATETIMN(8) for a date else INTN(4), value.
                Dim value As Object = Nothing
                outputs.TryGetValue(output.Key, value)
                ' An output parameter goes back as datetime when its value is a Date and as int
                ' otherwise, whatever type the client declared, unlike SQL Server, which returns
                ' each in its declared type.
                Dim kind As ColumnKind = If(TypeOf value Is Date, ColumnKind.DateTime, ColumnKind.Int)
                writer.Write(CByte(&HAC)) : writer.Write(CUShort(output.Value))
                WriteBVarChar(writer, output.Key)
                writer.Write(CByte(1)) : writer.Write(0) : writer.Write(CUShort(1))
                writer.Write(If(kind = ColumnKind.DateTime, New Byte() {&H6F, 8}, New Byte() {&H26, 4}))
                WriteColumnValue(writer, kind, value)
            Next
            writer.Flush()
            Done(reply, &HFE, 0, 0, 0)
        Catch ex As Exception When Not TypeOf ex Is IOException
            WriteError(reply, ex.Message)
            Done(reply, &HFE, &H2, 0, 0)
        End Try
    End Sub

    ' A parameter's TYPE_INFO and value, for the types SqlClient sends.
    Private Shared Function ReadValue(ByVal reader As BinaryReader) As Object
        Dim type As Byte = reader.ReadByte()
        Select Case type
            Case &H26, &H68, &H6E, &H6F ' INTN, BITN, MONEYN, DATETIMN
                reader.ReadByte()
                Dim length As Integer = reader.ReadByte()
                If length = 0 Then Return DBNull.Value
                Select Case type
                    Case &H26
                        Select Case length
                            Case 1 : Return CInt(reader.ReadByte())
                            Case 2 : Return CInt(reader.ReadInt16())
                            Case 4 : Return reader.ReadInt32()
                            Case Else : Return reader.ReadInt64()
                        End Select
                    Case &H68 : Return reader.ReadByte() <> 0
                    Case &H6E
                        If length = 4 Then Return reader.ReadInt32() / 10000D
                        Dim high As Long = reader.ReadInt32()
                        Return ((high << 32) Or reader.ReadUInt32()) / 10000D
                    Case Else
                        Dim days As Integer = reader.ReadInt32()
                        Return New SqlDateTime(days, CInt(reader.ReadUInt32())).Value
                End Select
            Case &HE7, &HEF, &HA5 ' NVARCHAR, NCHAR, VARBINARY
                Dim maxLength As Integer = reader.ReadUInt16()
                If type <> &HA5 Then reader.ReadBytes(5)
                Dim data As Byte()
                If maxLength = &HFFFF Then
                    data = ReadPlp(reader)
                Else
                    Dim length As Integer = reader.ReadUInt16()
                    data = If(length = &HFFFF, Nothing, reader.ReadBytes(length))
                End If
                Return Decode(data, type)
            Case &H22, &H63 ' IMAGE, NTEXT
                reader.ReadInt32()
                If type = &H63 Then reader.ReadBytes(5)
                Dim length As Integer = reader.ReadInt32()
                Return Decode(If(length = -1, Nothing, reader.ReadBytes(length)), type)
            Case Else
                Throw New NotSupportedException("TDS type 0x" & type.ToString("X2"))
        End Select
    End Function

    Private Shared Function ReadPlp(ByVal reader As BinaryReader) As Byte()
        If reader.ReadUInt64() = ULong.MaxValue Then Return Nothing
        Dim data As New MemoryStream()
        Do
            Dim chunk As Integer = reader.ReadInt32()
            If chunk = 0 Then Exit Do
            data.Write(reader.ReadBytes(chunk), 0, chunk)
        Loop
        Return data.ToArray()
    End Function

    Private Shared Function Decode(ByVal data As Byte(), ByVal type As Byte) As Object
        If data Is Nothing Then Return DBNull.Value
        If type = &HA5 OrElse type = &H22 Then Return data
        Return Encoding.Unicode.GetString(data)
    End Function

    Private Shared Sub WriteResults(ByVal reply As Stream, ByVal results As List(Of StatementResult), ByVal doneToken As Byte)
        For Each result As StatementResult In results
            For Each resultSet As ResultSet In result.ResultSets
                WriteResultSet(reply, resultSet)
            Next
            Dim command As Integer
            Select Case result.Verb
                Case "SELECT" : command = &HC1
                Case "INSERT" : command = &HC3
                Case "DELETE" : command = &HC4
                Case "UPDATE" : command = &HC5
                Case Else : command = 0
            End Select
            Done(reply, doneToken, If(command = 0, &H1, &H11), command, result.Count)
        Next
    End Sub

    Private Shared Sub WriteResultSet(ByVal reply As Stream, ByVal resultSet As ResultSet)
        Dim writer As New BinaryWriter(reply, Encoding.Unicode)
        ' COLMETADATA: user type, flags (nullable), TYPE_INFO, name.
        writer.Write(CByte(&H81)) : writer.Write(CUShort(resultSet.Names.Count))
        For column As Integer = 0 To resultSet.Names.Count - 1
            ' Every column is flagged nullable, unlike SQL Server, which reports each column's own
            ' nullability.
            writer.Write(0) : writer.Write(CUShort(1))
            Select Case resultSet.Kinds(column)
                Case ColumnKind.Int : writer.Write(New Byte() {&H26, 4})
                Case ColumnKind.SmallInt : writer.Write(New Byte() {&H26, 2})
                Case ColumnKind.TinyInt : writer.Write(New Byte() {&H26, 1})
                Case ColumnKind.BigInt : writer.Write(New Byte() {&H26, 8})
                Case ColumnKind.Bit : writer.Write(New Byte() {&H68, 1})
                Case ColumnKind.Money : writer.Write(New Byte() {&H6E, 8})
                Case ColumnKind.DateTime : writer.Write(New Byte() {&H6F, 8})
                Case ColumnKind.Float : writer.Write(New Byte() {&H6D, 8})
                ' Text and binary columns are always described as nvarchar(max) and
                ' varbinary(max), whatever their declared type and length, so their values go out
                ' in PLP chunks, where SQL Server gives the declared type and length.
                Case ColumnKind.Text : writer.Write(New Byte() {&HE7, &HFF, &HFF}) : writer.Write(Collation)
                Case ColumnKind.Binary : writer.Write(New Byte() {&HA5, &HFF, &HFF})
            End Select
            WriteBVarChar(writer, resultSet.Names(column))
        Next
        For Each row As Object() In resultSet.Rows
            writer.Write(CByte(&HD1))
            For column As Integer = 0 To row.Length - 1
                WriteColumnValue(writer, resultSet.Kinds(column), row(column))
            Next
        Next
        writer.Flush()
    End Sub

    Private Shared Sub WriteColumnValue(ByVal writer As BinaryWriter, ByVal kind As ColumnKind, ByVal value As Object)
        Dim isNull As Boolean = value Is Nothing OrElse IsDBNull(value)
        Select Case kind
            Case ColumnKind.Text, ColumnKind.Binary
                If isNull Then
                    writer.Write(ULong.MaxValue)
                    Return
                End If
                Dim data As Byte() = If(kind = ColumnKind.Text, Encoding.Unicode.GetBytes(Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)), CType(value, Byte()))
                writer.Write(CULng(data.Length))
                If data.Length > 0 Then writer.Write(data.Length) : writer.Write(data)
                writer.Write(0)
                Return
        End Select
        If isNull Then
            writer.Write(CByte(0))
            Return
        End If
        Select Case kind
            Case ColumnKind.Int : writer.Write(CByte(4)) : writer.Write(Convert.ToInt32(value))
            Case ColumnKind.SmallInt : writer.Write(CByte(2)) : writer.Write(Convert.ToInt16(value))
            Case ColumnKind.TinyInt : writer.Write(CByte(1)) : writer.Write(Convert.ToByte(value))
            Case ColumnKind.BigInt : writer.Write(CByte(8)) : writer.Write(Convert.ToInt64(value))
            Case ColumnKind.Bit : writer.Write(CByte(1)) : writer.Write(CByte(If(Convert.ToBoolean(value), 1, 0)))
            Case ColumnKind.Float : writer.Write(CByte(8)) : writer.Write(Convert.ToDouble(value))
            Case ColumnKind.Money
                Dim money As Long = CLng(Math.Round(Convert.ToDecimal(value) * 10000D))
                writer.Write(CByte(8)) : writer.Write(CInt(money >> 32)) : writer.Write(CUInt(money And &HFFFFFFFFL))
            Case ColumnKind.DateTime
                Dim stamp As New SqlDateTime(SqlEngine.ParseDate(value))
                writer.Write(CByte(8)) : writer.Write(stamp.DayTicks) : writer.Write(stamp.TimeTicks)
        End Select
    End Sub

    ' ERROR: number 50000, state 1, class 16, message, server, procedure, line.
    Private Shared Sub WriteError(ByVal reply As Stream, ByVal message As String)
        Dim writer As New BinaryWriter(reply, Encoding.Unicode)
        Dim server As String = "127.0.0.1"
        writer.Write(CByte(&HAA))
        writer.Write(CUShort(4 + 1 + 1 + 2 + message.Length * 2 + 1 + server.Length * 2 + 1 + 4))
        writer.Write(50000) : writer.Write(CByte(1)) : writer.Write(CByte(16))
        writer.Write(CUShort(message.Length)) : writer.Write(Encoding.Unicode.GetBytes(message))
        WriteBVarChar(writer, server)
        writer.Write(CByte(0))
        writer.Write(1)
        writer.Flush()
    End Sub

    ' DONE (0xFD), DONEPROC (0xFE) or DONEINPROC (0xFF): status, current command, row count.
    Private Shared Sub Done(ByVal reply As Stream, ByVal token As Byte, ByVal status As Integer, ByVal command As Integer, ByVal count As Long)
        Dim writer As New BinaryWriter(reply)
        writer.Write(token) : writer.Write(CUShort(status)) : writer.Write(CUShort(command)) : writer.Write(count)
        writer.Flush()
    End Sub

    Private Shared Sub WriteBVarChar(ByVal writer As BinaryWriter, ByVal text As String)
        writer.Write(CByte(text.Length))
        writer.Write(Encoding.Unicode.GetBytes(text))
    End Sub
End Class
