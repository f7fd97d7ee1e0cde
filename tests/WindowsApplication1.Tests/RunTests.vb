' Running an analysis and what follows it: the run button, Plot Displayed Results, Analyse
' Confidence, Review Input Details, Options > Run All Analyses and Options > Clean Run Directory.
Public Class RunTests
    ''' <summary>
    ''' Results files are parsed with the invariant culture, so a decimal point reads the same
    ''' whatever the machine's locale.
    ''' </summary>
    Private Shared ReadOnly Inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture

    ''' <summary>Selects grid row `row` of the Main window and clicks the blue run button.</summary>
    Private Shared Function ClickRun(row As Integer) As Main
        ' The grid is filled before a cell is chosen. Setting CurrentCell does not raise CellClick
        ' in Windows Forms, so the handler is raised by hand. Row 0 shows RunDatabase(1), as the
        ' first test's label check shows.
        Dim m = MainWindow()
        DisplayRunDatabase(m.Grid1)
        m.Grid1.CurrentCell = m.Grid1.Item(0, row)
        Raise(m, "Grid1_CellClick", New System.Windows.Forms.DataGridViewCellEventArgs(0, row))
        Raise(m, "Button2_Click")
        Return m
    End Function

    ''' <summary>The rows of nine numbers in a results file.</summary>
    Private Shared Function DataRows(file As String) As List(Of Double())
        ' A line is kept only when it splits on spaces into exactly nine fields that all parse as
        ' numbers. Header lines and the closing outcome line, such as "Tank burst", are dropped,
        ' and so is a line with ten numbers.
        Dim rows As New List(Of Double())
        For Each l In System.IO.File.ReadAllLines(file)
            Dim f = l.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim v As Double
            ' TryParse only tests each field and stops at the first failure. The value in v is
            ' thrown away, and the fields are parsed again on the next line.
            If f.Length = 9 AndAlso f.All(Function(s) Double.TryParse(s, Globalization.NumberStyles.Float, Inv, v)) Then
                rows.Add(f.Select(Function(s) Double.Parse(s, Inv)).ToArray())
            End If
        Next
        Return rows
    End Function

    Private Shared Function Plots(chart As NPlot.Windows.PlotSurface2D) As List(Of NPlot.BasePlot)
        ' The surface keeps its plots in the non-public field mPlots, read here by reflection so
        ' tests can check each plot's data and label.
        Dim f = GetType(NPlot.Windows.PlotSurface2D).GetField("mPlots", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return CType(f.GetValue(chart), List(Of NPlot.BasePlot))
    End Function

    <Fact>
    Public Sub RunButtonShowsInputSummaryAndModelResults()
        OpenShippedDatabase()
        Dim m = MainWindow()
        DisplayRunDatabase(m.Grid1)
        m.Grid1.CurrentCell = m.Grid1.Item(0, 0)
        Raise(m, "Grid1_CellClick", New System.Windows.Forms.DataGridViewCellEventArgs(0, 0))
        ' The three buttons and the PDF item are disabled before the run, so the last assertion
        ' shows the run itself enabled them.
        For Each c In New System.Windows.Forms.Control() {m.Button1, m.ConfidenceButton, m.ReviewInputsButton}
            c.Enabled = False
        Next
        m.WriteToPDFToolStripMenuItem.Enabled = False
        Raise(m, "Button2_Click")

        Dim outLines = System.IO.File.ReadAllLines("cpp_output.dat")
        ' The summary box must begin with every line of the report file. Take cuts the box to the
        ' report's line count, so text added after it is allowed.
        Assert.Equal(System.IO.File.ReadAllLines("cpp_report.dat"), m.InputSummaryRichTextBox.Lines.Take(System.IO.File.ReadAllLines("cpp_report.dat").Length).ToArray())
        Assert.Equal(outLines, m.OutputRichTextBox.Lines.Take(outLines.Length).ToArray())
        Assert.Contains("FlameTemp", m.InputSummaryRichTextBox.Text)
        Assert.True(DataRows("cpp_output.dat").Count > 5)
        ' The output's final line must be one of the three ways a run ends.
        Assert.Contains(outLines.Last(), {"Tank burst", "Simulation time exceeded", "Lading critical temperature exceeded"})
        ' Grid row 0 was run and the label names RunDatabase(1), so grid rows map to one-based
        ' analyses.
        Assert.Equal("Model Results for " & RunDatabase(1).Name, m.Label3.Text)
        Assert.True(System.IO.File.Exists("BELVANEX_" & RunDatabase(1).Name & ".plt"))
        Assert.True(m.WriteToPDFToolStripMenuItem.Enabled And m.Button1.Enabled And m.ConfidenceButton.Enabled And m.ReviewInputsButton.Enabled)
    End Sub

    <Fact>
    Public Sub ResultsFollowFlameTemperatureAndInsulation()
        OpenShippedDatabase()
        ' Every run reads CurrentInputs, so they start as a copy of the first shipped analysis and
        ' each run changes one setting.
        CopyUserInput(CurrentInputs, RunDatabase(1))
        ' Runs the current inputs and returns column 2 of the first row whose column 0 is at least
        ' the given value. Column 2 is the series the plotter labels Tank Wall. First throws if no
        ' row gets that far.
        Dim wallAt = Function(minutes As Double)
                         Assert.True(RunCurrentInputs(True))
                         Return DataRows("cpp_output.dat").First(Function(r) r(0) >= minutes)(2)
                     End Function
        Dim baseWall = wallAt(10)
        CurrentInputs.Temf = 1000
        Dim coolerFire = wallAt(10)
        ' The flame temperature is put back before the insulation change, so the third run differs
        ' from the baseline in one input only.
        CurrentInputs.Temf = RunDatabase(1).Temf
        ' Cndd of the analysis's insulation is cut to a tenth in the shared Insulation table,
        ' which the next run reads; 0.5 would become 0.05.
        Insulation(FindInsulation(CurrentInputs.InsulationName)).Cndd /= 10
        Dim betterInsulated = wallAt(10)
        Assert.True(coolerFire < baseWall, coolerFire & " vs " & baseWall)
        Assert.True(betterInsulated < baseWall, betterInsulated & " vs " & baseWall)
    End Sub

    <Fact>
    Public Sub RunWhoseEngineWritesNothingShowsNoEarlierResults()
        OpenShippedDatabase()
        Dim m = ClickRun(0)
        Assert.NotEqual("", m.OutputRichTextBox.Text)
        ' The engine path is pointed at /bin/false, which exits at once and writes no file.
        BELVANEX_cpp_exe = "/bin/false"
        Raise(m, "Button2_Click")
        ' The first run's output file must be gone and the box empty, so results from an earlier
        ' run are never shown as new ones.
        Assert.False(System.IO.File.Exists("cpp_output.dat"))
        Assert.Equal("", m.OutputRichTextBox.Text)
    End Sub

    <Fact>
    Public Sub PlotDisplayedResultsDrawsTheResultsFile()
        OpenShippedDatabase()
        ClickRun(0)
        ' The plotter reads the numbers as Single.
        Dim rows = DataRows("cpp_output.dat").Select(Function(r) r.Select(Function(x) CDbl(CSng(x))).ToArray()).ToList()
        Dim p As New Plotter
        ' Load reads the cpp_output.dat that ClickRun left. The form is never shown, so its Load
        ' handler is raised by hand.
        Raise(p, "Plotter_Load")
        Dim upperLeft = Plots(p.Chart2D1_0)
        ' The upper-left chart holds two plots over column 0: column 1, labelled Liquid, and
        ' column 2.
        Assert.Equal(2, upperLeft.Count)
        Assert.Equal(rows.Select(Function(r) r(0)), upperLeft(0).AbscissaData)
        Assert.Equal(rows.Select(Function(r) r(1)), upperLeft(0).OrdinateData)
        Assert.Equal(rows.Select(Function(r) r(2)), upperLeft(1).OrdinateData)
        Assert.Equal(rows.Select(Function(r) r(4)), Plots(p.Chart2D1_1)(1).OrdinateData)
        Assert.Equal(rows.Select(Function(r) r(7)), Plots(p.Chart2D1_3)(0).OrdinateData)
        Assert.Equal("Liquid", upperLeft(0).Label)
        ' The fifth chart stays empty without a Larson-Miller strength model, which the next test
        ' sets up.
        Assert.Empty(Plots(p.Chart2D1_4))

        ' Clicking the label removes the liquid plot and leaves only Tank Wall, and the label now
        ' offers to plot the liquid again.
        Raise(p, "Label1_Click")
        Assert.Equal("Click to plot liquid temperature", p.Label1.Text)
        Assert.Equal({"Tank Wall"}, Plots(p.Chart2D1_0).Select(Function(x) x.Label))
        Raise(p, "Button1_Click")
        Assert.Equal("", Plots(p.Chart2D1_2)(0).Label)
        ' The clipboard is cleared first, so finding an image proves the chart click copied one.
        System.Windows.Forms.Clipboard.Clear()
        Raise(p, "Chart2D1_1_Click")
        Assert.True(System.Windows.Forms.Clipboard.ContainsImage())
    End Sub

    <Fact>
    Public Sub PlotShowsLifeFractionOnlyWithLarsonMillerStrengthModel()
        OpenShippedDatabase()
        ClickRun(0)
        ' The strength table is replaced by one Larson-Miller model at index 1, because the arrays
        ' are one-based. The current inputs name that model.
        NumStrength = 1
        ReDim Strength(1)
        Strength(1) = New StrengthModel With {.Name = "LM", .UseLarsonMiller = 1}
        CurrentInputs.StrengthModelName = "LM"
        CurrentInputs.UseStrengthDB = 1
        Dim p As New Plotter
        ' The run took place before the model changed, so what the plot shows depends on the
        ' inputs when it loads. The fifth chart then holds one plot of column 8.
        Raise(p, "Plotter_Load")
        Assert.Equal(DataRows("cpp_output.dat").Select(Function(r) CDbl(CSng(r(8)))), Plots(p.Chart2D1_4).Single().OrdinateData)
    End Sub

    <Fact>
    Public Sub AnalyseConfidenceListsTheRunsFeatures()
        OpenShippedDatabase()
        ClickRun(0)
        ' The run writes one feature per line, and the times file holds the matching time on the
        ' same line.
        Dim features = System.IO.File.ReadAllLines("BELVANEX.UsedFeatures")
        Dim times = System.IO.File.ReadAllLines("BELVANEX.TimeOfFeatures")
        Dim t As New TestCoverage
        Raise(t, "TestCoverage_Load")
        ' The shipped regression list holds no analyses, so nothing is covered.
        Assert.Equal("Number of Untested Features = " & Str(features.Length), t.UT_Features.Text)
        ' Combinations count each feature with itself plus each unordered pair, n(n+1)/2, so 4
        ' features give 10. Str puts a leading space before positive numbers.
        Assert.Equal("Number of Untested Combinations = " & Str(features.Length * (features.Length + 1) / 2), t.UT_Combos.Text)
        Assert.Equal("[" & CDbl(times(0)) & " min] " & features(0), t.Grid1.Item(0, 0).Value)
        Assert.Contains(features, Function(f) f = "Pure substance lading")
    End Sub

    <Fact>
    Public Sub ConfidenceCountsFeaturesAndPairsNoRegressionTestCovers()
        StartBehindLicenceCheck()
        ' InstallDir is set to the working directory, where the regression list is written next.
        InstallDir = CurDir()
        System.IO.File.WriteAllLines("BELVANEX.UsedFeatures", {"A", "B", "C"})
        System.IO.File.WriteAllLines("BELVANEX.TimeOfFeatures", {"0", "1.5", "2"})
        ' Each entry in the list is $Analysis, a test name, one number, then its features, and
        ' $End_File ends the list. T1 covers A and B, T2 covers C and D, and T3 covers A.
        System.IO.File.WriteAllLines("Regression_BELVANEX.UsedFeatures", {"$Analysis", "T1", "0.5", "A", "B", "$Analysis", "T2", "0.05", "C", "D", "$Analysis", "T3", "0.9", "A", "$End_File"})
        Dim t As New TestCoverage
        Raise(t, "TestCoverage_Load")
        ' C is covered by T2 alone; the pairs AC and BC are covered by no test.
        Assert.Equal("Number of Untested Features =  0", t.UT_Features.Text)
        Assert.Equal("Number of Untested Combinations =  2", t.UT_Combos.Text)
        Assert.Equal(0.5, CDbl(t.Grid1.Item(1, 0).Value))
        Assert.Equal(0.1, CDbl(t.Grid1.Item(2, 2).Value))
        Assert.Equal(Drawing.Color.DarkGreen, t.Grid1.Item(3, 0).Style.BackColor)
        Assert.Null(t.Grid1.Item(3, 1).Value)
        Assert.Equal("[1.5 min] B", t.Grid1.Item(0, 1).Value)
    End Sub

    <Fact>
    Public Sub ReviewInputDetailsShowsTheLastInputFile()
        OpenShippedDatabase()
        ' ClickRun leaves the input file that the review window is expected to show.
        ClickRun(0)
        Dim w As New ReviewInputsWindow
        Raise(w, "ReviewInputsWindow_Load")
        Dim input = System.IO.File.ReadAllLines("input")
        Assert.Equal(input, w.RTB.Lines.Take(input.Length).ToArray())
        Assert.Contains("$FlameTemp", w.RTB.Lines)
    End Sub

    <Fact>
    Public Sub RunAllAnalysesRunsEachAndLogsIt()
        OpenShippedDatabase()
        ' A second analysis copies the first, then is renamed and given Temf 900, so its output
        ' must differ, as checked after the loop.
        InsertNewEntry()
        CopyUserInput(RunDatabase(2), RunDatabase(1))
        RunDatabase(2).Name = "Cooler"
        RunDatabase(2).Temf = 900
        Dim m = MainWindow()
        DisplayRunDatabase(m.Grid1)
        Raise(m, "RunAllAnalysesToolStripMenuItem_Click")
        ' The log has three leading lines and then one line per analysis, so analysis i is at
        ' index 2 + i; analysis 1 is at index 3.
        Dim log = System.IO.File.ReadAllLines("AllAnalysesRun.txt")
        Assert.Equal(5, log.Length)
        For i = 1 To 2
            Dim name = RunDatabase(i).Name
            ' Each analysis's files carry the prefix RunAll_<name>_. The output's last line is its
            ' outcome, and the log line must hold it between tabs.
            Dim outcome = System.IO.File.ReadAllLines("RunAll_" & name & "_cpp_output.dat").Last()
            Assert.Contains("FlameTemp", System.IO.File.ReadAllText("RunAll_" & name & "_cpp_report.dat"))
            Assert.StartsWith(name & vbTab, log(2 + i))
            Assert.Contains(vbTab & outcome & vbTab, log(2 + i))
        Next
        Assert.NotEqual(System.IO.File.ReadAllText("RunAll_Cooler_cpp_output.dat"), System.IO.File.ReadAllText("RunAll_" & RunDatabase(1).Name & "_cpp_output.dat"))
        Assert.False(System.IO.File.Exists("cpp_output.dat"))
    End Sub

    <Fact>
    Public Sub RunAllLogsAnalysesThatDidNotRunAndGoesOn()
        OpenShippedDatabase()
        InsertNewEntry()
        CopyUserInput(RunDatabase(2), RunDatabase(1))
        Dim m = MainWindow()
        DisplayRunDatabase(m.Grid1)
        BELVANEX_cpp_exe = "/bin/false" ' an engine that writes nothing
        Raise(m, "RunAllAnalysesToolStripMenuItem_Click")
        Dim log = System.IO.File.ReadAllLines("AllAnalysesRun.txt")
        Assert.Equal(5, log.Length)
        ' Each line after the three leading lines ends with "Did not run", so a failed analysis
        ' does not stop the loop.
        Assert.All(log.Skip(3), Sub(l) Assert.EndsWith(vbTab & "Did not run", l))
    End Sub

    <Fact>
    Public Sub CleanRunDirectoryRemovesOnlyTheRunFilesItNames()
        OpenShippedDatabase()
        Dim m = MainWindow()
        DisplayRunDatabase(m.Grid1)
        Raise(m, "RunAllAnalysesToolStripMenuItem_Click")
        Assert.NotEmpty(System.IO.Directory.GetFiles(".", "*.plt"))
        m.CleanRunDirectory()
        Assert.Empty(System.IO.Directory.GetFiles(".", "*.plt"))
        Assert.Empty(System.IO.Directory.GetFiles(".", "RunAll_*"))
        Assert.False(System.IO.File.Exists("AllAnalysesRun.txt"))
        ' Files the clean does not name must survive: the input file, the engine's final log and
        ' the user database.
        Assert.True(System.IO.File.Exists("input") And System.IO.File.Exists("cpp_FinalLog") And System.IO.File.Exists("BELVANEX_Default.udb"))
    End Sub

    <Fact>
    Public Sub UnitTestRunUsesThePreparedFilesAndClearsStaleOnes()
        OpenShippedDatabase()
        CopyUserInput(CurrentInputs, RunDatabase(1))
        ' A first run makes input and input_lading, which are then moved into folder T1 along with
        ' a .DRV file and a stray input~ file.
        Assert.True(RunCurrentInputs(True))
        System.IO.Directory.CreateDirectory("UnitTests/T1")
        System.IO.File.Move("input", "UnitTests/T1/input")
        System.IO.File.Move("input_lading", "UnitTests/T1/input_lading")
        System.IO.File.WriteAllText("UnitTests/T1/T1.DRV", "x")
        System.IO.File.WriteAllText("UnitTests/T1/input~", "not an input")
        System.IO.File.WriteAllText("Old.DRV", "x")
        CurrentInputs.UnitTest = "T1"
        ' Temf is set to 1, so an input file written from the current inputs would differ from
        ' T1's.
        CurrentInputs.Temf = 1
        Assert.True(RunCurrentInputs(True))
        ' The run's input is T1's prepared file, and input~ is not copied. T1.DRV produces
        ' T1.DRV_output, and the leftover Old.DRV is removed without being run.
        Assert.Equal(System.IO.File.ReadAllText("UnitTests/T1/input"), System.IO.File.ReadAllText("input"))
        Assert.False(System.IO.File.Exists("input~"))
        Assert.True(System.IO.File.Exists("T1.DRV_output"))
        Assert.False(System.IO.File.Exists("Old.DRV"))
        Assert.False(System.IO.File.Exists("Old.DRV_output"))
    End Sub
End Class
