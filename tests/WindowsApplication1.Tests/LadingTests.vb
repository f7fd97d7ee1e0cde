' Resources > Ladings: the lading list window (ManagePropertyData), the lading editor
' (ProductProperties_AddNew), the property-vs-temperature table editor, the density entry for a
' pasted default lading, the rename carried to analyses and the multi-species editors.
Public Class LadingTests
    Private Function OpenLadingsWindow() As ManagePropertyData
        Dim f As New ManagePropertyData
        ' The Load handler is raised without showing the form, and it fills ListBox1 from the
        ' loaded ladings.
        Raise(f, "ManagePropertyData_Load")
        Return f
    End Function

    Private Function Listed(f As ManagePropertyData) As String()
        ' The items are read back as strings so that tests can compare the list with plain arrays.
        Return f.ListBox1.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray()
    End Function

    ''' <summary>Opens the table editor on a property, as the lading editor's Edit Table buttons do.</summary>
    Private Function OpenTableEditor(prop As PropVsTempClass) As ProductProperties_ThermalAdvanced
        Dim t As New ProductProperties_ThermalAdvanced
        ' The property is handed over before Load, so the load fills the grid from it.
        t.ReceiveProp(prop)
        Raise(t, "ProductProperties_ThermalAdvanced_Load")
        Return t
    End Function

    ''' <summary>Selects exactly these {column, row} cells of the table editor's grid.</summary>
    Private Sub SelectCells(t As ProductProperties_ThermalAdvanced, ParamArray cells As Integer()())
        ' Clearing first makes the selection exactly the given cells; the grid is indexed as
        ' (column, row), so {1, 0} is the value cell of the first row.
        t.Grid1.ClearSelection()
        For Each cell In cells
            t.Grid1(cell(0), cell(1)).Selected = True
        Next
        ' SelectionChanged is raised after all cells are set, so the editor sees the final
        ' selection.
        Raise(t, "Grid1_SelectionChanged")
    End Sub

    <Fact>
    Public Sub LadingsListShowsDatabaseAndNewAddsNumberedLading()
        OpenShippedDatabase()
        Dim f = OpenLadingsWindow()
        Assert.Equal({"Butane"}, Listed(f))

        ' Command5 is New: with one lading loaded, the new lading is numbered by the new count as
        ' New Lading 2, and the database is flagged as changed.
        Raise(f, "Command5_Click")
        Assert.Equal(2, NumLading)
        Assert.Equal("New Lading 2", Lading(2).Name)
        Assert.Equal({"Butane", "New Lading 2"}, Listed(f))
        Assert.True(LadingsDatabaseChanged)
    End Sub

    <Fact>
    Public Sub CopyPasteAddsIndependentCopy()
        OpenShippedDatabase()
        Dim f = OpenLadingsWindow()
        f.ListBox1.SelectedItem = "Butane"
        ' Command7 copies the selected lading and Command8 pastes it under its name with _Copy
        ' appended.
        Raise(f, "Command7_Click")
        Raise(f, "Command8_Click")

        Dim copy = Lading(FindLading("Butane_Copy"))
        Assert.Equal({"Butane", "Butane_Copy"}, Listed(f))
        Assert.False(copy.IsBasedOnDefault)
        ' The values match, yet a write to the copy's fourth property leaves Butane's value as it
        ' was, so the paste copied the property tables rather than sharing them.
        Assert.Equal(Lading(1).GetLoCProperty(4).GetVal(3), copy.GetLoCProperty(4).GetVal(3))
        copy.GetLoCProperty(4).SetValue(0, 123, 3)
        Assert.NotEqual(123.0!, CSng(Lading(1).GetLoCProperty(4).GetVal(3)))
    End Sub

    <Fact>
    Public Sub EditWithNothingSelectedOpensNothing()
        OpenShippedDatabase()
        Dim f = OpenLadingsWindow()
        f.ListBox1.SelectedIndex = -1
        ' With nothing selected, neither Edit (Command3) nor Copy (Command7) adds a lading, so the
        ' count stays at 1.
        Raise(f, "Command3_Click")
        Raise(f, "Command7_Click")
        Assert.Equal(1, NumLading)
    End Sub

    <Fact>
    Public Sub DeleteRemovesUnusedLadingAndCancelRestoresList()
        OpenShippedDatabase()
        Dim f = OpenLadingsWindow()
        Raise(f, "Command5_Click")
        ' Two News give New Lading 2 and New Lading 3; deleting New Lading 2 leaves New Lading 3
        ' without renumbering it.
        Raise(f, "Command5_Click")
        f.ListBox1.SelectedItem = "New Lading 2"
        Raise(f, "Command6_Click")
        Assert.Equal({"Butane", "New Lading 3"}, Listed(f))
        Assert.Equal(2, NumLading)

        ' Button1 is Cancel: it restores the ladings as they were when the window loaded, which
        ' removes the new one.
        Raise(f, "Button1_Click")
        Assert.Equal(1, NumLading)
        Assert.Equal("Butane", Lading(1).Name)
    End Sub

    <Fact>
    Public Sub OkKeepsNewLadingAndSaveWritesIt()
        OpenShippedDatabase()
        Dim f = OpenLadingsWindow()
        Raise(f, "Command5_Click")
        ' Command1 is OK; saving the .udb with mode 2 and reopening it with mode 1 shows the new
        ' lading was kept and written.
        Raise(f, "Command1_Click")
        IO_UnifiedDatabaseFile(CurrentUnifiedDBFile, 2)
        IO_UnifiedDatabaseFile(CurrentUnifiedDBFile, 1)
        Assert.False(GlobalErrors.HasError)
        Assert.Equal(2, NumLading)
        Assert.Equal("New Lading 2", Lading(2).Name)
    End Sub

    <Fact>
    Public Sub EditorOkStoresPropertiesAndCancelKeepsThem()
        OpenShippedDatabase()
        Dim butane = Lading(FindLading("Butane"))
        Dim e As New ProductProperties_AddNew
        e.ReceiveLading(butane)
        Raise(e, "ProductProperties_AddNew_Load")
        Assert.Equal("Butane", e.Text1.Text)
        Assert.False(e.Check1(1).Checked)
        e.TextBox_BulkModulus.Text = "250000"
        e.Text5.Text = "60"
        ' Command2 is Cancel, so the typed molecular weight is dropped and 58.12 stays.
        Raise(e, "Command2_Click")
        Assert.Equal(58.12!, butane.MolecularWeight_1)

        e = New ProductProperties_AddNew
        e.ReceiveLading(butane)
        Raise(e, "ProductProperties_AddNew_Load")
        e.TextBox_BulkModulus.Text = "250000"
        e.Text5.Text = "60"
        Raise(e, "Command1_Click")
        Assert.Equal(250000.0!, butane.BulkModulus)
        Assert.Equal(60.0!, butane.MolecularWeight_1)
        ' The property table was not touched in the editor, so its 7 points survive the OK.
        Assert.Equal(7, butane.LoCPropertyNPoints(1))
    End Sub

    <Fact>
    Public Sub SolutionEditorKeepsConcentrationBoxesAndStoresThem()
        OpenShippedDatabase()
        Dim butane = Lading(FindLading("Butane"))
        ' A lading that is not a single substance opens with Option2 chosen.
        butane.Substance = False
        Dim e As New ProductProperties_AddNew
        e.ReceiveLading(butane)
        Raise(e, "ProductProperties_AddNew_Load")
        Assert.True(e.Option2.Checked)
        Dim low = e.Text4(1).Text
        ' Ticking the first checkbox keeps the low concentration already shown and puts the Enter
        ' Value prompt in that row's other box.
        e.CheckBoxClickHandler(e.Check1(1), EventArgs.Empty)
        Assert.Equal(low, e.Text4(1).Text)
        Assert.Equal("Enter Value", e.Text8(1).Text)

        ' All five rows get 0.1 and 0.9, so OK has a complete set to store; the third row is read
        ' back as concentrations 1 and 2.
        For i = 1 To 5
            e.Text4(i).Text = "0.1"
            e.Text7(i).Text = "0.9"
        Next
        Raise(e, "Command1_Click")
        Assert.False(butane.Substance)
        Assert.Equal(0.1!, butane.GetConcentration(1, 3))
        Assert.Equal(0.9!, butane.GetConcentration(2, 3))
    End Sub

    <Fact>
    Public Sub RenameIsCarriedToAnalysesUsingTheLading()
        OpenShippedDatabase()
        Assert.Equal("Butane", RunDatabase(1).LadingName)
        ' IncomingLadName gives the old name that ChangeLadName replaces, both in the analyses
        ' that use it and in the current inputs.
        IncomingLadName = "Butane"
        Dim c As New ChangeLadName
        c.ReceiveNewName("Butane B")
        Raise(c, "Command1_Click")
        Assert.Equal("Butane B", RunDatabase(1).LadingName)
        Assert.Equal("Butane B", CurrentInputs.LadingName)
    End Sub

    <Fact>
    Public Sub TableEditorOkStoresGridAndCancelLeavesTable()
        OpenShippedDatabase()
        Dim prop = Lading(1).GetLoCProperty(1)
        Dim t = OpenTableEditor(prop)
        ' Grid1(1, 0) is the value of the first point; Command2 cancels, so the property keeps its
        ' old value.
        t.Grid1(1, 0).Value = "0.9"
        Raise(t, "Command2_Click")
        Assert.NotEqual(0.9!, CSng(prop.GetVal(1)))

        t = OpenTableEditor(prop)
        t.Grid1(1, 0).Value = "0.9"
        ' Row 7 is an eighth row after the seven shipped points, so OK makes NPoints 8 with T(8) =
        ' 300.
        t.Grid1(0, 7).Value = "300"
        t.Grid1(1, 7).Value = "1.1"
        Raise(t, "Command1_Click")
        Assert.Equal(8, prop.NPoints)
        Assert.Equal(0.9!, CSng(prop.GetVal(1)))
        Assert.Equal(300.0!, CSng(prop.GetT(8)))
    End Sub

    <Fact>
    Public Sub TableEditorCopyPasteAndUndo()
        OpenShippedDatabase()
        Dim prop = Lading(1).GetLoCProperty(1)
        Dim t = OpenTableEditor(prop)
        ' Copying row 0's temperature and value and pasting them at row 10 puts point 1 into an
        ' empty row.
        SelectCells(t, {0, 0}, {1, 0})
        Raise(t, "CopyToolStripMenuItem_Click")
        SelectCells(t, {0, 10})
        Raise(t, "PasteToolStripMenuItem_Click")
        Assert.Equal(CStr(prop.GetT(1)), CStr(t.Grid1(0, 10).Value))
        Assert.Equal(CStr(prop.GetVal(1)), CStr(t.Grid1(1, 10).Value))

        ' Undo returns the pasted cell to empty.
        Raise(t, "UndoToolStripMenuItem_Click")
        Assert.Equal("", t.Grid1(0, 10).Value & "")
    End Sub

    <Fact>
    Public Sub TableEditorDeletesSecondColumnCellsAndCopiesUnevenSelections()
        OpenShippedDatabase()
        Dim prop = Lading(1).GetLoCProperty(1)
        Dim t = OpenTableEditor(prop)
        ' Only value-column cells are selected, so Delete blanks those cells and leaves the
        ' temperature column as it was.
        SelectCells(t, {1, 0}, {1, 1})
        Raise(t, "DeleteToolStripMenuItem1_Click")
        Assert.Equal("", t.Grid1(1, 1).Value & "")
        Assert.Equal(CStr(prop.GetT(1)), CStr(t.Grid1(0, 0).Value))

        ' The uneven selection spans rows 2–3 across both columns; pasted at (0, 10) it keeps its
        ' shape, so row 3's temperature (point 4) lands at (0, 11) and row 2's value (point 3) at
        ' (1, 10).
        SelectCells(t, {0, 2}, {0, 3}, {1, 2})
        Raise(t, "CopyToolStripMenuItem_Click")
        SelectCells(t, {0, 10})
        Raise(t, "PasteToolStripMenuItem_Click")
        Assert.Equal(CStr(prop.GetT(4)), CStr(t.Grid1(0, 11).Value))
        Assert.Equal(CStr(prop.GetVal(3)), CStr(t.Grid1(1, 10).Value))
    End Sub

    <Fact>
    Public Sub DensityEntryTurnsDefaultTableIntoSpecificVolumesAndCancelAborts()
        OpenShippedDatabase()
        Dim lad As New LadingData
        ' Two points are set: 0 at temperature 0 and 0.1 at temperature 100.
        With lad.GetLoCProperty(2)
            .PrepareArrays(2)
            .SetValue(0, 0.0!, 1)
            .SetValue(100, 0.1!, 2)
        End With
        Dim d As New DensityEntry
        d.ReceiveLading(lad)
        Raise(d, "DensityEntry_Load")
        d.Text1.Text = "40"
        Raise(d, "Command1_Click")
        ' With a density of 40 the first value becomes 1/40 = 0.025, and the second point's 0.1
        ' gives 0.025 × 1.1 = 0.0275.
        Assert.Equal(0.025!, CSng(lad.GetLoCProperty(2).GetVal(1)), 5)
        Assert.Equal(0.0275!, CSng(lad.GetLoCProperty(2).GetVal(2)), 5)
        Assert.Equal("New Lading", lad.Name)

        d = New DensityEntry
        d.ReceiveLading(lad)
        ' Cancel, raised without a load, sets the lading's name to ABORT.
        Raise(d, "Command2_Click")
        Assert.Equal("ABORT", lad.Name)
    End Sub

    <Fact>
    Public Sub CopyOfDefaultKeepsItsMarkThroughSaveAndRunShowsSpeculativeNotice()
        OpenShippedDatabase()
        ' Only IsBasedOnDefault is set, so after the save and reopen it must still be set while
        ' IsADefault stays false.
        Lading(1).IsBasedOnDefault = True
        IO_UnifiedDatabaseFile(CurrentUnifiedDBFile, 2)
        IO_UnifiedDatabaseFile(CurrentUnifiedDBFile, 1)
        Assert.True(Lading(1).IsBasedOnDefault)
        Assert.False(Lading(1).IsADefault)

        Dim m = MainWindow()
        ' The analysis grid is filled and its first row made current, so the run uses analysis 1,
        ' whose lading is now marked as based on a default.
        DisplayRunDatabase(m.Grid1)
        m.Grid1.CurrentCell = m.Grid1(0, 0)
        m.RunAndDisplayResults()
        Assert.Contains("speculative", m.InputSummaryRichTextBox.Text)
    End Sub

    <Fact>
    Public Sub MultiSpeciesEditorShowsSpeciesAndOkStoresThem()
        OpenShippedDatabase()
        Dim lad As New LadingData
        lad.Name = "Mix"
        ' The species arrays are used from index 1, and element 0 only fills the slot.
        lad.IsMultiSpecies = 1
        lad.nSpecies = 2
        lad.Species_Name = {"", "A", "B"}
        lad.Species_Concentration = {0, 0.25!, 0.75!}
        Dim m As New ProductProperties_MultiSpecies
        m.ReceiveLading(lad)
        Raise(m, "ProductProperties_MultiSpecies_Load")
        ' Grid row 1 holds the second species, B, so the grid rows are 0-based against the 1-based
        ' arrays, and cell (1, 1) maps to Species_Concentration(2).
        Assert.Equal("B", CStr(m.Grid(0, 1).Value))
        m.Grid(1, 1).Value = "0.5"
        m.TextBox_Name.Text = "Mix 2"
        Raise(m, "Button_OK_Click")
        Assert.Equal("Mix 2", lad.Name)
        Assert.Equal(2, lad.nSpecies)
        Assert.Equal(0.5!, lad.Species_Concentration(2))
    End Sub

    <Fact>
    Public Sub SpeciesEditorOkStoresNameAndMolecularWeight()
        OpenShippedDatabase()
        Dim s As New SpeciesData
        Dim f As New SpeciesProperties_AddNew
        f.ReceiveSpecies(s)
        Raise(f, "SpeciesProperties_AddNew_Load")
        f.SpeciesName.Text = "Propane"
        f.MolecularWeight.Text = "44.1"
        Raise(f, "OK_Click")
        Assert.Equal("Propane", s.Name)
        Assert.Equal(44.1!, s.MolecularWeight)
    End Sub
End Class
