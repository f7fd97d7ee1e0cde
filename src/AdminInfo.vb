Public Class AdminInfo
    Private Grid As DataGridView
    Private NewAnalysis As Boolean

    ''' <summary>
    ''' The grid whose column 0 lists the job ids that the new one must differ from.
    ''' </summary>
    Public Sub AppointGrid(ByVal g As DataGridView)
        Grid = g
    End Sub

    ''' <summary>
    ''' True when CurrentInputs is not yet listed in the grid. False when it is the analysis in row
    ''' CurrentDBID - 1, whose own job id is then not counted as taken.
    ''' </summary>
    Public Sub SetPurpose(ByVal IsNewAnalysis As Boolean)
        NewAnalysis = IsNewAnalysis
    End Sub

    Private Sub AdminInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = My.Forms.Main.Location
        JobIDText.Text = CurrentInputs.Name
        UserText.Text = CurrentInputs.User
        CustomerText.Text = CurrentInputs.CustomerName
        DateText.Text = CurrentInputs.DateString
        NotesText.Text = CurrentInputs.notes
        JobIDText.Select()
    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        Dim JobID As String = Trim(JobIDText.Text)
        Dim Row As Integer

        If JobID = "" Then
            MsgBox("Enter a job id.")
            Exit Sub
        End If
        If Not Grid Is Nothing Then
            For Row = 0 To Grid.RowCount - 1
                If NewAnalysis Or Row <> CurrentDBID - 1 Then
                    If CStr(Grid.Item(0, Row).Value) = JobID Then
                        MsgBox("The job id " & JobID & " is already used by analysis No. " & CStr(Row + 1) & ".  Enter another one.")
                        Exit Sub
                    End If
                End If
            Next
        End If

        ' Only OK changes CurrentInputs; closing any other way leaves it as it was.
        CurrentInputs.Name = JobID
        CurrentInputs.User = UserText.Text
        CurrentInputs.CustomerName = CustomerText.Text
        CurrentInputs.DateString = DateText.Text
        CurrentInputs.notes = NotesText.Text
        CurrentInputs.AdminSet = True
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
End Class
