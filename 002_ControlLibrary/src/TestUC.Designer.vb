<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TestUC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.comboBox = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'comboBox
        '
        Me.comboBox.FormattingEnabled = True
        Me.comboBox.Location = New System.Drawing.Point(3, 3)
        Me.comboBox.Name = "comboBox"
        Me.comboBox.Size = New System.Drawing.Size(178, 21)
        Me.comboBox.TabIndex = 0
        '
        'UserControl1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.comboBox)
        Me.Name = "UserControl1"
        Me.Size = New System.Drawing.Size(184, 27)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents comboBox As System.Windows.Forms.ComboBox

End Class
