''' <summary>
''' Dialog telling the user the test set could not be reached; it closes from the button or after
''' opening the help file at topic 1.
''' </summary>
Public Class frmError

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub frmError_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The message is set on load, so this text always replaces whatever the label held before.
        Me.lblmsg.Text = "Can not connect to the test set. Verify IP and try again."
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        DesktopOpener.ShowHelp(Me, "8960_Config_Reader_Help.chm", HelpNavigator.TopicId, "1")
        Me.Close()
    End Sub
End Class
