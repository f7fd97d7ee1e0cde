' Runs regression cases and compares each fresh result with its stored standard. The grid lists
' the shared RegressionDatabase, one row per case, where row index = case ID − 1.
' RunRegressionTest loads a case into CurrentInputs and runs it. It then shows the new and
' standard files side by side, colours the row by exact text match and plots selected columns. A
' case whose UnitTest is "NULL" is a full run judged on cpp_output.dat; any other value names a
' unit test judged on its .DRV files. MakeNewStandard, the view buttons and the compare button all
' find their case through the current grid row or CurrentRTID, so they act on whatever was run or
' selected last.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO


Public Class RegressionMain
    ''' <summary>
    ''' Holds either "New Vs. Std" or "Sequence". In "New Vs. Std" mode RunRegressionTest clears the
    ''' charts and overlays the standard on each run. In "Sequence" mode each run only adds curves.
    ''' </summary>
    Dim PlotModeString As String
    ''' <summary>
    ''' 1-based case ID taken from the grid's current row plus one. The view and compare buttons
    ''' read it later, so they show the case from the last run or action that set it.
    ''' </summary>
    Dim CurrentRTID As Integer
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.Close()
    End Sub
    Private Sub RegressionMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call DisplayRegressionDatabase()
        ' Moves the current cell to the second row and back to the first, which needs at least two
        ' grid rows to exist.
        Grid1.CurrentCell = Grid1(0, 1)
        Grid1.CurrentCell = Grid1(0, 0)
        PlotModeString = "New Vs. Std"  'Compare new to standard
        PlotMode.Text = PlotModeString
        'Plot Colors
        Dim PlotTitle7 As String : PlotTitle7 = "Lading"
        Dim PlotTitle6 As String : PlotTitle6 = "Tank Wall Over Vapor"
        Dim PlotTitle3 As String : PlotTitle3 = "Pressure In Tank"
        Dim PlotTitle4 As String : PlotTitle4 = "Burst Pressure"
        Dim PlotTitle5 As String : PlotTitle5 = "Mass Fraction"
        Dim PlotTitle2 As String : PlotTitle2 = "Fraction Filled"
        ' Only four of the six titles are shown, on labels 3 to 6.
        Label3.Text = PlotTitle3
        Label4.Text = PlotTitle4
        Label5.Text = PlotTitle5
        Label6.Text = PlotTitle2
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch: it sets 8 headed columns, adds one row per regression case,
    ''' fills each row from its case, autosizes the columns and then reselects the row given by
    ''' CurrentDBID.
    ''' </summary>
    Private Sub DisplayRegressionDatabase()
        Dim iCol As Int32
        Dim iRow As Int32
        Grid1.Rows.Clear()
        Grid1.ColumnCount = 8
        Grid1.ColumnHeadersVisible = True
        Dim columnHeaderStyle As New DataGridViewCellStyle()     ' Set the style of the column headers.
        columnHeaderStyle.BackColor = Color.Beige
        columnHeaderStyle.Font = New Font("Verdana", 8, FontStyle.Bold)
        Grid1.ColumnHeadersDefaultCellStyle = columnHeaderStyle ' Set the style of the DataGridView column headers.
        Grid1.Columns(0).Name = "Job ID"
        Grid1.Columns(1).Name = "User"
        Grid1.Columns(2).Name = "Date"
        Grid1.Columns(3).Name = "Customer"
        Grid1.Columns(4).Name = "Lading"
        Grid1.Columns(5).Name = "Setup for Insulation/TPS"
        Grid1.Columns(6).Name = "PRV"
        Grid1.Columns(7).Name = "Notes"
        Dim W As New Object : W = New Object()
        Dim I As Int32
        ' Rows must exist before DisplayUserInput writes into them by index.
        For I = 1 To NumRegression
            Grid1.Rows.Add(W) 'Increase the row count of the gridview1
        Next


        For iRow = 1 To NumRegression
            Call DisplayUserInput(Grid1, iRow, RegressionDatabase(iRow), 1)
        Next

        For iCol = 0 To Grid1.ColumnCount - 1
            Grid1.AutoResizeColumn(iCol)
        Next
        For iRow = 0 To Grid1.RowCount - 1
            ' Clears every selection so that only the row chosen below stays highlighted.
            Grid1.Rows(iRow).Selected = 0
        Next
        ' CurrentDBID is 1-based; for example, a value of 3 selects grid row index 2. Out-of-range
        ' values leave nothing selected.
        If CurrentDBID > 0 And CurrentDBID <= Grid1.RowCount Then
            Grid1.Rows(CurrentDBID - 1).Selected = 1
            Grid1.CurrentCell = Grid1.Rows(CurrentDBID - 1).Cells(0)
        End If
    End Sub


    Private Sub RunSelected_Click(sender As Object, e As EventArgs) Handles RunSelected.Click
        ' CurrentCellAddress.Y is -1 when no cell is current, which gives 0 here, and the empty
        ' last row gives NumRegression + 1; both are caught below.
        CurrentRTID = Grid1.CurrentCellAddress.Y + 1
        If CurrentRTID <= 0 Or CurrentRTID > NumRegression Then
            MsgBox("Select an analysis first.")
            Exit Sub
        End If
        Call RunRegressionTest(CurrentRTID)
        ' Both view buttons read files that the run just wrote, so they are only enabled after a
        ' run.
        ViewInputSummary.Enabled = True
        ViewOutput.Enabled = True
    End Sub
    ''' <summary>
    ''' Runs one case, fills the two text boxes, colours its grid row green or maroon, and plots
    ''' either the four charts (full run) or the unit-test chart with its column list.
    ''' </summary>
    Private Sub RunRegressionTest(ByVal TestID As Integer)
        NewResultsRTB.Clear()
        StdResultsRTB.Clear()
        Call CopyUserInput(CurrentInputs, RegressionDatabase(TestID))
        Call RunCurrentInputs(HideRuns.Checked)

        ' Keeps a per-case copy of the feature log; RunAllTests separately reads the unprefixed
        ' BELVANEX.UsedFeatures right after this returns.
        FileCopy("BELVANEX.UsedFeatures", RegressionDatabase(TestID).Name & "_BELVANEX.UsedFeatures")


        If CurrentInputs.UnitTest = "NULL" Then
            DisplayFileInGrid("cpp_output.dat", NewResultsRTB)
            DisplayFileInGrid("Regression_" & RegressionDatabase(TestID).Name & "_cpp_output.dat", StdResultsRTB)
        Else
            DisplayFileInGrid(CurrentInputs.UnitTest & ".DRV_output", NewResultsRTB)
            ' The text comparison reads the unit-test standard from the working directory, while
            ' the plot further down reads it from UnitTests\<name>\.
            DisplayFileInGrid(CurrentInputs.UnitTest & ".DRV_std", StdResultsRTB)
        End If
        ' Making the tested row current matters because MakeNewStandard picks its case from the
        ' current cell. RunAllTests relies on this to promote the case it just ran.
        Grid1.CurrentCell = Grid1(0, TestID - 1)

        'Green = pass
        'Red = fail
        If NewResultsRTB.Text = StdResultsRTB.Text Then
            GridColor(False, True, TestID - 1)
        Else
            GridColor(False, False, TestID - 1)
        End If
        If CurrentInputs.UnitTest = "NULL" Then
            ' The 1 and 0 arguments convert to Dashed = True and False. New results are therefore
            ' dotted and the standard solid, while in Sequence mode each run adds solid curves
            ' without clearing.
            If PlotModeString = "New Vs. Std" Then  'New Vs. Std
                Chart2D1_0.Clear()
                Chart2D1_1.Clear()
                Chart2D1_2.Clear()
                Chart2D1_3.Clear()
                Call UpperLeft("cpp_output.dat", 1)
                Call UpperRight("cpp_output.dat", 1)
                Call LowerLeft("cpp_output.dat", 1)
                Call LowerRight("cpp_output.dat", 1)
                Call UpperLeft("Regression_" & RegressionDatabase(TestID).Name & "_cpp_output.dat", 0)
                Call UpperRight("Regression_" & RegressionDatabase(TestID).Name & "_cpp_output.dat", 0)
                Call LowerLeft("Regression_" & RegressionDatabase(TestID).Name & "_cpp_output.dat", 0)
                Call LowerRight("Regression_" & RegressionDatabase(TestID).Name & "_cpp_output.dat", 0)
            Else
                Call UpperLeft("cpp_output.dat", 0)
                Call UpperRight("cpp_output.dat", 0)
                Call LowerLeft("cpp_output.dat", 0)
                Call LowerRight("cpp_output.dat", 0)
            End If
            ' Axis labels are set after plotting and only for full runs.
            Chart2D1_0.XAxis1.Label = "Time (min)"
            Chart2D1_1.XAxis1.Label = "Time (min)"
            Chart2D1_2.XAxis1.Label = "Time (min)"
            Chart2D1_3.XAxis1.Label = "Time (min)"
            Chart2D1_0.YAxis1.Label = "Lading Temperatures (deg-F)"
            Chart2D1_1.YAxis1.Label = "Pressures (psi)"
            Chart2D1_2.YAxis1.Label = "Fractions"
            Chart2D1_3.YAxis1.Label = "Rate of Release (lbs/min)"
        End If


        ' Column 2 of the new output is drawn dotted red and the standard solid black (series 2
        ' gets no colour in PlotUnitTestColumn).
        If CurrentInputs.UnitTest <> "NULL" Then
            Dim NewFile As String : NewFile = CurrentInputs.UnitTest & ".DRV_output"
            Dim StdFile As String : StdFile = "UnitTests\" & CurrentInputs.UnitTest & "\" & CurrentInputs.UnitTest & ".DRV_std"
            UnitTestPlot.Clear()
            PlotUnitTestColumn(UnitTestPlot, 2, NewFile, 1, True)
            PlotUnitTestColumn(UnitTestPlot, 2, StdFile, 2, False)
        End If

        ' Lists each column 1 to 20 whose "Column n" text appears in the new output.
        ' LB1_SelectedIndexChanged later turns the nth entry into column n.
        LB1.Items.Clear()
        Dim col As Int32
        For col = 1 To 20
            If NewResultsRTB.Text.Contains("Column " & CStr(col)) Then
                LB1.Items.Add("Column: " & CStr(col) & " vs. time")
            End If
        Next col

        If CurrentInputs.UnitTest <> "NULL" Then
            UnitTestPlot.Visible = True
            LB1.Visible = True
        Else
            UnitTestPlot.Visible = False
            LB1.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Runs every case in grid order and builds two summaries. The first is a feature log of blocks
    ''' from "$Analysis" to "$End_Analysis", closed by "$End_File". The second is a coverage table
    ''' with one header line followed by one "Name ; data" line per case. AcceptNewStandards is
    ''' untyped and compared with True.
    ''' </summary>
    Private Sub RunAllTests(AcceptNewStandards)
        Dim TestID As Integer
        Dim STCHeaders As String
        Dim STCData As String
        Dim UsedFile As String = InstallDir & "\Regression_BELVANEX.UsedFeatures"
        Dim UsedSummary As StreamWriter
        Dim STCSummary As StreamWriter
        Try
            ' False overwrites any existing file; the .xls name holds plain text lines.
            STCSummary = New StreamWriter("TestCoverageSummary.xls", False)
        Catch exp As Exception
            MsgBox("Unble to open TestCoverageSummary.xls")
            Exit Sub
        End Try

        If System.IO.File.Exists(UsedFile) = True Then
            System.IO.File.Delete(UsedFile)
        End If

        Try
            ' Opened for appending, but the file was deleted just above, so each run starts it
            ' empty.
            UsedSummary = New StreamWriter(UsedFile, True)
        Catch exp As Exception
            MsgBox("Unable to open UsedFeatures file.")
            Exit Sub
        End Try

        ' RowCount − 1 leaves out the grid's last row.
        For TestID = 1 To Grid1.RowCount - 1
            Call RunRegressionTest(TestID)
            Grid1.Refresh()
            UsedSummary.WriteLine("--------------------------------------------------")
            UsedSummary.WriteLine("$Analysis")
            UsedSummary.WriteLine(RegressionDatabase(TestID).Name)
            UsedSummary.WriteLine(RegressionDatabase(TestID).VerificationValue)
            Call ConcatenateFiles(UsedSummary, "BELVANEX.UsedFeatures")
            UsedSummary.WriteLine("$End_Analysis")
            ' Reset on each pass because GetTestCoverageData leaves both strings untouched when it
            ' cannot read its file, which then writes a line with the name only.
            STCHeaders = "" : STCData = ""
            Call GetTestCoverageData(STCHeaders, STCData)
            ' Headers are written once, taken from the first case.
            If TestID = 1 Then STCSummary.WriteLine(STCHeaders)
            STCData = RegressionDatabase(TestID).Name & " ; " & STCData
            STCSummary.WriteLine(STCData)
            ' MakeNewStandard uses the current grid cell, which RunRegressionTest has just moved
            ' to this case.
            If AcceptNewStandards = True Then Call MakeNewStandard()
        Next
        ViewInputSummary.Enabled = False
        ViewOutput.Enabled = False
        UsedSummary.WriteLine("$End_File")
        UsedSummary.Close()
        STCSummary.Close()
    End Sub

    Private Sub RunAll_Click(sender As Object, e As EventArgs) Handles RunAll.Click
        Call RunAllTests(False)
    End Sub

    ''' <summary>
    ''' Appends the whole text of SourceFile to FileWriter; the writer stays open for the caller.
    ''' </summary>
    Private Sub ConcatenateFiles(FileWriter As StreamWriter, SourceFile As String)
        Dim FileReader As New StreamReader(SourceFile)
        FileWriter.Write(FileReader.ReadToEnd())
        FileReader.Close()
    End Sub
    ''' <summary>
    ''' Returns the first line of BELVANEX.TestCoverage as TestHeaders and the second as TestData,
    ''' both through ByRef. A missing file or a unit of 0 leaves both unchanged.
    ''' </summary>
    Private Sub GetTestCoverageData(ByRef TestHeaders As String, ByRef TestData As String)
        If My.Computer.FileSystem.FileExists("BELVANEX.TestCoverage") = False Then
            MsgBox("Unable to locate BELVANEX.TestCoverage in directory " & CurDir() & ". Note that it is stored in the Documents/BELVANEX_Net_UserFiles directory.")
            Exit Sub
        End If

        Dim UnitID As Int32
        UnitID = GlobalErrors.Open_File_GetUnitID("BELVANEX.TestCoverage", 1, "GetTestCoverageData", "Unable to open BELVANEX.TestCoverage", "Contact the developer.")
        If UnitID = 0 Then Exit Sub
        TestHeaders = LineInput(UnitID)
        TestData = LineInput(UnitID)
        Call GlobalErrors.Close_File_WithUnitID(UnitID)

    End Sub
    ''' <summary>
    ''' Promotes the current run's output files to standards for the case in the current grid row,
    ''' overwriting without asking. A full run copies four working files under the
    ''' Regression_&lt;Name&gt;_ prefix. A unit test copies .DRV_output to
    ''' UnitTests/&lt;name&gt;/&lt;name&gt;.DRV_std.
    ''' </summary>
    Private Sub MakeNewStandard()
        Dim Unit_Test As String
        Dim UserInput As UserInput

        CurrentRTID = Grid1.CurrentCellAddress.Y + 1
        ' No current row, or the trailing grid row, gives an ID outside 1..NumRegression, and
        ' nothing is copied.
        If CurrentRTID < 1 Or CurrentRTID > NumRegression Then Exit Sub
        Unit_Test = RegressionDatabase(CurrentRTID).UnitTest
        If Unit_Test = "NULL" Then
            UserInput = RegressionDatabase(CurrentRTID)
            'Standard file for cpp_report
            FileCopy("cpp_report.dat", "Regression_" & UserInput.Name & "_cpp_report.dat")
            'Standard file for output
            FileCopy("cpp_output.dat", "Regression_" & UserInput.Name & "_cpp_output.dat")
            'Standard file for input
            FileCopy("input", "Regression_" & UserInput.Name & "_input")
            'Standard file for input_lading
            FileCopy("input_lading", "Regression_" & UserInput.Name & "_input_lading")
            UserInput = Nothing
        End If

        If Unit_Test <> "NULL" Then
            Dim newFile As String = Unit_Test & ".DRV_output"
            Dim StdFile As String = Unit_Test & ".DRV_std"
            FileCopy(newFile, "UnitTests/" & Unit_Test & "/" & StdFile)
        End If

    End Sub
    Private Sub MakeStandard_Click(sender As Object, e As EventArgs) Handles MakeStandard.Click
        ' Choosing No leaves existing standards untouched.
        If MsgBox("This may replace an existing standard file.  Proceed?", MsgBoxStyle.YesNo, "Check") = MsgBoxResult.No Then Exit Sub
        Call MakeNewStandard()
    End Sub
    ''' <summary>
    ''' Compares the run's cpp_report.dat with the stored report for CurrentRTID. It is meaningful
    ''' only right after that case was run as a full run.
    ''' </summary>
    Private Sub ViewInputSummary_Click(sender As Object, e As EventArgs) Handles ViewInputSummary.Click
        DisplayFileInGrid("cpp_report.dat", NewResultsRTB)
        Dim StdFile As String
        Dim UserInput As UserInput
        UserInput = RegressionDatabase(CurrentRTID)
        StdFile = "Regression_" & UserInput.Name & "_cpp_report.dat"
        DisplayFileInGrid(StdFile, StdResultsRTB)
        UserInput = Nothing
        If NewResultsRTB.Text = StdResultsRTB.Text Then
            MsgBox("They match")
        Else
            MsgBox("They do NOT match.")
        End If
    End Sub
    ''' <summary>
    ''' Shows the new and standard output side by side without judging a match.
    ''' </summary>
    Private Sub ViewOutput_Click(sender As Object, e As EventArgs) Handles ViewOutput.Click
        DisplayFileInGrid("cpp_output.dat", NewResultsRTB)
        Dim StdFile As String
        Dim UserInput As UserInput
        UserInput = RegressionDatabase(CurrentRTID)
        StdFile = "Regression_" & UserInput.Name & "_cpp_output.dat"
        DisplayFileInGrid(StdFile, StdResultsRTB)
        UserInput = Nothing
    End Sub
    Private Sub NewResultsRTB_TextChanged(sender As Object, e As EventArgs) Handles NewResultsRTB.TextChanged
    End Sub
    ''' <summary>
    ''' Styles the first six cells (columns 0–5) of a 0-based grid row. With Reset, Match is ignored
    ''' and the cells go black on white; otherwise the text turns white on dark green for a match or
    ''' maroon for a mismatch.
    ''' </summary>
    Private Sub GridColor(ByVal Reset As Boolean, ByVal Match As Boolean, ByVal Row As Integer)
        Dim col As Int32
        For col = 1 To 6
            With Grid1.Item(col - 1, Row).Style
                If Reset = True Then
                    .ForeColor = Color.Black
                    .BackColor = Color.White
                Else
                    .ForeColor = Color.White
                    If Match = True Then
                        .BackColor = Color.DarkGreen
                    Else
                        .BackColor = Color.Maroon
                    End If
                End If
            End With
        Next col
    End Sub
    Private Sub ResetSelected_Click(sender As Object, e As EventArgs) Handles ResetSelected.Click
        CurrentRTID = Grid1.CurrentCellAddress.Y + 1
        GridColor(True, True, CurrentRTID - 1)
        ' Moves the current cell to the grid's last row after the reset.
        Grid1.CurrentCell = Grid1(0, Grid1.RowCount - 1)
    End Sub
    Private Sub ResetAll_Click(sender As Object, e As EventArgs) Handles ResetAll.Click
        Dim Row As Int32
        ' Covers every grid row, including the last one.
        For Row = 1 To Grid1.RowCount
            GridColor(True, True, Row - 1)
        Next
    End Sub
    Private Sub Delete_Click(sender As Object, e As EventArgs) Handles Delete.Click
        CurrentRTID = Grid1.CurrentCellAddress.Y + 1
        If CurrentRTID < 1 Or CurrentRTID > NumRegression Then Exit Sub
        Call DeleteRegressionCase(CurrentRTID)
    End Sub
    ''' <summary>
    ''' Removes a case by shifting later entries down one slot, then redraws and uncolours every
    ''' row, since old colours would no longer line up. For example, deleting case 2 of 5 sets
    ''' NumRegression to 4 and copies 3→2, 4→3 and 5→4. Slot 5 keeps stale data beyond the count.
    ''' </summary>
    Private Sub DeleteRegressionCase(ByVal CaseID As Integer)

        NumRegression -= 1
        Dim ID As Int32
        For ID = CaseID To NumRegression
            CopyUserInput(RegressionDatabase(ID), RegressionDatabase(ID + 1))
        Next
        Call DisplayRegressionDatabase()
        For ID = 1 To Grid1.RowCount
            GridColor(True, True, ID - 1)
        Next
    End Sub
    ''' <summary>
    ''' Moves the selected case into the main run database. The copy into the new last run slot
    ''' happens before DeleteRegressionCase, because the delete shifts later cases into this ID.
    ''' </summary>
    Private Sub SendToMain_Click(sender As Object, e As EventArgs) Handles SendToMain.Click
        CurrentRTID = Grid1.CurrentCellAddress.Y + 1
        If CurrentRTID < 1 Or CurrentRTID > NumRegression Then Exit Sub
        Call InsertNewEntry()
        CurrentDBID = NumDatabase
        CopyUserInput(RunDatabase(NumDatabase), RegressionDatabase(CurrentRTID))
        Call DisplayRunDatabase(Main.Grid1)
        RunDatabaseChanged = True
        Call DeleteRegressionCase(CurrentRTID)
        Call DisplayRegressionDatabase()
    End Sub

    ''' <summary>
    ''' Compares the working "input" file with the stored input standard for CurrentRTID.
    ''' </summary>
    Private Sub CompareInputFile_Click(sender As Object, e As EventArgs) Handles CompareInputFile.Click
        DisplayFileInGrid("input", NewResultsRTB)
        Dim StdFile As String
        Dim UserInput As UserInput
        UserInput = RegressionDatabase(CurrentRTID)
        StdFile = "Regression_" & UserInput.Name & "_input"
        DisplayFileInGrid(StdFile, StdResultsRTB)
        UserInput = Nothing
        If NewResultsRTB.Text = StdResultsRTB.Text Then
            MsgBox("They match")
        Else
            MsgBox("They do NOT match.")
        End If
    End Sub

    ''' <summary>
    ''' Each quadrant plots data columns against column 1 of the file: 2–3 upper left, 4–5 upper
    ''' right, 6–7 lower left and 8 lower right. Series 1 and 2 set the curve colours.
    ''' </summary>
    Private Sub UpperLeft(Filename As String, Dashed As Boolean)
        PlotColumn(Chart2D1_0, 2, Filename, 1, Dashed)
        PlotColumn(Chart2D1_0, 3, Filename, 2, Dashed)
    End Sub
    Private Sub UpperRight(Filename As String, Dashed As Boolean)
        PlotColumn(Chart2D1_1, 4, Filename, 1, Dashed)
        PlotColumn(Chart2D1_1, 5, Filename, 2, Dashed)
    End Sub
    Private Sub LowerLeft(Filename As String, Dashed As Boolean)
        PlotColumn(Chart2D1_2, 6, Filename, 1, Dashed)
        PlotColumn(Chart2D1_2, 7, Filename, 2, Dashed)
    End Sub
    Private Sub LowerRight(Filename As String, Dashed As Boolean)
        PlotColumn(Chart2D1_3, 8, Filename, 1, Dashed)
    End Sub
    ''' <summary>
    ''' Reads FileName line by line and skips any line containing "#". It takes column 1 as x and
    ''' column col as y, then adds one line plot: series 1 is red and every other series is black.
    ''' An open failure (unit 0) adds nothing.
    ''' </summary>
    Public Sub PlotUnitTestColumn(Chart As NPlot.Windows.PlotSurface2D, col As Integer, FileName As String, SeriesID As Integer, Dashed As Boolean)
        Dim R As Integer = 0
        Dim G As Integer = 0
        Dim B As Integer = 0
        If SeriesID = 1 Then
            R = 200
        End If
        If SeriesID = 2 Then
            R = 0
        End If

        ' Any runtime error while reading, such as a field CSng cannot convert, jumps to L0. The
        ' file is then closed and the rows read so far are still plotted.
        On Error GoTo L0

        Dim UnitID As Int32
        UnitID = GlobalErrors.Open_File_GetUnitID(FileName, 1, "PlotUnitTestColumn", _
            "Cannot open " & FileName & " in " & CurDir() & " for reading.", "Contact developer.")
        If UnitID = 0 Then Exit Sub
        Dim ln As String
        Dim X() As Double
        Dim Y() As Double
        Dim Count As Integer = 0
        While EOF(UnitID) = False
            ln = LineInput(UnitID)
            If ln.Contains("#") Then Continue While
            ' Count goes up only once the row is read, so a row that fails to convert is not
            ' counted; only the first Count values are copied out below.
            ReDim Preserve X(Count)
            ReDim Preserve Y(Count)
            X(Count) = GetCol(ln, 1)
            Y(Count) = GetCol(ln, col)
            Count += 1

        End While
L0:
        Call GlobalErrors.Close_File_WithUnitID(UnitID)

        ' An upper bound of Count − 1 gives Count elements; with Count = 0 both arrays are empty,
        ' and an empty curve is still added.
        Dim xData(Count - 1) As Double
        Dim yData(Count - 1) As Double

        For index As Integer = 0 To Count - 1
            xData(index) = X(index)
            yData(index) = Y(index)
        Next

        Dim lp As NPlot.LinePlot = New NPlot.LinePlot()
        lp.Color = System.Drawing.Color.FromArgb(R, G, B)
        lp.Pen.Width = 1.5!
        If Dashed = True Then
            lp.Pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
            lp.Pen.Width = 2.0!
        End If
        lp.AbscissaData = xData
        lp.OrdinateData = yData
        Chart.Add(lp)
        Chart.Refresh()
    End Sub

    ''' <summary>
    ''' Like PlotUnitTestColumn, but it keeps only lines containing at least eight periods, treating
    ''' them as data rows. Series 1 to 4 are red, blue, purple and black, and any other series is
    ''' black.
    ''' </summary>
    Public Sub PlotColumn(Chart As NPlot.Windows.PlotSurface2D, col As Integer, FileName As String, SeriesID As Integer, Dashed As Boolean)
        Dim R As Integer
        Dim G As Integer
        Dim B As Integer
        If SeriesID = 1 Then
            R = 200
            G = 0
            B = 0
        End If
        If SeriesID = 2 Then
            R = 0
            G = 0
            B = 200
        End If
        If SeriesID = 3 Then
            R = 200
            G = 0
            B = 200
        End If
        If SeriesID = 4 Then
            R = 0
            G = 0
            B = 0
        End If
        On Error GoTo L0
        Dim UnitID As Int32
        Dim ln As String
        Dim X() As Double
        Dim Y() As Double
        Dim Count As Integer
        ' A missing file shows the message, reads nothing and still reaches L0 with Count = 0, so
        ' an empty curve is added.
        If My.Computer.FileSystem.FileExists(FileName) = False Then
            MsgBox("No standard file found for this test.  Expect this message for each set of data plotted.")
        Else

            UnitID = GlobalErrors.Open_File_GetUnitID(FileName, 1, "PlotColumn", _
                "Unable to open " & FileName, "Contact the developer.")
            If UnitID = 0 Then Exit Sub
            Count = 0
            While EOF(UnitID) = False
                ln = LineInput(UnitID)
                ' For example, a line holding only seven decimal numbers has seven periods and is
                ' skipped.
                If NInStr(ln, ".") < 8 Then
                    Continue While
                End If
                ReDim Preserve X(Count)
                ReDim Preserve Y(Count)
                X(Count) = GetCol(ln, 1)
                Y(Count) = GetCol(ln, col)
                Count += 1

            End While
        End If
