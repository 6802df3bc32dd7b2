' Fills this info dialog from application settings and re-enables the main form when the dialog
' closes, whether by OK or otherwise.
Imports AssemblyMetadata

Namespace OblaLix
Public Class About

    Private Sub About_Load(sender As Object, e As EventArgs) Handles Me.Load


        Me.Text = My.Settings.ApplicationName + " " + "Info"
        Me.versionLabel.Text = My.Settings.ApplicationVersion
        Me.developedbyLabel.Text = My.Settings.ApplicationDevelopedby
        Me.developerLabel.Text = My.Settings.ApplicationDeveloper
        Me.websiteLinkLabel.Text = "www.selvotra.com"
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        ' Close below also raises FormClosing, which re-enables the main form again.
        My.Forms.MainForm.Enabled = True
        Me.Close()
    End Sub

    Private Sub websiteLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles websiteLinkLabel.LinkClicked
        ' Opens the address stored in settings, not the label's text.
        Process.Start(My.Settings.ApplicationWebsite)
    End Sub

    Private Sub [About_Closing](sender As Object, e As Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Runs on every way of closing, including the title-bar button.
        My.Forms.MainForm.Enabled = True

    End Sub
End Class
End Namespace
