''' <summary>
''' Manages the global 1-based Species array (count NumSpecies) through a one-column grid, in which
''' grid row Y shows Species(Y+1). On load it writes every species to a backup file named with the
''' session time, and Button2 reads that file back and closes the form. Add, paste, delete and edit
''' change Species directly and then rebuild the grid with SetUpGrid. Copy fills TmpSpecies, which
''' paste then duplicates. Add, paste and delete set SpeciesDatabaseChanged.
''' </summary>
Public Class ManageSpeciesData
    '
    Dim Cell(0 To 50) As String
    Dim CellSize As Integer
    ''' <summary>
    ''' Holds the species last copied by Button7. Button8 pastes from it and is enabled only after a
    ''' copy.
    ''' </summary>
    Dim TmpSpecies As New SpeciesData
    ''' <summary>
    ''' Backup path, set in Load and read back by Button2, so Load must run first.
    ''' </summary>
    Dim tmpFile As String
    '
    Private Sub ManageSpeciesData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ReadOK As Boolean
        Dim UnitID As Integer
        Dim Title As String = "Species Data Management Window"
        '
        tmpFile = UserDir & "\Species_backup.db" & ThisSessionDateTime
        UnitID = GlobalErrors.Open_File_GetUnitID(tmpFile, Keyword.WRITE_v1, Title, GlobalErrors.Standard_LoadBackup_Error, GlobalErrors.Standard_LoadBackup_Action)
        ' A zero unit ID means the backup could not be opened, and no backup is then written.
        If UnitID <> 0 Then
            ReadOK = IO_SpeciesDataFile_CommandDriven(Keyword.WRITE_v1, UnitID)
            GlobalErrors.Close_File_WithUnitID(UnitID)
        End If
        Me.Location = Main.Location
        SetUpGrid()
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim ReadOK As Boolean
        Dim UnitID As Integer
        Dim Title As String = "Manage Species Window"
        ' If the backup cannot be opened, the handler returns and the form stays open.
        UnitID = GlobalErrors.Open_File_GetUnitID(tmpFile, Keyword.READ_v1, Title, GlobalErrors.Standard_CancelButton_Error, GlobalErrors.Standard_CancelButton_Action)
        If UnitID = 0 Then Exit Sub
        ReadOK = IO_SpeciesDataFile_CommandDriven(Keyword.READ_v1, UnitID)
        GlobalErrors.Close_File_WithUnitID(UnitID)
        ' The read reports failure through GlobalErrors, so HasError is checked only after the
        ' file is closed. The error state is cleared after it is shown.
        If GlobalErrors.HasError Then
            GlobalErrors.AddError("Manage Species Data Window", "SERIOUS ERROR - Was not able to recover Species setups upon Cancel.")
            GlobalErrors.RecommendedAction = "Exit BELVANEX now, without saving your work.  Create a backup copy of your udb file and try BELVANEX again.  If this problem persists, contact the developer."
            GlobalErrors.Show()
            GlobalErrors.Clear()
        End If
        Me.Close()
    End Sub
    Private Sub NewSpecies()
        'Adds a new species to General.Species() .  Does not save the entry to the udb.
        '
        Dim EmptyCell As Object
        ' The count is raised before the array is resized, so the new entry lands at the top
        ' index. For example, with 3 species the new one is Species(4), named with " 4" appended
        ' to its default name.
        NumSpecies += 1
        ReDim Preserve Species(0 To NumSpecies)
        Species(NumSpecies) = New SpeciesData
        Species(NumSpecies).Name = Species(NumSpecies).Name & " " & CStr(NumSpecies)
        ' The row must exist before DisplayInGrid fills it. The new entry is then selected.
        Grid.Rows.Add(EmptyCell)
        Species(NumSpecies).DisplayInGrid(Grid, NumSpecies)
        Grid.CurrentCell = Grid(0, Grid.RowCount - 1)
    End Sub
    Private Sub EditSpecies(ByVal SpeciesToEdit As SpeciesData)
        Dim f As New SpeciesProperties_AddNew
        f.ReceiveSpecies(SpeciesToEdit)
        f.ShowDialog()
        'Display the changes in the grid...
        Species(Grid.CurrentCellAddress.Y + 1).DisplayInGrid(Grid, Grid.CurrentCellAddress.Y + 1)
    End Sub
    Sub SetUpGrid()
        Dim s As New SpeciesData
        Dim Col As Integer
        Dim Row As Integer
        Dim style As DataGridViewCellStyle
        Dim EmptyCell As Object
        '
        'First, clear everything...
        Grid.Rows.Clear()
        ' Rebuilds the grid from scratch on every change, so the rows always mirror
        ' Species(1..NumSpecies).
        Grid.ColumnCount = 1
        Grid.ColumnHeadersVisible = True
        style = New DataGridViewCellStyle
        style.BackColor = Color.Beige
        style.Font = New Font("Verdana", 8, FontStyle.Bold)
        Grid.ColumnHeadersDefaultCellStyle = style

        Grid.Columns(0).Name = "Name"

        ' All rows are added before any is filled, so row Row-1 already exists for Species(Row).
        For Row = 1 To NumSpecies
            Grid.Rows.Add(EmptyCell)
        Next Row
        For Row = 1 To NumSpecies
            Species(Row).DisplayInGrid(Grid, Row)
        Next Row
        For Col = 0 To Grid.ColumnCount - 1
            Grid.AutoResizeColumn(Col)
        Next Col
        ' Overrides the auto-size so the single column spans the grid.
        Grid.Columns(0).Width = Grid.Width
    End Sub
    Private Sub Form_Terminate()
        TheUser.TopPosition = Me.Top
        TheUser.LeftPosition = Me.Left
    End Sub
    Private Sub Grid_DblClick()
        Edit()
    End Sub
    Private Sub Grid_KeyPress(ByVal KeyAscii As Integer)
    End Sub
    Private Sub Edit()
        ' Grid row Y maps to Species(Y+1), because Species index 0 is not shown.
        EditSpecies(Species(Grid.CurrentCellAddress.Y + 1))
        SetUpGrid()
    End Sub
    Private Sub Label9_Click()
    End Sub
    Private Sub Grid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentDoubleClick
        Edit()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        'The user wants to paste in a copy of the TmpSpecies...
        SpeciesDatabaseChanged = True
        NewSpecies()
        ' The new slot's contents are overwritten by the copy, so its name comes from the copied
        ' species. For example, "Oak" becomes "Oak_Copy".
        Species(NumSpecies).CopyFrom(TmpSpecies)
        Species(NumSpecies).Name = Species(NumSpecies).Name & "_Copy"
        SetUpGrid()
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim i As Integer
        Dim j As Integer
        Dim Name As String
        '
        i = Grid.CurrentCellAddress.Y
        ' CurrentCellAddress.Y is -1 when no cell is selected, so there is nothing to delete.
        If i < 0 Then Exit Sub
        Name = Grid(0, i).Value
        If MsgBox("Be aware that no check is made to ensure this species is not in use.  Proceed?", vbYesNo, "Query") = vbYes Then
            SpeciesDatabaseChanged = True
            'Delete the species from Species(), and from the udb on the disk...
            'Here we delete all mention of the thing from Species()...
            DeleteSpeciesEntry(i + 1)
            'Now, here, we remove the grid entry...
            DeleteGridRow(Grid)
            ' Once the entry is removed from Species, the grid is redrawn so row indexes line up
            ' with the shortened array again.
            SetUpGrid()
        End If
    End Sub
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        'COPY button here.  Save the highlighted entry to TmpSpecies.
        TmpSpecies.CopyFrom(Species(Grid.CurrentCellAddress.Y + 1))
        Button8.Enabled = True  'Can paste now, at least once...
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        SpeciesDatabaseChanged = True
        NewSpecies()
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Edit()
    End Sub

    Private Sub BELVANEX_Advisor_Click(sender As Object, e As EventArgs) Handles BELVANEX_Advisor.Click
        Dim f As New BELVANEX_Advisor
        ' Opens the advisor on the species topic as a modal dialog.
        f.currentTopic = "SpeciesResourceManager"
        f.ShowDialog()

    End Sub
End Class
