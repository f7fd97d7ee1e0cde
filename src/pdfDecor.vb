''' <summary>
''' Builds a PDF content-stream fragment for a page's header and footer and stores it in
''' fullObjectForPDF. whichToDo picks "top", "bottom" or "both"; any other value leaves the fragment
''' empty. Each chosen band gets a left and a right 10-point F1 text string and a horizontal rule
''' from LeftStart to RightEnd.
''' </summary>
Public Class pdfDecor
    Public name As String = ""
    Public x0 As Integer = 0.0
    Public y0 As Integer = 0.0
    Public spacing As Integer = 15
    Public text As String = ""
    Public lineSpec As String = ""
    Public fullObjectForPDF As String = ""
    Public averageCharacterWidth As Integer = 5

    Public Sub New(ByVal page As pdfPageLayout, ByVal _name As String, ByVal textTopLeft As String, ByVal textTopRight As String, ByVal textBottomLeft As String, ByVal textBottomRight As String, ByVal lineSpec As String, ByVal whichToDo As String)
        Me.name = _name

        fullObjectForPDF = ""

        Dim x0 As Single = page.LeftStart
        Dim x1 As Single = page.RightEnd
        Dim yTop As Single = page.TopDecor
        Dim yBottom As Single = page.BottomDecor
        ' Right alignment is estimated from character count: RightEnd 580 and a 10-character text
        ' give 580 - 10*5 = 530.
        Dim x0TextRight As Single = page.RightEnd - Len(textTopRight) * averageCharacterWidth
        Dim x0TextBottomRight As Single = page.RightEnd - Len(textBottomRight) * averageCharacterWidth

        Dim endLine As String = vbLf

        If whichToDo = "both" Or whichToDo = "top" Then
            fullObjectForPDF += "BT /F1 10 Tf " & pdfNum(x0) & " " & pdfNum(yTop) & " Td (" & pdfString(textTopLeft) & ")Tj ET " & endLine
            fullObjectForPDF += "BT /F1 10 Tf " & pdfNum(x0TextRight) & " " & pdfNum(yTop) & " Td (" & pdfString(textTopRight) & ")Tj ET " & endLine
        End If
        If whichToDo = "both" Or whichToDo = "bottom" Then
            fullObjectForPDF += "BT /F1 10 Tf " & pdfNum(x0) & " " & pdfNum(yBottom) & " Td (" & pdfString(textBottomLeft) & ")Tj ET " & endLine
            fullObjectForPDF += "BT /F1 10 Tf " & pdfNum(x0TextBottomRight) & " " & pdfNum(yBottom) & " Td (" & pdfString(textBottomRight) & ")Tj ET " & endLine
        End If

        If whichToDo = "both" Or whichToDo = "top" Then
            ' The rule is placed 3 units below the header text's baseline.
            Dim myY As Integer = yTop - 3.0
            ' lineSpec is inserted verbatim between q and Q, so its colour and width operators
            ' apply only to this rule.
            fullObjectForPDF += " q " & lineSpec & " " & pdfNum(x0) & " " & myY & " m " & pdfNum(x1) & " " & myY & " l S Q " & endLine
        End If

        If whichToDo = "both" Or whichToDo = "bottom" Then
            ' The rule is placed 10 units above the footer baseline, so it runs over the footer
            ' text.
            Dim myY As Integer = yBottom + 10.0
            fullObjectForPDF += " q " & lineSpec & " " & pdfNum(x0) & " " & myY & " m " & pdfNum(x1) & " " & myY & " l S Q " & endLine
        End If

    End Sub
End Class
