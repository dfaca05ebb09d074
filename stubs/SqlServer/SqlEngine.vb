' Stand-in for SQL Server (not SQL Server itself): runs T-SQL on SQLite through Mono.Data.Sqlite.
' Only what SQLite can't read is rewritten: a database.schema. prefix, SET IDENTITY_INSERT,
' SET @p = @@rowcount (the output parameter @p gets the count of the statement before it),
' SELECT @p = expression as a whole statement (the output parameter @p gets its value),
' GETUTCDATE() and an int IDENTITY primary key, which becomes INTEGER so that SQLite gives a row
' inserted without it the next number after the highest key. Every datetime is stored as text in one sortable format, DateFormat.
Imports System.Data.SqlTypes
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public Enum ColumnKind
    Int
    SmallInt
    TinyInt
    BigInt
    Bit
    Money
    DateTime
    Float
    Text
    Binary
End Enum

Public Class ResultSet
    Public ReadOnly Names As New List(Of String)
    Public ReadOnly Kinds As New List(Of ColumnKind)
    Public ReadOnly Rows As New List(Of Object())
End Class

' What one piece of SQL between two SET @p = @@rowcount gave.
Public Class StatementResult
    Public ReadOnly ResultSets As New List(Of ResultSet)
    Public Verb As String
    Public Count As Integer
End Class

