''' <summary>
''' Lets the user edit one path from a set of paths, working on private copies so that the caller's
''' data changes only when OK is pressed. receivePaths must run before the form loads, because it
''' copies every path and keeps a reference to the caller's copy of the edited path. On load,
''' initializeDisplay fills the controls from the local copy. The list and checkbox handlers then
''' keep the segment ranges and the visible controls in step with the template setting. OK_Click
''' writes the controls back into the local copy, works out end values and lock points for
''' templates, and copies the result into the caller's path.
''' </summary>
Public Class genPRVmanualEdit
    Private nPath As Integer
    ''' <summary>
    ''' Local copies of the caller's paths, indexed from 1 to nPath; index 0 is never filled.
    ''' </summary>
    Dim Paths() As Path
    Dim pathID As Integer
    ''' <summary>
    ''' The caller's own object for the edited path, not a copy; it is written only by OK_Click.
    ''' </summary>
    Dim callersPath As Path
    Dim candidateTerminal As String
    Dim candidateDeparture As String
    ''' <summary>
    ''' Number of names added to list00, list01 and list02. All three get the same names in the same
    ''' order, so a list index means the same path in each.
    ''' </summary>
    Dim numInList As Integer
    ''' <summary>
    ''' Sizing the array to nPath gives slots 0..nPath, so the 1-based loop fits. Each path is
    ''' copied so that edits made here stay local until OK.
    ''' </summary>
    Public Sub receivePaths(ByVal _pathID As Integer, ByVal _nPath As Integer, ByVal _Paths() As Path)
        nPath = _nPath
        ReDim Preserve Paths(nPath)
        For i = 1 To nPath
            Paths(i) = New Path
            Paths(i).Copy(_Paths(i))
        Next
        'save the current id and the caller's path
        pathID = _pathID
        ' Kept as a reference so that OK_Click can copy the finished edit straight into the
        ' caller's object.
        callersPath = _Paths(_pathID)
    End Sub

    ''' <summary>
    ''' Depends on receivePaths having been called first; otherwise Paths and pathID are unset.
    ''' </summary>
    Private Sub genPRVmanualEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            .Location = Main.Location
            candidateTerminal = Paths(pathID).preferredTerminalPath
            Call .initializeDisplay()
            .Width = 600
            .Height = 450

            .tPathName.Select()

        End With
    End Sub

    Public Sub initializeDisplay()
        With Me
            .numInList = 0
            For i = 1 To Me.nPath
                ' The edited path and all templates are left out of the lists, so a template
                ' cannot name itself or another template as its departure, terminal or intersected
                ' path.
                If i <> Me.pathID Then
                    If Not Me.Paths(i).IsATemplate Then
                        .list02.Items.Add(Me.Paths(i).Name)
                        .list01.Items.Add(Me.Paths(i).Name)
                        .list00.Items.Add(Me.Paths(i).Name)
                        .numInList += 1
                    End If
                End If
            Next
            Dim tmpPath As Path
            tmpPath = Me.Paths(Me.pathID)

            .tPathName.Text = tmpPath.Name
            .cIsATemplate.Checked = tmpPath.IsATemplate
            .numeric00.Value = tmpPath.departureSegment
            .numeric01.Value = tmpPath.preferredTerminalSegment
            ' Setting SelectedIndex here raises the list00 and list01 handlers. These reset the
            ' maximum of numeric00 and numeric01 and clamp their values from the stored segment
            ' numbers.
            For i = 1 To .numInList
                If tmpPath.preferredTerminalPath = .list01.Items.Item(i - 1) Then .list01.SelectedIndex = i - 1
                If tmpPath.intersectedPath = .list02.Items.Item(i - 1) Then .list02.SelectedIndex = i - 1
                If tmpPath.departurePath = .list00.Items.Item(i - 1) Then .list00.SelectedIndex = i - 1
            Next
            .text00.Text = Me.Paths(Me.pathID).Segments(1).pA
            .text02.Text = Me.Paths(Me.pathID).Segments(Me.Paths(Me.pathID).nSeg).pB
            ' list03 and list04 each hold nSeg+1 pressures: the start of every segment plus the
            ' end of the last one. For example, nSeg=3 gives four entries, at indices 0 to 3.
            For i = 1 To tmpPath.nSeg
                .list03.Items.Add(tmpPath.Segments(i).pA)
                .list04.Items.Add(tmpPath.Segments(i).pA)
            Next
            .list03.Items.Add(tmpPath.Segments(tmpPath.nSeg).pB)
            .list04.Items.Add(tmpPath.Segments(tmpPath.nSeg).pB)
            If tmpPath.nLockPoint > 0 Then
                .check00.Checked = True
                For i = 0 To tmpPath.nSeg
                    ' List items are text, so they are converted to Single and matched within
                    ' 0.001 instead of tested for equality. If several entries match, the last one
                    ' stays selected.
                    If Math.Abs(tmpPath.getLockPressure(1) - CSng(.list03.Items.Item(i))) < 0.001 Then .list03.SelectedIndex = i
                Next
                If tmpPath.lockPointTypes(1) = "pressure" Then .radio00.Checked = True
                If tmpPath.lockPointTypes(1) = "both" Then .radio01.Checked = True
            End If
            ' The second lock point is shown only when the path has exactly two.
            If tmpPath.nLockPoint = 2 Then
                .check01.Checked = True
                For i = 0 To tmpPath.nSeg
                    If Math.Abs(tmpPath.getLockPressure(2) - CSng(.list04.Items.Item(i))) < 0.001 Then .list04.SelectedIndex = i
                Next
                If tmpPath.lockPointTypes(2) = "pressure" Then .radio02.Checked = True
                If tmpPath.lockPointTypes(2) = "both" Then .radio03.Checked = True
            End If

        End With
        updateVisibility()
    End Sub

    ''' <summary>
    ''' Template fields are shown only while the template box is checked. Each lock-point group and
    ''' pressure list also needs its own checkbox to be checked.
    ''' </summary>
    Private Sub updateVisibility()
        With Me
            .Label3.Visible = .cIsATemplate.Checked
            .list00.Visible = .cIsATemplate.Checked
            .list01.Visible = .cIsATemplate.Checked
            .list02.Visible = .cIsATemplate.Checked
            .numeric00.Visible = .cIsATemplate.Checked
            .numeric01.Visible = .cIsATemplate.Checked
            .label00.Visible = .cIsATemplate.Checked
            .label02.Visible = .cIsATemplate.Checked
            .label03.Visible = .cIsATemplate.Checked
            .label04.Visible = .cIsATemplate.Checked
            .label05.Visible = .cIsATemplate.Checked
            .label06.Visible = .cIsATemplate.Checked
            .text02.Visible = .cIsATemplate.Checked
            .text00.Visible = .cIsATemplate.Checked
            .check00.Visible = .cIsATemplate.Checked
            .check01.Visible = .cIsATemplate.Checked
            .GroupBox1.Visible = .cIsATemplate.Checked And .check00.Checked
            .GroupBox2.Visible = .cIsATemplate.Checked And .check01.Checked
            .label11.Visible = .cIsATemplate.Checked And .check00.Checked
            .label12.Visible = .cIsATemplate.Checked And .check01.Checked
            .list03.Visible = .cIsATemplate.Checked And .check00.Checked
            .list04.Visible = .cIsATemplate.Checked And .check01.Checked
        End With
    End Sub

    ''' <summary>
    ''' Linear search that returns the first path with that name, or 0 when there is none. Because
    ''' indices start at 1, 0 never refers to a path. The search covers templates and the edited
    ''' path too.
    ''' </summary>
    Public Function GetPathWithName(ByVal _name As String) As Integer
        For i = 1 To nPath
            If _name = Paths(i).Name Then Return i
        Next
        Return 0
    End Function

    Private Sub list00_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles list00.SelectedIndexChanged
        With Me
            .candidateDeparture = .list00.SelectedItem
            ' Runs on every selection change. For a non-template path it only disables the spinner
            ' and returns early.
            .numeric00.Minimum = 1
            .numeric00.Enabled = .cIsATemplate.Checked
            If Not .cIsATemplate.Checked Then Exit Sub
            Dim departurePath As Integer = GetPathWithName(.candidateDeparture)
            ' If the name is not found, the spinner is capped at 20 and its value is left
            ' unchanged.
            If departurePath = 0 Then
                MsgBox("There seems to be a problem with the departure path for " & Me.Paths(Me.pathID).Name & vbLf &
                    "Guessing at the number of segments.")
                .numeric00.Maximum = 20
            End If

            If departurePath <> 0 Then
                With .numeric00
                    .Maximum = Me.Paths(departurePath).nSeg
                    ' The stored departure segment is clamped into 1..nSeg of the chosen path. For
                    ' example, a stored 7 with a 5-segment departure path becomes 5.
                    .Value = Math.Max(Math.Min(.Maximum, Me.Paths(pathID).departureSegment), .Minimum)
                End With
            End If
        End With
    End Sub

    Private Sub list01_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles list01.SelectedIndexChanged
        With Me
            .candidateTerminal = .list01.SelectedItem
            .numeric01.Minimum = 1
            .numeric01.Enabled = .cIsATemplate.Checked
            If Not .cIsATemplate.Checked Then Exit Sub
            Dim terminalPath As Integer = GetPathWithName(.candidateTerminal)
            ' Same fallback as the departure list, applied to the terminal path.
            If terminalPath = 0 Then
                MsgBox("There seems to be a problem with the terminal path for " & Me.Paths(Me.pathID).Name & vbLf &
                    "Guessing at the number of segments.")
                .numeric01.Maximum = 20
            End If

            If terminalPath <> 0 Then
                With .numeric01
                    .Maximum = Me.Paths(terminalPath).nSeg
                    ' Clamps the stored terminal segment into the chosen path's range, in the same
                    ' way as numeric00.
                    .Value = Math.Max(Math.Min(.Maximum, Me.Paths(pathID).preferredTerminalSegment), .Minimum)
                End With
            End If
        End With
    End Sub

    Private Sub cIsATemplate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cIsATemplate.CheckedChanged
        updateVisibility()
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        ' The name and the list choices are written whether or not the path is a template.
        ' Endpoint pressures, derived values and lock points are written only for templates.
        With Paths(pathID)
            .Name = tPathName.Text
            .IsATemplate = cIsATemplate.Checked
            .preferredTerminalSegment = numeric01.Value
            .preferredTerminalPath = list01.SelectedItem
            .intersectedPath = list02.SelectedItem
            .departurePath = list00.SelectedItem
            .IsATemplate = cIsATemplate.Checked
            If .IsATemplate Then
                .Segments(1).pA = text00.Text
                .Segments(.nSeg).pB = text02.Text
                Dim departureIndex As Integer = GetPathWithName(.departurePath)
                Dim terminalPathIndex As Integer = GetPathWithName(.preferredTerminalPath)

                Dim dDepartureSegment As Integer = numeric00.Value
                Dim dTerminalSegment As Integer = numeric01.Value
                .departureSegment = dDepartureSegment
                .preferredTerminalSegment = dTerminalSegment
                Dim segment As Integer
                With .Segments(1)
                    ' The start value fA comes from evaluating the chosen departure segment at
                    ' this path's start pressure. It is skipped when the departure name is not
                    ' found.
                    If departureIndex > 0 Then .fA = Paths(departureIndex).Segments(dDepartureSegment).f_of_p(.pA)
                End With
                With .Segments(.nSeg)
                    ' The end value fB comes from evaluating the chosen terminal segment at this
                    ' path's end pressure. It is skipped when the terminal name is not found.
                    If terminalPathIndex > 0 Then .fB = Paths(terminalPathIndex).Segments(dTerminalSegment).f_of_p(.pB)
                End With

                ' Lock points are rebuilt from zero and filled in order. If only check01 is
                ' checked, its lock point goes into slot 1.
                .nLockPoint = 0
                If check00.Checked AndAlso list03.SelectedIndex >= 0 Then
                    .nLockPoint += 1
                    ' The list index maps to a segment and an end. For nSeg=3, index 3 gives
                    ' segment 4, which is nSeg+1, and so becomes the end (2) of segment 3. Index 1
                    ' gives the start (1) of segment 2.
                    segment = list03.SelectedIndex + 1
                    If segment = .nSeg + 1 Then
                        .lockPointSegment(.nLockPoint) = .nSeg
                        .lockPointEnd(.nLockPoint) = 2
                    Else
                        .lockPointSegment(.nLockPoint) = segment
                        .lockPointEnd(.nLockPoint) = 1
                    End If
                    ' If neither radio button is checked, the type already stored in this slot is
                    ' kept.
                    If radio00.Checked Then .lockPointTypes(.nLockPoint) = "pressure"
                    If radio01.Checked Then .lockPointTypes(.nLockPoint) = "both"
                End If
                If check01.Checked AndAlso list04.SelectedIndex >= 0 Then
                    .nLockPoint += 1
                    segment = list04.SelectedIndex + 1
                    If segment = .nSeg + 1 Then
                        .lockPointSegment(.nLockPoint) = .nSeg
                        .lockPointEnd(.nLockPoint) = 2
                    Else
                        .lockPointSegment(.nLockPoint) = segment
                        .lockPointEnd(.nLockPoint) = 1
                    End If
                    If radio02.Checked Then .lockPointTypes(.nLockPoint) = "pressure"
                    If radio03.Checked Then .lockPointTypes(.nLockPoint) = "both"

                End If
            End If

        End With

        ' Pushes the edit into the caller's object. Cancel skips this, so the caller's path stays
        ' as it was.
        callersPath.Copy(Paths(pathID))
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        ' Closes without copying anything back; every change made in the form was on local copies.
        Me.Close()
    End Sub

    Private Sub check00_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check00.CheckedChanged
        updateVisibility()
    End Sub

    Private Sub check01_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check01.CheckedChanged
        updateVisibility()
    End Sub
End Class
