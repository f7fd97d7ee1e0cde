Public Class About
    ' Release, Version and Copyright are set by Init, which runs before the Help menu can be used.
    Private Sub About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ReleaseLabel.Text = "Release " & Release
        VersionLabel.Text = "Version " & Version
        CopyrightLabel.Text = "Copyright " & Copyright
    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        Me.Close()
    End Sub
End Class
