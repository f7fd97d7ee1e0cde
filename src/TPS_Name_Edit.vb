' Form that edits one TPS entry's name and solver settings. Receive must set the index before the
' form loads, Load fills the boxes from TPS(Cur_TPS), and Button1 validates the input before
' writing it back, while Button2 closes without saving.
Imports WindowsApplication1.TPS_RawMatClass
Public Class TPS_Name_Edit

    Inherits System.Windows.Forms.Form
    Dim Cur_TPS As Integer      'the number of the TPS we wish to edit

    ''' <summary>
    ''' Must run before the form is shown, because the Load handler reads TPS(Cur_TPS).
    ''' </summary>
    Sub Receive(ByVal incoming_Cur_TPS As Integer)
        Cur_TPS = incoming_Cur_TPS
    End Sub


    Private Sub TPS_Name_Edit_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Label3 keeps the name as it was loaded, and Button1 uses it to let the entry keep its
        ' own name.
        Label3.Text = TPS(Cur_TPS).Name
        TextBox1.Text = TPS(Cur_TPS).Name
        TextBox2.Text = TPS(Cur_TPS).solverMaxIterations
        TextBox3.Text = TPS(Cur_TPS).solverRelaxation

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If (TextBox1.Text = "") Then
            MsgBox("Blank name not allowed")
            Exit Sub
        End If
        Dim i As Integer

        For i = 1 To NumTPS

            ' A match is rejected only if it differs from the loaded name, so resaving "Foam" as
            ' "Foam" passes.
            If (TPS(i).Name = TextBox1.Text) And TPS(i).Name <> Label3.Text Then
                MsgBox("That name is already taken.  Please choose a different one.", , "Note")
                Exit Sub
            End If
        Next

        Dim newIterations As Integer
        Dim newRelaxation As Double
        Try
            ' Text like "abc" raises InvalidCastException, and values beyond the Integer range
            ' raise OverflowException.
            newIterations = CInt(TextBox2.Text)
            newRelaxation = CDbl(TextBox3.Text)
        Catch ex As InvalidCastException
            MsgBox("Please enter numeric values for iterations and relaxation.", , "Note")
            Exit Sub
        Catch ex As OverflowException
            MsgBox("Please enter numeric values for iterations and relaxation.", , "Note")
            Exit Sub
        End Try

        ' Nothing is written until every check has passed, so a rejected input leaves the TPS
        ' entry unchanged.
        TPS(Cur_TPS).Name = TextBox1.Text
        TPS(Cur_TPS).solverMaxIterations = newIterations
        TPS(Cur_TPS).solverRelaxation = newRelaxation

        Me.Close()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub
End Class
