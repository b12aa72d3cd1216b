' Downloads the installer from InstallerDownloadLink into a temp subfolder and starts it when the
' download completes. Load checks connectivity and shows the form, then DownloadInstaller removes
' any old file and begins an asynchronous download. The download's events update the progress bar
' and label and finally launch the file. Cancel and failure paths go through StopDownload, which
' sets DownloadStopped so the completion handler will not launch the file, and which resets the
' shared InstallDownloadRunning flag.
Imports System.Net
Imports MetroFramework

Public Class frmDownload
    Private Sub frmDownload_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Every close, whether after a successful launch, a cancel or any failure, ends the whole
        ' application.
        Environment.Exit(0)
    End Sub
    Private Sub frmDownload_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not Core.CheckInternetConnection() Then
            MetroMessageBox.Show(Me, "Installation failed: no stable network connection found", "KeyLock Installation", MessageBoxButtons.OK, MessageBoxIcon.Error)
            InstallDownloadRunning = 0
            Me.Close()
            Exit Sub
        End If

        lblDownloaded.TextAlign = ContentAlignment.TopRight
        lblDownloaded.Anchor = AnchorStyles.Right Or AnchorStyles.Top

        prgDownload.Value = 0
        lblStatus.Text = "KeyLock Installer"

        ' Show plus DoEvents paints the form before the download begins, because Load runs before
        ' the form first appears.
        Me.Show()
        Application.DoEvents()

        DownloadClient = New WebClient()

        DownloadInstaller()
    End Sub

    'Installer downloading
    Dim DownloadClient As WebClient

    ''' <summary>
    ''' Stays 0 while the download may still launch the installer; StopDownload sets it to 1.
    ''' </summary>
    Dim DownloadStopped As Integer
    Private Sub DownloadInstaller()
        If Not IO.Directory.Exists(temp & "\KeyLock") Then IO.Directory.CreateDirectory(temp & "\KeyLock")
        Try
            ' Deleting first stops a file from an earlier run being taken as this download's
            ' result. A failed delete aborts the install.
            If IO.File.Exists(temp & "\KeyLock\install.exe") Then
                IO.File.Delete(temp & "\KeyLock\install.exe")
            End If
        Catch ex As Exception
            MetroMessageBox.Show(Me, "Access to " & temp & "\KeyLock\install.exe is denied.", "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Error)
            InstallDownloadRunning = 0
            Me.Close()
            Exit Sub
        End Try
        AddHandler DownloadClient.DownloadProgressChanged, AddressOf DownloadInstaller_ProgressChanged
        AddHandler DownloadClient.DownloadFileCompleted, AddressOf DownloadInstaller_DownloadCompleted
        DownloadClient.DownloadFileAsync(New Uri(InstallerDownloadLink), temp & "\KeyLock\install.exe")
    End Sub
    Private Sub DownloadInstaller_ProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs)
        Dim bytesReceived As Double = e.BytesReceived
        Dim totalBytes As Double = e.TotalBytesToReceive

        ' For example, 5,242,880 of 10,485,760 bytes gives 50 and the label "5 / 10 MB". CInt
        ' rounds the MB figures.
        Dim percentage As Double = bytesReceived / totalBytes * 100

        lblDownloaded.Text = CInt(bytesReceived / 1024 / 1024) & " / " & CInt(totalBytes / 1024 / 1024) & " MB"
        ' Only a positive total moves the bar, since an unknown size gives no usable percentage.
        If totalBytes > 0 Then prgDownload.Value = CInt(Math.Truncate(percentage))
    End Sub
    Private Sub DownloadInstaller_DownloadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        ' This event also fires after a cancel or an error, so both the file's existence and
        ' DownloadStopped decide whether to launch.
        If IO.File.Exists(temp & "\KeyLock\install.exe") Then
            DownloadClient.Dispose()
            Try
                If DownloadStopped = 0 Then
                    Process.Start(temp & "\KeyLock\install.exe")
                Else
                    ' Stopped by the user: the cancel handler has already closed the form.
                    Exit Sub
                End If
            Catch
                MetroMessageBox.Show(Me, "Installation failed: error starting the installer", "KeyLock Installation", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The client was already disposed above, so only the flags are reset here.
                StopDownload(False, False)
                Me.Close()
                Exit Sub
            End Try
            Me.Close()
        Else
            MetroMessageBox.Show(Me, "Installation failed: download error (file not found)", "KeyLock Installation", MessageBoxButtons.OK, MessageBoxIcon.Error)
            StopDownload(False, True)
            Me.Close()
            Exit Sub
        End If
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        If MetroMessageBox.Show(Me, "Cancel installer?", "KeyLock Installation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            StopDownload(True, True)
            Me.Close()
            Exit Sub
        End If
    End Sub
    Private Sub StopDownload(ByVal CancelAsync As Boolean, ByVal DisposeClient As Boolean)
        'Stop download
        DownloadStopped = 1

        ' CancelAsync leads to DownloadFileCompleted, which finds DownloadStopped already set to 1
        ' and skips launching.
        If CancelAsync = True Then DownloadClient.CancelAsync()
        If DisposeClient = True Then DownloadClient.Dispose()

        'Change installing status so we can run this program another time
        InstallDownloadRunning = 0
    End Sub
End Class