Public Class SqlEngine

    Public Const DateFormat As String = "yyyy-MM-dd HH:mm:ss.fff"

    Private Shared ReadOnly RowCountAssignment As New Regex("SET\s+(@\w+)\s*=\s*@@ROWCOUNT", RegexOptions.IgnoreCase)
    Private Shared ReadOnly SelectAssignment As New Regex("^\s*SELECT\s+(@\w+)\s*=\s*(.+?)[\s;]*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
    Private Shared ReadOnly IdentityInsert As New Regex("SET\s+IDENTITY_INSERT\s+\S+\s+(ON|OFF)", RegexOptions.IgnoreCase)
    Private Shared ReadOnly ThreePartPrefix As New Regex("(\[\w+\]|\w+)\.(\[\w+\]|\w+)\.(?=[\[\w])")
    Private Shared ReadOnly UtcNow As New Regex("GETUTCDATE\s*\(\s*\)", RegexOptions.IgnoreCase)
    Private Shared ReadOnly IdentityKey As New Regex("\bint\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)(?=[^,]*PRIMARY\s+KEY)", RegexOptions.IgnoreCase)
    Private Shared ReadOnly DateText As New Regex("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$")

    Private ReadOnly _connection As SqliteConnection

    Public Sub New(ByVal databaseFile As String)
        _connection = New SqliteConnection("Data Source=" & databaseFile)
        _connection.Open()
    End Sub

    ' A datetime as it is stored: rounded to SQL Server's 1/300 s.
    Public Shared Function FormatDate(ByVal value As Date) As String
        Return New SqlDateTime(value).Value.ToString(DateFormat, CultureInfo.InvariantCulture)
    End Function

    Public Sub RunScript(ByVal path As String)
        Execute(File.ReadAllText(path), New Dictionary(Of String, Object), New Dictionary(Of String, Object))
    End Sub

    ' Runs the SQL with the given parameters; outputs gets each @p of SET @p = @@rowcount and of SELECT @p = expression.
    Public Function Execute(ByVal sql As String, ByVal parameters As IDictionary(Of String, Object), ByVal outputs As IDictionary(Of String, Object)) As List(Of StatementResult)
        Dim text As String = ThreePartPrefix.Replace(IdentityInsert.Replace(sql, ""), "")
        text = IdentityKey.Replace(UtcNow.Replace(text, "'" & FormatDate(Date.UtcNow) & "'"), "INTEGER")
        Dim pieces As String() = RowCountAssignment.Split(text)
        Dim results As New List(Of StatementResult)
        Dim lastCount As Integer = 0
        SyncLock _connection
            For index As Integer = 0 To pieces.Length - 1 Step 2
                If pieces(index).Trim().Trim(";"c).Trim() <> "" Then
                    Dim assignment As Match = SelectAssignment.Match(pieces(index))
                    Dim result As StatementResult = Run(If(assignment.Success, "SELECT " & assignment.Groups(2).Value, pieces(index)), parameters)
                    If assignment.Success Then
                        Dim value As Object = result.ResultSets(0).Rows(0)(0)
                        outputs(assignment.Groups(1).Value) = If(result.ResultSets(0).Kinds(0) = ColumnKind.DateTime, ParseDate(value), value)
                        result.ResultSets.Clear()
                    End If
                    results.Add(result)
                    lastCount = result.Count
                End If
                If index + 1 < pieces.Length Then outputs(pieces(index + 1)) = lastCount
            Next
        End SyncLock
        Return results
    End Function

    Private Function Run(ByVal sql As String, ByVal parameters As IDictionary(Of String, Object)) As StatementResult
        Dim result As New StatementResult()
        result.Verb = sql.Trim().Split(" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf)(0).ToUpperInvariant()
        Using command As New SqliteCommand(sql, _connection)
            For Each parameter As KeyValuePair(Of String, Object) In parameters
                command.Parameters.AddWithValue(parameter.Key, ToSqlite(parameter.Value))
            Next
            Using reader As SqliteDataReader = command.ExecuteReader()
                Do
                    If reader.FieldCount > 0 Then result.ResultSets.Add(ReadResultSet(reader))
                Loop While reader.NextResult()
                result.Count = Math.Max(reader.RecordsAffected, 0)
            End Using
        End Using
        If result.ResultSets.Count > 0 Then result.Count = result.ResultSets(result.ResultSets.Count - 1).Rows.Count
        Return result
    End Function

    Private Shared Function ToSqlite(ByVal value As Object) As Object
        If TypeOf value Is Date Then Return FormatDate(CDate(value))
        If TypeOf value Is Boolean Then Return If(CBool(value), 1, 0)
        If TypeOf value Is Decimal Then Return CDbl(value)
        Return value
    End Function

    Private Shared Function ReadResultSet(ByVal reader As SqliteDataReader) As ResultSet
        Dim resultSet As New ResultSet()
        Dim declared As New List(Of ColumnKind?)
        For column As Integer = 0 To reader.FieldCount - 1
            resultSet.Names.Add(reader.GetName(column))
            declared.Add(KindOf(reader.GetDataTypeName(column)))
        Next
        While reader.Read()
            Dim values(reader.FieldCount - 1) As Object
            reader.GetValues(values)
            resultSet.Rows.Add(values)
        End While
        ' A column without a known declared type (an expression) takes the kind of its first value.
        For column As Integer = 0 To reader.FieldCount - 1
            Dim kind As ColumnKind? = declared(column)
            Dim ordinal As Integer = column
            If Not kind.HasValue Then
                Dim first As Object = resultSet.Rows.Select(Function(row) row(ordinal)).FirstOrDefault(Function(value) Not IsDBNull(value))
                If TypeOf first Is String AndAlso DateText.IsMatch(CStr(first)) Then
                    kind = ColumnKind.DateTime
                ElseIf TypeOf first Is Long OrElse TypeOf first Is Integer Then
                    kind = ColumnKind.BigInt
                ElseIf TypeOf first Is Double Then
                    kind = ColumnKind.Float
                ElseIf TypeOf first Is Byte() Then
                    kind = ColumnKind.Binary
                Else
                    kind = ColumnKind.Text
                End If
            End If
            resultSet.Kinds.Add(kind.Value)
        Next
        Return resultSet
    End Function

    ' The kind of a declared column type, by its first word (int IDENTITY is int).
    Private Shared Function KindOf(ByVal declaredType As String) As ColumnKind?
        Dim word As String = Regex.Match(If(declaredType, ""), "^\s*(\w+)").Groups(1).Value.ToLowerInvariant()
        Select Case word
            Case "int", "integer" : Return ColumnKind.Int
            Case "smallint" : Return ColumnKind.SmallInt
            Case "tinyint" : Return ColumnKind.TinyInt
            Case "bigint" : Return ColumnKind.BigInt
            Case "bit" : Return ColumnKind.Bit
            Case "money", "smallmoney" : Return ColumnKind.Money
            Case "datetime", "smalldatetime" : Return ColumnKind.DateTime
            Case "float", "real" : Return ColumnKind.Float
            Case "nchar", "nvarchar", "ntext", "char", "varchar", "text" : Return ColumnKind.Text
            Case "image", "varbinary", "binary", "blob" : Return ColumnKind.Binary
            Case Else : Return Nothing
        End Select
    End Function

    ' A stored datetime back as a Date; Mono.Data.Sqlite may already have parsed it.
    Public Shared Function ParseDate(ByVal value As Object) As Date
        If TypeOf value Is Date Then Return CDate(value)
        Return Date.ParseExact(CStr(value), DateFormat, CultureInfo.InvariantCulture)
    End Function
End Class
