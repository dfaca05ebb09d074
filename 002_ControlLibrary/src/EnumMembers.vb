''' <summary>
''' Builds a list pairing each value of enum T with its name, one EnumPair per member, after
''' rejecting non-enum types and enums backed by Int64.
''' </summary>
Friend Class EnumMembers(Of T As Structure)
    Inherits List(Of EnumPair)

    Public Sub New()
        Dim enumType As Type = GetType(T)
        If Not enumType.IsEnum Then Throw New ArgumentException(String.Format("AvailableItems(Of {0}) requires an enum type parameter", GetType(T).Name))
        If [Enum].GetUnderlyingType(GetType(T)) Is GetType(Int64) Then Throw New ArgumentException(String.Format("AvailableItems(Of {0}) can not be Int64r", GetType(T).Name))

        Dim enumValues As Array = [Enum].GetValues(GetType(T))
        ' GetNames lists the names in the same order as GetValues, so each alias keeps its own name.
        Dim enumNames As String() = [Enum].GetNames(GetType(T))
        Dim index As Integer = 0
        ' Each value is converted to Integer, and index advances in step so the nth value gets the
        ' nth name.
        For Each enumValue As Integer In enumValues
            Dim enumName As String = enumNames(index)
            Me.Add(New EnumPair(enumValue, enumName))
            index += 1
        Next
    End Sub
End Class
