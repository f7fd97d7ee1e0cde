''' <summary>
''' A dialog that asks whether to copy a file shipped with the program into the user's working
''' directory. SetVars must be called before the form loads, because Load puts the file name and
''' directory into the labels. Yes checks for the file in the current directory. It then copies it
''' to UserDir\filename, or reports that it is missing and skips it. No just closes the dialog.
''' ExitBELVANEX ends the whole program at once through End.
''' </summary>
Public Class CopyNeededFiles
    Dim UserDir As String
    Dim filename As String

    Private Sub CopyNeededFiles_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Label1.Text = "BELVANEX requires a file named"
        Me.Label2.Text = filename
        Me.Label3.Text = "to be located in the BELVANEX_Net working directory under MyDocuments, in other words, in"

        Me.Label4.Text = UserDir

        Me.Label5.Text = "Do you want BELVANEX_Net to copy the version that came with the distribution into that directory?"

    End Sub

    Public Sub SetVars(ByVal _UserDir As String, ByVal _filename As String)
        UserDir = _UserDir
        filename = _filename
    End Sub

    Private Sub Yes_Click(sender As Object, e As EventArgs) Handles Yes.Click
        If Not My.Computer.FileSystem.FileExists(filename) Then
            MsgBox("The file " & filename & " was not found.  Skipping it.")
            Me.Close()
        Else
            FileCopy(filename, UserDir & "\" & filename)
            Me.Close()
        End If
    End Sub

    Private Sub No_Click(sender As Object, e As EventArgs) Handles No.Click
        Me.Close()
    End Sub

    Private Sub ExitBELVANEX_Click(sender As Object, e As EventArgs) Handles ExitBELVANEX.Click
        End
    End Sub
End Class
