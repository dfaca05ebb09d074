''' <summary>
''' Fills its combo box with the named members of whichever enum type Fill is given.
''' </summary>
Public Class TestUC

    Public Sub Fill(Of T As Structure)()

        Dim allItems As EnumMembers(Of T) = New EnumMembers(Of T)()
        comboBox.DataSource = allItems

    End Sub

End Class
