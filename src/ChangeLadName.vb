''' <summary>
''' Renames a lading in the run database and the current inputs. List1 is filled through AddToList,
''' and the replacement arrives through ReceiveNewName, which must come before Command1. Command1
''' then replaces each match of IncomingLadName and closes the form.
''' </summary>
Public Class ChangeLadName
    Private newladname As String
    Public Sub AddToList(ByVal s As String)
        List1.Items.Add(s)
    End Sub
    Public Sub ReceiveNewName(ByVal n As String)
        newladname = n
    End Sub

    Private Sub ChangeLadName_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = TheUser.TopPosition
        Me.Left = TheUser.LeftPosition
    End Sub

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Dim i As Integer
        Dim n As Integer = NumDatabase
        ' The loop runs over entries 1 to NumDatabase and is skipped when the count is zero.
        For i = 1 To n
            If RunDatabase(i).LadingName = IncomingLadName Then
                RunDatabase(i).LadingName = newladname
            End If
        Next i
        If CurrentInputs.LadingName = IncomingLadName Then
            CurrentInputs.LadingName = newladname
        End If
        Me.Close()
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        ' The answer is discarded, and the form closes either way with nothing renamed.
        MsgBox("If you do not change those names, you will encounter an error when you try to run them.", MsgBoxStyle.OkCancel, "Notice")
        Me.Close()
    End Sub
End Class
