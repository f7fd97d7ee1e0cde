' Reads whitespace-separated numeric rows from CPP_Output.Dat and draws chosen columns against the
' first column (time) as NPlot line plots on up to five chart surfaces. On load, all six series
' flags and legends are turned on, and PlotAll draws every chart. Clicking a label flips one
' series flag and redraws only the chart that holds it. Button1 flips legends and redraws
' everything. Each redraw re-reads the file through PlotColumn, which uses NInStr to skip rows and
' GetCol to pull fields, and clicking any chart copies it to the clipboard.
Imports NPlot
Public Class Plotter
    ''' <summary>
    ''' When true, PlotColumn gives each series a label and attaches a legend to its chart.
    ''' </summary>
    Dim DoLegends As Boolean
    ''' <summary>
    ''' Series flags in pairs: Plot1 and Plot2 drive Chart2D1_0, Plot3 and Plot4 drive Chart2D1_1,
    ''' and Plot5 and Plot6 drive Chart2D1_2.
    ''' </summary>
    Dim Plot1 As Boolean
    Dim Plot2 As Boolean
    Dim Plot3 As Boolean
    Dim Plot4 As Boolean
    Dim Plot5 As Boolean
    Dim Plot6 As Boolean
    ''' <summary>
    ''' Caption texts for Label1 to Label6, combined with "Click to hide" or "Click to plot" by
    ''' KeyColor.
    ''' </summary>
    Dim T1 As String
    Dim T2 As String
    Dim T3 As String
    Dim T4 As String
    Dim T5 As String
    Dim T6 As String


    ''' <summary>
    ''' Adds one line plot of column col against column 1 of FileName to Chart. SeriesID picks the
    ''' colour: 1 red, 2 blue, 3 red-blue mix, 4 black, and any other ID leaves all three components
    ''' at zero, which is also black.
    ''' </summary>
    Sub PlotColumn(ByVal Chart As NPlot.Windows.PlotSurface2D, ByVal col As Integer, ByVal FileName As String, ByVal SeriesID As Integer, ByVal Label As String)
        Dim Red, Green, Blue As Integer
        If SeriesID = 1 Then
            Red = 200 : Green = 0 : Blue = 0
        End If
        If SeriesID = 2 Then
            Red = 0 : Green = 0 : Blue = 200
        End If
        If SeriesID = 3 Then
            Red = 200 : Green = 0 : Blue = 200
        End If
        If SeriesID = 4 Then
            Red = 0 : Green = 0 : Blue = 0
        End If
        ' Any runtime error while reading, such as CSng rejecting a field inside GetCol, jumps to
        ' Get_OutFile0, so the rows read before the error are still closed out and plotted.
        On Error GoTo Get_OutFile0
        Dim InFileID As Integer = GlobalErrors.Open_File_GetUnitID(FileName, 1, "PlotColumn", "Cannot open " + FileName + " in " + CurDir(), "Ensure you have access to that directory and that no one else is accessing that file.")
        ' A unit ID of 0 means the open failed, so the chart is left untouched.
        If InFileID = 0 Then Exit Sub
        Dim line As String
        Dim N As Integer
        Dim X(), Y(), XX2(), Y2() As Double
        Dim I As Integer
        N = 0
        Do While Not EOF(InFileID)
            line = LineInput(InFileID)
            ' Only rows with at least eight periods are treated as data, so header or text lines
            ' with fewer decimal points are skipped.
            If NInStr(line, ".") < 8 Then Continue Do
            ' ReDim Preserve X(N + 1) keeps one slot more than the rows read; after 3 rows X has 4
            ' elements, and the copy below trims to 3.
            ReDim Preserve X(N + 1)
            ReDim Preserve Y(N + 1)
            X(N) = GetCol(line, 1)
            Y(N) = GetCol(line, col)
            N = N + 1
        Loop
