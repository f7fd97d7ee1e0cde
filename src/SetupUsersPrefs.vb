Public Class SetupUsersPrefs
    ''' <summary>
    ''' The default instance is shown again by each licence check and by Options > User
    ''' Information, so the boxes are filled from TheUser every time it becomes visible.
    ''' </summary>
    Private Sub SetupUsersPrefs_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Then Exit Sub
        UserNameText.Text = TheUser.Name
        CompanyNameText.Text = TheUser.CompanyName
        LicenseKeyText.Text = TheUser.UserPassword
        UserNameText.Select()
    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        TheUser.Name = UserNameText.Text
        TheUser.CompanyName = CompanyNameText.Text
        ' CheckLicenseKey compares this entry against its list after the dialog closes.
        TheUser.UserPassword = LicenseKeyText.Text
        ' Main writes BELVANEX.ini only at shutdown, so the entry is kept now as well.
        TheUser.IO_Prefs(2)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
End Class
