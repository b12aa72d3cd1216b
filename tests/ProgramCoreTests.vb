' Tests Core's server requests, its connection check and the download form's progress handler
' against the local HTTP server from Server.Program. A shared constructor starts that server on a
' background thread, on the port of ServerAddress.
Imports GetKeyLock
Imports Xunit

Public Class ProgramCoreTests
    Shared Sub New()
        Dim server As New Threading.Thread(Sub() Global.Server.Program.Main({New Uri(ServerAddress).Port.ToString()})) With {.IsBackground = True}
        server.Start()
        ' Main blocks in its listener loop and signals nothing, so the sleep gives the listener
        ' time to start.
        Threading.Thread.Sleep(1000)
    End Sub

    <Fact>
    Public Sub FreeVersionGivesTheInstallerLink()
        Assert.Equal(ServerAddress & "/install.exe", Core.SendRequest(GetURLPHP_LINK & "free"))
    End Sub

    <Fact>
    Public Sub DownloadProgressWithoutTotalSizeLeavesTheBarAtZero()
        Dim form As New frmDownload
        ' The non-public constructor takes progress 0, no user state, 1024 bytes received and a
        ' total of -1, meaning the size is unknown.
        Dim progress = GetType(Net.DownloadProgressChangedEventArgs).GetConstructors(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)(0).Invoke({0, Nothing, 1024L, -1L})
        GetType(frmDownload).GetMethod("DownloadInstaller_ProgressChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {Nothing, progress})
        Assert.Equal(0, form.prgDownload.Value)
    End Sub

    <Fact>
    Public Sub RegistrationKeyIsRefused()
        Assert.Equal("incorrect_key", Core.SendRequest(GetURLPHP_LINK & "ABCD-1234"))
    End Sub

    <Fact>
    Public Sub ConnectionCheckPingsThenOpensTheServer()
        Assert.True(Core.PingInternetCheck())
        Dim server As String = ServerAddress, ping As String = PingHost
        ' The .invalid host never resolves, so the ping check cannot succeed.
        PingHost = "nohost.invalid"
        Try
            Assert.True(Core.CheckInternetConnection())
            ServerAddress = "http://127.0.0.1:1"
            Assert.False(Core.CheckInternetConnection())
        Finally
            ServerAddress = server
            PingHost = ping
        End Try
    End Sub
End Class
