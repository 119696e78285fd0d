''' <summary>
''' A window that shows the running application's version number when it loads and closes itself
''' when its OK button is clicked.
''' </summary>
Public Class frmUpdates

    Private Sub frmUpdates_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblVersion.Text = "Installed version: " + My.Application.Info.Version.ToString
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
