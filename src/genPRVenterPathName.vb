''' <summary>
''' Dialog that collects a path name; it opens at the main form's position with the name box
''' focused, and only OK sets an OK result.
''' </summary>
Public Class genPRVenterPathName
    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub genPRVenterPathName_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = My.Forms.Main.Location
        PathName.Select()
    End Sub

End Class
