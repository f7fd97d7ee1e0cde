' The analysis list of the Main window: New, Edit Analysis, Copy and Paste, Delete, Edit Admin Data
' and the row click. EditCurrentInputs and Edit Admin Data show their windows with ShowDialog, so
' these tests run the routines around the dialogs and drive each window's own Load and button
' handlers, as the dialog would.
Public Class AnalysesTests

    ''' <summary>The head of EditCurrentInputs, up to its first ShowDialog.</summary>
    Private Shared Sub StartEditingSequence()
        ' The windows edit CurrentInputs, a copy of the selected analysis; the cancel test shows
        ' that RunDatabase keeps its old Tlimit of 100 when the sequence is cancelled, so stored
        ' data changes only through EditingSequenceFinished.
        CopyUserInput(CurrentInputs, RunDatabase(CurrentDBID))
        RunRequested = False
        SaveRequested = False
        ' CurrentForm chooses the window NextWindow builds (1 to 4); each window's buttons move
        ' it, and EndEditingSequence expects 0 once the last window has closed.
        CurrentForm = 1
    End Sub

    ''' <summary>The window EditCurrentInputs shows next (by CurrentForm), loaded as ShowDialog loads it.</summary>
    Private Shared Function NextWindow() As System.Windows.Forms.Form
        ' Callers only call this while CurrentForm is 1 to 4; any other value leaves w as Nothing.
        Dim w As System.Windows.Forms.Form = Nothing
        Select Case CurrentForm
            Case 1 : w = New EditAnalysisConditions
            Case 2 : w = New EditTankCarProperties
            Case 3 : w = New SelectTPS
            Case 4 : w = New EditLading
        End Select
        ' ViewForm points at the window before its Load handler is raised, so Load already runs
        ' with ViewForm set.
        ViewForm = w
        ' Load handlers are named after the type, for example EditLading_Load.
        Raise(w, w.GetType().Name & "_Load")
        Return w
    End Function

    ''' <summary>The tail of EditCurrentInputs, after the last window closed.</summary>
    Private Shared Sub EndEditingSequence()
        ' Save, Run Now and Cancel all end the sequence, so reaching here with another CurrentForm
        ' means a window was left unclosed.
        Assert.Equal(0, CurrentForm)
        ' After Cancel both flags stay False, so nothing is copied back and no run happens.
        If SaveRequested Or RunRequested Then EditingSequenceFinished()
        If RunRequested Then MainWindow().RunAndDisplayResults()
    End Sub

    ''' <summary>
    ''' The shipped database holds one analysis, Butane_Example, and the grid shows NumDatabase + 1
    ''' rows, the last one empty.
    ''' </summary>
    Private Shared Function ListShown() As Main
        OpenShippedDatabase()
        Dim m As Main = MainWindow()
        DisplayRunDatabase(m.Grid1)
        Return m
    End Function

    <Fact>
    Public Sub NewAnalysisAddsARowAndSaveKeepsWhatEachWindowTook()
        Dim m As Main = ListShown()
        ' Command10_Click (New) up to its EditCurrentInputs.
        InsertNewEntry()
        ' InsertNewEntry appends, so with the one shipped analysis the new entry is number 2, and
        ' CurrentDBID points at it.
        CurrentDBID = NumDatabase
        DisplayRunDatabase(m.Grid1)
        StartEditingSequence()

        Dim conditions = CType(NextWindow(), EditAnalysisConditions)
        ' A new entry is named Not Named, and the first window shows that name in quotes.
        Assert.Equal("Editing ""Not Named""", conditions.Label1.Text)
        conditions.Text5.Text = "120"
        ' Timing Details opens its own window, whose OK writes Delt and Intv before the conditions
        ' window moves on.
        Dim timing As New TimeIncrementOptions   ' the Timing Details button
        Raise(timing, "TimeIncrementOptions_Load")
        timing.TextDelt.Text = "0.5"
        timing.TextIntv.Text = "10"
        Raise(timing, "OKButton_Click")
        Raise(conditions, "NextButton_Click")
        Dim tank = CType(NextWindow(), EditTankCarProperties)
        tank.TextSize.Text = "30000"
        ' Index 13 is stored as Imt 13, while ComboIpad index 2 below is stored as Ipad 3, one
        ' higher.
        tank.ComboImt.SelectedIndex = 13
        Raise(tank, "NextButton_Click")
        Dim tps = CType(NextWindow(), SelectTPS)
        tps.TextSprayon.Text = "0.5"
        Raise(tps, "NextButton_Click")
        Dim lading = CType(NextWindow(), EditLading)
        lading.TextFrat.Text = "0.8"
        lading.ComboIpad.SelectedIndex = 2
        Raise(lading, "SaveAndClose_Click")
        EndEditingSequence()

        ' The expected inputs are the defaults plus each value typed; UserInputsDifferent
        ' returning False means the stored entry matches them.
        Dim expected As New UserInput
        CopyUserInput(expected, DefaultInputs)
        expected.Tlimit = 120
        expected.Delt = 0.5
        expected.Intv = 10
        expected.Size = 30000
        expected.Imt = 13
        expected.Frat = 0.8
        expected.Ipad = 3
        Assert.Equal(2, NumDatabase)
        Assert.False(UserInputsDifferent(expected, RunDatabase(2)))
        Assert.Equal(0.5F, RunDatabase(2).SprayonCoverage)
        Assert.False(RunDatabase(2).UseTPS)
        ' Two analyses plus the trailing empty row give three rows, and the new row (index 1) is
        ' current.
        Assert.Equal(3, m.Grid1.RowCount)
        Assert.Equal("Not Named", m.Grid1.Item(0, 1).Value)
        Assert.Equal(1, m.Grid1.CurrentCellAddress.Y)
    End Sub

    <Fact>
    Public Sub EditAnalysisMovesBackAndNextAndTheRowShowsTheChange()
        Dim m As Main = ListShown()
        ' One PRV named Test PRD, so ComboPRV index 0 selects it and grid column 6 later shows its
        ' name.
        NumPRVs = 1
        ReDim PRVs(1)
        PRVs(1) = New PRV
        PRVs(1).Name = "Test PRD"
        ' Command11_Click (Edit Analysis, or a double-click on the row) up to its EditCurrentInputs.
        m.Grid1.CurrentCell = m.Grid1.Item(0, 0)
        ' Grid rows count from 0 and RunDatabase from 1, so row 0 is analysis 1.
        CurrentDBID = m.Grid1.CurrentCellAddress.Y + 1
        CopyUserInput(CurrentInputs, RunDatabase(CurrentDBID))
        StartEditingSequence()

        Raise(NextWindow(), "NextButton_Click")
        Dim tank = CType(NextWindow(), EditTankCarProperties)
        Assert.Equal("Editing ""Butane_Example""", tank.Label1.Text)
        tank.TextWtki.Text = "0.5"
        tank.CheckPRV.Checked = True
        tank.ComboPRV.SelectedIndex = 0
        ' Back sets CurrentForm to 1; the reopened tank window still shows 0.5 and the PRV check,
        ' so going back keeps what the window took.
        Raise(tank, "BackButton_Click")
        Assert.Equal(1, CurrentForm)
        Raise(NextWindow(), "NextButton_Click")
        tank = CType(NextWindow(), EditTankCarProperties)
        Assert.Equal("0.5", tank.TextWtki.Text)
        Assert.True(tank.CheckPRV.Checked)
        Raise(tank, "NextButton_Click")
        Dim tps = CType(NextWindow(), SelectTPS)
        ' The TPS window loads its choices from the shipped analysis: the basic option and
        ' insulation Example 1.
        Assert.True(tps.OptionBasic.Checked)
        Assert.Equal("Example 1", tps.ComboInsulation.Text)
        Raise(tps, "SaveAndClose_Click")
        EndEditingSequence()
        ' Only the edited row is redrawn; the edit adds no analysis.
        DisplayUserInput(m.Grid1, CurrentDBID, RunDatabase(CurrentDBID), 1)

        Assert.Equal(0.5F, RunDatabase(1).Wtki)
        Assert.Equal(1, RunDatabase(1).UsePRVDB)
        Assert.Equal("Test PRD", m.Grid1.Item(6, 0).Value)
        Assert.Equal(1, NumDatabase)
    End Sub

    <Fact>
    Public Sub CancelStoresNothingAndRunNowStoresAndRuns()
        Dim m As Main = ListShown()
        m.Grid1.CurrentCell = m.Grid1.Item(0, 0)
        CurrentDBID = 1
        StartEditingSequence()
        Dim conditions = CType(NextWindow(), EditAnalysisConditions)
        conditions.Text5.Text = "55"
        Raise(conditions, "NextButton_Click")
        ' Cancel on the second window drops the 55 typed on the first, so Tlimit keeps its shipped
        ' value of 100.
        Raise(NextWindow(), "Cancel_Button_Click")
        EndEditingSequence()
        Assert.Equal(100.0F, RunDatabase(1).Tlimit)

        StartEditingSequence()
        Raise(NextWindow(), "NextButton_Click")
        Raise(NextWindow(), "NextButton_Click")
        Raise(NextWindow(), "NextButton_Click")
        Dim lading = CType(NextWindow(), EditLading)
        lading.TextTemc.Text = "70"
        ' Run Now stores the inputs and, through EndEditingSequence, runs them and titles the
        ' results with the analysis name.
        Raise(lading, "RunNowButton_Click")
        EndEditingSequence()
        Assert.Equal(70.0F, RunDatabase(1).Temc)
        Assert.Equal("Model Results for Butane_Example", m.Label3.Text)
    End Sub

    <Fact>
    Public Sub CopyThenPasteAddsARowWithTheCopiedInputs()
        Dim m As Main = ListShown()
        m.Grid1.CurrentCell = m.Grid1.Item(0, 0)
        ' Command7 (Copy) enables Command8 (Paste); Paste appends a copy named Not Named with
        ' AdminSet False and leaves the source row as it was.
        Raise(m, "Command7_Click")
        Assert.True(m.Command8.Enabled)
        Raise(m, "Command8_Click")

        Assert.Equal(2, NumDatabase)
        Dim expected As New UserInput
        CopyUserInput(expected, RunDatabase(1))
        expected.Name = "Not Named"
        expected.AdminSet = False
        Assert.False(UserInputsDifferent(expected, RunDatabase(2)))
        Assert.Equal("Not Named", m.Grid1.Item(0, 1).Value)
        Assert.Equal("Butane_Example", m.Grid1.Item(0, 0).Value)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedAnalysis()
        Dim m As Main = ListShown()
        InsertNewEntry()
        RunDatabase(2).Name = "Second"
        DisplayRunDatabase(m.Grid1)
        m.Grid1.CurrentCell = m.Grid1.Item(0, 0)
        ' Command9 deletes the analysis of the current row; later entries move down one, so Second
        ' becomes number 1 and the grid shrinks to one analysis plus the empty row.
        Raise(m, "Command9_Click")

        Assert.Equal(1, NumDatabase)
        Assert.Equal("Second", RunDatabase(1).Name)
        Assert.Equal("Second", m.Grid1.Item(0, 0).Value)
        Assert.Equal(2, m.Grid1.RowCount)
    End Sub

    <Fact>
    Public Sub EditAdminDataShowsTheNewJobIdAndUser()
        Dim m As Main = ListShown()
        ' Command14_Click up to its ShowDialog, then the OK button, then the rest of Command14_Click.
        m.Grid1.CurrentCell = m.Grid1.Item(0, 0)
        CurrentDBID = m.Grid1.CurrentCellAddress.Y + 1
        CopyUserInput(CurrentInputs, RunDatabase(CurrentDBID))
        Dim admin As New AdminInfo
        ' The window gets the grid and its purpose before Load, as Command14_Click sets them
        ' before ShowDialog.
        admin.AppointGrid(m.Grid1)
        admin.SetPurpose(False)
        Raise(admin, "AdminInfo_Load")
        Assert.Equal("Butane_Example", admin.JobIDText.Text)
        admin.JobIDText.Text = "Job 7"
        admin.UserText.Text = "Jane"
        Raise(admin, "OK_Click")
        ' OK writes only to CurrentInputs, so this copy back to RunDatabase is what stores the new
        ' job id and user in columns 0 and 1.
        CopyUserInput(RunDatabase(CurrentDBID), CurrentInputs)
        DisplayRunDatabase(m.Grid1)

        Assert.Equal("Job 7", m.Grid1.Item(0, 0).Value)
        Assert.Equal("Jane", m.Grid1.Item(1, 0).Value)
        Assert.True(RunDatabase(1).AdminSet)
    End Sub

    <Fact>
    Public Sub AdminDataKeepsItsOwnJobIdAndCancelChangesNothing()
        Dim m As Main = ListShown()
        CurrentDBID = 1
        CopyUserInput(CurrentInputs, RunDatabase(1))
        Dim admin As New AdminInfo
        admin.AppointGrid(m.Grid1)
        admin.SetPurpose(False)
        Raise(admin, "AdminInfo_Load")
        admin.UserText.Text = "Jane"
        ' Cancel leaves CurrentInputs untouched, so User stays empty.
        Raise(admin, "Cancel_Click")
        Assert.Equal("", CurrentInputs.User)

        admin = New AdminInfo
        admin.AppointGrid(m.Grid1)
        admin.SetPurpose(False)
        Raise(admin, "AdminInfo_Load")
        admin.UserText.Text = "Jane"
        ' With the job id box left as loaded, OK still stores the user name.
        Raise(admin, "OK_Click")     ' the analysis' own job id is not taken
        Assert.Equal("Jane", CurrentInputs.User)
    End Sub

    <Fact>
    Public Sub ClickingARowNamesItOnTheRunButton()
        Dim m As Main = ListShown()
        m.Grid1.CurrentCell = m.Grid1.Item(2, 0)
        ' Clicking column 2 of row 0 selects analysis 1 and names it on the run button.
        Raise(m, "Grid1_CellClick", New System.Windows.Forms.DataGridViewCellEventArgs(2, 0))

        Assert.Equal("Click here to run Butane_Example and view it to the right.", m.Button2.Text)
        Assert.Equal(1, CurrentDBID)
    End Sub

    <Fact>
    Public Sub TheTrailingEmptyRowAndAnEmptyListHoldNoAnalysis()
        Dim m As Main = ListShown()
        ' With no current cell and then the trailing empty row current, Copy, Edit Admin Data and
        ' Delete each do nothing, and the one analysis stays.
        m.Grid1.CurrentCell = Nothing
        Raise(m, "Grid1_KeyUp", New System.Windows.Forms.KeyEventArgs(System.Windows.Forms.Keys.Down))
        m.Grid1.CurrentCell = m.Grid1.Item(0, 1)
        Raise(m, "Grid1_KeyUp", New System.Windows.Forms.KeyEventArgs(System.Windows.Forms.Keys.Down))
        Raise(m, "Command7_Click")
        Raise(m, "Command14_Click")
        Raise(m, "Command9_Click")
        Assert.Equal(1, NumDatabase)
        Assert.Equal("Butane_Example", RunDatabase(1).Name)

        m.Grid1.CurrentCell = m.Grid1.Item(0, 0)
        Raise(m, "Command9_Click")
        ' Deleting the only analysis leaves just the empty row and no current cell (Y is -1); Copy
        ' and Edit Admin Data must then do nothing.
        Assert.Equal(0, NumDatabase)
        Assert.Equal(1, m.Grid1.RowCount)
        Assert.Equal(-1, m.Grid1.CurrentCellAddress.Y)
        Raise(m, "Command7_Click")
        Raise(m, "Command14_Click")
        ' A new entry in the empty list becomes analysis 1, shown on row 0, which becomes current.
        InsertNewEntry()
        CurrentDBID = NumDatabase
        DisplayRunDatabase(m.Grid1)
        Assert.Equal("Not Named", m.Grid1.Item(0, 0).Value)
        Assert.Equal(0, m.Grid1.CurrentCellAddress.Y)
    End Sub
End Class
