Friend Class EnumMembers(Of T As Structure)
    Inherits List(Of EnumPair)

    Public Sub New()
        Dim enumType As Type = GetType(T)
        If Not enumType.IsEnum Then Throw New ArgumentException(String.Format("AvailableItems(Of {0}) requires an enum type parameter", GetType(T).Name))
        If [Enum].GetUnderlyingType(GetType(T)) Is GetType(Int64) Then Throw New ArgumentException(String.Format("AvailableItems(Of {0}) can not be Int64r", GetType(T).Name))

        Dim enumValues As Array = [Enum].GetValues(GetType(T))
        ' Each value is converted to Integer, which is why Int64-based enums are rejected
        ' above.
        For Each enumValue As Integer In enumValues
            ' Aliased members share a value, so they may show the same name.
            Dim enumName As String = [Enum].GetName(GetType(T), enumValue)
            Me.Add(New EnumPair(enumValue, enumName))
        Next
    End Sub
End Class
