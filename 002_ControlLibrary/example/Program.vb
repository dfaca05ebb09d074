Imports System.Windows.Forms
Imports ControlLibrary

' A form holding a TestUC whose combo box shows the members of DayOfWeek.
Module Program

    Sub Main()
        Application.EnableVisualStyles()
        Dim form As New Form()
        form.Text = "TestUC: DayOfWeek"
        Dim control As New TestUC()
        form.Controls.Add(control)
        control.Fill(Of DayOfWeek)()
        Application.Run(form)
    End Sub
End Module
