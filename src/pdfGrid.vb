''' <summary>
''' Divides the rectangle from start point S at the top left to end point E at the bottom right into
''' NumRows by NumCols equal cells, each holding an object inset by a buffer. The constructor fills
''' the per-cell point tables B (inset lower-left corner) and T (matching upper point), and the
''' other members only read them. Entries are numbered row-major from zero, so Row and Col map an
''' entry number to table indices for graphPosition and tablePosition.
''' </summary>
Public Class pdfGrid
    Public GridWidth As Single
    Public GridHeight As Single
    Public ObjWidth As Single
    Public ObjHeight As Single
    Public NumRows As Integer
    Public NumCols As Integer
    Public T(,) As pdfPoint ' top of a box
    Public B(,) As pdfPoint 'bottom of a box
    Public S As pdfPoint 'Start point
    Public E As pdfPoint 'End point
    Public O As pdfPoint
    Public BufferX As Single 'BufferX only uses the buffer on one side of an object. Total width is 2*BufferX
    Public BufferY As Single 'BufferY only uses the buffer on one side of an object. Total height is 2*BufferY
    Public dx As Single ' delta x spacing
    Public dy As Single ' delta y spacing
    ''' <summary>
    ''' Remainder after removing whole rows; for example, entry 5 with 2 columns is row 2, column 1.
    ''' </summary>
    Function Col(ByVal entryNumber As Integer) As Integer
        Return entryNumber - Row(entryNumber) * NumCols
    End Function
    ''' <summary>
    ''' Int floors the quotient, so entries 0 to NumCols-1 fall in row 0, the top row of cells.
    ''' </summary>
    Function Row(ByVal entryNumber As Integer) As Integer
        Row = Int(entryNumber / NumCols)
    End Function
    Public Sub plotGrid()
        Dim UnitID As Integer
        Dim rowIndex, colIndex As Integer
        UnitID = GlobalErrors.Open_File_GetUnitID("grid.plt", 2, "plotGrid", "Unable to open file.", "Contact developer.")
        ' A zero unit ID means the file did not open, so this file and the later ones are skipped.
        If UnitID = 0 Then Exit Sub
        For rowIndex = 0 To NumRows - 1
            For colIndex = 0 To NumCols - 1
                ' Each cell is written as a closed outline: bottom-left, top-left, top-right,
                ' bottom-right, then bottom-left again, with a blank line ending each cell's point
                ' list.
                GlobalErrors.IOT(2, UnitID, B(rowIndex, colIndex).coord(0) & " " & B(rowIndex, colIndex).coord(1))
                GlobalErrors.IOT(2, UnitID, T(rowIndex, colIndex).coord(0) & " " & T(rowIndex, colIndex).coord(1))
                GlobalErrors.IOT(2, UnitID, T(rowIndex, colIndex).coord(0) + ObjWidth & " " & T(rowIndex, colIndex).coord(1))
                GlobalErrors.IOT(2, UnitID, B(rowIndex, colIndex).coord(0) + ObjWidth & " " & B(rowIndex, colIndex).coord(1))
                GlobalErrors.IOT(2, UnitID, B(rowIndex, colIndex).coord(0) & " " & B(rowIndex, colIndex).coord(1))
                GlobalErrors.IOT(2, UnitID, " ")
            Next
        Next
        Call GlobalErrors.Close_File_WithUnitID(UnitID)
        UnitID = GlobalErrors.Open_File_GetUnitID("B.plt", 2, "plotGrid", "Unable to open file.", "Contact developer.")
        If UnitID = 0 Then Exit Sub
        For rowIndex = 0 To NumRows - 1
            For colIndex = 0 To NumCols - 1
                Dim a As pdfPoint
                a = graphPosition(rowIndex, colIndex)
                GlobalErrors.IOT(2, UnitID, a.coord(0) & " " & a.coord(1))
            Next
        Next
        Call GlobalErrors.Close_File_WithUnitID(UnitID)
        UnitID = GlobalErrors.Open_File_GetUnitID("T.plt", 2, "plotGrid", "Unable to open file.", "Contact developer.")
        If UnitID = 0 Then Exit Sub
        For rowIndex = 0 To NumRows - 1
            For colIndex = 0 To NumCols - 1
                Dim a As pdfPoint
                a = tablePosition(rowIndex, colIndex)
                GlobalErrors.IOT(2, UnitID, a.coord(0) & " " & a.coord(1))
            Next
        Next
        Call GlobalErrors.Close_File_WithUnitID(UnitID)

    End Sub
    Function graphPosition(ByVal entryNumber As Integer) As pdfPoint
        Return graphPosition(Row(entryNumber), Col(entryNumber))
    End Function
    Function graphPosition(ByVal row As Integer, ByVal col As Integer) As pdfPoint
        ' Returns a new point with copied coordinates, so callers changing it leave the stored
        ' corner unchanged.
        Dim ret As New pdfPoint(0, 0)
        ret.coord(0) = B(row, col).coord(0)
        ret.coord(1) = B(row, col).coord(1)
        Return ret
    End Function
    Function tablePosition(ByVal entryNumber As Integer) As pdfPoint
        Return tablePosition(Row(entryNumber), Col(entryNumber))
    End Function
    Function tablePosition(ByVal row As Integer, ByVal col As Integer) As pdfPoint
        Dim ret As New pdfPoint(0, 0)
        ret.coord(0) = T(row, col).coord(0)
        ret.coord(1) = T(row, col).coord(1)
        Return ret
    End Function
    ''' <summary>
    ''' The Single sizes are converted into an Integer list, so fractional widths and heights are
    ''' rounded.
    ''' </summary>
    Function graphSize() As List(Of Integer)
        Dim ret As New List(Of Integer)

        ret.Add(ObjWidth)
        ret.Add(ObjHeight)
        Return ret
    End Function
    Public Sub New(ByVal _S As pdfPoint, ByVal _E As pdfPoint, ByVal _NumEntries As Integer, ByVal _NumCols As Integer)
        Dim rowIndex As Integer
        Dim colIndex As Integer
        Dim tx As Single
        Dim ty As Single
        S = New pdfPoint(_S.coord(0), _S.coord(1))
        E = New pdfPoint(_E.coord(0), _E.coord(1))
        NumCols = _NumCols
        ' Rows round up so a partly filled last row still gets cells: 5 entries in 2 columns gives
        ' 2, then 3 rows. NumCols must be nonzero.
        NumRows = _NumEntries \ NumCols
        If _NumEntries Mod NumCols Then NumRows += 1
        GridWidth = E.coord(0) - S.coord(0)
        GridHeight = S.coord(1) - E.coord(1)
        dx = GridWidth / NumCols
        dy = GridHeight / NumRows
        BufferX = 2
        BufferY = 2
        ' Cell size minus a buffer of 2 on both sides; dx = 100 gives ObjWidth = 96.
        ObjWidth = dx - (2 * BufferX)
        ObjHeight = dy - (2 * BufferY)
        ReDim T(NumRows - 1, NumCols - 1)
        ReDim B(NumRows - 1, NumCols - 1)
        ' S.y minus GridHeight equals E.y, so O is (S.x, E.y).
        O = New pdfPoint(S.coord(0), S.coord(1) - GridHeight) ' start in the lower left corner
        For rowIndex = 0 To NumRows - 1
            For colIndex = 0 To NumCols - 1
                tx = O.coord(0) + colIndex * dx
                ' Rows count down from S: with S.y = 100 and dy = 33.33, row 0 has its bottom edge
                ' at 66.67.
                ty = S.coord(1) - dy - rowIndex * dy
                B(rowIndex, colIndex) = New pdfPoint(tx + BufferX, ty + BufferY) ' bottom of a box
                ' BufferY + ObjHeight above B puts T at ty + dy, the cell's top edge: 68.67 + 2 +
                ' 29.33 = 100.
                T(rowIndex, colIndex) = New pdfPoint(B(rowIndex, colIndex).coord(0), B(rowIndex, colIndex).coord(1) + BufferY + ObjHeight) ' top of a box
            Next
        Next
    End Sub
End Class
