''' <summary>
''' One straight piece of a valve's opening curve: fraction open f against pressure p (psig), from
''' point A (pA, fA) to point B (pB, fB). A Path chains segments 1 to nSeg.
''' </summary>
Public Class Segment
    Public pA As Single
    Public fA As Single
    Public pB As Single
    Public fB As Single
    Public pA_abs As Single     'psia, pA + 14.7 (set by genPRVpaint.ConsistencyCheck)
    Public pB_abs As Single     'psia, pB + 14.7
    Public direction As Integer '1 = increasing pressure only, -1 = decreasing only, 0 = both, 9999 = varies (genPRVpaint, not yet set)
    Public reversePath As String    'name of the path holding the reverse segment ("" for none)
    Public reverseSeg As Integer    'index of the reverse segment on reversePath
    Public Show As Boolean      'False hides the segment in genPRVpaint

    Public Sub Copy(ByRef Source As Segment)
        With Source
            pA = .pA
            fA = .fA
            pB = .pB
            fB = .fB
            pA_abs = .pA_abs
            pB_abs = .pB_abs
            direction = .direction
            reversePath = .reversePath
            reverseSeg = .reverseSeg
            Show = .Show
        End With
    End Sub

    ''' <summary>
    ''' The fraction open on the line through A and B at pressure p, extended past the ends. A
    ''' vertical segment (pA = pB) has no single fraction, so the middle of its span is returned.
    ''' </summary>
    Public Function f_of_p(ByVal p As Single) As Single
        If pB = pA Then Return (fA + fB) / 2
        Return fA + (fB - fA) * (p - pA) / (pB - pA)
    End Function

    ''' <summary>
    ''' Returns 2 when the point (p, f) lies within ptol in pressure and ftol in fraction of the
    ''' nearest point of the segment, else 0. Distances are scaled by the tolerances, so vertical and
    ''' zero-length segments work too.
    ''' </summary>
    Public Function InRange(ByVal p As Single, ByVal f As Single,
                            ByVal ptol As Single, ByVal ftol As Single) As Integer
        Dim ux As Double = (pB - pA) / ptol, uy As Double = (fB - fA) / ftol
        Dim vx As Double = (p - pA) / ptol, vy As Double = (f - fA) / ftol
        Dim t As Double = 0
        If ux * ux + uy * uy > 0 Then t = Math.Max(0, Math.Min(1, (vx * ux + vy * uy) / (ux * ux + uy * uy)))
        If Math.Abs(vx - t * ux) <= 1 And Math.Abs(vy - t * uy) <= 1 Then Return 2
        Return 0
    End Function

    ''' <summary>
    ''' Returns 1 when (p, f) is point A, 2 when it is point B, else 0.
    ''' </summary>
    Public Function HasPoint(ByVal p As Single, ByVal f As Single) As Integer
        If p = pA And f = fA Then Return 1
        If p = pB And f = fB Then Return 2
        Return 0
    End Function

    ''' <summary>
    ''' Writes the block that readDBfile reads back. Path.readDBfile reads the $BeginSegment line and
    ''' hands the unit over, and readDBfile returns after $EndSegment.
    ''' </summary>
    Public Sub writeDBfile(ByVal unit As Integer)
        GlobalErrors.IOT(2, unit, "$BeginSegment")
        GlobalErrors.IOT(2, unit, "$pA")
        GlobalErrors.IOT(2, unit, pA)
        GlobalErrors.IOT(2, unit, "$fA")
        GlobalErrors.IOT(2, unit, fA)
        GlobalErrors.IOT(2, unit, "$pB")
        GlobalErrors.IOT(2, unit, pB)
        GlobalErrors.IOT(2, unit, "$fB")
        GlobalErrors.IOT(2, unit, fB)
        GlobalErrors.IOT(2, unit, "$pA_abs")
        GlobalErrors.IOT(2, unit, pA_abs)
        GlobalErrors.IOT(2, unit, "$pB_abs")
        GlobalErrors.IOT(2, unit, pB_abs)
        GlobalErrors.IOT(2, unit, "$direction")
        GlobalErrors.IOT(2, unit, direction)
        GlobalErrors.IOT(2, unit, "$reversePath")
        GlobalErrors.IOT(2, unit, reversePath)
        GlobalErrors.IOT(2, unit, "$reverseSeg")
        GlobalErrors.IOT(2, unit, reverseSeg)
        GlobalErrors.IOT(2, unit, "$Show")
        GlobalErrors.IOT(2, unit, Show)
        GlobalErrors.IOT(2, unit, "$EndSegment")
    End Sub

    Public Sub readDBfile(ByVal unit As Integer)
        Dim lookfor As String = ""
        ' Lines that match no tag are skipped. A field whose tag is missing keeps its value.
        Do While Not EOF(unit)
            Try
                GlobalErrors.IOT(1, unit, lookfor)
                If lookfor = "$pA" Then GlobalErrors.IOT(1, unit, pA)
                If lookfor = "$fA" Then GlobalErrors.IOT(1, unit, fA)
                If lookfor = "$pB" Then GlobalErrors.IOT(1, unit, pB)
                If lookfor = "$fB" Then GlobalErrors.IOT(1, unit, fB)
                If lookfor = "$pA_abs" Then GlobalErrors.IOT(1, unit, pA_abs)
                If lookfor = "$pB_abs" Then GlobalErrors.IOT(1, unit, pB_abs)
                If lookfor = "$direction" Then GlobalErrors.IOT(1, unit, direction)
                If lookfor = "$reversePath" Then GlobalErrors.IOT(1, unit, reversePath)
                If lookfor = "$reverseSeg" Then GlobalErrors.IOT(1, unit, reverseSeg)
                If lookfor = "$Show" Then GlobalErrors.IOT(1, unit, Show)
            Catch
                GlobalErrors.AddError("readDBfile", "Error when reading PRV Segment data.")
                Exit Sub
            End Try
            If lookfor = "$EndSegment" Then Exit Sub
        Loop
        GlobalErrors.AddError("readDBfile", "Unexpected end-of-file reached when reading PRV Segment data.")
    End Sub

    Public Sub New()
        direction = 0
        reversePath = ""
        reverseSeg = 0
        Show = True
    End Sub
End Class