L0:
        Call GlobalErrors.Close_File_WithUnitID(UnitID)

        Dim xData(Count - 1) As Double
        Dim yData(Count - 1) As Double

        For index As Integer = 0 To Count - 1
            xData(index) = X(index)
            yData(index) = Y(index)
        Next
        Dim lp As NPlot.LinePlot = New NPlot.LinePlot()
        lp.Color = System.Drawing.Color.FromArgb(R, G, B)
        lp.Pen.Width = 1.5!
        If Dashed = True Then
            lp.Pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
            lp.Pen.Width = 2.0!
        End If
        lp.AbscissaData = xData
        lp.OrdinateData = yData
        Chart.Add(lp)
        Chart.Refresh()
    End Sub

    ''' <summary>
    ''' Columns are 1-based and separated by one or more spaces; leading spaces are skipped. For
    ''' example, GetCol("  1.5  2.25 3", 2) returns 2.25, and column 3 returns 3, read to the end of
    ''' the line. A column past the end of the line gives 0.
    ''' </summary>
    Public Function GetCol(line As String, col As Int32) As Single
        Dim Value As Single
        Dim chr As String
        Dim XN As Boolean
        XN = True
        Dim ColCount As Integer = 0
        Dim ICHR As Integer = 1
        Do
            If ICHR > Len(line) Then Exit Do
            chr = Mid(line, ICHR, 1)
            ' Only the space character separates columns; a tab stays inside a field.
            If chr = " " Then
                XN = True
            Else
                If XN = True Then
                    ColCount += 1
                    If ColCount = col Then
                        ' InStr gives 0 when no space follows, so EndCol becomes −1 and is
                        ' replaced by the line length, reading to the end.
                        Dim EndCol As Integer = InStr(ICHR, line, " ") - 1
                        If EndCol < 0 Then EndCol = Len(line)
                        ' A field CSng cannot convert raises an error, which the plotting routines
                        ' catch through their On Error handlers.
                        Value = CSng(Mid(line, ICHR, EndCol - ICHR + 1))
                        Exit Do
                    End If
                End If
                XN = False
            End If
            ICHR = ICHR + 1
        Loop
        GetCol = Value
    End Function

    ''' <summary>
    ''' Counts occurrences of String2 in String1 by restarting the search one character after each
    ''' match, so overlapping matches count. For example, "1.5 2.25" with "." gives 2, and "aaa"
    ''' with "aa" also gives 2.
    ''' </summary>
    Public Function NInStr(String1 As String, String2 As String) As Integer
        Dim Ln1 As Integer
        Ln1 = Len(String1)
        NInStr = 0
        Dim lastI As Integer = 0
        Dim i As Integer = 0
        While (True)
            i = InStr(lastI + 1, String1, String2)
            If (i > 0) Then
                NInStr += 1
            Else
                Exit While
            End If
            lastI = i
        End While
    End Function

    ''' <summary>
    ''' Toggles between the two plot modes and clears all four charts. ClearPlots is shown only in
    ''' Sequence mode, since New Vs. Std clears the charts on every run.
    ''' </summary>
    Private Sub PlotMode_Click(sender As Object, e As EventArgs) Handles PlotMode.Click

        If PlotModeString = "New Vs. Std" Then
            PlotModeString = "Sequence"
            ClearPlots.Visible = True
        Else
            PlotModeString = "New Vs. Std"
            ClearPlots.Visible = False
        End If
        Chart2D1_0.Clear()
        Chart2D1_1.Clear()
        Chart2D1_2.Clear()
        Chart2D1_3.Clear()
        Chart2D1_0.Refresh()
        Chart2D1_1.Refresh()
        Chart2D1_2.Refresh()
        Chart2D1_3.Refresh()
        PlotMode.Text = PlotModeString
    End Sub

    Private Sub ClearPlots_Click(sender As Object, e As EventArgs) Handles ClearPlots.Click
        Chart2D1_0.Clear()
        Chart2D1_1.Clear()
        Chart2D1_2.Clear()
        Chart2D1_3.Clear()
        Chart2D1_0.Refresh()
        Chart2D1_1.Refresh()
        Chart2D1_2.Refresh()
        Chart2D1_3.Refresh()
    End Sub

    ''' <summary>
    ''' Clicking any chart copies its image to the clipboard.
    ''' </summary>
    Private Sub Chart2D1_0_Click(sender As Object, e As EventArgs) Handles Chart2D1_0.Click
        Chart2D1_0.CopyToClipboard()
        MsgBox("Copied plot to clipboard.")
    End Sub
    Private Sub Chart2D1_1_Click(sender As Object, e As EventArgs) Handles Chart2D1_1.Click
        Chart2D1_1.CopyToClipboard()
        MsgBox("Copied plot to clipboard.")
    End Sub
    Private Sub Chart2D1_2_Click(sender As Object, e As EventArgs) Handles Chart2D1_2.Click
        Chart2D1_2.CopyToClipboard()
        MsgBox("Copied plot to clipboard.")
    End Sub
    Private Sub Chart2D1_3_Click(sender As Object, e As EventArgs) Handles Chart2D1_3.Click
        Chart2D1_3.CopyToClipboard()
        MsgBox("Copied plot to clipboard.")
    End Sub

    ''' <summary>
    ''' Redraws the unit-test chart for the chosen column, using the unit test held in
    ''' CurrentInputs, which is the case run last.
    ''' </summary>
    Private Sub LB1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LB1.SelectedIndexChanged
        Dim SelectedColumm As Integer = LB1.SelectedIndex + 1

        UnitTestPlot.Clear()
        Dim NewFile As String : NewFile = CurrentInputs.UnitTest & ".DRV_output"
        Dim StdFile As String : StdFile = "UnitTests\" & CurrentInputs.UnitTest & "\" & CurrentInputs.UnitTest & ".DRV_std"
        PlotUnitTestColumn(UnitTestPlot, SelectedColumm, NewFile, 1, True)
        PlotUnitTestColumn(UnitTestPlot, SelectedColumm, StdFile, 2, False)
    End Sub

    ''' <summary>
    ''' Reruns every case and overwrites each case's standards with the new results.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If MsgBox("***WARNING *** ALL STANDARDS FILES WILL BE REPLACED.  PROCEED?", MsgBoxStyle.YesNo, "Check") = _
            MsgBoxResult.No Then Exit Sub
        Call RunAllTests(True)
    End Sub
End Class
