'This class contains all of the settings for the individual page orientations
Public Class pdfPageLayout
    Public MediaBox_x As Integer = 612
    Public MediaBox_y As Integer = 792
    Public TopMargin As Integer = 40
    Public BotMargin As Integer = 40
    Public LeftMargin As Integer = 40
    Public RightMargin As Integer = 60
    Public SpaceBetweenTables As Integer = 50
    Public LeftStart As Integer
    Public TextWidth As Integer
    Public TextHeight As Integer
    Public TextTop As Integer
    Public TextTopBelowTitle As Integer
    Public LeftIndented As Integer
    Public RightEnd As Integer
    Public BottomDecor As Integer 'where we put down the little footer on each page
    Public TopDecor As Integer 'where we put down the little header on each page

    ''' <summary>
    ''' The derived values are computed once from the defaults, so changing margins later does
    ''' not update them. With the defaults (points, US Letter): TextWidth = 612-40-60 = 512,
    ''' RightEnd = 552, TextTop = 692 and TextTopBelowTitle = 632.
    ''' </summary>
    Public Sub New()
        LeftStart = LeftMargin
        TextWidth = MediaBox_x - LeftMargin - RightMargin
        TextTop = MediaBox_y - TopMargin - 60
        TextTopBelowTitle = TextTop - 60
        LeftIndented = LeftMargin + 10
        RightEnd = LeftStart + TextWidth
        BottomDecor = BotMargin - 10
        TopDecor = MediaBox_y - TopMargin - 10
        TextHeight = MediaBox_y - TopMargin - BotMargin
    End Sub

End Class
