<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmError
    Inherits MetroFramework.Forms.MetroForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rtfError = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'rtfError
        '
        Me.rtfError.Location = New System.Drawing.Point(23, 64)
        Me.rtfError.Name = "rtfError"
        Me.rtfError.ReadOnly = True
        Me.rtfError.Size = New System.Drawing.Size(554, 253)
        Me.rtfError.TabIndex = 0
        '
        'frmError
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 340)
        Me.Controls.Add(Me.rtfError)
        Me.Name = "frmError"
        Me.Text = "Error"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rtfError As System.Windows.Forms.RichTextBox
End Class
