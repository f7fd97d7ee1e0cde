' Resources > Basic TPS Models (ManageInsulations, EditInsulationForm, ChangeInsName) and
' Resources > Advanced TPS Models (TPS_Main and its layer, bulk material, material list and name
' windows), and what a run writes for them.
Public Class TPSTests
    ''' <summary>
    ''' Returns the list's items as strings in display order, so a whole list can be compared with
    ''' Assert.Equal.
    ''' </summary>
    Private Shared Function Items(list As System.Windows.Forms.ListBox) As String()
        Return list.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray()
    End Function

    Private Shared Function InputLineAfter(key As String) As String
        Dim lines = System.IO.File.ReadAllLines("input")
        Return lines(Array.IndexOf(lines, key) + 1).Trim()
    End Function

    ' ---------------------------------------------------------------- Basic TPS models

    Private Function OpenBasicTps() As ManageInsulations
        ' The form is never shown, so its Load handler is raised by hand.
        Dim f As New ManageInsulations
        Raise(f, "ManageInsulations_Load")
        Return f
    End Function

    <Fact>
    Public Sub BasicTpsNewCopyPasteDeleteAndOk()
        OpenShippedDatabase()
        Dim f = OpenBasicTps()
        Assert.Equal({"Example 1"}, Items(f.List1))

        ' New appends "Default Insulation 2". With Example 1 selected, Copy then Paste appends
        ' "Example 1_Copy", which keeps the source's thickness.
        Raise(f, "NewButton_Click")
        f.List1.SelectedIndex = 0
        Raise(f, "CopyButton_Click")
        Raise(f, "PasteButton_Click")
        Assert.Equal({"Example 1", "Default Insulation 2", "Example 1_Copy"}, Items(f.List1))
        Assert.Equal(Insulation(1).Thic, Insulation(3).Thic)

        ' Deleting index 1 and pressing OK closes the gap, so the copy moves to Insulation(2) and
        ' the count falls to 2.
        f.List1.SelectedIndex = 1
        Raise(f, "DeleteButton_Click")
        Raise(f, "OKButton_Click")
        Assert.Equal({"Example 1", "Example 1_Copy"}, Items(f.List1))
        Assert.Equal(2, NumInsulation)
        Assert.Equal("Example 1_Copy", Insulation(2).Name)
    End Sub

    <Fact>
    Public Sub BasicTpsNamesStayUniqueAfterDeleteAndRepeatedPaste()
        OpenShippedDatabase()
        Dim f = OpenBasicTps()
        ' Names are not reused after a delete. New, New gives numbers 2 and 3; deleting 2 and
        ' adding again gives 4. A second paste meets the name Example 1_Copy and becomes Example
        ' 1_Copy_Copy.
        Raise(f, "NewButton_Click")
        Raise(f, "NewButton_Click")
        f.List1.SelectedIndex = 1
        Raise(f, "DeleteButton_Click")
        Raise(f, "NewButton_Click")
        f.List1.SelectedIndex = 0
        Raise(f, "CopyButton_Click")
        Raise(f, "PasteButton_Click")
        Raise(f, "PasteButton_Click")
        Assert.Equal({"Example 1", "Default Insulation 3", "Default Insulation 4", "Example 1_Copy", "Example 1_Copy_Copy"}, Items(f.List1))
    End Sub

    <Fact>
    Public Sub BasicTpsButtonsWithNothingSelectedDoNothing()
        OpenShippedDatabase()
        Dim f = OpenBasicTps()
        ' With no selection, Copy, Edit and Delete change nothing.
        f.List1.SelectedIndex = -1
        Raise(f, "CopyButton_Click")
        Raise(f, "EditButton_Click")
        Raise(f, "DeleteButton_Click")
        Assert.Equal({"Example 1"}, Items(f.List1))
        Assert.Equal(1, NumInsulation)
    End Sub

    <Fact>
    Public Sub BasicTpsCancelRestoresModels()
        OpenShippedDatabase()
        Dim f = OpenBasicTps()
        Raise(f, "NewButton_Click")
        ' Thic is changed straight in the shared table. Cancel (Button1) undoes that change and
        ' the New, so the form restores the models it loaded.
        Insulation(1).Thic = 9
        Raise(f, "Button1_Click")
        Assert.Equal(1, NumInsulation)
        Assert.NotEqual(9.0!, Insulation(1).Thic)
    End Sub

    <Fact>
    Public Sub InsulationEditorOkStoresConfigurationUsedByRun()
        OpenShippedDatabase()
        Dim ins = Insulation(1)
        Dim e As New EditInsulationForm
        e.AppointInsulation(ins)
        Raise(e, "EditInsulationForm_Load")
        Assert.Equal("Example 1", e.NameTextBox.Text)
        ' Combo indices are zero-based and the stored values one-based: index 3 stores Ins 4, and
        ' IlnCombo index 1 stores Iln 2. Ticked boxes store Kindx 1 and Llng 2.
        e.InsCombo.SelectedIndex = 3
        e.KindxCheckBox.Checked = True
        e.CndiText.Text = "2.5"
        e.CnddText.Text = "0.5"
        e.CintvText.Text = "30"
        e.LlngCheckBox.Checked = True
        e.IlnCombo.SelectedIndex = 1
        Raise(e, "OKButton_Click")
        Assert.Equal(4, ins.Ins)
        Assert.Equal(1, ins.Kindx)
        Assert.Equal(2.5!, ins.Cndi)
        Assert.Equal(0.5!, ins.Cndd)
        Assert.Equal(30.0!, ins.Cintv)
        Assert.Equal(2, ins.Llng)
        Assert.Equal(2, ins.Iln)

        ' The edited model reaches the input file: 4 after $InsulationID, 2.5 after
        ' $InitInsulationConductance_io and 2 after $TankLiningID.
        CopyUserInput(CurrentInputs, RunDatabase(1))
        MakeComputationalInputFile()
        Assert.Equal("4", InputLineAfter("$InsulationID"))
        Assert.Equal(2.5!, CSng(InputLineAfter("$InitInsulationConductance_io")))
        Assert.Equal("2", InputLineAfter("$TankLiningID"))
    End Sub

    <Fact>
    Public Sub InsulationEditorCancelLeavesInsulation()
        OpenShippedDatabase()
        Dim ins = Insulation(1)
        Dim before = ins.Ins
        Dim e As New EditInsulationForm
        e.AppointInsulation(ins)
        Raise(e, "EditInsulationForm_Load")
        ' Cancel drops the combo and name edits.
        e.InsCombo.SelectedIndex = 0
        e.NameTextBox.Text = "Other"
        Raise(e, "CancelEditButton_Click")
        Assert.Equal(before, ins.Ins)
        Assert.Equal("Example 1", ins.Name)
    End Sub

    <Fact>
    Public Sub InsulationRenameIsCarriedToAnalyses()
        OpenShippedDatabase()
        Assert.Equal("Example 1", RunDatabase(1).InsulationName)
        ' IncomingInsName holds the old name before the rename window runs. Command1 then carries
        ' the new name to the analysis and current inputs that used the old one.
        IncomingInsName = "Example 1"
        Dim c As New ChangeInsName
        c.ReceiveNewName("Example One")
        Raise(c, "Command1_Click")
        Assert.Equal("Example One", RunDatabase(1).InsulationName)
        Assert.Equal("Example One", CurrentInputs.InsulationName)
    End Sub

    ' ---------------------------------------------------------------- Advanced TPS models

    Private Function OpenAdvancedTps() As TPS_Main
        Dim f As New TPS_Main
        Raise(f, "TPS_Main_Load")
        Return f
    End Function

    Private Sub AddTps(f As TPS_Main, name As String)
        ' Types the name, adds it and selects it, so later clicks act on this setup.
        f.Cur_TPS_Text.Text = name
        Raise(f, "TPS_Add_Click")
        f.TPS_List.SelectedItem = name
    End Sub

    ''' <summary>A click on the layers picture at radius r (picture units) right of the centre.</summary>
    Private Sub ClickPicture(f As TPS_Main, r As Single, Optional button As System.Windows.Forms.MouseButtons = System.Windows.Forms.MouseButtons.Left)
        ' x is Width * r from the left edge and y is the middle row. For a 200-pixel-wide picture,
        ' r = 0.9 gives x = 180.
        Raise(f, "PictureBox1_Click", New System.Windows.Forms.MouseEventArgs(button, 1, CInt(f.PictureBox1.Width * r), f.PictureBox1.Height \ 2, 0))
    End Sub

    ''' <summary>Chooses item (1 inside, 2 outside, 3 edit, 4 delete) of the layer menu.</summary>
    Private Sub LayerMenu(f As TPS_Main, item As Integer)
        ' Only the item's Tag carries the choice. The non-public handler rightClickMenuPBox is
        ' invoked by reflection as if the item were clicked.
        Dim menuItem As New System.Windows.Forms.ToolStripMenuItem("item")
        menuItem.Tag = item
        f.GetType().GetMethod("rightClickMenuPBox", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, New Object() {menuItem, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub AddTpsSelectAndLeftClickAddsFirstLayer()
        StartBehindLicenceCheck()
        ' One raw material, Foam, is set up so the first layer takes it.
        NumTPS_RawMat = 1
        ReDim TPS_RawMat(1)
        TPS_RawMat(1) = New TPS_RawMatClass With {.Name = "Foam"}
        Dim f = OpenAdvancedTps()
        AddTps(f, "Shield")
        Assert.Equal({"Shield"}, Items(f.TPS_List))
        ' A setup added here is of the LIST kind, whose layers are Components.
        Assert.Equal("LIST", TPS(1).LIBRARY_or_LIST)

        ' A left click on a setup with no layers adds the first layer.
        ClickPicture(f, 0.9!)
        Assert.Equal(1, TPS(1).Components.Count)
        Assert.Equal("Foam", TPS(1).Components(0).TPS_RawMat_Name)
        ' A repaint keeps the new layer's ring.
        Assert.NotEqual(System.Drawing.Color.White.ToArgb(), Repainted(f.PictureBox1).GetPixel(CInt(f.PictureBox1.Width * 0.325!), f.PictureBox1.Height \ 2).ToArgb())
    End Sub

    <Fact>
    Public Sub LayerMenuInsertsInsideAndOutside()
        StartBehindLicenceCheck()
        Dim f = OpenAdvancedTps()
        AddTps(f, "Shield")
        ClickPicture(f, 0.9!)
        ' Naming the layers lets the order checks show where each insert landed.
        TPS(1).Components(0).Name = "middle"

        ' A click at 0.325 selects the middle layer. Item 2 inserts a layer outside it, later
        ' named outer. After a second click, item 1 inserts an Unnamed layer inside it, at index
        ' 0.
        ClickPicture(f, 0.325!)
        LayerMenu(f, 2)
        TPS(1).Components(1).Name = "outer"
        ClickPicture(f, 0.325!)
        LayerMenu(f, 1)
        Assert.Equal({"Unnamed", "middle", "outer"}, TPS(1).Components.Select(Function(c) c.Name).ToArray())

        ' A right click at 0.375 followed by item 2 puts a new Unnamed layer between middle and
        ' outer.
        ClickPicture(f, 0.375!, System.Windows.Forms.MouseButtons.Right)
        LayerMenu(f, 2)
        Assert.Equal({"Unnamed", "middle", "Unnamed", "outer"}, TPS(1).Components.Select(Function(c) c.Name).ToArray())

        ' A library setup's layers are names, not Components: a right click on one opens no menu.
        NumTPS_Component = 1
        ReDim TPS_Component(1)
        TPS_Component(1) = New TPS_ComponentClass With {.Name = "Blanket"}
        NumTPS = 2
        ReDim Preserve TPS(2)
        TPS(2) = New TPSClass With {.Name = "Legacy"}
        TPS(2).AddComp("Blanket", 0)
        ' Refresh_TPS reloads the list so Legacy can be selected.
        Raise(f, "Refresh_TPS")
        f.TPS_List.SelectedItem = "Legacy"
        ClickPicture(f, 0.325!, System.Windows.Forms.MouseButtons.Right)
        Assert.Equal(1, TPS(2).num)
    End Sub

    <Fact>
    Public Sub TpsWhoseMaterialWasDeletedStillDraws()
        StartBehindLicenceCheck()
        NumTPS_RawMat = 2
        ReDim TPS_RawMat(2)
        TPS_RawMat(1) = New TPS_RawMatClass With {.Name = "Foam"}
        TPS_RawMat(2) = New TPS_RawMatClass With {.Name = "Steel"}
        Dim f = OpenAdvancedTps()
        AddTps(f, "Shield")
        ClickPicture(f, 0.9!)

        ' Foam is deleted through the materials window and OK, after which looking it up gives 0.
        Dim m As New TPS_MatList_Edit
        Raise(m, "TPS_MatList_Edit_Load")
        m.AllRawMat_List.SelectedIndex = 0
        Raise(m, "AllRawMat_List_Click")
        Raise(m, "Raw_Delete_Click")
        Raise(m, "Button_OK_Click")
        Assert.Equal(0, GetTPS_RawMatID("Foam"))

        ' Selecting, hovering and clicking over the layer still work after its material is gone,
        ' and the layer keeps the name Foam.
        Raise(f, "TPS_List_SelectedIndexChanged")
        Raise(f, "PictureBox1_MouseMove", New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.None, 0, CInt(f.PictureBox1.Width * 0.325!), f.PictureBox1.Height \ 2, 0))
        ClickPicture(f, 0.325!)
        Assert.Equal("Foam", TPS(1).Components(0).TPS_RawMat_Name)
    End Sub

    <Fact>
    Public Sub LayerEditorOkStoresLayerAndKeepsCoverageByAngle()
        StartBehindLicenceCheck()
        NumTPS_RawMat = 2
        ReDim TPS_RawMat(2)
        TPS_RawMat(1) = New TPS_RawMatClass With {.Name = "Steel"}
        TPS_RawMat(2) = New TPS_RawMatClass With {.Name = "Foam"}
        Dim comp As New TPS_ComponentClass
        ' Coverage arrays are one-based: NumCoverage 2 uses indices 1 and 2, with index 0 as
        ' filler, pairing EndAngle 60 with Coverage 50 and 180 with 100.
        comp.NumCoverage = 2
        comp.EndAngle = {0, 60, 180}
        comp.Coverage = {0, 50, 100}

        Dim e As New TPS_Component_Edit
        e.Receive(comp)
        Raise(e, "TPS_Component_Edit_Load")
        ' The editor starts on Steel, the first listed material.
        Assert.Equal("Steel", CStr(e.List_AvailableMats.SelectedItem))
        ' A repaint keeps the coverage ring.
        Dim shown = Repainted(e.PictureBox1)
        Assert.Contains(Enumerable.Range(0, shown.Width), Function(x) shown.GetPixel(x, shown.Height \ 2).ToArgb() <> System.Drawing.Color.White.ToArgb())
        e.Text_Name.Text = "Jacket"
        e.Text_Eps_Inner.Text = "0.5"
        e.Text_Eps_Exterior.Text = "0.6"
        e.Text_Thickness.Text = "2.5"
        ' Index 1 picks Foam. The edit leaves the coverage pairs untouched, so they must come back
        ' unchanged after OK.
        e.List_AvailableMats.SelectedIndex = 1
        Raise(e, "Command1_Click")

        Assert.Equal("Jacket", comp.Name)
        Assert.Equal(0.5!, comp.eps_L)
        Assert.Equal(0.6!, comp.eps_R)
        Assert.Equal(2.5!, comp.Width)
        Assert.Equal("Foam", comp.TPS_RawMat_Name)
        Assert.Equal(2, comp.NumCoverage)
        Assert.Equal(60.0!, comp.EndAngle(1))
        Assert.Equal(180.0!, comp.EndAngle(2))
        Assert.Equal(50.0!, comp.Coverage(1))
        Assert.Equal(100.0!, comp.Coverage(2))
    End Sub

    <Fact>
    Public Sub BulkMaterialTablesAddCopyPasteDeleteAndCancel()
        StartBehindLicenceCheck()
        NumTPS_RawMat = 1
        ReDim TPS_RawMat(1)
        Dim foam As New TPS_RawMatClass With {.Name = "Foam"}
        TPS_RawMat(1) = foam

        Dim e As New TPS_RawMat_Edit
        e.Receive(foam)
        Raise(e, "TPS_RawMat_Edit_Load")
        ' A new material has one switch at -10. Adding 500 makes num 2, with TSwitch(2) = 500.
        e.Cur_TS_Text.Text = "500"
        Raise(e, "TS_Add_Click")
        Assert.Equal(2, foam.num)
        Assert.Equal(500.0!, foam.TSwitch(2))

        ' The second switch gets a one-point table, 0.2 at 600, so the paste can be seen to copy
        ' the table as well.
        foam.k_vs_T(2).PrepareArrays(1)
        foam.k_vs_T(2).SetValue(600, 0.2!, 1)
        ' List index i shows TSwitch(i + 1). Selecting index 1, then Copy and Paste, appends a
        ' third switch at 500 with the same table value.
        e.TSwitch_List.SelectedIndex = 1
        Raise(e, "TSwitch_List_SelectedIndexChanged")
        Raise(e, "TS_Copy_Click")
        Raise(e, "TS_PAste_Click")
        Assert.Equal(3, foam.num)
        Assert.Equal(500.0!, foam.TSwitch(3))
        Assert.Equal(0.2!, CSng(foam.k_vs_T(3).GetVal(1)))
        Assert.Equal({"Activated when T = -10", "Activated when T = 500", "Activated when T = 500"}, Items(e.TSwitch_List))

        e.TSwitch_List.SelectedIndex = 2
        Raise(e, "TSwitch_List_SelectedIndexChanged")
        ' Accepting a new value changes the selected switch, so index 2 sets TSwitch(3) to 800.
        e.Cur_TS_Text.Text = "800"
        Raise(e, "AcceptNewTSwitch_Click")
        Assert.Equal(800.0!, foam.TSwitch(3))

        e.TSwitch_List.SelectedIndex = 0
        Raise(e, "TSwitch_List_SelectedIndexChanged")
        ' Deleting the first switch shifts the rest down, so TSwitch(1) is 500 and num is 2.
        Raise(e, "TS_Delete_Click")
        Assert.Equal(2, foam.num)
        Assert.Equal(500.0!, foam.TSwitch(1))

        ' Cancel restores the material as it was when received: one switch at -10.
        Raise(e, "Cancel_Click")
        Assert.Equal(1, foam.num)
        Assert.Equal(-10.0!, foam.TSwitch(1))
    End Sub

    <Fact>
    Public Sub MaterialsListAddCopyPasteDeleteAndCancel()
        StartBehindLicenceCheck()
        Dim m As New TPS_MatList_Edit
        Raise(m, "TPS_MatList_Edit_Load")
        m.Cur_Raw_Text.Text = "Foam"
        Raise(m, "Raw_Add_Click")
        Assert.Equal({"Foam"}, Items(m.AllRawMat_List))

        m.AllRawMat_List.SelectedIndex = 0
        Raise(m, "AllRawMat_List_Click")
        Raise(m, "Raw_Copy_Click")
        Raise(m, "Raw_Paste_Click")
        Assert.Equal({"Foam", "Foam_Copy"}, Items(m.AllRawMat_List))
        ' The second paste meets the name Foam_Copy and becomes Foam_Copy_Copy at index 3.
        Raise(m, "Raw_Paste_Click")
        Assert.Equal("Foam_Copy_Copy", TPS_RawMat(3).Name)
        Raise(m, "Raw_Delete_Click")
        ' The two remaining materials' first tables are different objects, so a paste does not
        ' share tables.
        Assert.NotSame(TPS_RawMat(1).k_vs_T(1), TPS_RawMat(2).k_vs_T(1))

        m.AllRawMat_List.SelectedIndex = 0
        Raise(m, "AllRawMat_List_Click")
        Raise(m, "Raw_Delete_Click")
        Assert.Equal({"Foam_Copy"}, Items(m.AllRawMat_List))
        Assert.Equal(1, NumTPS_RawMat)

        ' Cancel returns the count to what it was when the window loaded, here 0.
        Raise(m, "Button_Cancel_Click")
        Assert.Equal(0, NumTPS_RawMat)
    End Sub

    <Fact>
    Public Sub NameEditorRenamesTpsAndSetsSolver()
        StartBehindLicenceCheck()
        Dim f = OpenAdvancedTps()
        AddTps(f, "Shield")
        Dim n As New TPS_Name_Edit
        ' Receive takes the TPS index, here 1. The second and third boxes set the solver's
        ' iteration limit and relaxation.
        n.Receive(1)
        Raise(n, "TPS_Name_Edit_Load")
        Assert.Equal("Shield", n.TextBox1.Text)
        n.TextBox1.Text = "Shield B"
        n.TextBox2.Text = "500"
        n.TextBox3.Text = "0.2"
        Raise(n, "Button1_Click")
        Assert.Equal("Shield B", TPS(1).Name)
        Assert.Equal(500, TPS(1).solverMaxIterations)
        Assert.Equal(0.2, TPS(1).solverRelaxation)
    End Sub

    <Fact>
    Public Sub TpsCopyPasteDelete()
        StartBehindLicenceCheck()
        Dim f = OpenAdvancedTps()
        AddTps(f, "Shield")
        ClickPicture(f, 0.9!)
        Raise(f, "TPS_Copy_Click")
        Raise(f, "TPS_Paste_Click")
        Assert.Equal({"Shield", "Shield_Copy"}, Items(f.TPS_List))
        Assert.Equal(1, TPS(2).Components.Count)
        ' The pasted setup's layer is a different object from the source's layer.
        Assert.NotSame(TPS(1).Components(0), TPS(2).Components(0))

        f.TPS_List.SelectedItem = "Shield"
        Raise(f, "TPS_Delete_Click")
        Assert.Equal({"Shield_Copy"}, Items(f.TPS_List))
        Assert.Equal(1, NumTPS)
        f.TPS_List.SelectedIndex = -1 ' as a list refresh does
        Assert.False(f.TPS_Delete.Enabled Or f.TPS_Copy.Enabled)
    End Sub

    <Fact>
    Public Sub AdvancedTpsOkKeepsAndCancelRestores()
        StartBehindLicenceCheck()
        Dim f = OpenAdvancedTps()
        AddTps(f, "Shield")
        ' Write keeps the added setup. A later window's Cancel drops only what was added since
        ' that window loaded.
        Raise(f, "Write_Click")
        Assert.Equal(1, NumTPS)

        f = OpenAdvancedTps()
        AddTps(f, "Other")
        Raise(f, "Cancel_Click")
        Assert.Equal(1, NumTPS)
        Assert.Equal("Shield", TPS(1).Name)
    End Sub

    <Fact>
    Public Sub RunWithAdvancedTpsWritesTpsBlocksAndTables()
        OpenShippedDatabase()
        NumTPS_RawMat = 1
        ReDim TPS_RawMat(1)
        TPS_RawMat(1) = New TPS_RawMatClass With {.Name = "Foam"}
        ' Foam's first table gets two points, 0.05 at 0 and 0.08 at 1000, so 0.08 can be looked
        ' for in the written table file.
        With TPS_RawMat(1).k_vs_T(1)
            .PrepareArrays(2)
            .SetValue(0, 0.05!, 1)
            .SetValue(1000, 0.08!, 2)
        End With
        Dim f = OpenAdvancedTps()
        AddTps(f, "Shield")
        ClickPicture(f, 0.9!)

        CopyUserInput(CurrentInputs, RunDatabase(1))
        CurrentInputs.UseTPS = True
        CurrentInputs.TPSName = "Shield"
        ' Writing the input for an analysis that uses Shield gives $NumTPS 1 and lists the table
        ' file Foam1.tps, which holds a line reading 0.08.
        MakeComputationalInputFile()
        Assert.Equal("1", InputLineAfter("$NumTPS"))
        Assert.Contains("Foam1.tps", System.IO.File.ReadAllLines("input"))
        Assert.Contains("0.08", System.IO.File.ReadAllLines("Foam1.tps"))
    End Sub

    <Fact>
    Public Sub RunWithLibraryTpsCountsItsNamedLayers()
        OpenShippedDatabase()
        NumTPS_Component = 1
        ReDim TPS_Component(1)
        TPS_Component(1) = New TPS_ComponentClass With {.Name = "Blanket"}
        ' Legacy is appended as a library setup whose one layer is the component name Blanket, and
        ' the input counts it under *NumLayers.
        NumTPS += 1
        ReDim Preserve TPS(NumTPS)
        TPS(NumTPS) = New TPSClass With {.Name = "Legacy"}
        TPS(NumTPS).AddComp("Blanket", 0)

        CopyUserInput(CurrentInputs, RunDatabase(1))
        CurrentInputs.UseTPS = True
        CurrentInputs.TPSName = "Legacy"
        MakeComputationalInputFile()
        Assert.Equal("1", InputLineAfter("*NumLayers"))
    End Sub
End Class
