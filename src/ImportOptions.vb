Public Class ImportOptions
    ' Read by Main's Import Analysis after the dialog closes. An empty _FileName means import nothing.
    Public _FileName As String = ""
    Public _PreFix As String = ""

    ''' <summary>
    ''' The default instance is reused, so each showing starts with no file chosen.
    ''' </summary>
    Private Sub ImportOptions_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Then Exit Sub
        _FileName = ""
        FileNameText.Text = ""
        PreFixText.Text = _PreFix
    End Sub

    Private Sub Browse_Click(sender As Object, e As EventArgs) Handles Browse.Click
        OpenFileDialog1.FileName = FileNameText.Text
        OpenFileDialog1.Filter = "Import/Export Files(*.AFT)|*.AFT"
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            FileNameText.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        _FileName = FileNameText.Text
        _PreFix = PreFixText.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        _FileName = ""
        Me.Close()
    End Sub
End Class
