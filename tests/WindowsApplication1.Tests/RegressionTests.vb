' Options > Regression Testing, Send Selected to Regression, Calibrate Valve and Specify as Unit
' Test, through the forms' own handlers (the message boxes and dialogs on their paths left out).
Public Class RegressionTests
    Implements IDisposable

    ''' <summary>The regression list is left empty, as the program starts with it.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit makes a new instance for each test and disposes it afterwards, so every test
        ' starts with a zero count, whatever the one before left.
        NumRegression = 0
    End Sub

    ''' <summary>The shipped database opened and its one analysis sent to the regression list.</summary>
    Private Shared Function OpenWithOneRegressionCase() As String
        ' Cleared first so the send below fills slot 1. The shown code uses the list from index 1
        ' up to NumRegression.
        NumRegression = 0
        OpenShippedDatabase()
        Dim main = MainWindow()
        DisplayRunDatabase(main.Grid1)
        ' The send handler works on the current cell's row, so row 0 (the single shipped analysis)
        ' must be selected.
        main.Grid1.CurrentCell = main.Grid1(0, 0)
        Raise(main, "SendSelectedToRegressionToolStripMenuItem_Click")
        Return RegressionDatabase(1).Name
    End Function

    ''' <summary>
    ''' Appends a copy of case 1 under a new name, without the form. This assumes exactly one case
    ''' is present: ReDim Preserve to 2 keeps slot 1 and adds slot 2, and CopyUserInput needs the
    ''' new target object built first.
    ''' </summary>
    Private Shared Sub AddSecondCase(name As String)
        NumRegression = 2
        ReDim Preserve RegressionDatabase(2)
        RegressionDatabase(2) = New UserInput
        CopyUserInput(RegressionDatabase(2), RegressionDatabase(1))
        RegressionDatabase(2).Name = name
    End Sub

    ''' <summary>
    ''' NPlot exposes no list of what was added, so the private mPlots field is read by reflection.
    ''' If that field were renamed, GetField would return Nothing and this would throw.
    ''' </summary>
    Private Shared Function Plots(chart As NPlot.Windows.PlotSurface2D) As List(Of NPlot.BasePlot)
        Dim f = GetType(NPlot.Windows.PlotSurface2D).GetField("mPlots", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Return f.GetValue(chart)
    End Function

    ''' <summary>
    ''' Raising the Load handler fills the grid and charts as showing the form would, without any
    ''' window.
    ''' </summary>
    Private Shared Function Opened() As RegressionMain
        Dim f As New RegressionMain
        Raise(f, "RegressionMain_Load")
        Return f
    End Function

    <Fact>
    Public Sub SendSelectedToRegressionMovesTheAnalysisAndTheUdbKeepsIt()
        Dim name = OpenWithOneRegressionCase()
        Assert.Equal(0, NumDatabase)
        Assert.Equal(1, NumRegression)
        ' Round trip: after the call with 2 the count is cleared. The call with 1 must bring back
        ' the one case with its name, and nothing goes back to the run list.
        IO_UnifiedDatabaseFile(CurrentUnifiedDBFile, 2)
        NumRegression = 0
        IO_UnifiedDatabaseFile(CurrentUnifiedDBFile, 1)
        Assert.Equal(0, NumDatabase)
        Assert.Equal(1, NumRegression)
        Assert.Equal(name, RegressionDatabase(1).Name)
    End Sub

    <Fact>
    Public Sub RunSelectedComparesWithTheStandardMadeFromIt()
        Dim name = OpenWithOneRegressionCase()
        Dim f = Opened()
        Raise(f, "PlotMode_Click")            ' Sequence mode plots no standard: none exists yet
        Raise(f, "RunSelected_Click")
        ' Without a standard, the first run is plotted in Sequence mode. MakeNewStandard then
        ' turns that output into the standard the next run is compared against.
        Raise(f, "MakeNewStandard")
        Raise(f, "PlotMode_Click")            ' back to New Vs. Std
        Raise(f, "RunSelected_Click")
        ' DarkGreen marks an output equal to its standard. Maroon, after the edit below, marks a
        ' difference.
        Assert.Equal(Drawing.Color.DarkGreen, f.Grid1(0, 0).Style.BackColor)
        Assert.Equal(4, Plots(f.Chart2D1_0).Count)  ' two curves, new and standard
        Assert.Equal(2, Plots(f.Chart2D1_3).Count)

        Dim std = "Regression_" & name & "_cpp_output.dat"
        ' Turning every 0 into 1 changes the numbers of the standard in the current directory, so
        ' the same run can no longer match it.
        System.IO.File.WriteAllText(std, System.IO.File.ReadAllText(std).Replace("0", "1"))
        Raise(f, "RunSelected_Click")
        Assert.Equal(Drawing.Color.Maroon, f.Grid1(0, 0).Style.BackColor)
    End Sub

    <Fact>
    Public Sub RunAllWritesTheCoverageThatAnalyseConfidenceReads()
        Dim name = OpenWithOneRegressionCase()
        AddSecondCase("Second")
        ' RunAll rewrites this file in the install folder, so the shipped bytes are kept and
        ' restored in Finally for the other tests.
        Dim usedFile = System.IO.Path.Combine(InstallDir, "Regression_BELVANEX.UsedFeatures")
        Dim shipped = System.IO.File.ReadAllBytes(usedFile)
        Try
            Dim f = Opened()
            Raise(f, "PlotMode_Click")        ' Sequence mode: the cases have no standards
            Raise(f, "RunAll_Click")
            Dim lines = System.IO.File.ReadAllLines(usedFile)
            ' One $Analysis … $End_Analysis block is written per case: two here.
            Assert.Equal(2, lines.Count(Function(l) l = "$Analysis"))
            Assert.Equal(2, lines.Count(Function(l) l = "$End_Analysis"))
            ' The first block follows a single leading line. It opens with the case name, then "0"
            ' and "Pool fire", as written for the shipped case.
            Assert.Equal({"$Analysis", name, "0", "Pool fire"}, lines.Skip(1).Take(4).ToArray())
            Assert.Equal("$End_File", lines.Single(Function(l) l.StartsWith("$End_F")))
            Dim summary = System.IO.File.ReadAllLines("TestCoverageSummary.xls")
            ' Three lines for two cases, the last one belonging to the second case.
            Assert.Equal(3, summary.Length)
            Assert.StartsWith("Second ; ", summary(2))

            Dim untestedFeatures, untestedCombos As Integer
            ' The counts come back through the ByRef arguments. Zero for both means the file just
            ' written covers what AnalyzeConfidence checks.
            Call New TestCoverage().AnalyzeConfidence(untestedFeatures, untestedCombos)
            Assert.Equal(0, untestedFeatures)
            Assert.Equal(0, untestedCombos)
        Finally
            System.IO.File.WriteAllBytes(usedFile, shipped)
        End Try
    End Sub

    <Fact>
    Public Sub UnitTestCasePlotsItsOutputAgainstItsStandard()
        OpenWithOneRegressionCase()
        ' A unit-test folder made from this case's own input, with a .DRV file and an old standard.
        CopyUserInput(CurrentInputs, RegressionDatabase(1))
        ' The run leaves input and input_lading in the current directory, which are copied into
        ' the unit-test folder.
        Assert.True(RunCurrentInputs(True))
        Dim dir = System.IO.Directory.CreateDirectory("UnitTests/Heat").FullName
        System.IO.File.Copy("input", dir & "/input")
        System.IO.File.Copy("input_lading", dir & "/input_lading")
        System.IO.File.WriteAllText(dir & "/Heat.DRV", "")
        ' The old standard has a single row "0 1", so the first comparison below fails and the row
        ' turns Maroon.
        System.IO.File.WriteAllText(dir & "/Heat.DRV_std", "# Column 1: old" & vbCrLf & "0 1" & vbCrLf)
        System.IO.File.Delete("input")
        ' This name ties the case to UnitTests/Heat, switching RunSelected to the unit-test path
        ' and its .DRV files.
        RegressionDatabase(1).UnitTest = "Heat"

        Dim f = Opened()
        Raise(f, "RunSelected_Click")
        Assert.True(System.IO.File.Exists("Heat.DRV_output"))
        Assert.Equal(Drawing.Color.Maroon, f.Grid1(0, 0).Style.BackColor)
        Assert.Equal(2, Plots(f.UnitTestPlot).Count)
        Assert.Equal(9, f.LB1.Items.Count)
        ' Index 8 is the ninth column. The plot is redrawn against column 1, so its first ordinate
        ' must equal field 9 of the first data row (lines with # are headers), to 3 decimals.
        f.LB1.SelectedIndex = 8               ' column 9, against column 1 (time)
        Dim first = System.IO.File.ReadLines("Heat.DRV_output").First(Function(l) Not l.Contains("#"))
        Assert.Equal(CDbl(first.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)(8)), Plots(f.UnitTestPlot)(0).OrdinateData(0), 3)

        Raise(f, "MakeNewStandard")
        ' The new standard is a byte-for-byte copy of the output, which is why the next run turns
        ' DarkGreen.
        Assert.Equal(System.IO.File.ReadAllText("Heat.DRV_output"), System.IO.File.ReadAllText(dir & "/Heat.DRV_std"))
        Raise(f, "RunSelected_Click")
        Assert.Equal(Drawing.Color.DarkGreen, f.Grid1(0, 0).Style.BackColor)
    End Sub

    <Fact>
    Public Sub DeleteAndSendToMainTakeTheSelectedCase()
        OpenWithOneRegressionCase()
        AddSecondCase("Second")
        Dim f = Opened()
        f.Grid1.CurrentCell = f.Grid1(0, 0)
        ' Deleting case 1 shifts case 2 down into slot 1 and refreshes the grid.
        Raise(f, "Delete_Click")
        Assert.Equal(1, NumRegression)
        Assert.Equal("Second", RegressionDatabase(1).Name)
        Assert.Equal("Second", f.Grid1(0, 0).Value)

        f.Grid1.CurrentCell = f.Grid1(0, 0)
        ' The case moves out of the regression list and becomes RunDatabase(1), shown in the Main
        ' grid.
        Raise(f, "SendToMain_Click")
        Assert.Equal(0, NumRegression)
        Assert.Equal(1, NumDatabase)
        Assert.Equal("Second", RunDatabase(1).Name)
        Assert.Equal("Second", MainWindow().Grid1(0, 0).Value)
    End Sub

    <Fact>
    Public Sub EmptyLastRowIsNoCaseForDeleteSendToMainOrMakeStandard()
        OpenWithOneRegressionCase()
        Dim f = Opened()
        ' Row 1 is the grid's empty last row beyond the single case. Each handler must ignore it,
        ' leaving both counts unchanged.
        f.Grid1.CurrentCell = f.Grid1(0, 1)
        Raise(f, "Delete_Click")
        Raise(f, "SendToMain_Click")
        Raise(f, "MakeNewStandard")
        Assert.Equal(1, NumRegression)
        Assert.Equal(0, NumDatabase)
    End Sub

    <Fact>
    Public Sub GetColReadsSpaceSeparatedColumnsAndZeroPastTheEnd()
        Dim f As New RegressionMain
        ' Columns are 1-based and runs of spaces count as one separator, so column 2 of "  1.5
        ' 2.25 3" is 2.25. A column past the end gives 0, as in column 3 of "0 1".
        Assert.Equal(2.25!, f.GetCol("  1.5  2.25 3", 2))
        Assert.Equal(3.0!, f.GetCol("  1.5  2.25 3", 3))
        Assert.Equal(0.0!, f.GetCol("0 1", 3))
    End Sub

    <Fact>
    Public Sub CalibrateValveRunsEachRowAndWritesThePlotFiles()
        OpenWithOneRegressionCase()
        Dim f As New CalibrateValve
        Raise(f, "CalibrateValve_Load")
        ' FindLading counts from 1 while the list index counts from 0.
        f.List2.SelectedIndex = FindLading("Butane") - 1
        ' Columns 3 and 4 are left empty for the run to fill. Column 4 is the value from column 2
        ' over column 3, divided by column 5, e.g. 40 / model2 / 0.5 for row 2.
        f.Grid1.Rows.Add("100", "60", "50", Nothing, Nothing, "1")
        f.Grid1.Rows.Add("200", "80", "40", Nothing, Nothing, "0.5")
        Raise(f, "RunAll_Click")

        Assert.Equal("Processing completed", f.Label1.Text)
        Dim model1 As Double = f.Grid1(3, 0).Value
        Dim model2 As Double = f.Grid1(3, 1).Value
        Assert.True(model1 > 0 And model2 > model1)
        Assert.Equal(50 / model1, CDbl(f.Grid1(4, 0).Value), 4)
        Assert.Equal(40 / model2 / 0.5, CDbl(f.Grid1(4, 1).Value), 4)
        Assert.Equal(1, Plots(f.Plot).Count)
        ' Each plot line is an input value, five spaces, then column 4. ACd_vs_P takes column 0
        ' (100 in row 1), and ACd_vs_FlowRate takes column 2 (40 in row 2).
        Assert.Equal("100     " & f.Grid1(4, 0).Value, System.IO.File.ReadAllLines("ACd_vs_P_02.plt")(0))
        Assert.Equal("40     " & f.Grid1(4, 1).Value, System.IO.File.ReadAllLines("ACd_vs_FlowRate_02.plt")(1))
    End Sub

    <Fact>
    Public Sub SpecifyAsUnitTestSetsTheAnalysisAndPreselectsItNextTime()
        OpenShippedDatabase()
        ' Selects analysis 1 as the one the form will change.
        CurrentDBID = 1
        ' The form lists the UnitTests folders of the user files folder under the Documents folder.
        Dim userFiles = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "/BELVANEX_Net_UserFiles"
        Dim root = userFiles & "/UnitTests/"
        ' Random suffixes keep these folders apart from any already there. The filter below keeps
        ' only them.
        Dim names = {"RegrA_" & Guid.NewGuid().ToString("N"), "RegrB_" & Guid.NewGuid().ToString("N")}
        For Each n In names
            System.IO.Directory.CreateDirectory(root & n)
        Next
        Try
            Dim f As New SpecifyAsUnitTest
            Raise(f, "SpecifyAsUnitTest_Load")
            Dim ours = f.LB.Items.Cast(Of String)().Where(Function(s) names.Contains(s)).ToList()
            Assert.Equal(2, ours.Count)
            f.LB.SelectedItem = ours.Last()
            Raise(f, "Button1_Click")
            Assert.Equal(ours.Last(), RunDatabase(1).UnitTest)
            ' Choosing a unit test also renames the analysis with the "UnitTest_" prefix.
            Assert.Equal("UnitTest_" & ours.Last(), RunDatabase(1).Name)

            Dim again As New SpecifyAsUnitTest
            Raise(again, "SpecifyAsUnitTest_Load")
            ' A new form preselects the unit test already stored on the analysis.
            Assert.Equal(ours.Last(), again.LB.SelectedItem)
        Finally
            For Each n In names
                System.IO.Directory.Delete(root & n)
            Next
            ' Root goes first, so that userFiles can be empty afterwards. Either is removed only
            ' when empty, leaving folders that were there before.
            For Each d In {root, userFiles}
                If Not System.IO.Directory.EnumerateFileSystemEntries(d).Any() Then System.IO.Directory.Delete(d)
            Next
        End Try
    End Sub
End Class
