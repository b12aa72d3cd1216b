<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    'Form overrides dispose to clean up the component list.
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnFree = New MetroFramework.Controls.MetroButton()
        Me.txtKey = New System.Windows.Forms.TextBox()
        Me.btnCommercial = New MetroFramework.Controls.MetroButton()
        Me.SuspendLayout()
        '
        'btnFree
        '
        Me.btnFree.Location = New System.Drawing.Point(23, 64)
        Me.btnFree.Name = "btnFree"
        Me.btnFree.Size = New System.Drawing.Size(402, 31)
        Me.btnFree.TabIndex = 0
        Me.btnFree.Text = "Install free edition"
        Me.btnFree.UseSelectable = True
        '
        'txtKey
        '
        Me.txtKey.Location = New System.Drawing.Point(23, 112)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(402, 20)
        Me.txtKey.TabIndex = 1
        '
        'btnCommercial
        '
        Me.btnCommercial.Location = New System.Drawing.Point(23, 140)
        Me.btnCommercial.Name = "btnCommercial"
        Me.btnCommercial.Size = New System.Drawing.Size(402, 31)
        Me.btnCommercial.TabIndex = 2
        Me.btnCommercial.Text = "Install commercial edition with this registration key"
        Me.btnCommercial.UseSelectable = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(452, 194)
        Me.Controls.Add(Me.btnCommercial)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.btnFree)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Resizable = False
        Me.Text = "KeyLock Installation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnFree As MetroFramework.Controls.MetroButton
    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    Friend WithEvents btnCommercial As MetroFramework.Controls.MetroButton
End Class
