Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Each test fills a real TestUC through Shown and compares what its combo box lists, written as
''' name=value, against what the enum declares.
''' </summary>
Public Class TestUCTests

    ''' <summary>
    ''' The values rise and are not consecutive, so the expected list checks each value and the
    ''' declared order together.
    ''' </summary>
    Public Enum Colour
        Red = 1
        Green = 2
        Blue = 4
    End Enum

    Public Enum Answer
        No = 0
        Yes = 1
        ''' <summary>
        ''' Oui shares the value 1 with Yes, so both names must appear as separate items and neither
        ''' may hide the other.
        ''' </summary>
        Oui = 1
    End Enum

    ''' <summary>
    ''' The underlying type is Long, and the test expects Fill to throw ArgumentException for it.
    ''' </summary>
    Public Enum Wide As Long
        One = 1
    End Enum

    ' Fills a TestUC on a shown form and reads back what its combo box shows.
    Private Shared Function Shown(Of T As Structure)() As List(Of String)
        Using form As New Form()
            Dim control As New TestUC()
            form.Controls.Add(control)
            form.Show()
            control.Fill(Of T)()
            ' The combo box is read as the control's first child, so this helper depends on TestUC
            ' keeping it at index 0.
            Dim combo As ComboBox = CType(control.Controls(0), ComboBox)
            Dim result As New List(Of String)
            For index As Integer = 0 To combo.Items.Count - 1
                Dim pair As EnumPair = CType(combo.Items(index), EnumPair)
                ' The combo box has no DisplayMember, so GetItemText falls back to
                ' EnumPair.ToString, the member name; Red with value 1 becomes "Red=1".
                result.Add(combo.GetItemText(pair) & "=" & pair.Value)
            Next
            Return result
        End Using
    End Function

    <Fact>
    Public Sub Fill_ShowsEachMemberByNameAndValueInOrder()
        Assert.Equal(New String() {"Red=1", "Green=2", "Blue=4"}, Shown(Of Colour)())
    End Sub

    <Fact>
    Public Sub Fill_ShowsEachAliasUnderItsOwnName()
        Dim items As List(Of String) = Shown(Of Answer)()
        Assert.Equal(3, items.Count)
        Assert.Equal("No=0", items(0))
        ' Contains is used here because the test doesn't fix the order of the two aliases, only
        ' the first item.
        Assert.Contains("Yes=1", items)
        Assert.Contains("Oui=1", items)
    End Sub

    <Fact>
    Public Sub Fill_RejectsNonEnumsAndInt64Enums()
        Dim control As New TestUC()
        ' Integer meets the Structure constraint but is not an enum, so the check has to happen
        ' inside Fill.
        Assert.Throws(Of ArgumentException)(Sub() control.Fill(Of Integer)())
        Assert.Throws(Of ArgumentException)(Sub() control.Fill(Of Wide)())
    End Sub
End Class
