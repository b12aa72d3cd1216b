' Routes unhandled exceptions from the application framework, the AppDomain and Windows Forms
' threads into one error dialog, then ends the process. Startup registers the two extra handlers,
' and each handler passes its exception to ShowDebugOutput.
Namespace My

    Partial Friend Class MyApplication

        Private Sub ShowDebugOutput(ByVal ex As System.Exception)
            Dim errorForm As New Global.GetKeyLock.frmError
            errorForm.rtfError.AppendText(ex.ToString())
            errorForm.ShowDialog()
            ' Ends the process with exit code 0 once the modal dialog closes, so execution never
            ' continues after the error.
            System.Environment.Exit(0)
        End Sub

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            AddHandler System.AppDomain.CurrentDomain.UnhandledException, AddressOf AppDomain_UnhandledException
            AddHandler System.Windows.Forms.Application.ThreadException, AddressOf app_ThreadException
        End Sub

        Private Sub app_ThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
            ' Re-invokes itself on the main form's thread through the delegate declared below, so
            ' the error form is created and shown on the UI thread.
            If MainForm.InvokeRequired Then
                MainForm.Invoke(New SafeApplicationThreadException(AddressOf app_ThreadException), New Object() {sender, e})
            Else
                ShowDebugOutput(e.Exception)
            End If
        End Sub

        Private Sub AppDomain_UnhandledException(ByVal sender As Object, ByVal e As System.UnhandledExceptionEventArgs)
            ' ExceptionObject is typed Object, and CType expects it to be an Exception.
            ShowDebugOutput(CType(e.ExceptionObject, System.Exception))
        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ShowDebugOutput(e.Exception)
        End Sub

        Private Delegate Sub SafeApplicationThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)

    End Class

End Namespace
