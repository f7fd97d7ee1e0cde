''' <summary>
''' Lets the user pick a unit test folder for the analysis entry at CurrentDBID in RunDatabase. Load
''' places the form at Main's position and fills LB from the subfolders of the UnitTests folder
''' under My Documents. It then selects the entry's current test, unless that test is "NULL".
''' ShowAllCheck switches between listing every folder and listing only unused ones, and each change
''' reloads the list. Button1 or Enter in LB writes the choice into RunDatabase and closes the form.
''' Button2 closes it without writing.
''' </summary>
Public Class SpecifyAsUnitTest
    Private Sub SpecifyAsUnitTest_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = Main.Location
        Call LoadTestsIntoList()

        If RunDatabase(CurrentDBID).UnitTest = "NULL" Then
            Exit Sub
        End If

        ' LB is 0-based, so i - 1 maps the 1-based counter to an index. A match selects that item
        ' after LoadTestsIntoList has already selected index 0.
        For i = 1 To LB.Items.Count()
            If LB.Items.Item(i - 1) = RunDatabase(CurrentDBID).UnitTest Then
                LB.SetSelected(i - 1, True)
            End If
        Next
    End Sub

    Private Sub LoadTestsIntoList()
        Dim UnitTestPath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        UnitTestPath += "\BELVANEX_Net_UserFiles\UnitTests"

        Dim myFileDirectory As New System.IO.DirectoryInfo(UnitTestPath)
        ' Only subfolders become choices; files in UnitTests are ignored.
        Dim myDirectories() As System.IO.DirectoryInfo = myFileDirectory.GetDirectories
        LB.Items.Clear()
        For Each myDirectory In myDirectories
            If ShowAllCheck.CheckState = CheckState.Checked Then
                LB.Items.Add(myDirectory.Name)
            Else ' Don't add unit tests already in use
                Dim UnitTestAlreadyInUse As Boolean = False
                ' Both tables are read 1-based, through their counts; a folder matching any run or
                ' regression entry is hidden, except the selected analysis' own, which Load
                ' preselects.
                For i = 1 To NumDatabase
                    If i <> CurrentDBID And myDirectory.Name = RunDatabase(i).UnitTest Then
                        UnitTestAlreadyInUse = True
                    End If
                Next
                For i = 1 To NumRegression
                    If myDirectory.Name = RegressionDatabase(i).UnitTest Then
                        UnitTestAlreadyInUse = True
                    End If
                Next
                If Not UnitTestAlreadyInUse Then
                    LB.Items.Add(myDirectory.Name)
                End If
            End If
        Next

        ' If no folder qualifies, nothing is selected, so SaveAndClose exits without writing.
        If LB.Items.Count > 0 Then
            LB.SelectedIndex = 0
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Call SaveAndClose()
    End Sub

    Private Sub LB_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LB.KeyPress
        ' Character 13 is the carriage return sent by Enter.
        If Asc(e.KeyChar) = 13 Then
            Call SaveAndClose()
        End If
    End Sub
    Private Sub SaveAndClose()
        If LB.SelectedItem Is Nothing Then
            Exit Sub
        End If
        RunDatabase(CurrentDBID).UnitTest = LB.SelectedItem
        ' Selecting folder "Beam01" gives the name "UnitTest_Beam01".
        RunDatabase(CurrentDBID).Name = "UnitTest_" & LB.SelectedItem
        RunDatabase(CurrentDBID).VerificationValue = 1
        Me.Close()
    End Sub

    Private Sub ShowAllCheck_CheckStateChanged(sender As Object, e As EventArgs) Handles ShowAllCheck.CheckStateChanged
        ' Reloading resets the selection to the first item, and the entry's current test is not
        ' selected again.
        Call LoadTestsIntoList()
    End Sub
End Class
