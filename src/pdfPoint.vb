''' <summary>
''' Holds an x, y pair as coord(0) and coord(1). The second constructor copies another point's
''' values.
''' </summary>
Public Class pdfPoint
Public coord As List(Of Single)
Public Sub New(ByVal _x As Single, ByVal _y As Single)
    coord = New List(Of Single)
    coord.Add(_x)
    coord.Add(_y)
End Sub
Public Sub New(ByVal _point As pdfPoint)
    coord = New List(Of Single)
    coord.Add(_point.coord(0))
    coord.Add(_point.coord(1))
End Sub
End Class
