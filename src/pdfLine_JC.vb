''' <summary>
''' Keeps polylines as ordered lists of points, each with a color and label string. pdfLines
''' collects several lines, and both classes can fold every point into a running bounding box. A
''' line is drawn from its first point through each later one in list order, so the order of
''' AddPoint calls sets the path. Colors are PDF stroke operators such as " .3 .3 .3 RG 1 w " that
''' pdfTable places straight into the content stream.
''' </summary>
Public Class pdfLine
Public Points As New List(Of pdfPoint)
Public myColor As String
Public myLabel As String
Public xLabel As String
Public yLabel As String
Public Sub New()
End Sub

Public Sub New(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal _color As String, ByVal _label As String)
        Dim pt1 As pdfPoint = New pdfPoint(x1, y1)
        Dim pt2 As pdfPoint = New pdfPoint(x2, y2)
        Points.Add(pt1)
        Points.Add(pt2)
        myColor = _color
        myLabel = _label
End Sub
        Public Sub New(ByVal pt1 As pdfPoint, ByVal pt2 As pdfPoint, ByVal _color As String, ByVal _label As String)
            Points.Add(pt1)
            Points.Add(pt2)
            myColor = _color
            myLabel = _label
        End Sub

Public Sub AddPoint(ByVal realPoint As pdfPoint)
    Points.Add(realPoint)
End Sub

Public Sub AddPoint(ByVal x As Single, ByVal y As Single)
    Dim tempPoint As pdfPoint = New pdfPoint(x, y)
    Points.Add(tempPoint)
End Sub

''' <summary>
''' Widens the box that the caller passes in rather than starting a new one, so the caller must seed
''' MinVal and MaxVal first. For example, seeds (0,0) and (0,0) with points (5,-2) and (3,4) give
''' MinVal (0,-2) and MaxVal (5,4). Both results are written into the coord lists of the given
''' objects, which changes those pdfPoint instances in place.
''' </summary>
Public Sub FindMinMax(ByRef MinVal As pdfPoint, ByRef MaxVal As pdfPoint)
        'Min and Max have the form (minX, minY) and (maxX, maxY)
    Dim curMinX As Single = MinVal.coord(0)
    Dim curMinY As Single = MinVal.coord(1)
    Dim curMaxX As Single = MaxVal.coord(0)
    Dim curMaxY As Single = MaxVal.coord(1)
    For Each myPoint As pdfPoint In Points
        curMinX = Math.Min(curMinX, myPoint.coord(0))
            curMinY = Math.Min(curMinY, myPoint.coord(1))
        curMaxX = Math.Max(curMaxX, myPoint.coord(0))
        curMaxY = Math.Max(curMaxY, myPoint.coord(1))
    Next
    MinVal.coord(0) = curMinX
    MinVal.coord(1) = curMinY
    MaxVal.coord(0) = curMaxX
    MaxVal.coord(1) = curMaxY
End Sub
End Class

Public Class pdfLines
Public Line As List(Of pdfLine)
Public Label As List(Of String)

Public Sub New()
    Line = New List(Of pdfLine)
    Label = New List(Of String)
End Sub

''' <summary>
''' Overwrites the line's own color and label with the arguments. A call that leaves out the
''' optional arguments therefore clears whatever the line already held.
''' </summary>
Public Sub AddLine(ByVal _Line As pdfLine, Optional ByVal _Label As String = "", Optional ByVal _color As String = "")
    Line.Add(_Line)
    Line(Line.Count - 1).myColor = _color
    Line(Line.Count - 1).myLabel = _Label
    Label.Add(_Label)
End Sub

''' <summary>
''' Passes the same two objects through each line in turn, so the box grows to cover all lines. With
''' no lines the seeds come back unchanged.
''' </summary>
Public Sub FindMinMax(ByRef MinVal As pdfPoint, ByRef MaxVal As pdfPoint)
    For Each Ln As pdfLine In Line
        Ln.FindMinMax(MinVal, MaxVal)
    Next
End Sub

Public Sub AddLine(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal _Label As String, ByVal _color As String)
    Dim NewLine As pdfLine = New pdfLine(x1, y1, x2, y2, _color, _Label)
        Line.Add(NewLine)
        ' Label gets exactly one entry for each line added, keeping it index-aligned with Line.
        Label.Add("")
    End Sub

    Public Sub AddLine(ByVal pt1 As pdfPoint, ByVal pt2 As pdfPoint, ByVal _Label As String, ByVal _color As String)
        Dim NewLine As New pdfLine
        NewLine.AddPoint(pt1)
        NewLine.AddPoint(pt2)
        NewLine.myColor = _color
        NewLine.myLabel = _Label
        Line.Add(NewLine)
        Label.Add("")
    End Sub
End Class
