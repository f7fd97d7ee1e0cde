' Stand-in for the Windows "Scripting.FileSystemObject" COM object, which this platform does not
' have. It is a plain .NET class registered under the same ProgId, with only the members the GUI
' calls (General.vb: DisplayFileInGrid and OpenTextStream), done with System.IO.

<System.Runtime.InteropServices.ComVisible(True)>
<System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject
    ' IOMode 1 is ForReading, the only mode the GUI asks for.
    Public Function OpenTextFile(ByVal FileName As String, Optional ByVal IOMode As Integer = 1) As TextStream
        Return New TextStream(New System.IO.StreamReader(FileName))
    End Function

    Public Function CreateTextFile(ByVal FileName As String, Optional ByVal Overwrite As Boolean = True) As TextStream
        Return New TextStream(New System.IO.StreamWriter(FileName, False))
    End Function
End Class

<System.Runtime.InteropServices.ComVisible(True)>
Public Class TextStream
    Private Reader As System.IO.StreamReader
    Private Writer As System.IO.StreamWriter

    Friend Sub New(ByVal r As System.IO.StreamReader)
        Reader = r
    End Sub

    Friend Sub New(ByVal w As System.IO.StreamWriter)
        Writer = w
    End Sub

    Public ReadOnly Property AtEndOfStream As Boolean
        Get
            Return Reader Is Nothing OrElse Reader.EndOfStream
        End Get
    End Property

    Public Function ReadLine() As String
        Return Reader.ReadLine()
    End Function

    Public Sub Close()
        If Reader IsNot Nothing Then Reader.Close()
        If Writer IsNot Nothing Then Writer.Close()
    End Sub
End Class
