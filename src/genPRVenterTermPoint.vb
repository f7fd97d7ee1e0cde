''' <summary>
''' Dialog that collects a terminal pressure in psig and keeps its own array of Path objects copied
''' in through ReceivePaths.
''' </summary>
Public Class genPRVenterTermPoint
    Dim nPath As Integer
    Dim Paths() As Path
    Public Sub ReceivePaths(ByRef _nPath As Integer, ByRef _Paths() As Path)
        Dim i As Integer
        nPath = _nPath
        ' Indices run 0 to nPath, filled from 1; for example, nPath=3 fills Paths(1..3), while a
        ' count of zero or less leaves no entries filled.
        ReDim Paths(Math.Max(nPath, 0))
        For i = 1 To nPath
            Paths(i) = New Path
            Paths(i).Copy(_Paths(i))
        Next i
    End Sub
    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        ' Blank or non-numeric text keeps the dialog open without a result.
        If Not IsNumeric(terminalPressure.Text) Then
            MsgBox("Enter the terminal pressure as a number, in psig.")
            Exit Sub
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

End Class
