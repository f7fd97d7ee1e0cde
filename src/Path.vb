''' <summary>
''' Holds a path as a 1-based array of segments, each running from end A (pA, fA) to end B (pB, fB),
''' together with template settings and up to two lock points. AddSeg, InsertSeg and readDBfile grow
''' the array and keep nSeg equal to its last used index, and every other method walks indices 1 to
''' nSeg. Lock points are stored as a segment index plus an end number, so anything that shifts
''' segment indices makes them stale, which is why InsertSeg clears them. writeDBfile and readDBfile
''' exchange a text record of "$" tags, each followed by its value lines. writeCompFile and
''' MakePDFline turn the segments into output records and plot points.
''' </summary>
Public Class Path
    ''' <summary>
    ''' Index 0 is left unused; segments occupy 1 through nSeg.
    ''' </summary>
    Public Segments() As Segment
    Public nSeg As Integer
    Public IsATemplate As Boolean
    Public Name As String
    Public templateLeavingFromMe As String
    Public templateLeavingFromSegment As Integer
    Public preferredTerminalPath As String
    Public preferredTerminalSegment As Integer
    Public intersectedPath As String
    Public departurePath As String
    Public departureSegment As Integer
    Public nLockPoint As Integer  'number of locked points'
    ''' <summary>
    ''' Sized (2) so that indices 1 and 2 can hold the two allowed lock points; index 0 is not used
    ''' here.
    ''' </summary>
    Public lockPointSegment(2) As Integer
    ''' <summary>
    ''' The end number 1 selects a segment's A end and 2 selects its B end, as getLockPressure reads
    ''' it.
    ''' </summary>
    Public lockPointEnd(2) As Integer
    Public lockPointTypes(2) As String
    Public reversePath As String    'name of reverse path if it could be one.
    Public pdfPath As New pdfLine
    Public Sub MakePDFline()
        ' The points are cleared first, so calling this again rebuilds the line instead of
        ' appending to it.
        pdfPath.Points.Clear()
        For j = 1 To nSeg
            Dim flabel As String
            flabel = Name + " "
            Dim pStart = Segments(j).pA
            Dim pEnd = Segments(j).pB
            ' Six evenly spaced points walk from A to B. For example, pA=0 and pB=10 give points
            ' at 0, 2, 4, 6, 8 and 10. A vertical segment (pA = pB) gives six points at one
            ' pressure from fA to fB.
            For k = 0 To 5
                ' Because each segment contributes both of its ends, a joint shared by two
                ' segments is added twice, once as the last point of one segment and once as the
                ' first point of the next.
                pdfPath.AddPoint(pStart + k * (pEnd - pStart) / 5, Segments(j).fA + k * (Segments(j).fB - Segments(j).fA) / 5)
                pdfPath.myLabel = flabel
            Next k
            If departurePath <> "" Or departureSegment > 0 Then flabel += "Template "
        Next j
    End Sub
    Public Sub Copy(ByRef Source As Path)
        ' Each destination segment is a new Segment that copies its values from the source
        ' segment, so the two paths do not share Segment objects.
        With Source
            nSeg = .nSeg
            ReDim Preserve Segments(nSeg)
            For j = 1 To nSeg
                Segments(j) = New Segment
                Segments(j).Copy(.Segments(j))
            Next j
            IsATemplate = .IsATemplate
            Name = .Name
            templateLeavingFromMe = .templateLeavingFromMe
            templateLeavingFromSegment = .templateLeavingFromSegment
            preferredTerminalPath = .preferredTerminalPath
            preferredTerminalSegment = .preferredTerminalSegment
            intersectedPath = .intersectedPath
            departurePath = .departurePath
            departureSegment = .departureSegment
            reversePath = .reversePath
            nLockPoint = .nLockPoint
            ' Only lock slots 1 and 2 are copied, which matches the range the rest of the class
            ' uses.
            For j = 1 To 2
                lockPointSegment(j) = .lockPointSegment(j)
                lockPointEnd(j) = .lockPointEnd(j)
                lockPointTypes(j) = .lockPointTypes(j)
            Next j
        End With
    End Sub
    ''' <summary>
    ''' Returns the index of a segment whose own InRange gives 2, or 0 when none does. If several
    ''' segments match, the loop keeps the highest index. For example, hits on segments 2 and 4
    ''' return 4.
    ''' </summary>
    Public Function InRange(ByVal p As Single, ByVal f As Single,
                            ByVal ptol As Single, ByVal ftol As Single) As Integer
        Dim j As Integer, Answer As Integer, pHit As Integer
        Answer = 0
        pHit = 0
        For j = 1 To nSeg
            If Segments(j).InRange(p, f, ptol, ftol) = 2 Then pHit = j      'a single hit'
        Next j
        If pHit = 0 Then
            Answer = 0
        Else
            Answer = pHit
        End If
        InRange = Answer
    End Function
    Public Function getLockPressure(ByVal idx As Integer) As Single
        Dim Answer As Single
        ' Any end number other than 1 or 2 leaves Answer at its default value of 0.
        If lockPointEnd(idx) = 1 Then Answer = Segments(lockPointSegment(idx)).pA
        If lockPointEnd(idx) = 2 Then Answer = Segments(lockPointSegment(idx)).pB
        getLockPressure = Answer
    End Function
    ''' <summary>
    ''' The first loop only decides whether any segment has an end at (p, f), and it advances the
    ''' count at most once. The second loop then writes every matching segment into the same slot,
    ''' so when the point is a joint shared by segments 2 and 3, the slot records segment 3.
    ''' </summary>
    Public Sub setLockPoint(ByVal p As Single, ByVal f As Single, ByVal lockType As String)
        If IsATemplate = False Then
            MsgBox("Lock points can only be set on templates.")
            Exit Sub
        End If
        Dim lFoundEnd As Boolean = False
        Dim j As Integer, end1 As Integer
        For j = 1 To nSeg
            If lFoundEnd = False Then
                end1 = Segments(j).HasPoint(p, f)
                If end1 > 0 Then lFoundEnd = True
            End If
        Next j
        If lFoundEnd = True Then
            ' The limit is checked before the increment, so a third point is refused and the
            ' existing two are left unchanged.
            If nLockPoint = 2 Then
                MsgBox("Only two lock points, total, are allowed on a template.")
                Exit Sub
            End If
            nLockPoint += 1
        End If
        For j = 1 To nSeg
            end1 = Segments(j).HasPoint(p, f)
            If end1 > 0 Then
                lockPointSegment(nLockPoint) = j
                lockPointTypes(nLockPoint) = lockType
                lockPointEnd(nLockPoint) = end1
            End If
        Next j
    End Sub
    ''' <summary>
    ''' Lock points hold segment indices, and the shift below changes those indices. For that reason
    ''' the count is reset to 0 once the user agrees, and the points have to be set again.
    ''' </summary>
    Public Sub InsertSeg(ByVal pnew As Single, ByVal fnew As Single, ByVal AfterIndex As Integer)
        If nLockPoint > 0 Then
            If MsgBox("You will need to re-establish the lock points if you insert a point.  Proceed?",
                      MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        nLockPoint = 0
        Dim copyLoc As Integer = AfterIndex + 1, j As Integer
        nSeg += 1
        ReDim Preserve Segments(nSeg)
        Segments(nSeg) = New Segment
        ' Runs from the top down so that each segment is copied up before its own slot is
        ' overwritten. For example, with nSeg = 4 and copyLoc = 2, slot 4 gets slot 3 and then
        ' slot 3 gets slot 2.
        For j = nSeg To copyLoc Step -1 : Segments(j).Copy(Segments(j - 1)) : Next j
        ' Inserting after the last segment splits it. For example, if the old last segment runs
        ' from (0,0) to (10,5) and the new point is (4,2), the segment becomes (0,0) to (4,2) and
        ' a new last segment runs from (4,2) to (10,5).
        If copyLoc = nSeg Then
            Segments(nSeg).pB = Segments(nSeg - 1).pB
            Segments(nSeg).fB = Segments(nSeg - 1).fB
            Segments(nSeg).pA = pnew
            Segments(nSeg).fA = fnew
            Segments(nSeg - 1).pB = pnew
            Segments(nSeg - 1).fB = fnew
        Else
            ' In the middle case, the segment at copyLoc now starts at the new point and ends
            ' where the following segment starts. The segment before it is then made to end at the
            ' new point, so the chain stays connected on both sides.
            If nSeg > 2 Then
                With Segments(copyLoc)
                    .pA = pnew
                    .fA = fnew
                End With
                With Segments(copyLoc)
                    .pB = Segments(copyLoc + 1).pA
                    .fB = Segments(copyLoc + 1).fA
                End With
                With Segments(copyLoc - 1)
                    .pB = Segments(copyLoc).pA
                    .fB = Segments(copyLoc).fA
                End With
            End If
            ' With two segments after the increment, the new segment takes its B end from the
            ' segment at AfterIndex, and that segment is then made to end at the new point.
            If nSeg = 2 Then
                With Segments(copyLoc)
                    .pA = pnew
                    .fA = fnew
                End With
                With Segments(copyLoc)
                    .pB = Segments(AfterIndex).pB
                    .fB = Segments(AfterIndex).fB
                End With
                With Segments(AfterIndex)
                    .pB = Segments(copyLoc).pA
                    .fB = Segments(copyLoc).fA
                End With
            End If
        End If
    End Sub
    Public Sub AddSeg(ByVal pA As Single, ByVal fA As Single, ByVal pB As Single, ByVal fB As Single)
        'Adds a segment, does not bother with algorithms to connet or do anything else.'
        'The user interfaces do all their work to keep them connected'
        nSeg += 1
        ' Preserve keeps the existing segments, and the new slot at nSeg is filled with a fresh
        ' Segment.
        ReDim Preserve Segments(nSeg)
        Segments(nSeg) = New Segment
        Segments(nSeg).pA = pA : Segments(nSeg).fA = fA : Segments(nSeg).pB = pB : Segments(nSeg).fB = fB
    End Sub
    Public Function minP() As Single
        ' The starting value is taken from segment 1, so at least one segment must exist. The same
        ' holds for maxP, minF and maxF.
        minP = Segments(1).pA
        For j = 1 To nSeg
            minP = Math.Min(minP, Segments(j).pA)
            minP = Math.Min(minP, Segments(j).pB)
        Next j
    End Function
    Public Function maxP() As Single
        maxP = Segments(1).pA
        For j = 1 To nSeg
            maxP = Math.Max(maxP, Segments(j).pA)
            maxP = Math.Max(maxP, Segments(j).pB)
        Next j
    End Function
    Public Function minF() As Single
        minF = Segments(1).fA
        For j = 1 To nSeg
            minF = Math.Min(minF, Segments(j).fA)
            minF = Math.Min(minF, Segments(j).fB)
        Next j
    End Function
    Public Function maxF() As Single
        maxF = Segments(1).fA
        For j = 1 To nSeg
            maxF = Math.Max(maxF, Segments(j).fA)
            maxF = Math.Max(maxF, Segments(j).fB)
        Next j
    End Function
    ''' <summary>
    ''' Writes one record per segment and links each record to the next by name. For example, a path
    ''' named P with three segments writes P_1 pointing to P_2, P_2 pointing to P_3, and P_3
    ''' pointing to None.
    ''' </summary>
    Public Sub writeCompFile(ByVal unit As Integer)
        Dim effect As String
        For j = 1 To nSeg
            effect = "$segment"
            If templateLeavingFromMe <> "" Then
                ' Only the segment numbered templateLeavingFromSegment, and only when
                ' templateLeavingFromMe is set, gets a fan record instead of a plain one.
                If j = templateLeavingFromSegment Then effect = "$segment_using_fan"
            End If
            If effect = "$segment" Then
                'wcomp.comp_header'
                GlobalErrors.IOT(2, unit, " ")
                GlobalErrors.IOT(2, unit, "$segment")
                GlobalErrors.IOT(2, unit, Name + "_" + CStr(j))
                If j < nSeg Then
                    GlobalErrors.IOT(2, unit, Name + "_" + CStr(j + 1))
                Else
                    GlobalErrors.IOT(2, unit, "None")
                End If
                GlobalErrors.IOT(2, unit, "None")
                'wcomp.comp_segment(name, iseg, effect, .)'
                GlobalErrors.IOT(2, unit, Segments(j).pA_abs)
                GlobalErrors.IOT(2, unit, Segments(j).fA)
                GlobalErrors.IOT(2, unit, Segments(j).pB_abs)
                GlobalErrors.IOT(2, unit, Segments(j).fB)
                GlobalErrors.IOT(2, unit, Segments(j).direction)
                GlobalErrors.IOT(2, unit, "0.0")
                GlobalErrors.IOT(2, unit, "--------------------------------------------------------------------------------")
                GlobalErrors.IOT(2, unit, "Above: Name, Next_name, Reverse_name, p1, f1, p2, f2, Direction, reverse_slope")
            End If
            If effect = "$segment_using_fan" Then
                GlobalErrors.IOT(2, unit, "$segment_using_fan")
                GlobalErrors.IOT(2, unit, Name + "_" + CStr(j))
                If j < nSeg Then
                    GlobalErrors.IOT(2, unit, Name + "_" + CStr(j + 1))
                Else
                    GlobalErrors.IOT(2, unit, "None")
                End If
                ' In a fan record, the reverse-name position holds the fan name, and the record
                ' has no reverse slope line.
                GlobalErrors.IOT(2, unit, "Fan_" + templateLeavingFromMe)
                GlobalErrors.IOT(2, unit, Segments(j).pA_abs)
                GlobalErrors.IOT(2, unit, Segments(j).fA)
                GlobalErrors.IOT(2, unit, Segments(j).pB_abs)
                GlobalErrors.IOT(2, unit, Segments(j).fB)
                GlobalErrors.IOT(2, unit, Segments(j).direction)
                GlobalErrors.IOT(2, unit, "--------------------------------------------------------------------------------")
                GlobalErrors.IOT(2, unit, "Above: Name, Next_name, fan_name, p1, f1, p2, f2, Direction")
            End If
        Next j
    End Sub
    ''' <summary>
    ''' Each "$" tag is followed by its value lines, in the layout readDBfile expects. The
    ''' descriptive sentences between tags match none of the reader's tags, so they are skipped when
    ''' the file is read back.
    ''' </summary>
    Public Sub writeDBfile(ByVal unit As Integer)
        Dim j As Integer
        GlobalErrors.IOT(2, unit, "  ")
        GlobalErrors.IOT(2, unit, "-----------------------------------------------------------------------------")
        GlobalErrors.IOT(2, unit, "$BeginPath")
        GlobalErrors.IOT(2, unit, "-----------------------------------------------------------------------------")
        GlobalErrors.IOT(2, unit, "")
        GlobalErrors.IOT(2, unit, "These are specifications for a path in the generalizer PRV path model.")
        GlobalErrors.IOT(2, unit, "This is likely just one of multiple paths that you specified.")
        GlobalErrors.IOT(2, unit, "")
        GlobalErrors.IOT(2, unit, "$Name")
        GlobalErrors.IOT(2, unit, Name)
        GlobalErrors.IOT(2, unit, "$nSegments")
        GlobalErrors.IOT(2, unit, nSeg)
        GlobalErrors.IOT(2, unit, "$IsATemplate")
        GlobalErrors.IOT(2, unit, IsATemplate)
        GlobalErrors.IOT(2, unit, "$templateLeavingFromMe")
        GlobalErrors.IOT(2, unit, templateLeavingFromMe)
        GlobalErrors.IOT(2, unit, "$templateLeavingFromSegment")
        GlobalErrors.IOT(2, unit, templateLeavingFromSegment)
        GlobalErrors.IOT(2, unit, "")
        GlobalErrors.IOT(2, unit, "Here is the information for each of the segments")
        GlobalErrors.IOT(2, unit, "")
        For j = 1 To nSeg
            ' Each segment writes its own block, and readDBfile counts segments by the
            ' "$BeginSegment" tag that block is expected to contain.
            Segments(j).writeDBfile(unit)
        Next j
        GlobalErrors.IOT(2, unit, "")
        GlobalErrors.IOT(2, unit, "The rest of the data is for template paths only")
        GlobalErrors.IOT(2, unit, "")
        GlobalErrors.IOT(2, unit, "$preferredTerminalPath")
        GlobalErrors.IOT(2, unit, preferredTerminalPath)
        GlobalErrors.IOT(2, unit, "$preferredTerminalSegment")
        GlobalErrors.IOT(2, unit, preferredTerminalSegment)
        GlobalErrors.IOT(2, unit, "$intersectedPath")
        GlobalErrors.IOT(2, unit, intersectedPath)
        GlobalErrors.IOT(2, unit, "$departurePath")
        GlobalErrors.IOT(2, unit, departurePath)
        GlobalErrors.IOT(2, unit, "$departureSegment")
        GlobalErrors.IOT(2, unit, departureSegment)
        GlobalErrors.IOT(2, unit, "$nLockPoint")
        GlobalErrors.IOT(2, unit, nLockPoint)
        GlobalErrors.IOT(2, unit, "For a template there can be up to two lockpoints.  The segment, end, end type are shown here.")
        GlobalErrors.IOT(2, unit, "$lockPoints")
        ' Both lock slots are always written, three lines each, whatever nLockPoint holds, because
        ' the reader always reads exactly six lines after "$lockPoints".
        For j = 1 To 2
            GlobalErrors.IOT(2, unit, lockPointSegment(j))
            GlobalErrors.IOT(2, unit, lockPointEnd(j))
            GlobalErrors.IOT(2, unit, lockPointTypes(j))
        Next j
        GlobalErrors.IOT(2, unit, "$EndPath")
        GlobalErrors.IOT(2, unit, "  ")
    End Sub
    Public Sub readDBfile(ByVal UnitID As Integer)
        Dim j As Integer = 0
        ' Reads line by line and acts only on recognised tags. A tag consumes the line or lines
        ' that follow it as its value, and any other line is skipped.
        Do While Not EOF(UnitID)
            Dim lookfor As String
            lookfor = LineInput(UnitID)
            Try
                If lookfor = "$Name" Then Name = LineInput(UnitID)
                ' nSeg is taken from this tag, while the segments themselves are counted
                ' separately in j as their blocks arrive.
                If lookfor = "$nSegments" Then nSeg = CInt(LineInput(UnitID))
                If lookfor = "$IsATemplate" Then IsATemplate = CBool(LineInput(UnitID))
                If lookfor = "$templateLeavingFromMe" Then templateLeavingFromMe = LineInput(UnitID)
                If lookfor = "$templateLeavingFromSegment" Then templateLeavingFromSegment = CInt(LineInput(UnitID))
            Catch
                GlobalErrors.AddError("readDBfile", "Error when reading PRV Path scalar data (1).")
                Exit Sub
            End Try
            If lookfor = "$BeginSegment" Then
                j = j + 1
                ' The array grows by one slot for each "$BeginSegment" found. An existing segment
                ' object in that slot is reused rather than replaced.
                ReDim Preserve Segments(j)
                If Segments(j) Is Nothing Then Segments(j) = New Segment
                Segments(j).readDBfile(UnitID)
                ' This check relies on the segment reader reporting its problems through
                ' GlobalErrors.
                If GlobalErrors.HasError Then
                    GlobalErrors.AddError("readDBfile", "Error when reading PRV Segment scalar data, number " + CStr(j) + ".")
                    Exit Sub
                End If
            End If
            Try
                If lookfor = "$preferredTerminalPath" Then preferredTerminalPath = LineInput(UnitID)
                If lookfor = "$preferredTerminalSegment" Then preferredTerminalSegment = CInt(LineInput(UnitID))
                If lookfor = "$intersectedPath" Then intersectedPath = LineInput(UnitID)
                If lookfor = "$departurePath" Then departurePath = LineInput(UnitID)
                If lookfor = "$departureSegment" Then departureSegment = CInt(LineInput(UnitID))
                If lookfor = "$nLockPoint" Then nLockPoint = CInt(LineInput(UnitID))
            Catch
                GlobalErrors.AddError("readDBfile", "Error when reading PRV Path scalar data (2).")
                Exit Sub
            End Try
            If lookfor = "$lockPoints" Then
                Try
                    For k = 1 To 2
                        lockPointSegment(k) = CInt(LineInput(UnitID))
                        lockPointEnd(k) = CInt(LineInput(UnitID))
                        lockPointTypes(k) = LineInput(UnitID)
                    Next k
                Catch
                    GlobalErrors.AddError("readDBfile", "Error when reading PRV lock point data.")
                    Exit Sub
                End Try
            End If
            ' "$EndPath" is the only normal way out of the loop.
            If lookfor = "$EndPath" Then Exit Sub
        Loop
        ' Reaching end-of-file without seeing "$EndPath" is reported as an error.
        GlobalErrors.AddError("readDBfile", "Unexpected end-of-file reached when reading PRV Path data.")
    End Sub
    ''' <summary>
    ''' Returns the direction shared by every segment. It returns 9999 when there are no segments or
    ''' when any neighbouring pair differs; for example, directions 1, 1, -1 give 9999.
    ''' </summary>
    Public Function PathDirection() As Integer
        Dim Answer As Integer = 9999  '9999 says path direction indeterminate'
        If nSeg = 0 Then Return Answer
        Answer = Segments(1).direction
        For j = 1 To nSeg - 1
            If Segments(j).direction <> Segments(j + 1).direction Then Answer = 9999
        Next j
        PathDirection = Answer
    End Function
    Public Sub New()
        nSeg = 0
        IsATemplate = False
        Name = "Unnamed"
        ' An empty departurePath and an empty templateLeavingFromMe mean "not set" to MakePDFline
        ' and writeCompFile, so writeCompFile writes only plain segment records for a new path.
        departurePath = ""
        intersectedPath = "not specified"
        preferredTerminalPath = "not specified"
        preferredTerminalSegment = 0
        nLockPoint = 0
        templateLeavingFromMe = ""
        reversePath = ""
    End Sub
End Class
