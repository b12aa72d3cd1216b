' Stand-in for the MetroFramework UI library, which no package registry here serves:
' only the types and members that the program uses, over the plain Windows Forms controls.
Namespace Forms
    Public Class MetroForm
        Inherits Form

        Public Property Resizable As Boolean
            Get
                Return FormBorderStyle = FormBorderStyle.Sizable
            End Get
            Set(value As Boolean)
                FormBorderStyle = If(value, FormBorderStyle.Sizable, FormBorderStyle.FixedSingle)
            End Set
        End Property
    End Class
End Namespace

Namespace Controls
    Public Class MetroLabel
        Inherits Label
    End Class

    Public Class MetroProgressBar
        Inherits ProgressBar
    End Class

    Public Class MetroButton
        Inherits Button

        Public Property UseSelectable As Boolean
            Get
                Return GetStyle(ControlStyles.Selectable)
            End Get
            Set(value As Boolean)
                SetStyle(ControlStyles.Selectable, value)
            End Set
        End Property
    End Class
End Namespace

Public Class MetroMessageBox
    Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
        Return MessageBox.Show(owner, text, caption, buttons, icon)
    End Function
End Class
