' A small stand-in for the NPlot charting library, written for this program: only the types and
' members that the program's charts use, drawn with GDI+. This file holds the axes, the plots,
' the markers and the legend; NPlot.Windows.PlotSurface2D (PlotSurface2D.vb) lays them out and
' paints them.

Namespace NPlot

    ''' <summary>
    ''' The positions used by Legend.AttachTo: which horizontal edge (top or bottom) and which
    ''' vertical edge (left or right) of the plot area the legend sits at.
    ''' </summary>
    Public NotInheritable Class PlotSurface2D
        Private Sub New()
        End Sub

        Public Enum XAxisPosition
            Top
            Bottom
        End Enum

        Public Enum YAxisPosition
            Left
            Right
        End Enum
    End Class

    ''' <summary>
    ''' An axis: its label, and the world range it shows. WorldMin and WorldMax are NaN until set;
    ''' an unset end follows the data at paint time.
    ''' </summary>
    Public Class Axis
        Public Property Label As String = ""
        Public Property WorldMin As Double = Double.NaN
        Public Property WorldMax As Double = Double.NaN
    End Class

    ''' <summary>
    ''' A series of (AbscissaData(i), OrdinateData(i)) points; a Label that is not empty gives it a
    ''' legend entry.
    ''' </summary>
    Public MustInherit Class BasePlot
        Public Property Label As String = ""
        Public Property AbscissaData As Double()
        Public Property OrdinateData As Double()

        ''' <summary>Number of points: the shorter of the two data arrays.</summary>
        Friend Function Count() As Integer
            If AbscissaData Is Nothing OrElse OrdinateData Is Nothing Then Return 0
            Return Math.Min(AbscissaData.Length, OrdinateData.Length)
        End Function

        ''' <summary>Draws the series; toPixel maps a world (x, y) to a point on the surface.</summary>
        Friend MustOverride Sub Draw(g As Graphics, toPixel As Func(Of Double, Double, PointF))

        ''' <summary>Draws the small sample shown beside the label in the legend.</summary>
        Friend MustOverride Sub DrawSample(g As Graphics, r As RectangleF)
    End Class

    ''' <summary>
    ''' A line through the points in order, drawn with Pen; Color is the pen's colour. A point with
    ''' a value that is not finite breaks the line.
    ''' </summary>
    Public Class LinePlot
        Inherits BasePlot

        Public Property Pen As Pen = New Pen(System.Drawing.Color.Black, 1.0!)

        Public Property Color As Color
            Get
                Return Pen.Color
            End Get
            Set(value As Color)
                Pen.Color = value
            End Set
        End Property

        Friend Overrides Sub Draw(g As Graphics, toPixel As Func(Of Double, Double, PointF))
            Dim run As New List(Of PointF)
            For i = 0 To Count() - 1
                Dim x = AbscissaData(i), y = OrdinateData(i)
                If Double.IsNaN(x) OrElse Double.IsInfinity(x) OrElse Double.IsNaN(y) OrElse Double.IsInfinity(y) Then
                    DrawRun(g, run)
                    run.Clear()
                Else
                    run.Add(toPixel(x, y))
                End If
            Next
            DrawRun(g, run)
        End Sub

        Private Sub DrawRun(g As Graphics, run As List(Of PointF))
            If run.Count >= 2 Then g.DrawLines(Pen, run.ToArray())
        End Sub

        Friend Overrides Sub DrawSample(g As Graphics, r As RectangleF)
            Dim y = r.Top + r.Height / 2
            g.DrawLine(Pen, r.Left, y, r.Right, y)
        End Sub
    End Class

    ''' <summary>A Marker drawn at each point; points with values that are not finite are skipped.</summary>
    Public Class PointPlot
        Inherits BasePlot

        Public Property Marker As Marker = New Marker()

        Friend Overrides Sub Draw(g As Graphics, toPixel As Func(Of Double, Double, PointF))
            For i = 0 To Count() - 1
                Dim x = AbscissaData(i), y = OrdinateData(i)
                If Double.IsNaN(x) OrElse Double.IsInfinity(x) OrElse Double.IsNaN(y) OrElse Double.IsInfinity(y) Then Continue For
                Marker.Draw(g, toPixel(x, y))
            Next
        End Sub

        Friend Overrides Sub DrawSample(g As Graphics, r As RectangleF)
            Marker.Draw(g, New PointF(r.Left + r.Width / 2, r.Top + r.Height / 2))
        End Sub
    End Class

    ''' <summary>
    ''' The mark drawn at each point of a PointPlot: a square Size*2+1 pixels across, centred on the
    ''' point, outlined in Color or, when Filled, filled with it.
    ''' </summary>
    Public Class Marker
        Public Enum MarkerType
            Square
        End Enum

        Public Property Size As Integer = 3
        Public Property [Type] As MarkerType = MarkerType.Square
        Public Property Color As Color = System.Drawing.Color.Black
        Public Property Filled As Boolean = False

        Friend Sub Draw(g As Graphics, p As PointF)
            Dim side = Size * 2 + 1
            Dim r As New RectangleF(p.X - Size - 0.5!, p.Y - Size - 0.5!, side, side)
            If Filled Then
                Using b As New SolidBrush(Color)
                    g.FillRectangle(b, r)
                End Using
            Else
                Using pn As New Pen(Color)
                    g.DrawRectangle(pn, r.X, r.Y, r.Width, r.Height)
                End Using
            End If
        End Sub
    End Class

    ''' <summary>The border drawn round a legend.</summary>
    Public Class LegendBase
        Public Enum BorderType
            None
            Line
        End Enum

        Public Property BorderStyle As BorderType = BorderType.None
    End Class

    ''' <summary>
    ''' Lists the labelled plots of a surface, each with a sample of its line or marker. AttachTo
    ''' picks the corner of the plot area it sits at. HorizontalEdgePlacement tells whether it sits
    ''' inside the plot area or beyond the chosen top/bottom edge; VerticalEdgePlacement, the same
    ''' for the chosen left/right edge. Space beyond an edge is kept clear of the axes.
    ''' </summary>
    Public Class Legend
        Inherits LegendBase

        Public Enum Placement
            Inside
            Outside
        End Enum

        Private Const SampleWidth As Single = 20.0!
        Private Const Gap As Single = 4.0!

        Friend XPosition As PlotSurface2D.XAxisPosition = PlotSurface2D.XAxisPosition.Top
        Friend YPosition As PlotSurface2D.YAxisPosition = PlotSurface2D.YAxisPosition.Right

        Public Property VerticalEdgePlacement As Placement = Placement.Inside
        Public Property HorizontalEdgePlacement As Placement = Placement.Inside

        Public Sub AttachTo(xAxisPosition As PlotSurface2D.XAxisPosition, yAxisPosition As PlotSurface2D.YAxisPosition)
            XPosition = xAxisPosition
            YPosition = yAxisPosition
        End Sub

        ''' <summary>The plots that get an entry: those with a label.</summary>
        Friend Shared Function Entries(plots As List(Of BasePlot)) As List(Of BasePlot)
            Return plots.FindAll(Function(p) Not String.IsNullOrEmpty(p.Label))
        End Function

        Friend Function MeasureSize(g As Graphics, f As Font, entries As List(Of BasePlot)) As SizeF
            Dim textWidth As Single = 0
            For Each p In entries
                textWidth = Math.Max(textWidth, g.MeasureString(p.Label, f).Width)
            Next
            Return New SizeF(Gap + SampleWidth + Gap + textWidth + Gap, Gap + entries.Count * f.GetHeight(g) + Gap)
        End Function

        Friend Sub Draw(g As Graphics, f As Font, back As Color, fore As Color, r As RectangleF, entries As List(Of BasePlot))
            Using b As New SolidBrush(back)
                g.FillRectangle(b, r)
            End Using
            If BorderStyle = BorderType.Line Then
                Using pn As New Pen(fore)
                    g.DrawRectangle(pn, r.X, r.Y, r.Width, r.Height)
                End Using
            End If
            Dim rowHeight = f.GetHeight(g)
            Dim y = r.Top + Gap
            Using tb As New SolidBrush(fore)
                For Each p In entries
                    p.DrawSample(g, New RectangleF(r.Left + Gap, y, SampleWidth, rowHeight))
                    g.DrawString(p.Label, f, tb, r.Left + Gap + SampleWidth + Gap, y)
                    y += rowHeight
                Next
            End Using
        End Sub
    End Class

End Namespace
