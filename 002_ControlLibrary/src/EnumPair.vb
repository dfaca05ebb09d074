''' <summary>
''' One member of an enum, as an item of the TestUC combo box: its value and its name.
''' </summary>
Public Class EnumPair

    Private ReadOnly _value As Integer
    Private ReadOnly _name As String

    Public Sub New(ByVal value As Integer, ByVal name As String)
        _value = value
        _name = name
    End Sub

    Public ReadOnly Property Value() As Integer
        Get
            Return _value
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return _name
        End Get
    End Property

    ' The combo box has no DisplayMember, so it shows each item by ToString.
    Public Overrides Function ToString() As String
        Return _name
    End Function
End Class