Get_OutFile0:
        GlobalErrors.Close_File_WithUnitID(InFileID)
        ' With no data rows N is 0, so these become ReDim (-1), which gives empty arrays and a
        ' line plot with no points.
        ReDim XX2(N - 1)
        ReDim Y2(N - 1)
        For I = 0 To N - 1
            XX2(I) = X(I)
            Y2(I) = Y(I)
        Next
        Dim PLine As New NPlot.LinePlot
        PLine.Color = Color.FromArgb(Red, Green, Blue)
        PLine.Pen.Width = 2
        PLine.AbscissaData = XX2
        PLine.OrdinateData = Y2
        ' This is line plot draws Y vs. X.
        Chart.Add(PLine)
        ' A new legend is built on every call but is assigned to the chart only when DoLegends is
        ' true.
        Dim legend = New NPlot.Legend()
        If DoLegends Then
            DirectCast(PLine, NPlot.BasePlot).Label = Label
            legend.AttachTo(NPlot.PlotSurface2D.XAxisPosition.Top, NPlot.PlotSurface2D.YAxisPosition.Left)
            legend.VerticalEdgePlacement = NPlot.Legend.Placement.Inside
            legend.HorizontalEdgePlacement = NPlot.Legend.Placement.Outside
            legend.BorderStyle = NPlot.LegendBase.BorderType.Line
            Chart.Legend = legend
        End If
        Chart.Refresh()
    End Sub

    ''' <summary>
    ''' Returns the col-th field of line (counting from 1) as a Single. Only the space character
    ''' separates fields, and runs of spaces count as one gap. For "  1.5 2.0" with col 2, field 1
    ''' starts at position 3 and field 2 at position 7; no later space exists, so the field runs to
    ''' Len = 9 and Mid(line, 7, 3) gives "2.0".
    ''' </summary>
    Function GetCol(ByVal line As String, ByVal col As Integer) As Single
        Dim NextIsFirst As Boolean  'if true, current is first char in substring
        Dim S As String
        Dim ColCount As Integer    'present column in line
        Dim I As Integer            'char loop counter
        Dim NextSpace As Integer    'next char position that is a space
        NextIsFirst = True
        ColCount = 0
        I = 1
        Do
            S = Mid(line, I, 1)
            If S = " " Then
                NextIsFirst = True
            Else
                If NextIsFirst Then
                    ColCount = ColCount + 1
                    'have found beginning of substring
                    If ColCount = col Then
                        ' InStr returns 0 when no space follows, which makes this -1 and is caught
                        ' on the next line to mean the field runs to the end of the line.
                        NextSpace = InStr(I, line, " ") - 1
                        If NextSpace < 0 Then NextSpace = Len(line)
                        ' CSng raises an error on non-numeric text; callers like PlotColumn rely
                        ' on their own error handler for that case.
                        GetCol = CSng(Mid(line, I, NextSpace - I + 1))
                        Exit Do
                    End If
                End If
                NextIsFirst = False
            End If
            I = I + 1
        Loop
    End Function


    ''' <summary>
    ''' Counts occurrences of String2 in String1. Each search restarts one position past the
    ''' previous match, so overlapping matches count too; for example, "1.2.3" with "." gives 2.
    ''' </summary>
    Function NInStr(ByVal String1 As String, ByVal String2 As String) As Integer
        Dim NCharsString1 As Integer  'calc number of characters in String1
        Dim Count As Integer          'counter of number of matches
        Dim Position As Integer     'position in String1
        NCharsString1 = Len(String1)

        Count = 0
        Position = 0
        Do
            Position = InStr(Position + 1, String1, String2)

            If Position <= 0 Then Exit Do
            Count = Count + 1
        Loop
        NInStr = Count
    End Function

    Private Sub Plotter_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Defaults on open: legends shown and all six toggled series visible.
        DoLegends = True
        Plot1 = True : Plot2 = True : Plot3 = True : Plot4 = True : Plot5 = True : Plot6 = True
        T1 = "liquid temperature"
        T2 = "tank wall temperature"
        T3 = "internal pressure"
        T4 = "burst pressure"
        T5 = "mass fraction"
        T6 = "fraction filled"
        Label1.Text = "Click to hide " + T1
        Label2.Text = "Click to hide " + T2
        Label3.Text = "Click to hide " + T3
        Label4.Text = "Click to hide " + T4
        Label5.Text = "Click to hide " + T5
        Label6.Text = "Click to hide " + T6
        PlotAll()
    End Sub

    ''' <summary>
    ''' Redraws all charts. Chart2D1_4 is hidden first and shown again only when DoFifthPlot holds,
    ''' so it disappears if that condition stops holding between redraws.
    ''' </summary>
    Private Sub PlotAll()
        UpperLeft()
        UpperRight()
        LowerLeft()
        LowerRight()
        Chart2D1_4.Visible = False
        If DoFifthPlot() Then
            Row3Col1()
            Chart2D1_4.Visible = True
        End If
    End Sub

    Private Function DoFifthPlot() As Boolean
        DoFifthPlot = False
        ' The fifth chart applies only when the strength database is in use and the named strength
        ' model has UseLarsonMiller equal to 1.
        If CurrentInputs.UseStrengthDB <> 0 Then
            With Strength(GetStrengthModelID(CurrentInputs.StrengthModelName))
                If .UseLarsonMiller = 1 Then DoFifthPlot = True
            End With
        End If
    End Function
    Private Sub UpperLeft()
        Chart2D1_0.Clear()
        ' Columns 2 and 3 share one chart; each call to PlotColumn adds another line to the same
        ' surface after Clear.
        If Plot1 Then PlotColumn(Chart2D1_0, 2, "CPP_Output.Dat", 1, "Liquid")
        If Plot2 Then PlotColumn(Chart2D1_0, 3, "CPP_Output.Dat", 2, "Tank Wall")
        If Plot1 Or Plot2 Then
            Chart2D1_0.XAxis1.Label = "Time (min)"
            Chart2D1_0.YAxis1.Label = "Temperatures (deg-F)"
            Chart2D1_0.Refresh()
        End If
        ' The whole chart is hidden when both of its series are switched off.
        Chart2D1_0.Visible = Plot1 Or Plot2
    End Sub
    Private Sub UpperRight()
        Chart2D1_1.Clear()
        If Plot3 Then PlotColumn(Chart2D1_1, 4, "CPP_Output.Dat", 1, "Internal")
        If Plot4 Then PlotColumn(Chart2D1_1, 5, "CPP_Output.Dat", 2, "Tank Burst")
        If Plot3 Or Plot4 Then
            Chart2D1_1.XAxis1.Label = "Time (min)"
            Chart2D1_1.YAxis1.Label = "Pressures (psi)"
            Chart2D1_1.Refresh()
        End If
        Chart2D1_1.Visible = Plot3 Or Plot4
    End Sub

    Private Sub LowerLeft()
        Chart2D1_2.Clear()
        If Plot5 Then PlotColumn(Chart2D1_2, 6, "CPP_Output.Dat", 1, "Of Original Mass")
        If Plot6 Then PlotColumn(Chart2D1_2, 7, "CPP_Output.Dat", 2, "Of Tank Filled")
        If Plot5 Or Plot6 Then
            Chart2D1_2.XAxis1.Label = "Time (min)"
            Chart2D1_2.YAxis1.Label = "Fraction"
            Chart2D1_2.Refresh()
        End If
        Chart2D1_2.Visible = Plot5 Or Plot6
    End Sub

    Private Sub LowerRight()
        Chart2D1_3.Clear()
        ' This chart has no toggle and always plots column 8.
        PlotColumn(Chart2D1_3, 8, "CPP_Output.Dat", 1, "Release Rate")
        Chart2D1_3.XAxis1.Label = "Time (min)"
        Chart2D1_3.YAxis1.Label = "Rate of Release (lbs/min)"
        Chart2D1_3.Refresh()
    End Sub

    Private Sub Row3Col1()
        ' Checks the condition again so the method stays correct if called other than from
        ' PlotAll.
        If DoFifthPlot() Then
            Chart2D1_4.Clear()
            PlotColumn(Chart2D1_4, 9, "CPP_Output.Dat", 1, "Fraction Depleted")
            Chart2D1_4.XAxis1.Label = "Time (min)"
            Chart2D1_4.YAxis1.Label = "Log(Fraction of Life Depleted)"
            Chart2D1_4.Refresh()
        End If
    End Sub

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Close()
    End Sub

    ''' <summary>
    ''' Sets the caption to offer the opposite of the series' current state.
    ''' </summary>
    Private Sub KeyColor(ByVal L As Label, ByVal T As String, ByVal Plot As Boolean)
        If Plot Then L.Text = "Click to hide " + T
        If Not Plot Then L.Text = "Click to plot " + T
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        ' The flag is flipped before the redraw so UpperLeft sees the new state.
        Plot1 = Not Plot1
        UpperLeft()
        KeyColor(Label1, T1, Plot1)
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        Plot2 = Not Plot2
        UpperLeft()
        KeyColor(Label2, T2, Plot2)
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        Plot3 = Not Plot3
        UpperRight()
        KeyColor(Label3, T3, Plot3)
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        Plot4 = Not Plot4
        UpperRight()
        KeyColor(Label4, T4, Plot4)
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
        Plot5 = Not Plot5
        LowerLeft()
        KeyColor(Label5, T5, Plot5)
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        Plot6 = Not Plot6
        LowerLeft()
        KeyColor(Label6, T6, Plot6)
    End Sub

    Private Sub Chart2D1_0_Click(sender As Object, e As EventArgs) Handles Chart2D1_0.Click
        ' Clicking a chart copies its image to the clipboard.
        Chart2D1_0.CopyToClipboard()
    End Sub


    Private Sub Chart2D1_1_Click(sender As Object, e As EventArgs) Handles Chart2D1_1.Click
        Chart2D1_1.CopyToClipboard()
    End Sub

    Private Sub Chart2D1_2_Click(sender As Object, e As EventArgs) Handles Chart2D1_2.Click
        Chart2D1_2.CopyToClipboard()
    End Sub

    Private Sub Chart2D1_3_Click(sender As Object, e As EventArgs) Handles Chart2D1_3.Click
        Chart2D1_3.CopyToClipboard()
    End Sub
    Private Sub Chart2D1_4_Click(sender As Object, e As EventArgs) Handles Chart2D1_4.Click
        Chart2D1_4.CopyToClipboard()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Toggling legends redraws every chart, which re-reads the data file once per plotted
        ' series.
        DoLegends = Not DoLegends
        PlotAll()
    End Sub


End Class
