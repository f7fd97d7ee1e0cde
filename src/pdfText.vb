''' <summary>
''' Lays out a block of lines in one font, each line one font size below the last, starting at a
''' fixed position on page iGoOnPage. Lines are collected with AddNewLineOfText before
''' CreateAllTextElements builds the content stream text and moves StartLocation down past the
''' block.
''' </summary>
Public Class pdfText
Public text As String
Public font As String
Public fontSize As String
Public position As pdfPoint
Public iGoOnPage As Integer
Public spacing As Integer
Public Sub New(ByVal _iGoOnPage As Integer, ByVal _text As String, ByVal _font As String, ByVal _fontSize As String, ByVal _position As pdfPoint)
    text = _text
    font = _font
    fontSize = _fontSize
    position = New pdfPoint(_position)
    iGoOnPage = _iGoOnPage
    ' fontSize must be numeric text, because the line gap is taken from it, for example "12" gives
    ' 12.
    spacing = CInt(fontSize)
End Sub

    Public textLines As New List(Of String)

    Public Sub AddNewLineOfText(ByVal newLineOfText As String)
        textLines.Add(newLineOfText)
    End Sub

    Public fullObjectForPDF As String

Public Function CreateAllTextElements(ByRef StartLocation As Integer, ByVal page As pdfPageLayout) As Integer
    Dim Retn As String = Chr(10)
    fullObjectForPDF = ""
    For i = 0 To textLines.Count - 1
        fullObjectForPDF += "BT /" + font + " " + Str(fontSize) + " Tf " + pdfNum(position.coord(0)) + " " + pdfNum(position.coord(1) - spacing * i) + " Td (" + pdfString(textLines(i)) + ")Tj ET " + Retn
    Next
    ' For example, three lines at size 12 with the default gap of 50 lower StartLocation by 36 +
    ' 50 = 86. The method updates the ByRef argument and also returns the new value.
    StartLocation -= spacing * textLines.Count
    StartLocation -= page.SpaceBetweenTables

    CreateAllTextElements = StartLocation
End Function
End Class
