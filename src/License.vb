Public Class License
    ' Label2 holds the statement that Run.vb writes under $License in every input file.
    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
