''' <summary>
''' Holds printer font details: a font count, font list, selected font name and size.
''' </summary>
Public Class PrinterClass
    Public FontCount As Integer
    Public Fonts As String
    Public FontName As String
    Public FontSize As Integer
End Class
