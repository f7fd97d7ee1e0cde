Public Class ManagePropertyData

    Private Cell(50) As String
    Private CellSize As Integer
    Dim TmpLading As New LadingData
    Dim tmpFile As String

    Private Sub ManagePropertyData_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim aUnitID As Integer
        ' The backup file name carries the session date and time, so each session writes its own
        ' copy, and Cancel reloads the copy written here.
        tmpFile = UserDir & "\Ladings_backup.db" & ThisSessionDateTime


        aUnitID = GlobalErrors.Open_File_GetUnitID(tmpFile, 2, "Lading Data Management Window", GlobalErrors.Standard_LoadBackup_Error, GlobalErrors.Standard_LoadBackup_Action)
        ' If the backup cannot be opened, no backup is written.
        If aUnitID <> 0 Then
            Call IO_LadingDataFile_CommandDriven(2, aUnitID)
            Call GlobalErrors.Close_File_WithUnitID(aUnitID)
        End If

        Me.Location = Main.Location

        'create the headers and place them in their cells
        Call SetUpGrid()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' This button reloads the last saved lading data.  This effectively cancels the lading management window, and any change made.

        Dim aUnitID As Integer

        aUnitID = GlobalErrors.Open_File_GetUnitID(tmpFile, 1, "Manage Property Data Window", GlobalErrors.Standard_CancelButton_Error, GlobalErrors.Standard_CancelButton_Action)
        If aUnitID = 0 Then Exit Sub
        Call IO_LadingDataFile_CommandDriven(1, aUnitID)
        Call GlobalErrors.Close_File_WithUnitID(aUnitID)

        ' The error is shown and then cleared, and the window still closes even if the ladings
        ' could not be restored.
        If GlobalErrors.HasError Then
            GlobalErrors.AddError("Manage Property Data Window", "SERIOUS ERROR - Was not able to recover Lading setups upon Cancel.")
            GlobalErrors.RecommendedAction = "Exit BELVANEX now, without saving your work.  Create a backup copy of your udb file and try BELVANEX again.  If this problem persists, contact the developer."
            GlobalErrors.Show()
            GlobalErrors.Clear()
        End If

        Me.Close()

    End Sub

    Private Sub NewLading(ByRef aCopy As Boolean)
        ' Increases the number of ladings by one and adds the new lading to the list.

        NumLading = NumLading + 1

        ' Ladings use indexes 1 to NumLading; Preserve keeps the existing entries when the array
        ' grows by one.
        ReDim Preserve Lading(NumLading)
        Lading(NumLading) = New LadingData

        ' The index, raised past any name already taken, is appended to the fresh entry's name;
        ' for example, the fifth lading gets its default name plus " 5". Lookups go by displayed
        ' name, so names must differ for each entry to be reachable.
        Dim Suffix As Integer = NumLading
        Do While LadingWithName(Lading(NumLading).Name & " " & Suffix) IsNot Nothing
            Suffix += 1
        Loop
        Lading(NumLading).Name = Lading(NumLading).Name & " " & Suffix

        ' New ladings are set to single species so EditLading will open the editor for them.
        If aCopy = False Then Lading(NumLading).IsMultiSpecies = 0

        ListBox1.Items.Add(Lading(NumLading).Name)
        ListBox1.SelectedItem = Lading(NumLading).Name

    End Sub

    Private Sub EditLading(LadingToEdit As LadingData)

        ' Multi-species ladings open the multi-species editor.
        If Not (LadingToEdit.IsMultiSpecies > 0) Then
            Dim entrywindow As New ProductProperties_AddNew
            entrywindow.ReceiveLading(LadingToEdit)

            entrywindow.ShowDialog()
        Else
            Dim multiwindow As New ProductProperties_MultiSpecies
            multiwindow.ReceiveLading(LadingToEdit)
            multiwindow.ShowDialog()
        End If

        SetUpGrid()

    End Sub

    Public Sub SetUpGrid()

        Dim i As Integer

        ListBox1.Items.Clear()

        For i = 1 To NumLading
            ListBox1.Items.Add(Lading(i).Name)
        Next i
