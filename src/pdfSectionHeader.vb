Public Class pdfSectionHeader
Public name As String = ""
Public spacing As Integer = 15 'default line spacing
Public fullObjectForPDF As String = ""
Public page As Dictionary(Of String, Integer)

'A single section header: a rule under the heading and the heading text
Public Sub New(ByVal page As pdfPageLayout, ByVal _name As String, ByVal y0 As Integer, ByVal text As String, ByVal lineSpec As String)
    Dim Retn As String = Chr(10)
    name = _name
    Dim x0 As Integer = page.LeftStart
    fullObjectForPDF = ""
    Dim x1 As Integer = page.RightEnd
    Dim y1 As Integer = y0 - 3
    ' The rule sits 3 units below the heading baseline and spans LeftStart to RightEnd. q/Q keeps
    ' lineSpec's color and width from affecting later drawing.
    fullObjectForPDF += " q " + lineSpec + " " + CStr(x0) + " " + CStr(y1) + " m " + CStr(x1) + " " + CStr(y1) + " l S Q " + Retn

    ' /F2 must be a name in the page's resource dictionary.
    fullObjectForPDF += "BT /F2 18 Tf " + CStr(x0) + " " + CStr(y0) + " Td (" + text + ")Tj ET " + Retn
End Sub
End Class
