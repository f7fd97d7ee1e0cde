' Calibrates a valve by comparing measured flow with the flow the model predicts when the valve is
' fully open. Rows of pressure, temperature, measured flow and fraction open are entered in Grid1
' or loaded through ReadExcel. RunAll_Click sends each row through RunRow, which runs the model
' and derives Area x C_d. AutoPlotLimits then fills the axis text boxes, and PlotResults reads
' them to draw two NPlot charts, write gnuplot data files and average Area x C_d within those
' limits. Every routine uses Grid1 columns by position, so the column order set in DataEntryGrid
' must stay fixed.
Imports System.IO
Imports Microsoft.VisualBasic
Imports NPlot
Imports System.Drawing

Public Class CalibrateValve
    ''' <summary>
    ''' Working input set for this form. It is seeded on load, then changed for each row and copied
    ''' into CurrentInputs before each model run.
    ''' </summary>
    Dim UI As UserInput
    Dim XLPath As String
    ''' <summary>
    ''' ReadExcel will not load any data while this is zero.
    ''' </summary>
    Dim NumTurnsForFullyOpen As Double

    Private Sub CalibrateValve_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts from a copy of the first RegressionDatabase entry, so every setting that RunRow
        ' does not overwrite comes from that entry.
        UI = New UserInput
        CopyUserInput(UI, RegressionDatabase(1))
        UI.CalibrateValve = 1
        List2.Items.Clear()
        ' Lading indices run from 1 to NumLading, so list position k holds Lading(k + 1); RunRow
        ' stores the selected name, not the index.
        For i = 1 To NumLading
            List2.Items.Add(Lading(i).Name)
        Next


        DataEntryGrid()
        FileLabel.Text = "No file chosen"

    End Sub




    ''' <summary>
    ''' Runs every row in order and stops early at the first error. On each of its three exits it
    ''' computes the limits before plotting, because PlotResults reads its axis ranges from the text
    ''' boxes that AutoPlotLimits fills.
    ''' </summary>
    Private Sub RunAll_Click(sender As Object, e As EventArgs) Handles RunAll.Click
        Dim row As Integer
        Dim ErrorVal As Integer
        Dim Progress As Integer

        For row = 1 To Grid1.RowCount
            ' With 5 rows, row 2 shows CInt(100 * 2 / 5) = 40%.
            Progress = CInt(100 * row / Grid1.RowCount)
            Label1.Text = "Processing row " & row & " (" & Progress & "%)"
            ' A row whose pressure cell is blank or not numeric ends the run, so rows after it are
            ' never processed.
            If Not IsNumeric(Grid1.Item(0, row - 1).Value) Then   'entry to stop processing
                Label1.Text = "Processing completed"
                AutoPlotLimits()
                PlotResults()
                Exit Sub
            End If
            RunRow(row, ErrorVal)
            If ErrorVal > 0 Then
                Label1.Text = "Processing completed"
                AutoPlotLimits()
                PlotResults()
                Exit Sub
            End If


        Next
        Label1.Text = "Processing completed"
        AutoPlotLimits()
        PlotResults()


    End Sub


    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub ImportExcel_Click(sender As Object, e As EventArgs) Handles ImportExcel.Click
        ' The dialog opens only while the label still shows its initial text; later clicks reload
        ' whatever path the label already holds.
        If FileLabel.Text = "No file chosen" Then
            OpenFileDialog1.FileName = "D:\User\BELVANEX\PhysicsUpgrade\LORNEVAN_ValveCalibration\ValveData_Calibrated.xls"
            OpenFileDialog1.Filter = "Excel files|*.xls"
            OpenFileDialog1.ShowDialog()
            FileLabel.Text = OpenFileDialog1.FileName
        End If
        XLPath = FileLabel.Text
        ReadExcel()

    End Sub


    Private Sub RefreshPlot_Click(sender As Object, e As EventArgs)


    End Sub

    ''' <summary>
    ''' ErrorVal is an output flag: 1 means a selection is missing, and RunAll stops when it is
    ''' above 0.
    ''' </summary>
    Private Sub RunRow(ByVal row As Integer, ByRef ErrorVal As Integer)
        ErrorVal = 0
        If row <= 0 Then  'no row selected
            MsgBox("Select a row first.")
            ErrorVal = 1
            Exit Sub
        End If


        If List2.SelectedIndex < 0 Then
            MsgBox("Select a lading.")
            ErrorVal = 1
            Exit Sub
        End If


        UI.LadingName = List2.SelectedItem


        ' Pressure and temperature come from grid columns 0 and 1 and are assigned to UI with
        ' implicit conversion.
        UI.CalibrationTemperature = Grid1.Item(1, row - 1).Value               'C_TEMP
        UI.CalibrationPressure = Grid1.Item(0, row - 1).Value                  'C_PRES
        ' Unit values for Cvlq and area make the model return fully open flow for a unit area,
        ' which the ratio below scales into an effective area.
        UI.Cvlq = 1.0#  'fully open value
        UI.CalibrationArea = 1.0#


        CopyUserInput(CurrentInputs, UI)

        ' The model run is expected to leave the predicted flow on the first line of
        ' Calibration.dat, which is read next.
        RunCurrentInputs(True)

        Dim unitid As Integer = GlobalErrors.Open_File_GetUnitID("Calibration.dat", 1, "RunRow", "Unable to open Calibration.dat file.", "Contact the developer.")
        If unitid = 0 Then  'abort
            ' ErrorVal stays 0 on this path, so RunAll carries on to the next row.
            Grid1.Item(3, row - 1).Value = "Error"
            Exit Sub  'bad file name
        End If

        Dim ModelFlow As Single = LineInput(unitid)
        GlobalErrors.Close_File_WithUnitID(unitid)

        Grid1.Item(3, row - 1).Value = ModelFlow

        With Grid1
            ' Area x C_d = measured flow / model flow / fraction open. For example, 50 gal/min
            ' measured, 100 modeled and 0.5 open gives 50 / 100 / 0.5 = 1.0. A model flow of 0 or
            ' less stores 0 instead.
            If .Item(3, row - 1).Value > 0 Then
                .Item(4, row - 1).Value = .Item(2, row - 1).Value / .Item(3, row - 1).Value / .Item(5, row - 1).Value
            Else
                .Item(4, row - 1).Value = 0
            End If
        End With

        Refresh()

    End Sub


    ''' <summary>
    ''' Fixes the six column positions that every other routine uses: 0 pressure, 1 temperature, 2
    ''' measured flow, 3 model flow, 4 Area x C_d, 5 fraction open.
    ''' </summary>
    Sub DataEntryGrid()
        Grid1.Rows.Clear()
        Grid1.ColumnCount = 6

        Grid1.ColumnHeadersVisible = True

        Dim CellStyle = New DataGridViewCellStyle()
        CellStyle.BackColor = Color.Beige
        CellStyle.Font = New Font("Verdana", 8, FontStyle.Bold)
        Grid1.ColumnHeadersDefaultCellStyle = CellStyle


        Dim i As Integer
        Grid1.Columns(0).Name = "Press. (psi)"
        Grid1.Columns(1).Name = "Temp. (F)"
        Grid1.Columns(2).Name = "Exp. flow (gal/min)"
        Grid1.Columns(3).Name = "Model flow (gal/min)*"
        Grid1.Columns(4).Name = "Area x C_d** (ft^2)"
        Grid1.Columns(5).Name = "Fraction Open"
        For i = 0 To Grid1.ColumnCount - 1
            Grid1.AutoResizeColumn(i)
        Next

    End Sub

    Private Sub ReadExcel()

        Dim strFilename As String
        Dim A_COL As String
        Dim C_COL As String
        Dim D_COL As String
        Dim E_COL As String

        ' The worksheet column letters are B, D, E, C and F, and only D, E, C and F reach the
        ' grid.
        A_COL = "B"
        C_COL = "D" 'Column containing Pressure 
        D_COL = "E" 'Column contain flow                
        E_COL = "C" 'Column containing Temperature
        Dim F_COL As String = "F"   'Column containing fraction open
        Dim fraction_open As Double
        Dim F_Range As String = F_COL & 1


        If NumTurnsForFullyOpen = 0 Then
            MsgBox("Number of turns for fully open = 0.  Cannot proceed with loading data.")
            Exit Sub


        End If


        'loop down and import each row
        Dim row As Integer = 1
        Dim A_Range, C_Range, D_Range, E_Range, R_Range As String

        Dim C1_Pressure, C1_Temperature, C1_expFlow As Double
        Dim A_Cell As Object
        Dim F1_fractionopen As Double

        Dim FirstPoint As Integer = -1

        Do While (True)  'Loop until end of tests

            'Create the new range that looks like "A2", or "A3", or whatever.
            R_Range = CStr(row + 3)  'skip first 3 rows, assign first row the number 1 so the A range starts at A4
            A_Range = A_COL & R_Range
            C_Range = C_COL & R_Range
            D_Range = D_COL & R_Range
            E_Range = E_COL & R_Range
            F_Range = F_COL & R_Range

            ' Fraction open is capped at 1, so a value of 1.2 is stored as 1.
            If F1_fractionopen > 1 Then F1_fractionopen = 1


            ' A row is added only when both pressure and measured flow are positive. FirstPoint
            ' starts at -1, so the first accepted row goes to grid index 0.
            If (C1_Pressure > 0) And (C1_expFlow > 0) Then
                FirstPoint = FirstPoint + 1
                Grid1.Rows.Add(A_Cell)
                Grid1.Item(0, FirstPoint).Value = C1_Pressure 'column 0 => press
                Grid1.Item(1, FirstPoint).Value = C1_Temperature 'column 1 =>Temp
                Grid1.Item(2, FirstPoint).Value = C1_expFlow
                Grid1.Item(5, FirstPoint).Value = F1_fractionopen

            End If


            row = row + 1
        Loop
    End Sub
    ''' <summary>
    ''' Averages column 4 twice: once over rows whose pressure lies within xmin..xmax and once over
    ''' rows whose measured flow lies within xmin2..xmax2. Both ranges include their end points.
    ''' </summary>
    Sub ComputeAverages()
        Dim i As Integer
        Dim PressureAverage As Double = 0
        Dim FlowrateAverage As Double = 0
        Dim PressureCount As Integer = 0
        Dim FlowrateCount As Integer = 0
        ' RowCount - 1 leaves the last grid row out of the average.
        Dim npts As Integer = Grid1.RowCount - 1
        For i = 1 To npts
            Dim x As Double = Grid1.Item(0, i - 1).Value
            Dim ACd As Double = Grid1.Item(4, i - 1).Value
            Dim expFlowRate As Double = Grid1.Item(2, i - 1).Value

            ' The text box values are converted implicitly for the comparison. With limits 10 to
            ' 20, a row at 15 psi counts and a row at 25 psi does not.
            If x >= xmin.Text And x <= xmax.Text Then
                PressureAverage += ACd
                PressureCount += 1
            End If

            If expFlowRate >= xmin2.Text And expFlowRate <= xmax2.Text Then
                FlowrateAverage += ACd
                FlowrateCount += 1
            End If
        Next
        If PressureCount > 0 Then
            PressureAverage = PressureAverage / PressureCount
            Average.Text = PressureAverage
        Else
            Average.Text = "No Points"
        End If

        If FlowrateCount > 0 Then
            FlowrateAverage = FlowrateAverage / FlowrateCount
            Average2.Text = FlowrateAverage
        Else
            Average2.Text = "No Points"
        End If
    End Sub


    ''' <summary>
    ''' Scans the same rows as ComputeAverages and writes the minimum and maximum of pressure,
    ''' measured flow and Area x C_d into the limit boxes.
    ''' </summary>
    Sub AutoPlotLimits()

        Dim n As Integer = Grid1.RowCount - 1
        Dim xmin_value, xmax_value, ymin_value, ymax_value, flowmin_value, flowmax_value As Double
        For i = 1 To n
            Dim x As Double = Grid1.Item(0, i - 1).Value
            Dim y As Double = Grid1.Item(4, i - 1).Value
            Dim expFlowRate As Double = Grid1.Item(2, i - 1).Value

            ' The first row seeds every minimum and maximum, so negative values are handled. With
            ' no rows, all six values stay 0.
            If i = 1 Then
                xmin_value = x
                xmax_value = x
                ymin_value = y
                ymax_value = y

                flowmin_value = expFlowRate
                flowmax_value = expFlowRate
            End If

            If x < xmin_value Then
                xmin_value = x
            End If
            If x > xmax_value Then
                xmax_value = x
            End If
            If y < ymin_value Then
                ymin_value = y
            End If
            If y > ymax_value Then
                ymax_value = y
            End If
            If expFlowRate < flowmin_value Then
                flowmin_value = expFlowRate
            End If
            If expFlowRate > flowmax_value Then
                flowmax_value = expFlowRate
            End If


        Next

        xmin.Text = xmin_value
        xmax.Text = xmax_value
        xmin2.Text = flowmin_value
        xmax2.Text = flowmax_value
        ymin.Text = ymin_value
        ymax.Text = ymax_value
        ' Both charts plot Area x C_d on the y axis, so they share one y range.
        ymin2.Text = ymin_value
        ymax2.Text = ymax_value


    End Sub

    Sub PlotResults()

        Dim i As Integer
        Dim PressCount As Integer = 0
        Dim TempCount As Integer = 0
        Dim ExpFlowCount As Integer = 0

        ' Rows 1 to n are plotted, which leaves the last grid row out, as in the other routines.
        Dim n = Grid1.RowCount - 1
        Dim Pressdata() As Double
        ReDim Preserve Pressdata(n)
        Dim ACddata() As Double
        ReDim Preserve ACddata(n)
        Dim expFlowRate() As Double
        ReDim Preserve expFlowRate(n)


        For i = 1 To n

            Pressdata(i - 1) = Grid1.Item(0, i - 1).Value
            ACddata(i - 1) = Grid1.Item(4, i - 1).Value
            expFlowRate(i - 1) = Grid1.Item(2, i - 1).Value

        Next


        ' The plot arrays hold exactly n points, while the arrays filled above have one extra
        ' trailing element.
        Dim Xdata(n - 1) As Double
        Dim Ydata(n - 1) As Double
        Dim Flowdata(n - 1) As Double

        For i = 1 To n
            Xdata(i - 1) = Pressdata(i - 1)
            Ydata(i - 1) = ACddata(i - 1)
            Flowdata(i - 1) = expFlowRate(i - 1)
        Next


        Dim sc = New NPlot.PointPlot
        sc.Marker.Size = 2
        sc.Marker.Type = Marker.MarkerType.Square
        sc.Marker.Color = Color.Red
        sc.Marker.Filled = True
        sc.AbscissaData = Xdata
        sc.OrdinateData = Ydata
        Plot.Clear()
        Plot.Add(sc)

        Dim sc2 = New NPlot.PointPlot
        sc2.Marker.Size = 2
        sc2.Marker.Type = Marker.MarkerType.Square
        sc2.Marker.Color = Color.Blue
        sc2.Marker.Filled = True
        sc2.AbscissaData = Flowdata
        sc2.OrdinateData = Ydata
        Plot2.Clear()
        Plot2.Add(sc2)

        Plot.XAxis1.Label = "Pressure (psi)"
        Plot.YAxis1.Label = "Area * Discharge Coefficient (ft^2)"
        Plot2.XAxis1.Label = "Flow Rate (gal/min)"
        Plot2.YAxis1.Label = "Area * Discharge Coefficient (ft^2)"


        ' Axis ranges come from the text boxes rather than from the data, so values typed into the
        ' boxes take effect when RePlot is clicked.
        With Plot
            .XAxis1.WorldMin = xmin.Text
            .XAxis1.WorldMax = xmax.Text
            .YAxis1.WorldMin = ymin.Text
            .YAxis1.WorldMax = ymax.Text
        End With
        With Plot2
            .XAxis1.WorldMin = xmin2.Text
            .XAxis1.WorldMax = xmax2.Text
            .YAxis1.WorldMin = ymin2.Text
            .YAxis1.WorldMax = ymax2.Text
        End With
        Plot.Visible = True
        Plot2.Visible = True

        xmin.Visible = True
        xmax.Visible = True
        ymin.Visible = True
        ymax.Visible = True
        xmin2.Visible = True
        xmax2.Visible = True
        ymin2.Visible = True
        ymax2.Visible = True
        RePlot.Visible = True
        ResetLimits.Visible = True
        Plot.Refresh()
        Plot2.Refresh()


        ' These files are written after every plot, and the averages are recomputed from the
        ' current limit boxes.
        MakeGnuplotFile(0, 4, "ACd_vs_P")
        MakeGnuplotFile(2, 4, "ACd_vs_FlowRate")
        ComputeAverages()
        Average.Visible = True
        Average2.Visible = True

    End Sub

    Private Sub MakeGnuplotFile(ByVal xcol As Integer, ByVal ycol As Integer, ByVal Prefix As String)

        Dim FileName As String
        Dim CaseNumber As Integer

        ' The case number is padded to two digits, so worksheet 7 gives "ACd_vs_P_07.plt" and
        ' worksheet 12 gives "ACd_vs_P_12.plt".
        CaseNumber = CInt(WorksheetNumber.Text)
        Dim StrCase As String = CStr(CaseNumber)
        If CaseNumber < 10 Then StrCase = "0" & StrCase

        FileName = Prefix & "_" & StrCase & ".plt"

        Dim unitid As Integer = GlobalErrors.Open_File_GetUnitID(FileName, 2, "MakeGnuplotFile", "Unable to open " & FileName & " for writing a gnuplot file in " & CurDir(), "Ensure you have access to that directory and that no one else is access that file.")
        If unitid = 0 Then Exit Sub  'bad file name

        Dim i As Integer

        For i = 1 To Grid1.RowCount - 1
            ' Each output line holds the x column value and the y column value separated by five
            ' spaces, one line per row.
            Dim outstr As String = Grid1(xcol, i - 1).Value & "     " & Grid1(ycol, i - 1).Value
            GlobalErrors.IOT(2, unitid, outstr)
        Next

        GlobalErrors.Close_File_WithUnitID(unitid)

    End Sub

    Private Sub ResetAll_Click(sender As Object, e As EventArgs) Handles ResetAll.Click
        ' Columns are removed as well as rows, so DataEntryGrid rebuilds the headers and styling
        ' from scratch.
        Grid1.Rows.Clear()
        Grid1.Columns.Clear()
        DataEntryGrid()
    End Sub

    Private Sub FileLabel_Click(sender As Object, e As EventArgs) Handles FileLabel.Click

    End Sub


    Private Sub Plot_Click(sender As Object, e As EventArgs) Handles Plot.Click
        ' Clicking a chart copies its image to the clipboard.
        Plot.CopyToClipboard()

    End Sub

    Private Sub Plot2_Click(sender As Object, e As EventArgs) Handles Plot2.Click
        Plot2.CopyToClipboard()
    End Sub

    Private Sub RePlot_Click(sender As Object, e As EventArgs) Handles RePlot.Click
        PlotResults()
    End Sub

    Private Sub ResetLimits_Click(sender As Object, e As EventArgs) Handles ResetLimits.Click
        ' Recomputes the limits from the grid data but does not redraw the charts; RePlot applies
        ' them.
        AutoPlotLimits()
    End Sub
End Class
