' Closes the about dialog when Escape is pressed or when the form or banner receives a mouse
' press, and opens a web page when the link is clicked.
Partial Public Class AboutForm
    Private Sub AboutForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub AboutForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    Private Sub Banner_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, Banner.MouseDown
        Me.Close()
    End Sub

    Private Sub WebsiteLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles WebsiteLink.LinkClicked
        ' Passing a URL to Process.Start hands it to the shell, which opens it with the system's
        ' registered handler for that scheme.
        Process.Start("http://downloads.example/cpinstall")
    End Sub

    Private Sub Banner_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Banner.Click

    End Sub
End Class
