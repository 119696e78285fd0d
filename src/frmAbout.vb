''' <summary>
''' Shows the application title and its assembly version, and closes when OK is clicked.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblTitle.Text = "Agilent 8960 Config Reader"
        Me.lblVersion.Text = "Version: " + My.Application.Info.Version.ToString
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
