' The strength and PRD model managers and editors, the generalized path painter and
' its windows, the .udb round trip, and an analysis run and report that use both models.
Public Class PRDStrengthTests

    ' ---- shared set-up -------------------------------------------------------------------------

    Private Shared Function Seg(pA As Single, fA As Single, pB As Single, fB As Single, dir As Integer) As Segment
        Dim s As New Segment
        ' Seg only carries values; NewPath copies them into a path's own segments.
        s.pA = pA : s.fA = fA : s.pB = pB : s.fB = fB : s.direction = dir
        Return s
    End Function

    Private Shared Function NewPath(name As String, ParamArray segs() As Segment) As Path
        Dim p As New Path
        p.Name = name
        For Each s In segs
            ' AddSeg takes the end points only, so the direction is set afterwards on the segment
            ' just added, found at nSeg because segments are numbered from 1.
            p.AddSeg(s.pA, s.fA, s.pB, s.fB)
            p.Segments(p.nSeg).direction = s.direction
        Next
        Return p
    End Function

    ''' <summary>A generalized valve: "Up" opens with rising pressure, "Down" closes, and the
    ''' template "T" leaves Up's segment 2 at 170 psig and ends on Down at 160 psig.</summary>
    Private Shared Function GeneralizedValve(name As String) As PRV
        Dim v As New PRV
        v.Name = name
        v.useGenPRV = 1
        ' Both template ends lie on the other paths: at 170 psig Up's segment 2 gives f = (170 −
        ' 150) / 50 = 0.4, and at 160 psig Down gives f = (160 − 120) / 80 = 0.5, which match fA
        ' and fB.
        Dim t = NewPath("T", Seg(170, 0.4, 160, 0.5, -1))
        t.IsATemplate = True
        t.departurePath = "Up" : t.departureSegment = 2
        t.preferredTerminalPath = "Down" : t.preferredTerminalSegment = 1
        t.intersectedPath = "Down"
        v.nPath = 3
        ' Paths is used from index 1, so element 0 is Nothing and nPath = 3 counts Up, Down and T.
        v.Paths = {Nothing, NewPath("Up", Seg(100, 0, 150, 0, 1), Seg(150, 0, 200, 1, 1)),
                   NewPath("Down", Seg(200, 1, 120, 0, -1)), t}
        Return v
    End Function

    Private Shared Sub AddPrv(v As PRV)
        NumPRVs += 1
        ' ReDim Preserve grows the 1-based array by one and keeps the models already in it.
        ReDim Preserve PRVs(NumPRVs)
        PRVs(NumPRVs) = v
    End Sub

    Private Shared Sub AddStrength(s As StrengthModel)
        NumStrength += 1
        ReDim Preserve Strength(NumStrength)
        Strength(NumStrength) = s
    End Sub

    Private Shared Sub SetField(o As Object, name As String, value As Object)
        ' Sets a private instance field by reflection; the painter test uses it to place the
        ' painter's remembered mouse position before a menu action.
        o.GetType().GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(o, value)
    End Sub

    ''' <summary>Picks a painter's right-click menu item, as a click on it does.</summary>
    Private Shared Sub PainterMenu(painter As genPRVpaint, tag As Integer)
        ' The menu handler works from the item's Tag, so a bare item carrying only a Tag does for
        ' the clicked entry. The tests use tag 1 to delete the current path, 2 to insert a point,
        ' 7 to make a segment bi-directional and 8 to lock a point on pressure.
        Dim item As New System.Windows.Forms.ToolStripMenuItem("x")
        item.Tag = tag
        painter.GetType().GetMethod("rightClickMenuPBox", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(painter, {item, EventArgs.Empty})
    End Sub

    ''' <summary>The plot pixel of (p, f), through the painter's own mapping.</summary>
    Private Shared Function PixelOf(painter As genPRVpaint, p As Single, f As Single) As System.Drawing.Point
        ' MapPoint returns the pixel through its last two ByRef arguments, and reflection writes
        ' them back into args, so they are read after Invoke; they start as Single zeros to match
        ' the parameter types.
        Dim args As Object() = {p, f, 0.0F, 0.0F}
        painter.GetType().GetMethod("MapPoint", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(painter, args)
        Return New System.Drawing.Point(CInt(args(2)), CInt(args(3)))
    End Function

    Private Shared Function Text(file As String) As String
        ' ISO-8859-1 maps each byte to one character, so the whole file, a PDF included, reads as
        ' text with one character per byte.
        Return System.IO.File.ReadAllText(file, System.Text.Encoding.GetEncoding("ISO-8859-1"))
    End Function

    ' ---- Advanced PRD Models ---------------------------------------------------------

    <Fact>
    Public Sub PrdManagerNewCopyPasteDeleteAndCancelRestores()
        OpenShippedDatabase()
        ' One PRV is added before the window loads, so the load lists it and Cancel has it to
        ' restore.
        AddPrv(GeneralizedValve("Kept"))
        Dim m As New PRV_ManageDB
        Raise(m, "PRV_ManageDB_Load")
        Raise(m, "NewButton_Click")
        Assert.Equal(2, NumPRVs)
        Assert.Equal(2, m.List1.Items.Count)
        m.List1.SelectedIndex = 0
        Raise(m, "List1_Click")
        Raise(m, "CopyButton_Click")
        ' Copying and pasting the first entry appends a third PRV named Kept with its 3 paths, and
        ' NotSame shows that its segments were copied, not shared.
        Raise(m, "PasteButton_Click")
        Assert.Equal(3, NumPRVs)
        Assert.Equal("Kept", PRVs(3).Name)
        Assert.Equal(3, PRVs(3).nPath)
        Assert.NotSame(PRVs(1).Paths(2).Segments(1), PRVs(3).Paths(2).Segments(1))
        m.List1.SelectedIndex = 1
        Raise(m, "List1_Click")
        ' Deleting the new entry at list index 1 leaves the two Kept models and sets CurPRV back
        ' to 0.
        Raise(m, "DeleteButton_Click")
        Assert.Equal(2, NumPRVs)
        Assert.Equal({"Kept", "Kept"}, m.List1.Items.Cast(Of String)().ToArray())
        Assert.Equal(0, CurPRV) ' a second Delete without a click removes nothing
        Raise(m, "Button1_Click") ' Cancel
        ' Cancel brings back the single Kept PRV with its paths and template links as they were at
        ' load.
        Assert.Equal(1, NumPRVs)
        Assert.Equal("Kept", PRVs(1).Name)
        Assert.Equal(3, PRVs(1).nPath)
        Assert.Equal("Up", PRVs(1).Paths(3).departurePath)
        Assert.Equal(1.0F, PRVs(1).Paths(1).Segments(2).fB)
    End Sub

    <Fact>
    Public Sub PrdEditOkStoresValveInputsAndCancelKeepsThem()
        OpenShippedDatabase()
        AddPrv(GeneralizedValve("V1"))
        ' The basic valve model is chosen first, so the load shows the computed-area state.
        PRVs(1).useGenPRV = 0
        CurPRV = 1
        Dim ed As New PRV_Edit
        Raise(ed, "PRV_Edit_Load")
        Assert.False(ed.Area.Enabled) ' area computed
        ed.NameTextBox.Text = "V2"
        ed.RatingPressure.Text = "280"
        ' Choosing manual area enables the Area box, and OK stores ComputeOrInputArea = 2 with the
        ' typed 2.5.
        ed.AreaManual.Checked = True
        Assert.True(ed.Area.Enabled)
        ed.Area.Text = "2.5"
        ' radioModel02 switches back to the generalized model (useGenPRV = 1), and the three paths
        ' stay.
        ed.radioModel02.Checked = True
        Raise(ed, "OKButton_Click")
        With PRVs(1)
            Assert.Equal("V2", .Name)
            Assert.Equal(280.0, .ValveFlowRatingPressure)
            Assert.Equal(2, .ComputeOrInputArea)
            Assert.Equal(2.5, .PRVarea_input)
            Assert.Equal(1, .useGenPRV)
            Assert.Equal(1, .ValveID)
            Assert.Equal(3, .nPath)
        End With

        Dim ed2 As New PRV_Edit
        ' A second editor loads the stored choices, and its Cancel leaves the name and ValveID as
        ' the OK stored them.
        Raise(ed2, "PRV_Edit_Load")
        Assert.True(ed2.radioModel02.Checked)
        Assert.True(ed2.AreaManual.Checked)
        ed2.NameTextBox.Text = "Changed"
        ed2.Vent.Checked = True
        Raise(ed2, "CancelButton_Click")
        Assert.Equal("V2", PRVs(1).Name)
        Assert.Equal(1, PRVs(1).ValveID)
    End Sub

    <Fact>
    Public Sub PathPainterInsertsPointsSetsDirectionsLocksDeletesAndOkKeepsPaths()
        StartBehindLicenceCheck()
        Dim v = GeneralizedValve("V")
        ' A fourth path is appended so that there is one to delete; Concat keeps element 0 as
        ' Nothing.
        v.nPath = 4
        v.Paths = v.Paths.Concat({NewPath("Spare", Seg(0, 0, 50, 1, 1))}).ToArray()
        Dim painter As New genPRVpaint
        ' The painter edits the paths of v, and the assertions read the result from v after OK.
        painter.ReceivePaths(v)
        Raise(painter, "genPRVpaint_Load")
        ' A repaint keeps the plot drawn at load, on its light gray ground.
        Assert.Equal(System.Drawing.Color.LightGray.ToArgb(), Repainted(painter.PBox).GetPixel(2, 2).ToArgb())

        ' Path "Down", its only segment: insert a point at 160 psig by right click.
        painter.ListOfPaths.SelectedIndex = 1
        ' List index 1 is Down, since the list starts with Up, and the click handler makes it the
        ' current path.
        Raise(painter, "ListOfPaths_Click")
        ' The mouse is placed at the pixel of (160, 0.5) on Down, so tag 2 inserts a point there
        ' and splits Down into 200 → 160 and 160 → 120.
        SetField(painter, "Mouse", PixelOf(painter, 160, 0.5))
        PainterMenu(painter, 2)
        ' Segment 2 of Down: decreasing pressure only becomes bi-directional.
        painter.ListOfReverses.SelectedIndex = 1
        ' With the second segment picked in ListOfReverses, tag 7 sets its direction to 0, as the
        ' assertion on Segments(2) expects.
        PainterMenu(painter, 7)
        ' The selection is then moved and cleared, and the directions already stored must not
        ' change with it.
        painter.ListOfReverses.SelectedIndex = 0
        painter.ListOfReverses.SelectedIndex = -1 ' as clearing the list does

        ' The template: lock its departure point (table row 0) on pressure.
        painter.ListOfPaths.SelectedIndex = 2
        Raise(painter, "ListOfPaths_Click")
        ' Row 0 of the table is the template's departure point; raising UserSelectsCell records it
        ' as the chosen point before tag 8 locks it on pressure.
        painter.Grid1.CurrentCell = painter.Grid1(0, 0)
        Raise(painter, "UserSelectsCell")
        PainterMenu(painter, 8)
        ' ... and move that point to 180 psig in the table: its fraction follows path Up.
        painter.Grid1(0, 0).Value = "180"
        ' Enter commits the typed pressure, and the point slides along Up's segment 2, so f = (180
        ' − 150) / 50 = 0.6.
        Raise(painter, "Grid1_KeyUp", New System.Windows.Forms.KeyEventArgs(System.Windows.Forms.Keys.Enter))

        ' Delete path "Spare".
        painter.ListOfPaths.SelectedIndex = 3
        Raise(painter, "ListOfPaths_Click")
        ' Tag 1 deletes the current path, Spare, so after OK nPath is 3.
        PainterMenu(painter, 1)
        Raise(painter, "OK_Click")

        Assert.Equal(3, v.nPath)
        With v.Paths(2)
            Assert.Equal(2, .nSeg)
            ' The inserted point comes from a pixel, so its pressure is checked only to within 1
            ' psig of 160; the two segments still share that point.
            Assert.InRange(.Segments(1).pB, 159.0F, 161.0F)
            Assert.Equal(.Segments(1).pB, .Segments(2).pA)
            Assert.Equal(120.0F, .Segments(2).pB)
            Assert.Equal(-1, .Segments(1).direction)
            Assert.Equal(0, .Segments(2).direction)
            ' OK fills in absolute pressures as gauge pressure plus 14.7.
            Assert.Equal(.Segments(2).pA + 14.7F, .Segments(2).pA_abs)
        End With
        With v.Paths(3)
            Assert.Equal(180.0F, .Segments(1).pA)
            Assert.Equal(0.6F, .Segments(1).fA, 4)
            Assert.Equal(1, .nLockPoint)
            ' The lock sits on segment 1, end 1 (the pA end), with type pressure.
            Assert.Equal(1, .lockPointSegment(1))
            Assert.Equal(1, .lockPointEnd(1))
            Assert.Equal("pressure", .lockPointTypes(1))
        End With
        ' OK also records on Up that T departs from Up's segment 2.
        Assert.Equal("T", v.Paths(1).templateLeavingFromMe)
        Assert.Equal(2, v.Paths(1).templateLeavingFromSegment)
    End Sub

    <Fact>
    Public Sub ManualEditOfTemplateMovesDepartureOntoItsPathAndSetsLockPoint()
        StartBehindLicenceCheck()
        Dim v = GeneralizedValve("V")
        Dim ed As New genPRVmanualEdit
        ' receivePaths gets the index of the path to edit (3, the template) together with all the
        ' paths, which supply the departure choices.
        ed.receivePaths(3, v.nPath, v.Paths)
        Raise(ed, "genPRVmanualEdit_Load")
        ' Only the paths other than the template are offered, with the stored departure path and
        ' segment preselected.
        Assert.Equal({"Up", "Down"}, ed.list00.Items.Cast(Of String)().ToArray())
        Assert.Equal("Up", ed.list00.SelectedItem)
        Assert.Equal(2D, ed.numeric00.Value)
        ' The departure moves to 180 psig and its fraction is recomputed from Up's segment 2 as
        ' 0.6, while the far end keeps 0.5.
        ed.text00.Text = "180"
        ed.check00.Checked = True
        ed.list03.SelectedIndex = 1 ' the end of the last segment
        ' Together, check00, list03 and radio01 give one lock point at segment 1, end 2, of type
        ' both.
        ed.radio01.Checked = True
        Raise(ed, "OK_Click")
        With v.Paths(3)
            Assert.Equal(180.0F, .Segments(1).pA)
            Assert.Equal(0.6F, .Segments(1).fA, 4)
            Assert.Equal(0.5F, .Segments(1).fB, 4)
            Assert.Equal(1, .nLockPoint)
            Assert.Equal(1, .lockPointSegment(1))
            Assert.Equal(2, .lockPointEnd(1))
            Assert.Equal("both", .lockPointTypes(1))
        End With
    End Sub

    <Fact>
    Public Sub SegmentAndPathRulesForPickingSplittingAndDirections()
        StartBehindLicenceCheck()
        Dim sloped = Seg(150, 0, 200, 1, 1), vertical = Seg(105, 0, 105, 1, 1)
        ' f_of_p interpolates along the segment, so (180 − 150) / 50 = 0.6; a vertical segment has
        ' no single answer and gives the midpoint 0.5.
        Assert.Equal(0.6F, sloped.f_of_p(180), 4)
        Assert.Equal(0.5F, vertical.f_of_p(105))
        ' (175.01, 0.5) lies 0.0002 off the line f = (p − 150) / 50 and is a hit, while (175,
        ' 0.56) is 0.06 off and gives 0; for the vertical segment, a point 0.01 psig away inside
        ' its fraction range hits, and one at f = 1.1, above its top, misses.
        Assert.Equal(2, sloped.InRange(175.01F, 0.5F, 0.02F, 0.004F))
        Assert.Equal(0, sloped.InRange(175, 0.56F, 0.02F, 0.004F))
        Assert.Equal(2, vertical.InRange(105.01F, 0.3F, 0.02F, 0.004F))
        Assert.Equal(0, vertical.InRange(105, 1.1F, 0.02F, 0.004F))
        ' HasPoint tells which end a point matches: 1 for the pA end, 2 for the pB end and 0 for
        ' an inner point.
        Assert.Equal({1, 2, 0}, {sloped.HasPoint(150, 0), sloped.HasPoint(200, 1), sloped.HasPoint(175, 0.5F)})

        Dim up = NewPath("Up", Seg(100, 0, 150, 0, 1), Seg(150, 0, 200, 1, 1))
        ' Inserting at 125 on segment 1 splits 100 → 150 into 100 → 125 and 125 → 150, so the
        ' sloped segment becomes number 3, which InRange now returns.
        up.InsertSeg(125, 0, 1)
        Assert.Equal({100.0F, 125.0F, 150.0F, 200.0F}, {up.Segments(1).pA, up.Segments(2).pA, up.Segments(3).pA, up.Segments(3).pB})
        Assert.Equal({125.0F, 150.0F}, {up.Segments(1).pB, up.Segments(2).pB})
        Assert.Equal(3, up.InRange(175, 0.5F, 0.02F, 0.004F))
        ' PathDirection gives the direction the segments share, 1 here, and 9999 once they
        ' disagree.
        Assert.Equal(1, up.PathDirection())
        up.Segments(2).direction = 0
        Assert.Equal(9999, up.PathDirection())
    End Sub

    ' ---- Advanced Strength Models -----------------------------------------------------

    <Fact>
    Public Sub StrengthManagerNewCopyPasteDeleteAndCancelRestores()
        OpenShippedDatabase()
        Dim kept As New StrengthModel
        kept.Name = "Kept"
        kept.Eps_vs_Temp.PrepareArrays(2)
        kept.Eps_vs_Temp.SetValue(100, 0.1, 1)
        kept.Eps_vs_Temp.SetValue(900, 0.3, 2)
        ' A model with a two-point creep strain table gives Paste something to copy and Cancel
        ' something to restore.
        AddStrength(kept)
        Dim m As New StrengthModel_ManageDB
        Raise(m, "StrengthModel_Edit_Load")
        Raise(m, "NewButton_Click")
        Assert.Equal(2, NumStrength)
        m.List1.SelectedIndex = 0
        Raise(m, "List1_Click")
        Raise(m, "CopyButton_Click")
        ' The pasted third model has its own table: NotSame shows that Eps_vs_Temp was copied.
        Raise(m, "PasteButton_Click")
        Assert.Equal(3, NumStrength)
        Assert.Equal("Kept", Strength(3).Name)
        Assert.Equal(2, Strength(3).Eps_vs_Temp.NPoints)
        Assert.NotSame(Strength(1).Eps_vs_Temp, Strength(3).Eps_vs_Temp)
        m.List1.SelectedIndex = 1
        Raise(m, "List1_Click")
        Raise(m, "DeleteButton_Click")
        Assert.Equal({"Kept", "Kept"}, m.List1.Items.Cast(Of String)().ToArray())
        Assert.Equal(0, CurStrength) ' a second Delete without a click removes nothing
        Raise(m, "Button1_Click_1") ' Cancel
        ' Cancel restores the single model, its table values included.
        Assert.Equal(1, NumStrength)
        Assert.Equal("Kept", Strength(1).Name)
        Assert.Equal(0.3F, Strength(1).Eps_vs_Temp.val(2))
    End Sub

    <Fact>
    Public Sub StrengthEditOkStoresNameAndCriteriaAndCancelKeepsThem()
        StartBehindLicenceCheck()
        ' A fresh StrengthModel opens with Larson-Miller ticked, which OK stores as
        ' UseLarsonMiller = 1 along with the two criteria added.
        AddStrength(New StrengthModel)
        CurStrength = 1
        Dim ed As New StrengthModel_Edit
        Raise(ed, "StrengthModel_Edit_Load")
        Assert.True(ed.LarsonMillerCheckBox.Checked)
        ed.NameTextBox.Text = "Steel"
        ed.UTSCheckBox.Checked = True
        ed.EpsCheckBox.Checked = True
        Raise(ed, "OKButton_Click")
        With Strength(1)
            Assert.Equal("Steel", .Name)
            Assert.Equal(1, .UseLarsonMiller)
            Assert.Equal(1, .UseUTS)
            Assert.Equal(1, .UseCreepStrain)
        End With

        Dim ed2 As New StrengthModel_Edit
        Raise(ed2, "StrengthModel_Edit_Load")
        Assert.True(ed2.EpsCheckBox.Checked)
        ed2.LarsonMillerCheckBox.Checked = False
        ed2.NameTextBox.Text = "Other"
        ' Cancelling after unticking Larson-Miller and renaming leaves what the first OK stored.
        Raise(ed2, "CancelButton_Click")
        Assert.Equal("Steel", Strength(1).Name)
        Assert.Equal(1, Strength(1).UseLarsonMiller)
    End Sub

    <Fact>
    Public Sub TableEditorOkWritesTableAndPolynomialIntoTheModel()
        StartBehindLicenceCheck()
        Dim sm As New StrengthModel

        ' The creep strain table (table input).
        Dim ed As New ProductProperties_ThermalAdvanced
        ed.ReceiveProp(sm.Eps_vs_Temp)
        Raise(ed, "ProductProperties_ThermalAdvanced_Load")
        ' A fresh model's creep strain table does not open empty (there is a 20 in row 1), so rows
        ' 0–6 are blanked first.
        Assert.Equal(20.0F, CSng(ed.Grid1(0, 1).Value))
        For r = 0 To 6
            ed.Grid1(0, r).Value = "" : ed.Grid1(1, r).Value = ""
        Next
        ' Rows 0 and 3 are filled with blank rows between them; OK keeps only the two filled rows,
        ' in order, and marks the relation as table input with PolyOrTable = 2.
        ed.Grid1(0, 0).Value = "100" : ed.Grid1(1, 0).Value = "0.05"
        ed.Grid1(0, 3).Value = "800" : ed.Grid1(1, 3).Value = "0.25"
        Raise(ed, "Command1_Click")
        With sm.Eps_vs_Temp
            Assert.Equal(2, .NPoints)
            Assert.Equal({100.0F, 800.0F}, {.T(1), .T(2)})
            Assert.Equal({0.05F, 0.25F}, {.val(1), .val(2)})
            Assert.Equal(2, .PolyOrTable)
        End With

        ' The Larson-Miller relation (algebraic input), then switched to table input and cancelled.
        Dim ed2 As New ProductProperties_ThermalAdvanced
        ed2.ReceiveProp(sm.LMP_vs_Stress)
        Raise(ed2, "ProductProperties_ThermalAdvanced_Load")
        ' The coefficients and range go in through the polynomial boxes, and OK stores them with
        ' PolyOrTable = 1.
        ed2.Poly_c0.Text = "30" : ed2.Poly_c1.Text = "-0.02" : ed2.Poly_c2.Text = "0"
        ed2.XminLabel.Text = "10" : ed2.XmaxLabel.Text = "500"
        Raise(ed2, "Command1_Click")
        With sm.LMP_vs_Stress
            Assert.Equal(1, .PolyOrTable)
            Assert.Equal({30.0, -0.02, 0.0, 10.0, 500.0}, {.Poly_c0, .Poly_c1, .Poly_c2, .Tmin, .Tmax})
        End With
        Dim ed3 As New ProductProperties_ThermalAdvanced
        ed3.ReceiveProp(sm.LMP_vs_Stress)
        Raise(ed3, "ProductProperties_ThermalAdvanced_Load")
        ' Switching to table input and then cancelling leaves the stored polynomial choice.
        Raise(ed3, "PolyButton_Click")
        Raise(ed3, "Command2_Click")
        Assert.Equal(1, sm.LMP_vs_Stress.PolyOrTable)
    End Sub

    ' ---- Both: the .udb round trip ------------------------------------------------------------

    <Fact>
    Public Sub SaveAndReopenGivesTheSamePrvsPathsAndStrengthModels()
        OpenShippedDatabase()
        Dim v = GeneralizedValve("V")
        ' Fields beyond the end points are given values other than their defaults, so the round
        ' trip shows they are written and read back.
        With v.Paths(1).Segments(2)
            .reversePath = "Down" : .reverseSeg = 1 : .Show = False : .pA_abs = 164.7F : .pB_abs = 214.7F
        End With
        v.Paths(2).Segments(1).direction = 0
        ' (170, 0.4) is the template's pA end and (160, 0.5) its pB end, so the second lock point
        ' gets end 2.
        v.Paths(3).setLockPoint(170, 0.4F, "pressure")
        v.Paths(3).setLockPoint(160, 0.5F, "both")
        v.Paths(1).templateLeavingFromMe = "T" : v.Paths(1).templateLeavingFromSegment = 2
        AddPrv(v)
        ' An empty PRV is saved as well, which makes the count of two PRVs after reopening
        ' meaningful.
        AddPrv(New PRV)
        Dim sm As New StrengthModel
        sm.Name = "Steel" : sm.UseUTS = 1 : sm.UseCreepStrain = 1
        sm.LMP_vs_Stress.Poly_c1 = -0.02 : sm.LMP_vs_Stress.Tmax = 450
        sm.UTS_vs_Temp.PrepareArrays(2)
        sm.UTS_vs_Temp.SetValue(20, 500, 1) : sm.UTS_vs_Temp.SetValue(600, 150, 2)
        AddStrength(sm)

        Dim udb = CurrentUnifiedDBFile
        ' Save, reopen after Init, then save again: the two files must be the same text, so
        ' reading and writing drop nothing that was written.
        IO_UnifiedDatabaseFile(udb, 2)
        Dim first = Text(udb)
        Init() ' a fresh start, then File > Open
        IO_UnifiedDatabaseFile(udb, 1)
        Assert.False(GlobalErrors.HasError)
        IO_UnifiedDatabaseFile(udb, 2)
        Assert.Equal(first, Text(udb))

        Assert.Equal(2, NumPRVs)
        With PRVs(1)
            Assert.Equal({"Up", "Down", "T"}, {.Paths(1).Name, .Paths(2).Name, .Paths(3).Name})
            Assert.Equal(2, .Paths(1).nSeg)
            With .Paths(1).Segments(2)
                Assert.Equal({150.0F, 0.0F, 200.0F, 1.0F, 164.7F, 214.7F}, {.pA, .fA, .pB, .fB, .pA_abs, .pB_abs})
                Assert.Equal("Down", .reversePath)
                Assert.Equal(1, .reverseSeg)
                Assert.False(.Show)
                Assert.Equal(1, .direction)
            End With
            Assert.Equal(0, .Paths(2).Segments(1).direction)
            Assert.True(.Paths(3).IsATemplate)
            Assert.Equal(2, .Paths(3).nLockPoint)
            Assert.Equal("both", .Paths(3).lockPointTypes(2))
            Assert.Equal(2, .Paths(3).lockPointEnd(2))
            Assert.Equal("Down", .Paths(3).intersectedPath)
            Assert.Equal("T", .Paths(1).templateLeavingFromMe)
        End With
        Assert.Equal(1, NumStrength)
        With Strength(1)
            Assert.Equal("Steel", .Name)
            ' UseLarsonMiller was never set here, yet it reads 1, the default of a new model.
            Assert.Equal({1, 1, 1}, {.UseLarsonMiller, .UseUTS, .UseCreepStrain})
            Assert.Equal(-0.02, .LMP_vs_Stress.Poly_c1)
            Assert.Equal(450.0, .LMP_vs_Stress.Tmax)
            Assert.Equal(150.0F, .UTS_vs_Temp.val(2))
        End With
    End Sub

    ' ---- Both: an analysis run and its report --------------------------------------------------

    Private Shared Sub UseModelsInAnalysis(prdName As String, strengthName As String)
        ' UsePRVDB and UseStrengthDB set to 1 make the run use the named database models; the last
        ' test shows the report switching to the basic PRD once UsePRVDB is 0.
        CurrentInputs.UsePRVDB = 1
        CurrentInputs.PRVModelName = prdName
        CurrentInputs.UseStrengthDB = 1
        CurrentInputs.StrengthModelName = strengthName
    End Sub

    <Fact>
    Public Sub RunWritesPrdAndStrengthSectionsAndReportHasTheirPages()
        OpenShippedDatabase()
        Dim v = GeneralizedValve("Valve G")
        Dim painter As New genPRVpaint ' OK in the painter sets the absolute pressures
        painter.ReceivePaths(v)
        ' No edits are made before OK.
        Raise(painter, "OK_Click")
        AddPrv(v)
        Dim sm As New StrengthModel
        sm.Name = "Steel" : sm.UseUTS = 1 : sm.UseCreepStrain = 1
        AddStrength(sm)
        UseModelsInAnalysis("Valve G", "Steel")

        ' The run writes a file named input into the working folder, and its sections are checked
        ' as runs of consecutive lines.
        Assert.True(RunCurrentInputs(True))
        Dim input = Text("input")
        Assert.Contains("$PRV_Name" & vbCrLf & "Valve G", input)
        Assert.Contains("$nPath" & vbCrLf & "3", input)
        ' Segments are named path_index, so Up's two segments are Up_1 and Up_2.
        Assert.Contains("$segment" & vbCrLf & "Up_1" & vbCrLf & "Up_2", input)
        ' 164.7 is Up_2's start of 150 psig plus 14.7, as set by the painter's OK above.
        Assert.Contains("$segment_using_fan" & vbCrLf & "Up_2" & vbCrLf & "None" & vbCrLf & "Fan_T" & vbCrLf & "164.7", input)
        ' The fan from template T runs from Up_2 to Down_1 and lists 1 terminal, Down_1.
        Assert.Contains("$fan" & vbCrLf & "Fan_T" & vbCrLf & "None" & vbCrLf & "Up_2" & vbCrLf & "Down_1" & vbCrLf & "1" & vbCrLf & "Down_1", input)
        Assert.Contains("$UseLarsonMillerFailureModel" & vbCrLf & "1", input)
        Assert.Contains("***FileName" & vbCrLf & "Steel.LMP", input)
        Assert.Contains("$UseUTSFailureModel" & vbCrLf & "1", input)
        Assert.Contains("Steel.Eps", input)
        ' The run also writes one file for each relation, named after the model.
        For Each ext In {".LMP", ".UTS", ".Eps"}
            Assert.True(System.IO.File.Exists("Steel" & ext), ext)
        Next

        Dim pdf As New pdfWriter
        pdf.writePDF(CurDir() & "/report.pdf")
        Dim report = Text("report.pdf")
        Assert.Contains("PRV Details", report)
        Assert.Contains("Valve G", report)
        Assert.Contains("Start-to-Discharge Press.", report)
        Assert.Contains("Strength Details - Advanced Model", report)
        ' The parentheses are escaped because PDF string literals escape them, and the file is
        ' searched in that raw form.
        Assert.Contains("Ultimate Tensile Strength \(UTS\)", report)
    End Sub

    <Fact>
    Public Sub CompFileOfTemplateWhoseIntersectionPathIsUnsetOrDeletedListsNoTerminals()
        StartBehindLicenceCheck()
        Dim v = GeneralizedValve("V")
        v.Paths(3).intersectedPath = "not specified" ' template set-up aborted before that step
        v.Paths(1).templateLeavingFromMe = "T" : v.Paths(1).templateLeavingFromSegment = 2
        ' The unit is opened for writing, and both WriteCompFile calls add to the same file before
        ' it is closed.
        Dim unit = GlobalErrors.Open_File_GetUnitID("prv_comp", 2, "test", "", "")
        v.WriteCompFile(unit)
        v.Paths(3).intersectedPath = "Gone" ' the intersected path was deleted in the painter
        ' With two lock points on the template, the writer splits its fan, so a second fan,
        ' Fan_T_2, appears with its own lock type.
        v.Paths(3).nLockPoint = 2 : v.Paths(3).lockPointSegment(1) = 1 : v.Paths(3).lockPointTypes(1) = "both"
        v.Paths(3).lockPointTypes(2) = "pressure"
        v.WriteCompFile(unit)
        GlobalErrors.Close_File_WithUnitID(unit)
        Dim comp = Text("prv_comp")
        ' Each template's count is the number of pressure-fraction pairs after it, and each split
        ' fan has its own lock point's type.
        For Each t As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(comp, "\$template\r\n[^\r]*\r\n[^\r]*\r\n[^\r]*\r\n(\d+)\r\n([^-]*)-")
            ' The pattern takes the count from the fourth line after $template and the lines up to
            ' the next dash; each pair takes two lines, so a count of 2 needs 4 lines.
            Assert.Equal(2 * CInt(t.Groups(1).Value), t.Groups(2).Value.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries).Length)
        Next
        Assert.Contains("$lock_point" & vbCrLf & "Fan_T_1" & vbCrLf & "both", comp)
        Assert.Contains("$lock_point" & vbCrLf & "Fan_T_2" & vbCrLf & "pressure", comp)
        ' With the intersected path unset or gone, each fan lists 0 terminals and goes straight to
        ' the dashed line.
        Assert.Contains("$fan" & vbCrLf & "Fan_T" & vbCrLf & "None" & vbCrLf & "Up_2" & vbCrLf & "Down_1" & vbCrLf & "0" & vbCrLf & "-----", comp)
        Assert.Contains("$fan" & vbCrLf & "Fan_T_2" & vbCrLf & "None" & vbCrLf & "Up_2" & vbCrLf & "Down_1" & vbCrLf & "0" & vbCrLf & "-----", comp)
    End Sub

    <Fact>
    Public Sub ReportCopesWithManyPathsVerticalSegmentsUnusedCriteriaAndUnusedPrdModel()
        OpenShippedDatabase()
        Dim v = GeneralizedValve("Valve G")
        ' Eleven paths: the three from GeneralizedValve plus eight vertical ones, P4 to P11, at
        ' 104 to 111 psig with direction 0.
        v.nPath = 11
        ReDim Preserve v.Paths(11)
        For k = 4 To 11
            v.Paths(k) = NewPath("P" & k, Seg(100 + k, 0, 100 + k, 1, 0)) ' vertical segments
        Next
        AddPrv(v)
        ' No failure criterion; creep strain left on when Larson-Miller was switched off; an unused
        ' polynomial with a collapsed range.
        Dim sm As New StrengthModel
        sm.Name = "Steel" : sm.UseLarsonMiller = 0 : sm.UseCreepStrain = 1
        ' Tmin equal to Tmax gives the relation a zero-width range.
        sm.UTS_vs_Temp.Tmin = 300 : sm.UTS_vs_Temp.Tmax = 300
        AddStrength(sm)
        UseModelsInAnalysis("Valve G", "Steel")
        Assert.True(RunCurrentInputs(True))

        Dim pdf As New pdfWriter
        ' The report is written on a task with a 60-second limit, so a report that never finishes
        ' fails the test instead of hanging it.
        Dim writing = Threading.Tasks.Task.Run(Sub() pdf.writePDF(CurDir() & "/report.pdf"))
        Assert.True(writing.Wait(60000), "the report never ends")
        Dim report = Text("report.pdf")
        ' "(P11 )" is the last path's name as a PDF string, which shows the report reaches the
        ' eleventh path.
        Assert.Contains("(P11 )", report)
        Assert.Contains("Strength Details - Advanced Model", report)
        ' With Larson-Miller off, no eps-fail() term is expected, even though UseCreepStrain is 1.
        Assert.DoesNotContain("(eps-fail())", report)

        ' The analysis set back to the basic PRD keeps the model's name; the report follows the flag.
        CurrentInputs.UsePRVDB = 0
        ' A Reporter built on the inputs with UsePRVDB = 0 reports the basic PRD model, and its
        ' PRV table has no row naming Valve G, even though PRVModelName still holds that name.
        Dim basic As New Reporter(CurrentInputs)
        basic.PopulateReport()
        Assert.Contains({"Pressure Relief Device", "Basic Model"}, basic.ModelingDecisions)
        Assert.DoesNotContain(basic.PRVData, Function(row) row(1) = "Valve G")
    End Sub

End Class
