''' <summary>
''' Sends each button click to Core: a free install, or a commercial install with the typed key.
''' </summary>
Public Class frmMain
    Private Sub btnFree_Click(sender As Object, e As EventArgs) Handles btnFree.Click
        Core.ExecuteFreeInstall()
    End Sub
    Private Sub btnCommercial_Click(sender As Object, e As EventArgs) Handles btnCommercial.Click
        Core.ExecuteCommercialInstall(txtKey.Text)
    End Sub
End Class
