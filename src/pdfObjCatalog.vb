''' <summary>
''' Holds raw body text for a named PDF object and writes it out as its ID and data, followed by an
''' endobj line.
''' </summary>
Public Class pdfObjCatalog
    Inherits pdfObjBase
    Public data As String
    Public Sub New(ByVal _name As String, ByVal _data As String)
        resourceID = 0
        name = _name
        data = _data
    End Sub

    Public Sub print(ByVal UnitID As Integer)
        Dim Retn As String = vbLf
        Dim s As String = ""
        s = s & ID & " " & data & Retn
        s = s & "endobj" & Retn
        GlobalErrors.IOT(2, UnitID, s)
    End Sub
End Class