_Exit_SetUpGrid:
        Exit Sub

    End Sub

    Private Sub Form_Terminate()
        TheUser.TopPosition = Top
        TheUser.LeftPosition = Left
    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        Edit()
    End Sub

    Private Sub Edit()
        Dim SelectedLading As LadingData

        If ListBox1.SelectedItem Is Nothing Then Exit Sub
        SelectedLading = GetLadingNamed(ListBox1.SelectedItem)
        ' Default ladings still open the editor after this warning.
        If SelectedLading.IsADefault = True Then
            MsgBox("This is a default lading.  It can be viewed, but changes that you make will not be saved.")
        End If

        Call EditLading(GetLadingNamed(ListBox1.SelectedItem))

        SetUpGrid()
    End Sub

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Me.Close()
    End Sub

    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        ' Edit button selects the cell that is to be edited

        Call Edit()

    End Sub

    Private Sub Command5_Click(sender As Object, e As EventArgs) Handles Command5.Click
        ' The New button manages creating a new lading

        LadingsDatabaseChanged = True
        Call NewLading(False)

    End Sub

    Private Sub Command6_Click(sender As Object, e As EventArgs) Handles Command6.Click

        Dim aName As String
        Dim LadingNumber As Integer
        Dim i As Integer

        aName = ListBox1.SelectedItem
        ' Deletion is refused while any analysis refers to this lading by name.
        For i = 1 To NumDatabase
            If RunDatabase(i).LadingName = aName Then
                MsgBox("You cannot delete this lading because one of your analyses uses it.")
                Exit Sub
            End If
        Next i

        LadingsDatabaseChanged = True
        LadingNumber = GetIDLadingNamed(aName)
        ' Only an index above zero is deleted.
        If LadingNumber > 0 Then Call DeleteLadingEntry(LadingNumber)

        Call SetUpGrid()

    End Sub

    Private Sub Command7_Click(sender As Object, e As EventArgs) Handles Command7.Click
        ' Allows the user to select a lading and copy it, to create a new entry based on cell entry data.
        If ListBox1.SelectedItem Is Nothing Then Exit Sub
        TmpLading.CopyFrom(GetLadingNamed(ListBox1.SelectedItem))
        Me.Command8.Enabled = True
    End Sub

    Private Sub Command8_Click(sender As Object, e As EventArgs) Handles Command8.Click
        ' Allows the user to paste a result of a prior copy.

        LadingsDatabaseChanged = True
        Call NewLading(True)

        ' "_Copy" is appended to whatever name the entry holds after this copy.
        Lading(NumLading).CopyFrom(TmpLading)
        Lading(NumLading).Name = Lading(NumLading).Name & "_Copy"
        Do While LadingWithName(Lading(NumLading).Name) IsNot Lading(NumLading)
            Lading(NumLading).Name = Lading(NumLading).Name & "_Copy"
        Loop

        ' A copy of a default becomes a user lading marked as based on a default. Property 2 takes
        ' the name, units and symbol of a fresh LadingData.
        If TmpLading.IsADefault = True Then

            Dim ReferenceLading As New LadingData
            ' Lading to copy an entry from - all rest will be set to null

            Lading(NumLading).IsBasedOnDefault = True
            Lading(NumLading).IsADefault = False
            Lading(NumLading).GetLoCProperty(2).name = ReferenceLading.GetLoCProperty(2).name
            Lading(NumLading).GetLoCProperty(2).Units = ReferenceLading.GetLoCProperty(2).Units
            Lading(NumLading).GetLoCProperty(2).Symbol = ReferenceLading.GetLoCProperty(2).Symbol

            Dim entrywindow As New DensityEntry
            entrywindow.ReceiveLading(Lading(NumLading))
            entrywindow.ShowDialog()
            ' A name of "ABORT" (the dialog was cancelled) drops the pasted lading again.
            If Lading(NumLading).Name = "ABORT" Then Call DeleteLadingEntry(NumLading)

        End If

        Call SetUpGrid()

    End Sub

    Private Sub Grid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        Edit()
    End Sub

    Private Sub BELVANEX_Advisor_Click(sender As Object, e As EventArgs) Handles BELVANEX_Advisor.Click
        Dim PopupWindow As New BELVANEX_Advisor
        PopupWindow.currentTopic = "LadingResourceManager"
        PopupWindow.ShowDialog()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub
End Class
