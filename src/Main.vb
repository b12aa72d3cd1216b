' Holds shared settings and state in the Data module, and a ProgramCore that checks connectivity,
' asks the server for an installer download link and opens the download form. ServerAddress and
' PingHost are read from application settings. Both install paths send their request through
' SendRequest, store any accepted response in InstallerDownloadLink and then show frmDownload,
' which reads that link. InstallDownloadRunning is a shared flag that the download form resets to
' 0 when it stops.
Imports System.Net
Imports System.Net.NetworkInformation
Imports MetroFramework

Module Data
    Public Core As New ProgramCore
    Public temp As String = IO.Path.GetTempPath
    Public ServerAddress As String = ConfigurationManager.AppSettings("ServerAddress")
    Public PingHost As String = ConfigurationManager.AppSettings("PingHost")

    ''' <summary>
    ''' Appending "free" or a registration key gives the full request URL.
    ''' </summary>
    Public ReadOnly GetURLPHP_LINK As String = ServerAddress & "/software/keylock/geturl.php?version="

    Public InstallerDownloadLink As String
    Public InstallDownloadRunning As Integer
End Module

Public Class ProgramCore
    Public Function CheckInternetConnection() As Boolean
        Try
            ' A successful ping returns True at once. Otherwise, opening a stream to ServerAddress
            ' is the fallback test, and any exception from it yields False.
            If PingInternetCheck() = False Then
                Using Client = New WebClient()
                    Using clientStream = Client.OpenRead(ServerAddress)
                        Return True
                    End Using
                End Using
            Else
                Return True
            End If
        Catch
            Return False
        End Try
    End Function
    Public Function PingInternetCheck() As Boolean
        Try
            Dim pingChecker As Ping = New Ping
            ' Sends a 32-byte zero-filled payload and waits at most 1000 ms for the reply.
            Dim pingbytes As Byte() = New Byte(31) {}
            Dim reply As PingReply = pingChecker.Send(PingHost, 1000, pingbytes, New PingOptions)
            If reply.Status = IPStatus.Success Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Sub ExecuteFreeInstall()
        Dim response As String = SendRequest(GetURLPHP_LINK & "free")

        ' Nothing means SendRequest has already shown the WebException, so nothing more is
        ' reported here.
        If (response IsNot Nothing) Then
            If (response <> "incorrect_key") Then
                InstallerDownloadLink = response
                frmDownload.Show()
            Else
                MessageBox.Show("Failed to connect to the server", "Server Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub
    Public Sub ExecuteCommercialInstall(ByVal regKey As String)
        Dim response As String = SendRequest(GetURLPHP_LINK & regKey)

        If (response IsNot Nothing) Then
            If (response = "incorrect_key") Then
                MessageBox.Show("Incorrect registration key entered", "Installation Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                InstallerDownloadLink = response
                frmDownload.Show()
            End If
        End If
    End Sub
    Public Function SendRequest(ByVal url As String) As String
        Try
            Using client = New WebClient()
                ' Returns the whole response body as text. Only WebException is caught, so other
                ' failures, such as a malformed URL rejected by New Uri, reach the caller.
                Return client.DownloadString(New Uri(url))
            End Using
        Catch ex As WebException
            MessageBox.Show("Error while receiving data from the server:" & vbLf & ex.Message, "Server Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
End Class
