Public Class PRV_ManageDB

    'This form performs centralized memory management.  It keeps track of the current set of PRVs.
    'The user sees differnt versions of the PRVs, but this version is written to the database.
    'If the tool is cancelled all memory should be restored to a known state which existed before the tool was opened.  This known state is kept in a file defined by the variable tmpFile.
    Dim MyPRV As PRV  'The buffer space for the copy/paste function.
    Dim tmpFile As String 'This file stores the pre-existing PRD information until the user either approves the newly defined PRD inputs or hits cancel.


    Private Sub PRV_ManageDB_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim unitID As Integer
        ' The session timestamp in the backup file name keeps each session's backup separate.
        tmpFile = UserDir + "\PRD_backup.db" + ThisSessionDateTime

        ' Mode 2 writes the current set into the backup file that the Cancel button reads back
        ' with mode 1.
        unitID = GlobalErrors.Open_File_GetUnitID(tmpFile, 2, "PRV Manager Window", GlobalErrors.Standard_LoadBackup_Error, GlobalErrors.Standard_LoadBackup_Action)
        ' If the backup cannot be opened, no backup is written.
        If unitID <> 0 Then
            Call IO_PRVDatabaseFile_CommandDriven(2, unitID)
            Call GlobalErrors.Close_File_WithUnitID(unitID)
        End If

        Me.Location = Main.Location
        MyPRV = New PRV
        UpdateList()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        'This button exits the editor.
        Dim unitID As Integer
        unitID = GlobalErrors.Open_File_GetUnitID(tmpFile, 1, "PRV Management Window", GlobalErrors.Standard_CancelButton_Error, GlobalErrors.Standard_CancelButton_Action)
        ' If the backup cannot be opened, the window stays open and nothing is restored.
        If unitID = 0 Then Exit Sub
        Call IO_PRVDatabaseFile_CommandDriven(1, unitID)
        Call GlobalErrors.Close_File_WithUnitID(unitID)

        If GlobalErrors.HasError Then
            GlobalErrors.AddError("Manage PRV Window", "SERIOUS ERROR - Was not able to recover PRV setups upon Cancel.")
            GlobalErrors.RecommendedAction = "Exit BELVANEX now, without saving your work.  Create a backup copy of your udb file and try BELVANEX again.  If this problem persists, contact the developer."
            GlobalErrors.Show()
            ' Clears the error state so later checks do not report this failure again.
            GlobalErrors.Clear()
        End If

        Me.Close()

    End Sub

    Private Sub NewPRV()

        ' PRVs is 1-based with slot 0 unused, so NumPRVs is both the count and the last index.
        ' ReDim Preserve keeps the existing entries.
        NumPRVs = NumPRVs + 1
        ReDim Preserve PRVs(NumPRVs)
        PRVs(NumPRVs) = New PRV 'initializes a new version of PRVs.
        'PRVs are all the currently defined PRVs, but then curPRV is the one the user is currently working with.
        'curPRV is always defined in relation to PRVs.
    End Sub

    Private Sub UpdateList()

        Dim i As Integer

        List1.Items.Clear() 'Clears the listbox so we can fill it below.
        For i = 1 To NumPRVs
            List1.Items.Add(PRVs(i).Name) 'Adds the name of each PRV to the listbox.
        Next

    End Sub

    ''' <summary>
    ''' The in-memory set is kept as edited and the backup is not read.
    ''' </summary>
    Private Sub DoneAndWriteButton_Click(sender As Object, e As EventArgs) Handles DoneAndWriteButton.Click
        'Exits the window
        Me.Close()
    End Sub

    Private Sub NewButton_Click(sender As Object, e As EventArgs) Handles NewButton.Click
        'Creates a new PRV
        NewPRV()
        UpdateList()
    End Sub

    Private Sub DeleteButton_Click(sender As Object, e As EventArgs) Handles DeleteButton.Click
        'Deletes the current PRV (the last one clicked)
        Dim i As Integer

        If Not PRVChosen() Then Exit Sub
        ' Removes the entry by shifting each later one down a slot, then trims the last slot. For
        ' example, deleting 2 of 4 copies 3 into 2 and 4 into 3, then sizes the array to 3.
        For i = curPRV To NumPRVs - 1
            PRVs(i).Copy(PRVs(i + 1)) 'No longer makes any pre-existing PRIs. 
        Next
        NumPRVs = NumPRVs - 1
        ReDim Preserve PRVs(NumPRVs)
        ' The refreshed list has no selected row, so no PRV is chosen until the user clicks one.
        curPRV = 0
        UpdateList()

    End Sub

    Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles EditButton.Click
        'Opens the editor for the highlighted PRV
        If Not PRVChosen() Then Exit Sub
        PRV_Edit.ShowDialog()
        ' Refreshes the list because the editor can change the model's name.
        UpdateList()
    End Sub
    Private Sub CopyButton_Click(sender As Object, e As EventArgs) Handles CopyButton.Click
        'Copies a PRD variable into a buffer so it can be pasted later.
        If Not PRVChosen() Then Exit Sub
        MyPRV.Copy(PRVs(curPRV))
    End Sub

    ''' <summary>
    ''' curPRV is 1-based, so 0 means nothing is selected. It can also exceed NumPRVs after a
    ''' delete. Either way the user is asked to click on a PRV and False is returned.
    ''' </summary>
    Private Function PRVChosen() As Boolean
        If curPRV = 0 OrElse curPRV > NumPRVs Then
            MsgBox("Click on a PRV first.")
            Return False
        End If
        Return True
    End Function

    Private Sub PasteButton_Click(sender As Object, e As EventArgs) Handles PasteButton.Click
        'Pastes a PRD located in the buffer created by the Copy button.
        NewPRV()
        PRVs(NumPRVs).Copy(MyPRV)
        UpdateList()
    End Sub

    Private Sub List1_Click(sender As Object, e As EventArgs) Handles List1.Click
        'When you click, it selects an item in the list.
        'The ListBox index starts with 0, whereas the PRVs start with index 1.
        curPRV = List1.SelectedIndex + 1
    End Sub

    Private Sub List1_DoubleClick(sender As Object, e As EventArgs) Handles List1.DoubleClick
        'When you double click, it selects an item in the list AND opens the editor for the item it selects.
        'The ListBox index starts with 0, whereas the PRVs start with index 1.

        curPRV = List1.SelectedIndex + 1
        ' A double click on empty space gives SelectedIndex -1, which becomes 0 here.
        If curPRV = 0 Then Exit Sub

        PRV_Edit.ShowDialog()
        UpdateList()

    End Sub

    Private Sub List1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles List1.SelectedIndexChanged

    End Sub

    Private Sub BELVANEX_Advisor_Click(sender As Object, e As EventArgs) Handles BELVANEX_Advisor.Click
        Dim myHelpBox As New BELVANEX_Advisor
        myHelpBox.currentTopic = "PRDResourceManager"
        myHelpBox.ShowDialog()
    End Sub
End Class
