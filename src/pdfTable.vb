'A pdfTable consists of a single "page" or screen
'It can also consist of a grid of lines, a series of columns and rows
'Right now, we are not going to have automatic table layout; however, we could have automatic column width adjustments
Public Class pdfTable

Public title As String = ""
Public x0 As Single = 0.0
Public y0 As Single = 0.0
Public spacing As Single = 15.0
Public allTextForPDF As String = ""
Public allLinesForPDF As String = ""
Public numColumns As Integer
Public numRows As Integer
Public columnWidth As List(Of Integer)
Public lines As pdfLines
Public myColors As New List(Of String)
Public tableWidth As Integer
Public fullObjectForPDF As String = ""
''' <summary>
''' Stroke color and line width in PDF operator form, used for every rule the table draws.
''' </summary>
Public lineColor As String = " .3 .3 .3 RG 1 w "
''' <summary>
''' Vertical position that CreateAllTableElements lowers past the table and returns, so the next
''' element can be placed below it.
''' </summary>
Public StartLocation As Integer
Public iGoOnPage As Integer
Public page As pdfPageLayout
Public fontSize As Integer
Public linesInHeader As Integer

'Here is the basic constructor
Public Sub New(ByVal _iGoOnPage As Integer, ByVal _page As pdfPageLayout, ByVal _title As String, ByVal _y0 As Single, ByVal _numcolumns As Integer)
StartLocation = CInt(_y0)
    numColumns = _numcolumns
    lines = New pdfLines
    title = _title
        x0 = _page.LeftIndented
tableWidth = _page.RightEnd - _page.LeftIndented
        y0 = _y0
    columnWidth = New List(Of Integer)
    For i = 1 To numColumns
        ' The width is split evenly and the result is rounded to an Integer. With the default
        ' layout, tableWidth is 552 - 50 = 502, so three columns get 167 each.
        columnWidth.Add(tableWidth / numColumns)
    Next


    iGoOnPage = _iGoOnPage
    page = _page
    fontSize = 12
        linesInHeader = 1
End Sub

    Public Sub manuallyAdjustColumnWidths(ByVal columnID As Integer, ByVal newWidth As Integer)
        If columnID > columnWidth.Count - 1 Then
            MsgBox("Internal error in manual adjustments of column widths for the PDF report file.")
            Exit Sub
        End If
        columnWidth(columnID) = newWidth
    End Sub
''' <summary>
''' row and col are zero-based. The x position is x0 plus the widths of all earlier columns, so col
''' 2 with widths of 167 starts at 50 + 334 = 384.
''' </summary>
Public Sub addEntry(ByVal row As Integer, ByVal col As Integer, ByVal Text As String)
    Dim containerStart As Single = x0
        For i = 1 To col
            containerStart += columnWidth(i - 1)
        Next

    ' Row 0 sits one spacing below y0, for example y0 = 700 gives y = 685 at a spacing of 15.
    Dim y As Single = y0 - spacing * (row + 1)
    Dim retn As String = Chr(10)
    allTextForPDF += "BT /F1 " + CStr(fontSize) + " Tf " + pdfNum(containerStart) + " " + pdfNum(y) + " Td (" + pdfString(Text) + ")Tj ET " + retn
    ' numRows keeps the highest row index passed so far, which later sets how far StartLocation
    ' drops.
    numRows = Math.Max(row, numRows)
End Sub

Public Function CreateAllTableElements() As Integer 'this returns the new StartLocation
    Dim retn As String = Chr(10)
    'first put down the header
    Dim startXText As Single = x0
    Dim endXText As Single = x0 + tableWidth
        Dim startYText As Single = y0 - spacing * 0.1
        Dim endYText As Single = y0

        Dim titleFontAdjust As String = "BT /F2 " + CStr(fontSize) + " Tf " + pdfNum(startXText) + " " + pdfNum(startYText) + " Td (" + title + ")Tj ET " + retn

        ' The rule under the header sits linesInHeader spacings below y0, plus a tenth of a
        ' spacing of clearance.
        startYText = y0 - spacing * (linesInHeader + 0.1)
        endYText = startYText
        Dim pt1 As pdfPoint = New pdfPoint(startXText, startYText)
        Dim pt2 As pdfPoint = New pdfPoint(endXText, endYText)
        Dim myLine As pdfLine = New pdfLine(pt1, pt2, lineColor, "")
        lines.AddLine(myLine, "", lineColor)

        startYText = y0 - spacing * (linesInHeader + 0.1)
    Dim startXval As Single = x0
    For i = 1 To numColumns - 1
        startXval += columnWidth(i - 1)
            Dim TargetY As Integer = startYText + spacing * (linesInHeader - 1)
            ' Column separators sit one font size to the left of each column's starting x, leaving
            ' a gap before that column's text.
            pt1 = New pdfPoint(startXval - fontSize, startYText)
            pt2 = New pdfPoint(startXval - fontSize, TargetY)
            myLine = New pdfLine(pt1, pt2, lineColor, "")
            lines.AddLine(myLine, "", lineColor)
    Next

    'now do all the lines
    myColors.Add(" .3 .3 .3 RG 1 w ")
    Dim allLinesForPDF As String = ""
    ' Each line becomes its own path. The first point is a move ("m"), each later point is a
    ' segment ("l"), "S" strokes the path, and q/Q keep its color and width from reaching later
    ' drawing.
    For i = 0 To lines.Line.Count - 1
        allLinesForPDF += " q " + lines.Line(i).myColor + " "
        Dim count As Integer = 0
        For j = 0 To lines.Line(i).Points.Count - 1
            allLinesForPDF += " " + pdfNum(lines.Line(i).Points(j).coord(0)) + " " + pdfNum(lines.Line(i).Points(j).coord(1))
            If count = 0 Then
                allLinesForPDF += " m"
            Else
                allLinesForPDF += " l"
            End If
            count += 1
        Next
        allLinesForPDF += " S Q " + retn
    Next

    fullObjectForPDF = ""
        fullObjectForPDF += titleFontAdjust
            fullObjectForPDF += allLinesForPDF

        ' The title comes first, then the rules, then the cell text, so the text is painted over
        ' the lines.
        fullObjectForPDF += allTextForPDF 'table title, entire set of lines, then text in tableLayout

    ' With spacing 15, a highest row index of 4 and the default gap of 50, the next start is 60 +
    ' 50 = 110 points lower. The Single result is rounded back to an Integer.
    StartLocation -= spacing * numRows
    StartLocation -= page.SpaceBetweenTables

    CreateAllTableElements = StartLocation
End Function

End Class
