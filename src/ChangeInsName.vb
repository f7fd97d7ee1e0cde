''' <summary>
''' Renames an insulation in the run database and the current inputs. The caller fills List1 with
''' AddToList and supplies the replacement through ReceiveNewName. Command1 then swaps every match
''' of IncomingInsName and closes the form.
''' </summary>
Public Class ChangeInsName
    Private NewInsName As String
    Private Sub ChangeInsName_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = TheUser.TopPosition
        Me.Left = TheUser.LeftPosition
    End Sub
    Public Sub AddToList(ByVal s As String)
        List1.Items.Add(s)
    End Sub
    Public Sub ReceiveNewName(ByVal n As String)
        NewInsName = n
    End Sub
    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Dim i As Integer
        Dim n As Integer = NumDatabase
        ' Database entries are read from index 1 to NumDatabase, so a count of zero skips the loop
        ' and only CurrentInputs is checked.
        For i = 1 To n
            If RunDatabase(i).InsulationName = IncomingInsName Then
                ' If ReceiveNewName was never called, matching names are set to Nothing.
                RunDatabase(i).InsulationName = NewInsName
            End If
        Next i
        If CurrentInputs.InsulationName = IncomingInsName Then
            CurrentInputs.InsulationName = NewInsName
        End If
        Me.Close()
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        ' The OK/Cancel choice is ignored, so the form always closes with no names changed.
        MsgBox("If you do not change those names, you will encounter an error when you try to run them.", MsgBoxStyle.OkCancel, "Notice")
        Me.Close()
    End Sub
End Class
