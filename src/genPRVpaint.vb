Option Explicit On
Public Class genPRVpaint

    Dim PenWhite_Small As Pen
    Dim PenNavy_Small As Pen
    Dim PenGreen_Small As Pen
    Dim PenRed_Small As Pen
    Dim PenBlue_Small As Pen
    Dim PenBlack_Small As Pen
    Dim PenGray_Small As Pen
    Dim PenOrange_Big As Pen
    Dim PenGray_Big As Pen
    Dim PenGreen_Big As Pen
    Dim PenBlack As Pen
    Dim PenGreen As Pen
    Dim PenWhite As Pen
    Dim PenGray As Pen

    Dim PenNormalSeg As Pen
    Dim PenReverseSeg As Pen
    Dim PenTerminalSeg As Pen
    Dim PenIntersectSeg As Pen
    Dim PenSelectedSeg As Pen
    Dim PenTemplateSeg As Pen

    Dim myGraphics As System.Drawing.Graphics
    Dim myPen As Pen
    Dim segPen As Pen
    Dim drawBrush As SolidBrush
    Dim drawBrush_Gray As SolidBrush
    Dim drawBrush_Black As SolidBrush
    Dim drawBrush_Red As SolidBrush
    Dim drawBrush_White As SolidBrush
    Dim drawFont As Font
    Dim pWidth As Single
    Dim pMin As Single 'Minimum pressure to be displayed on plot
    Dim pMax As Single 'Maximum pressure to be displayed on plot
    Dim fHeight As Single
    Dim fMin As Single 'minimum fraction open to be shown on plot
    Dim fMax As Single 'maximum fraction open to be shown on plot
    Dim xorigin As Single
    Dim yorigin As Single
    Dim fmargin As Single 'relative amount
    Dim pmargin As Single 'relative amount
    Dim nSeg As Integer
    Dim Paths() As Path
    Dim nPath As Integer
    Dim curPath As Integer 'tracks currently selected path
    Dim curSeg As Integer 'tracks currently selected segment
    Dim curTemplate As Integer
    Dim Mouse As Point
    'DESCRIPTION OF Dim SelectType As Integer
    '   double-left-click -> edit path.
    '   right-click -> option to insert point, delete path, etc
    Dim SelectionMode As Integer
    Dim BBoxAnchor As Point
    Dim PointSelected_X(2) As Single
    Dim PointSelected_Y(2) As Single
    Dim nPointSelected As Integer
    Dim intersectedPath As String
    Dim callersPRV As PRV
    Dim pOption As Integer ' 1=plot max/min will be used; 2=fit-data will be used
    Dim rightClickText(9) As String
    Dim ShowHideRightClickText(2) As String

    Private Sub genPRVpaint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = Main.Location
        Me.Size = New Size(750, 550) ' width, height
        myGraphics.Clear(System.Drawing.Color.SlateGray)
        pMin = 0.0
        pMax = 20
        pWidth = pMax - pMin
        curPath = 0
        curSeg = 0
        curTemplate = 0
        ' SelectionMode values: 1 is normal, 2 picks a template's terminal segment, 3 picks its
        ' intersection path, 20 picks a reverse segment.
        SelectionMode = 1
        ' ReceivePaths must run before the form loads, because everything below reads nPath and
        ' Paths.
        ConsistencyCheck()
        Grid1.ColumnCount = 2
        Grid1.RowCount = 1
        Grid1.Columns(0).Name = "Pressure (psig)"
        Grid1.Columns(1).Name = "Fraction Open"
        ' pOption is still 0 here, so get_pMin_pMax keeps the pressure bounds set above until
        ' pOption is set.
        UpdateDrawing()
        UpdateListBox()
        UpdateSMText()
        pOption = 1
        ' Selects the last path. With no paths, ShowSelectedPath(0) only clears the plot.
        curPath = nPath
        ShowSelectedPath(curPath)
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' All drawing goes through this one Graphics into a bitmap that the control shows, so a
        ' repaint keeps it. Each view change still calls UpdateDrawing explicitly.
        PBox.Image = New Bitmap(PBox.ClientSize.Width, PBox.ClientSize.Height)
        myGraphics = Graphics.FromImage(PBox.Image)
        myPen = New Pen(System.Drawing.Brushes.Black, 3)
        segPen = New Pen(System.Drawing.Brushes.Navy, 3)
        drawFont = New System.Drawing.Font("Arial", 12)
        drawBrush = New System.Drawing.SolidBrush(System.Drawing.Color.White)
        drawBrush_Gray = New System.Drawing.SolidBrush(System.Drawing.Color.Gray)
        drawBrush_Black = New System.Drawing.SolidBrush(System.Drawing.Color.Black)
        drawBrush_Red = New System.Drawing.SolidBrush(System.Drawing.Color.Maroon)
        drawBrush_White = New System.Drawing.SolidBrush(System.Drawing.Color.White)


        'Non-transparent colors are:
        '   Blue = 51,153,255  Green = 0,204,0  Media purple = 102,0,204;  Magenta = 204,0,204 
        '   Dark red = 204,0,0   Orange-red = 255,51,0  Orange = 255,102,0  Golden orange = 255,153,0 
        '   Goldenrod = 255,204,0  Yellow = 255,255,0  Spring green = 204,255,0  Lime green = 102,255,51 
        '   Green = 51,255,0  Greenish-cyan = 0,255,102  Cyan = 0,255,255  Sky blue = 0,204,255  Windows blue = 51,102,255 

        PenWhite_Small = New Pen(Brushes.White, 1)
        PenNavy_Small = New Pen(Brushes.Navy, 3)
        PenGray_Small = New Pen(Brushes.Gray, 3)
        PenBlack_Small = New Pen(Brushes.Black, 2)
        PenGreen_Small = New Pen(Brushes.ForestGreen, 2)
        PenRed_Small = New Pen(Brushes.Maroon, 2)
        PenBlue_Small = New Pen(Brushes.Navy, 2)
        PenBlack = New Pen(Brushes.Black, 3)
        PenGray = New Pen(Brushes.Gray, 6)
        PenWhite = New Pen(Brushes.White, 3)
        Dim OrangeRed = Drawing.Color.FromArgb(100, 50, 10)
        PenOrange_Big = New Pen(OrangeRed, 8)
        PenOrange_Big.EndCap = Drawing2D.LineCap.Round
        PenOrange_Big.StartCap = Drawing2D.LineCap.Round
        Dim DayBlue = Drawing.Color.FromArgb(51, 153, 255)
        PenGreen_Big = New Pen(DayBlue, 6)
        PenGreen_Big.DashStyle = Drawing2D.DashStyle.Dash

        PenGray_Big = New Pen(Brushes.Gray, 6)
        'Looking for something like brown = 150,72,32;
            'orange = 200,51,0;  summer yellow = 255,204,0;  green = 51,0,200
        Dim CustomNvy = Drawing.Color.FromArgb(0, 0, 100)
        Dim CustomRed = Drawing.Color.FromArgb(100, 0, 0)
        Dim CustomYel = Drawing.Color.FromArgb(50, 0, 50)
        Dim CustomGrn = Drawing.Color.FromArgb(0, 100, 0)
        Dim CustomGry = Drawing.Color.FromArgb(100, 100, 100)
        Dim CustomTmp = Drawing.Color.FromArgb(0, 0, 100)
        Dim nwidth As Integer = 3
        Dim rwidth As Integer = 3
        Dim twidth As Integer = 5
        Dim iwidth As Integer = 5
        Dim selwidth As Integer = 5
        Dim tmpwidth As Integer = 3

        PenNormalSeg = New Pen(CustomNvy, nwidth)
        PenReverseSeg = New Pen(CustomRed, rwidth)
        PenTerminalSeg = New Pen(CustomYel, twidth)
        PenIntersectSeg = New Pen(CustomGrn, iwidth)
        PenSelectedSeg = New Pen(CustomGry, selwidth)
        PenTemplateSeg = New Pen(CustomTmp, tmpwidth)

        PenNormalSeg.StartCap = Drawing2D.LineCap.Round
        PenReverseSeg.StartCap = Drawing2D.LineCap.Round
        PenTerminalSeg.StartCap = Drawing2D.LineCap.Round
        PenIntersectSeg.StartCap = Drawing2D.LineCap.Round
        PenSelectedSeg.StartCap = Drawing2D.LineCap.Round
        PenTemplateSeg.StartCap = Drawing2D.LineCap.Round
        PenNormalSeg.EndCap = Drawing2D.LineCap.Round
        PenReverseSeg.EndCap = Drawing2D.LineCap.Round
        PenTerminalSeg.EndCap = Drawing2D.LineCap.Round
        PenIntersectSeg.EndCap = Drawing2D.LineCap.Round
        PenSelectedSeg.EndCap = Drawing2D.LineCap.Round
        PenTemplateSeg.EndCap = Drawing2D.LineCap.Round
        PenTemplateSeg.DashStyle = Drawing2D.DashStyle.Dash

        ' A 10% margin on each side. For a 462-pixel box, x runs from 46.2 to 415.8 pixels.
        xorigin = 0.1 * PBox.Width
        yorigin = 0.1 * PBox.Height
        fmargin = 0.025  'percentage of Pbox height that will be kept as a margin above and below max/min fractions
        pmargin = 1.0   '1 psig margin for plotting pressures 

        nPath = 0

        nPointSelected = 0

        rightClickText(1) = "Delete path"
        rightClickText(2) = "Insert point"
        rightClickText(3) = "Launch template from this segment"
        rightClickText(4) = "Specify reverse segment"
        rightClickText(5) = "Make this segment for increasing pressure only"
        rightClickText(6) = "Make this segment for decreasing pressure only"
        rightClickText(7) = "Make this segment bi-directional in pressure"
        rightClickText(8) = "Make lock point (pressure)"
        rightClickText(9) = "Make lock point (both)"

        ShowHideRightClickText(1) = "Show in graphic"
        ShowHideRightClickText(2) = "Hide in graphic"

    End Sub

    ''' <summary>
    ''' Keeps the caller for OK_Click and fills Paths(1..nPath) through Path.Copy. ReDim Preserve
    ''' reuses existing Path objects and creates new ones only for empty slots.
    ''' </summary>
    Public Sub ReceivePaths(_PRV As PRV)
        Dim k As Integer
        callersPRV = _PRV
        With _PRV
            nPath = .nPath
            ReDim Preserve Paths(0 To nPath)
            For k = 1 To nPath
                If Paths(k) Is Nothing Then Paths(k) = New Path
                Paths(k).Copy(.Paths(k))
            Next k
        End With
    End Sub

    ''' <summary>
    ''' Runs on load, on OK and after deletes. Check 1 only reports a problem. Later passes rewrite
    ''' templateLeavingFromMe, lock points and absolute pressures.
    ''' </summary>
    Public Sub ConsistencyCheck()
        Dim p, s, t As Integer 'index numbers for paths and segments
        Dim message As String
        Dim departurePathID As Integer
        Dim foundProblem As Boolean

        'Check 1: If a path is a template then there is another path (not itself) that exists in the model 
        'from which it departs.  That other path must be identified in departurePath.
        For p = 1 To nPath
            If Paths(p).IsATemplate Then
                departurePathID = GetPathWithName(Paths(p).departurePath)
                If departurePathID = 0 Then
                    message = ""
                    message = message & "Path " & Paths(p).Name
                    message = message & " is a template but the path (named " & Paths(p).departurePath & ")" & vbLf
                    message = message & " from which it is supposed to depart does not exist.  "
                    message = message & " Consider deleting it and recreating it if appropriate."
                    MsgBox(message)
                End If
            End If
        Next p

        'CHECK 2 : The field templateLeavingFromMe and templateleavingFromSegment match those for the template
        For p = 1 To nPath
            ' Only the name is blanked. templateLeavingFromSegment keeps its old value when no
            ' template matches, so test the name first. If several templates leave one path, the
            ' highest index wins.
            Paths(p).templateLeavingFromMe = "" 'Blank this until we prove it has a template
            For t = 1 To nPath
                If Paths(t).departurePath = Paths(p).Name Then
                    'Then t is a template that departs from path p
                    Paths(p).templateLeavingFromMe = Paths(t).Name
                    Paths(p).templateLeavingFromSegment = Paths(t).departureSegment
                End If
            Next t
        Next p

        'Check for any problems with lockpoints.
        For p = 1 To nPath
            With Paths(p)
                foundProblem = False
                For s = 1 To .nLockPoint
                    If .lockPointEnd(s) = 0 Then foundProblem = True
                    If .lockPointSegment(s) = 0 Then foundProblem = True
                    If .lockPointTypes(s) = "" Then foundProblem = True
                Next s
                ' One incomplete lock point discards every lock point on that path.
                If foundProblem Then
                    'consider the problem solved by resetting the problem lock points.
                    MsgBox("There is a problem with the lockpoints on path " & Paths(p).Name)
                    .nLockPoint = 0
                End If
            End With

        Next p

        'Fix instances where pressure_abs does not equal pressure plus atm_local:
        For p = 1 To nPath
            With Paths(p)
                For s = 1 To .nSeg
                    ' Absolute pressure uses 14.7 psi atmosphere, so pA 5 psig becomes 19.7.
                    .Segments(s).pA_abs = .Segments(s).pA + 14.7
                    .Segments(s).pB_abs = .Segments(s).pB + 14.7
                Next s
            End With
        Next p

    End Sub

    Public Sub UpdateSMText()
        Dim message As String = ""
        Dim returnChar As String = vbLf
        If SelectionMode = 1 Then
            SMTitle.Text = "Now in 'Normal' Selection mode and can follow the process below:"
            message = message & "(1) Choose from Path List " & returnChar
            message = message & "(2a) Choose from Segment List or" & returnChar
            message = message & "(2b) Choose a point in table, then" & returnChar
            message = message & "(3) Right click plot for options"

            'Make sure the right-most display is okay:
            UpdateReverseDisplay(curPath)
            UpdateDrawing()
            UpdateListBox()
        End If

        If SelectionMode = 2 Then
            SMTitle.Text = "Now selecting a template's 'Terminal Segment'.  Follow the process below:"
            message = message & "(1) Recommended: Hide all paths " & returnChar
            message = message & "(2) Recommended: Show desired path (right click in list)" & returnChar
            message = message & "(3) Left click segment in plot" & returnChar
            message = message & "(4) Enter terminal pressure"
        End If

        If SelectionMode = 3 Then
            SMTitle.Text = "Now selecting a template's 'Intersection Path'.  Follow the process below:"
            message = message & "(1) Recommended: Hide all paths " & returnChar
            message = message & "(2) Recommended: Show desired path (right click in list)" & returnChar
            message = message & "(3) Left click path in plot"
        End If

        If SelectionMode = 20 Then
            SMTitle.Text = "You are selecting normal segment's 'Reverse Path'.  Follow the process below:"
            message = message & "(1) Recommended: Hide all paths " & returnChar
            message = message & "(2) Recommended: Show desired path (right click in list)" & returnChar
            message = message & "(3) Left click desired path in plot"
        End If

        SMtext.Text = message
    End Sub

    Private Sub Zoom_Click(sender As Object, e As EventArgs) Handles Zoom.Click
        If Zoom.Text = "Zoom in" Then
            Zoom.Text = "Zoom out"
            pOption = 2
        Else
            Zoom.Text = "Zoom in"
            pOption = 1
        End If
        UpdateDrawing()
    End Sub

    Public Sub get_pMin_pMax()
        Dim i, j, k, m As Integer
        Dim pspan As Single
        Dim s As Segment

        'Redefine the fraction min/max options:
        fMin = Paths(1).minF
        fMax = Paths(1).maxF
        For m = 1 To nPath
            fMin = Math.Min(fMin, Paths(m).minF)
            fMax = Math.Max(fMax, Paths(m).maxF)
        Next m
        ' This leaves headroom above the curves for the legend and a 0.2 margin below. For
        ' example, minF 0 and maxF 1 give fMin -0.2, fMax 1.75 and fHeight 1.95.
        fMax = fMax + (fMax - fMin) * 0.75
        fMin = fMin - 0.2
        fHeight = fMax - fMin


        'Redefine the pressure min/max options:
        If pOption = 1 Then
            pMin = Paths(1).minP
            pMax = Paths(1).maxP
            For m = 1 To nPath
                pMin = Math.Min(pMin, Paths(m).minP)
                pMax = Math.Max(pMax, Paths(m).maxP)
            Next m
        End If

        If pOption = 2 Then
            pMin = 999999
            pMax = -9999999
            For m = 1 To nPath
                For i = 1 To Paths(m).nSeg
                    s = Paths(m).Segments(i)
                    ' Zoomed bounds use only segments whose fraction changes. The span is then
                    ' doubled around them, so segments spanning 10..14 psig give 8..16.
                    If Not s.fB = s.fA Then
                        pMin = Math.Min(pMin, s.pA)
                        pMin = Math.Min(pMin, s.pB)
                        pMax = Math.Max(pMax, s.pA)
                        pMax = Math.Max(pMax, s.pB)
                    End If
                    s = Nothing
                Next i
            Next m
            pspan = pMax - pMin
            'Adjust so that the plot is fit to a data box twice the span where segments occur.
            pMax = pMax + pspan * 0.5
            pMin = pMin - pspan * 0.5
        End If

        pWidth = pMax - pMin
        ' This applies when all pressures coincide, which would otherwise divide by zero in
        ' MapPoint.
        If pWidth = 0 Then
            pMax = 25
            pMin = 0
            pWidth = 25
        End If
    End Sub
    'Recover the new max/min bounds from fit data.


    Public Sub UpdateDrawing()
        Dim i, j, k As Integer
        Dim m As Integer
        ' Each call wipes earlier highlights, so callers draw selections after calling this.
        myGraphics.Clear(Color.LightGray)
        PBox.Invalidate()
        If nPath = 0 Then Exit Sub
        get_pMin_pMax()

        'Plot current segments:
        DrawAxes()
        For k = 1 To nPath 'k is the path
            For j = 1 To Paths(k).nSeg 'j is the segment
                m = Paths(k).Segments(j).direction
                If m = -1 Then i = 3 'Decreasing p
                If m = 1 Then i = 4 'Increasing p
                If m = 0 Then i = 5 'Bi-directional
                DrawSegment(Paths(k).Segments(j), "NormalSeg", Paths(k).IsATemplate)
            Next j
        Next k
        DrawLegend("NormalSeg", False)
        DrawLegend("ReverseSeg", False)
        DrawLegend("TerminalSeg", False)
        DrawLegend("IntersectSeg", False)
        DrawLegend("SelectedSeg", False)
    End Sub

    Public Sub UpdateListBox()
        Dim k As Integer
        ListOfPaths.Items.Clear()
        For k = 1 To nPath
            ListOfPaths.Items.Add(Paths(k).Name)
        Next k
        ' curPath 0 gives -1, which clears the list selection.
        ListOfPaths.SelectedIndex = curPath - 1
    End Sub

    Private Sub ShowSelectedPath(ByVal pathID As Integer)
        Dim k As Integer
        UpdateDrawing()
        If pathID = 0 Then Exit Sub
        For k = 1 To Paths(pathID).nSeg
            DrawSegment(Paths(pathID).Segments(k), "SelectedSeg", Paths(pathID).IsATemplate)
        Next k
        Direction.Visible = True
        labelIsTemplate.Visible = True
        PutPathInTable(pathID)
        ListOfPaths.SelectedIndex = pathID - 1

        'If the path is a template, we also need to draw its terminating segment and intersection segments:
        With Paths(pathID)
            If .IsATemplate Then
                Dim i As Integer
                'Draw the intersected path in a green as intersect path
                Dim intersectedPathID As Integer = GetPathWithName(.intersectedPath)
                If intersectedPathID > 0 Then
                    For i = 1 To Paths(intersectedPathID).nSeg
                        DrawSegment((Paths(intersectedPathID).Segments(i)), "IntersectSeg", Paths(intersectedPathID).IsATemplate)
                    Next i
                End If
                'Draw the terminal segment of template as terminal path
                Dim terminalPathID As Single = GetPathWithName(.preferredTerminalPath)
                If Not terminalPathID <= 0 Then
                    ' preferredTerminalSegment must lie within the terminal path's nSeg.
                    DrawSegment((Paths(terminalPathID).Segments(.preferredTerminalSegment)), "TerminalSeg", Paths(terminalPathID).IsATemplate)
                Else
                    MsgBox("Path " & Paths(pathID).Name & " does not have a terminal segment.  " & _
                           "Double-click it in the list and fix that.")
                End If
            End If
        End With

    End Sub

    Private Sub ShowSelectedSegment(ByVal pathID As Integer, ByVal segmentID As Integer)
        UpdateDrawing()

        'Show main segment:
        DrawSegment(Paths(pathID).Segments(segmentID), "SelectedSeg", Paths(pathID).IsATemplate)

        'Show corresponding reverse segment:
        With Paths(pathID).Segments(segmentID)
            If Not .reversePath = "" Then
                ' reverseSeg 0 means a reverse path was named without a segment.
                If .reverseSeg = 0 Then
                    MsgBox("Path " & Paths(pathID).Name & " species a reverse path but not a segment on that reverse path.")
                Else
                    ' A reverse path that no longer exists gives ID 0; it is reported like a
                    ' segment past its end, and nothing is drawn for it.
                    Dim reversePathID As Integer = GetPathWithName(.reversePath)
                    If reversePathID = 0 OrElse .reverseSeg > Paths(reversePathID).nSeg Then
                        MsgBox("Path " & Paths(pathID).Name & " species a reverse path but not an appropriate segment on that reverse path.")
                    Else
                        DrawSegment((Paths(reversePathID).Segments(.reverseSeg)), "ReverseSeg", Paths(reversePathID).IsATemplate)
                    End If
                End If
            End If
        End With

        Direction.Visible = True
        labelIsTemplate.Visible = True
        PutPathInTable(pathID)
        ListOfPaths.SelectedIndex = pathID - 1

        'Highlight the current row:
        Dim BoldFont As Font
        Dim ItalicizeFont As Font
        Dim RegularFont As Font
        Dim ULineFont As Font
        BoldFont = New System.Drawing.Font(Grid1.Font, FontStyle.Bold)
        ItalicizeFont = New System.Drawing.Font(Grid1.Font, FontStyle.Italic)
        RegularFont = New System.Drawing.Font(Grid1.Font, FontStyle.Regular)
        ULineFont = New System.Drawing.Font(Grid1.Font, FontStyle.Underline)

        For ii As Integer = 0 To Grid1.RowCount - 1
            Grid1.Rows(ii).DefaultCellStyle.Font = RegularFont
            Grid1.Rows(ii).Cells(0).Selected = False
            Grid1.Rows(ii).Cells(0).Selected = False
        Next
        ' Row curSeg holds point B and row curSeg-1 holds point A of segment curSeg. This requires
        ' 1 <= curSeg <= nSeg.
        Grid1.Rows(curSeg).DefaultCellStyle.Font = ULineFont
        Grid1.Rows(curSeg - 1).DefaultCellStyle.Font = ULineFont


    End Sub

    ''' <summary>
    ''' Returns the first path with this name in index order, or 0 if none matches.
    ''' </summary>
    Public Function GetPathWithName(ByVal _name As String) As Integer
        Dim k As Integer

        For k = 1 To nPath
            If _name = Paths(k).Name Then
                Return k
            End If
        Next k
        Return 0
    End Function

    ''' <summary>
    ''' Returns the first template in index order whose departure matches both path name and
    ''' segment.
    ''' </summary>
    Public Function GetTemplateLeavingFromMe(ByVal MyPathName As String, ByVal MySegmentID As Integer) As String
        'If there is a template leaving from the segment indicated, this function will return the template name.
        'If not, it will result a blank string.
        Dim k As Integer
        For k = 1 To nPath
            With Paths(k)
                If .departurePath = MyPathName Then
                    If .departureSegment = MySegmentID Then
                        Return .Name
                    End If
                End If
            End With
        Next k
        Return ""
    End Function

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This is the only place edits go back to callersPRV. Cancel closes without writing.
    ''' </summary>
    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        Dim k As Integer
        ConsistencyCheck()
        With callersPRV
            .nPath = nPath
            ' The caller's array is resized to nPath, so entries beyond it are dropped.
            ReDim Preserve .Paths(0 To nPath)
            For k = 1 To nPath
                If .Paths(k) Is Nothing Then .Paths(k) = New Path
                .Paths(k).Copy(Paths(k))
            Next k
        End With
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets every segment, although only segment 1's flag decides plotting and picking.
    ''' </summary>
    Private Sub ShowAll_Click(sender As Object, e As EventArgs) Handles ShowAll.Click
        Dim p, s As Integer
        For p = 1 To nPath
            With Paths(p)
                For s = 1 To .nSeg
                    .Segments(s).Show = True
                Next s
            End With
        Next p

        UpdateDrawing()
    End Sub

    Private Sub HideAll_Click(sender As Object, e As EventArgs) Handles HideAll.Click
        Dim p, s As Integer
        For p = 1 To nPath
            With Paths(p)
                For s = 1 To .nSeg
                    .Segments(s).Show = False
                Next s
            End With
        Next p

        UpdateDrawing()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        UpdateDrawing()
    End Sub

    ''' <summary>
    ''' Counts rows whose two cells are both numeric. The blank new row does not count.
    ''' </summary>
    Private Function numNonZeroRows() As Integer
        Dim n, k As Integer
        n = 0
        For k = 1 To Grid1.RowCount
            If IsNumeric(Grid1.Item(0, k - 1).Value) Then
                If IsNumeric(Grid1.Item(1, k - 1).Value) Then
                    n = n + 1
                End If
            End If
        Next k
        Return n
    End Function

    Private Sub AddPath_Click(sender As Object, e As EventArgs) Handles AddPath.Click
        Dim i As Integer
        Dim pA, fA, pB, fB As Single 'pA is pressure at point A, etc.

        'First check that the user did not delete everything.
        If numNonZeroRows() < 2 Then
            MsgBox("At least two points are needed to define a path.")
            Exit Sub
        End If
        'First check that the user selected a direction:
        If RadioButton1.Checked = False Then
            If RadioButton2.Checked = False Then
                If RadioButton3.Checked = False Then
                    If RadioButton4.Checked = False Then
                        MsgBox("First make a selection regarding the direction of this new path.")
                        Exit Sub
                    End If
                End If
            End If
        End If


        nPath = nPath + 1
        curPath = nPath
        ReDim Preserve Paths(0 To nPath)

        Paths(nPath) = New Path
        ' The grid's last row is the blank new row, so k data rows give k-1 segments. For example,
        ' 3 points plus the new row make RowCount 4 and 2 segments.
        For i = 1 To Grid1.RowCount - 2
            pA = CSng(Grid1.Item(0, i - 1).Value)
            fA = CSng(Grid1.Item(1, i - 1).Value)
            pB = CSng(Grid1.Item(0, i).Value)
            fB = CSng(Grid1.Item(1, i).Value)
            Paths(nPath).AddSeg(pA, fA, pB, fB)
        Next i

        With Paths(nPath)
            For i = 1 To Paths(nPath).nSeg
                'in Segments(i) direction is integer: 1 = increase, -1 = decrease, 0 = bidirectional
                If RadioButton1.Checked Then .Segments(i).direction = 1
                If RadioButton2.Checked Then .Segments(i).direction = -1
                If RadioButton3.Checked Then .Segments(i).direction = 0
                ' 9999 marks "varies by segment". A template cannot be launched from a segment
                ' with this direction until it is set.
                If RadioButton4.Checked Then .Segments(i).direction = 9999
            Next i
            labelIsTemplate.Visible = Paths(nPath).IsATemplate


            Dim frm = New genPRVenterPathName()
            frm.ShowDialog()
            If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                ' If the dialog is not confirmed, the path keeps Path's default name.
                Paths(nPath).Name = frm.PathName.Text
            End If

            UpdateDrawing()
            UpdateListBox()
            PutPathInTable(nPath)
            'Consistency check is needed for many other things.
        End With

    End Sub

    Private Sub ClearTable_Click(sender As Object, e As EventArgs) Handles ClearTable.Click
        Dim k As Integer
        ' curPath 0 makes later table edits and radio clicks leave existing paths untouched, since
        ' GetPathFromTable and StoreCheckBoxes exit for 0.
        curPath = 0
        curSeg = 0
        Grid1.RowCount = 1
        For k = 1 To Grid1.RowCount
            Grid1.Item(0, k - 1).Value = ""
            Grid1.Item(1, k - 1).Value = ""
        Next k
    End Sub

    Private Sub RadioButton1_Click(sender As Object, e As EventArgs) Handles RadioButton1.Click
        StoreCheckBoxes()
    End Sub

    Private Sub RadioButton2_Click(sender As Object, e As EventArgs) Handles RadioButton2.Click
        StoreCheckBoxes()
    End Sub

    Private Sub RadioButton3_Click(sender As Object, e As EventArgs) Handles RadioButton3.Click
        StoreCheckBoxes()
    End Sub

    Private Sub RadioButton4_Click(sender As Object, e As EventArgs) Handles RadioButton4.Click
        StoreCheckBoxes()
    End Sub

    Private Sub StoreCheckBoxes()

        Dim d, m As Integer
        Dim ptext As String

        If curPath = 0 Then Exit Sub
        If RadioButton1.Checked Then d = 1
        If RadioButton2.Checked Then d = -1
        If RadioButton3.Checked Then d = 0
        If RadioButton4.Checked Then d = 9999
        ptext = "<error>"
        If RadioButton1.Checked Then ptext = "increasing pressure"
        If RadioButton2.Checked Then ptext = "decreasing pressure"
        If RadioButton3.Checked Then ptext = "any direction in pressure"
        If RadioButton4.Checked Then ptext = "varies by segment"

        ' Directions change only for a fixed choice. "Varies" keeps each segment's direction and
        ' clears reversePath on bi-directional ones.
        If Not RadioButton4.Checked Then
            With Paths(curPath)
                For m = 1 To .nSeg
                    .Segments(m).direction = d
                Next m
            End With
        Else
            'If the radio button is the Varies w/segment, then bi-directional segments are reset to NO REVERSE SEGMENT.
            With Paths(curPath)
                For m = 1 To .nSeg
                    If .Segments(m).direction = 0 Then .Segments(m).reversePath = "" 'Limit to bi-directional segments
                Next m
            End With

            UpdateReverseDisplay(curPath)
        End If
    End Sub

    Private Sub ListOfReverses_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListOfReverses.SelectedIndexChanged

        'Clear the drawing:
        UpdateDrawing()

        'Show main segment:
        curSeg = ListOfReverses.SelectedIndex + 1
        ' A cleared list (index -1) or no current path leaves no segment to show.
        If curSeg = 0 Or curPath = 0 Then Exit Sub
        curSeg = Math.Min(curSeg, Paths(curPath).nSeg)
        DrawSegment(Paths(curPath).Segments(curSeg), "SelectedSeg", Paths(curPath).IsATemplate)

    End Sub

    Private Sub PB_MouseClick(sender As Object, e As MouseEventArgs) Handles PBox.MouseClick

        ' In mode 1 a left click on the plot does nothing. Right clicks always open the menu.
        If e.Button = MouseButtons.Left And SelectionMode = 1 Then
            'In selection mode 1, users cannot click on the plotbox to select points.
            'This can only happen PBclickType category (1) just left-click in the list box.
            Exit Sub
        End If

        ' Saved for the menu handlers, which place inserted points and templates at this click.
        Mouse = New Point(e.X, e.Y)


        If e.Button = MouseButtons.Right Then
            StandardRightClickMenu(e.Location)
        Else
            'Select a path and segment.
            Dim k As Integer
            Dim a, b As Integer 'path and segment ID numbers
            Dim justReset As Boolean
            Dim answer As MsgBoxResult
            ' SelectPathAndSegment returns the segment first and the path second. It only
            ' overwrites curPath and curSeg in mode 1, so in modes 2, 3 and 20 they still point at
            ' the template or source segment that started the process.
            SelectPathAndSegment(Mouse, b, a, justReset)
            If SelectionMode = 1 Then
                curPath = a
                curSeg = b
                If justReset Then
                    UpdateDrawing()
                Else
                    ShowSelectedSegment(a, b)
                End If

            ElseIf SelectionMode = 2 Then
                If a = 0 Or b = 0 Then
                    MsgBox("No path selected.  See instructions under Selection Mode.")
                    Exit Sub
                End If
                DrawSegment(Paths(a).Segments(b), "TerminalSeg", Paths(a).IsATemplate)
                answer = MsgBox("Is the segment drawn as a terminal segment (see legend) what you wanted?",
                    MsgBoxStyle.YesNo)
                If answer = vbNo Then
                    MsgBox("Try again by clicking on the desired segment in the plot.  Consider hiding all unwanted segments first.")
                    UpdateDrawing()
                    Exit Sub
                End If
                ' Links between paths are stored by name, not by index, so they survive the index
                ' shift in deletePath.
                Paths(curPath).preferredTerminalPath = Paths(a).Name 'Store name of terminal pathid in template's path
                Paths(curPath).preferredTerminalSegment = b             'Store ID of terminal segment in template's path
                MsgBox("Storing in path = " & Paths(curPath).Name & " the path selected = " & Paths(a).Name)
                Dim pterm As Single
                Dim fterm As Single
                Dim frm = New genPRVenterTermPoint()
                frm.ShowDialog()
                If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                    pterm = CSng(frm.terminalPressure.Text)
                Else
                    ' Cancel sets no terminal pressure; the terminal segment is picked again.
                    UpdateDrawing()
                    Exit Sub
                End If
                fterm = Paths(a).Segments(b).f_of_p(pterm)

                'Store the terminal pressure point in the template:
                Paths(curPath).Segments(1).pB = pterm
                Paths(curPath).Segments(1).fB = fterm
                SelectionMode = 3
                UpdateSMText()
                MsgBox("Next, select path where intersections can occur.  See instructions under Selection Mode.")
                'Next top step is for the user to select the intersection path.
            ElseIf SelectionMode = 3 Then
                If a = 0 Then
                    MsgBox("No path selected.  See instructions under Selection Mode.")
                    Exit Sub
                End If
                For k = 1 To Paths(a).nSeg
                    DrawSegment(Paths(a).Segments(k), "IntersectSeg", Paths(a).IsATemplate)
                Next k
                answer = MsgBox("Is the path drawn as an Intersect Segment what you want?", MsgBoxStyle.YesNo)
                If answer = vbNo Then
                    MsgBox("Try again by clicking on the desired path.  See instructions under Selection Mode.")
                    UpdateDrawing()
                    Exit Sub
                End If
                Paths(curPath).intersectedPath = Paths(a).Name 'Store name of terminal pathid in template's path

                'Following only occurs in the last step.  At the end are reset these parameters:
                SelectionMode = 1
                UpdateSMText()
            ElseIf SelectionMode = 20 Then
                If a = 0 Or b = 0 Then
                    MsgBox("Try again")
                    Exit Sub
                End If
                DrawSegment(Paths(a).Segments(b), "ReverseSeg", Paths(a).IsATemplate)
                answer = MsgBox("Is the segment highlighted as a reverse segment (see legend) what you wanted?",
                    MsgBoxStyle.YesNo)
                If answer = vbNo Then
                    MsgBox("Try again by clicking on the desired segment.")
                    UpdateDrawing()
                    Exit Sub
                End If
                'Store the reverse choice, unless it is self-referential, then store nothing under reverse:
                Dim thisSeg As Segment = Paths(curPath).Segments(curSeg)
                thisSeg.reversePath = Paths(a).Name
                thisSeg.reverseSeg = b
                Dim pathName As String
                pathName = Paths(curPath).Name
                ' Only path names are compared, so picking any segment on the same path clears the
                ' reverse entry.
                If Not thisSeg.reversePath = Paths(curPath).Name Then
                    MsgBox("Path " & pathName & " segment " & curSeg & " now has reverse path " & _
                               thisSeg.reversePath & " segment " & thisSeg.reverseSeg)
                Else
                    MsgBox("Choosing Path " & pathName & " segment " & curSeg & " as its own reverse path clears the reverse entry.")
                    thisSeg.reversePath = ""
                    If Not Paths(curPath).Segments(curSeg).direction = 0 Then
                        MsgBox("Since path " & pathName & " is not bi-directional, you will need to " & _
                               "specify a reverse path option eventually.")
                    End If
                End If
                'Reset settings to normal selection mode path 1
                SelectionMode = 1
                UpdateSMText()
            Else
                'PROBLEM!
            End If
        End If

    End Sub

    Private Sub StandardRightClickMenu(ByVal location As Point)
        Dim rightClickMenu As New ContextMenuStrip
        Dim MenuOption(9) As ToolStripItem
        Dim endIndex As Integer
        ' Lock-point items 8 and 9 appear only after a table cell has been chosen, which sets
        ' nPointSelected to 1.
        If nPointSelected = 1 Then
            endIndex = 9
        Else
            endIndex = 7
        End If

        Dim k As Integer
        For k = 1 To endIndex
            MenuOption(k) = rightClickMenu.Items.Add(rightClickText(k))
            MenuOption(k).Tag = k
            AddHandler MenuOption(k).Click, AddressOf rightClickMenuPBox
        Next k

        rightClickMenu.Show(PBox, location)
    End Sub
    Private Sub rightClickMenuPBox(ByVal sender As Object, ByVal e As EventArgs)
        Dim menuItem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        Dim mytag As Integer = CInt(menuItem.Tag)

        If curPath = 0 Then
            MsgBox("First ensure you have selected a path.")
            Exit Sub
        End If

        ' Tags 2 to 7 act on one segment. Delete path and the lock-point items need only a path.
        If curSeg = 0 Then
            If mytag = 2 Or mytag = 3 Or mytag = 4 Or mytag = 5 Or mytag = 6 Or mytag = 7 Then
                MsgBox("First ensure you have selected a single segment.")
                Exit Sub
            End If
        End If

        If mytag = 1 Then 'Delete path
            ' deletePath already runs ConsistencyCheck, so this repeats it.
            deletePath(curPath)
            ConsistencyCheck()

        End If           'Code to delete path here.

        If mytag = 2 Then 'Insert point
            Dim pA, fA As Single

            'When inserting a point, it cannot be an intersection, starting, or ending point
            If Not Paths(curPath).templateLeavingFromMe = "" Then
                MsgBox("You cannot edit a path once a template is connected to it.  First, delete the connected template.")
                Exit Sub
            End If

            InverseMapPoint(Mouse.X, Mouse.Y, pA, fA)
            Paths(curPath).InsertSeg(pA, fA, curSeg)
            PutPathInTable(curPath)
            UpdateDrawing()
            HighlightPoint(pA, fA)
        End If         'Code to insert point here.

        If mytag = 3 Then 'Insert point: Starts template of this path
            Dim pA, fA As Single
            If Paths(curPath).Segments(curSeg).direction = 0 Then
                MsgBox("A template cannot originate on a bi-directional path.")
                Exit Sub
            End If
            If Paths(curPath).Segments(curSeg).direction = 9999 Then
                MsgBox("First, please make the selected segment for increasing or decreasing pressure.")
                Exit Sub
            End If

            InverseMapPoint(Mouse.X, Mouse.Y, pA, fA)
            'InverseMapPoint gives us p from screen location, but f has not yet been coherently defined.
            With Paths(curPath) 'should only be defined if location.X, location.Y was on a path
                ' f is taken from the segment at the clicked pressure, so the template starts on
                ' the segment whatever the vertical click position.
                fA = Paths(curPath).Segments(curSeg).f_of_p(pA)
                'Create a new path
                nPath = nPath + 1
                ReDim Preserve Paths(0 To nPath)
                Paths(nPath) = New Path
                With Paths(nPath)
                    .departurePath = Paths(curPath).Name
                    .departureSegment = curSeg
                    Dim frm = New genPRVenterPathName()
                    frm.ShowDialog()
                    If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                        Paths(nPath).Name = frm.PathName.Text
                    End If
                    'consider making the drawing of the new path a script of its own
                    Dim pB As Single 'Currently the new path will be only one segment.
                    Dim fB As Single 'For now, set pB = pA.
                    pB = pA
                    fB = fA
                    .AddSeg(pA, fA, pB, fB)
                    .IsATemplate = True
                End With
                UpdateDrawing()
                ' This appends directly because the list mirrors Paths order, so the new item's
                ' index is nPath-1.
                ListOfPaths.Items.Add(Paths(nPath).Name)
                curPath = nPath
                curSeg = 1
                SelectionMode = 2
                UpdateSMText()
                MsgBox("Select terminal segment using your mouse.")
            End With


        End If          'Code to launch template here.

        If mytag = 4 Then 'Specify reverse segment
            MsgBox("Select an individual segment to serve as the reverse direction for path " & _
                Paths(curPath).Name & ", segment " & curSeg)
            ' Mode 20 assigns the reverse to curSeg as it stands now. Later clicks in mode 20 do
            ' not move curSeg.
            SelectionMode = 20
            UpdateSMText()
        End If          'Code to specify a reverse segment here.


        If mytag = 5 Then
            Paths(curPath).Segments(curSeg).direction = 1
            PutPathInTable(curPath) 'also sets the direction radios from the segments
        End If   'Code to change mode to increasing pressure only here.
        If mytag = 6 Then
            Paths(curPath).Segments(curSeg).direction = -1
            PutPathInTable(curPath) 'also sets the direction radios from the segments
        End If   'Code to change mode to decreasing pressure only here.
        If mytag = 7 Then
            Paths(curPath).Segments(curSeg).direction = 0
            Paths(curPath).Segments(curSeg).reversePath = ""
            PutPathInTable(curPath) 'also sets the direction radios from the segments
        End If   'Code to change mode to bidirectional only here.
        If mytag = 8 Or mytag = 9 Then
            Dim locktype = "not set"
            If mytag = 8 Then locktype = "pressure"
            If mytag = 9 Then locktype = "both"
            ' The lock point is the last table cell selected in UserSelectsCell, not the mouse
            ' position.
            Paths(curPath).setLockPoint(PointSelected_X(1), PointSelected_Y(1), locktype)
            PutPathInTable(curPath)
        End If    'Code that allows the point to never move in segment table or drawing.

    End Sub

    Private Sub ListOfPaths_Click(sender As Object, e As EventArgs) Handles ListOfPaths.Click
        If SelectionMode = 1 Then
            curPath = ListOfPaths.SelectedIndex + 1
            If curPath = 0 Then Exit Sub
            ' A single-segment path selects its segment. Otherwise no segment is selected until
            ' one is chosen, so a segment of the previous path is never acted on.
            If Paths(curPath).nSeg = 1 Then curSeg = 1 Else curSeg = 0
            ShowSelectedPath(ListOfPaths.SelectedIndex + 1)
        End If
    End Sub

    Private Sub ListOfPaths_MouseDown(sender As Object, e As MouseEventArgs) Handles ListOfPaths.MouseDown

        If SelectionMode = 1 Then
            curPath = ListOfPaths.SelectedIndex + 1
        End If

        'Force curSeg to be 1 if doing a right click on the list of paths.
        If curPath > 0 Then
            If Paths(curPath).nSeg = 1 Then
                curSeg = 1
            End If
        End If
        If e.Button = MouseButtons.Right Then
            Dim rightClickMenu As New ContextMenuStrip
            Dim MenuOption(2) As ToolStripItem
            For k As Integer = 1 To 2
                MenuOption(k) = rightClickMenu.Items.Add(ShowHideRightClickText(k))
                MenuOption(k).Tag = k
                AddHandler MenuOption(k).Click, AddressOf ShowHideRightClickMenuListOfPaths
            Next k

            rightClickMenu.Show(ListOfPaths, e.Location)
        Else

        End If

    End Sub

    Private Sub ListOfPaths_DoubleClick(sender As Object, e As EventArgs) Handles ListOfPaths.DoubleClick
        If Not SelectionMode = 1 Then Exit Sub
        If curPath = 0 Then Exit Sub
        Dim frm = New genPRVmanualEdit()
        ' The manual edit form gets the live array. The list, plot and table are refreshed after
        ' it closes.
        frm.receivePaths(curPath, nPath, Paths)
        frm.ShowDialog()
        UpdateListBox()
        UpdateDrawing()
        PutPathInTable(curPath)
    End Sub

    Private Sub ShowHideRightClickMenuListOfPaths(ByVal sender As Object, ByVal e As EventArgs)
        Dim menuItem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        Dim mytag As Integer = CInt(menuItem.Tag)

        'Listbox items were sorted as originally built
        'Hence: index = 1 = first path (normally labeled 0 since we start counting at 1)
        'Hence: To get the pathID need to add 1 to ListOfPAths.selectedIndex

        Dim pid As Integer = ListOfPaths.SelectedIndex + 1
        Dim i As Integer
        If pid = 0 Then Exit Sub 'no path selected (e.g. after a delete)

        With Paths(pid)
            For i = 1 To .nSeg
                If mytag = 1 Then .Segments(i).Show = True
                If mytag = 2 Then .Segments(i).Show = False
            Next i
        End With
        UpdateDrawing()

    End Sub

    Private Sub UserSelectsCell()
        If curPath = 0 Then Exit Sub

        'Local declarations:
        Dim RegularFont As Font
        RegularFont = New System.Drawing.Font(Grid1.Font, FontStyle.Regular)

        'Do this is Mouse Click didn't get the cell.  Reset the font of all cells:
        For ii As Integer = 0 To Grid1.RowCount - 1
            Grid1.Rows(ii).DefaultCellStyle.Font = RegularFont
        Next

        'Highlight any rows that are lock points:
        Dim BoldFont As Font
        BoldFont = New System.Drawing.Font(Grid1.Font, FontStyle.Bold)
        Dim segmentRowNumber, whichPoint, gridRowNumber As Integer
        With Paths(curPath)
            For k As Integer = 1 To .nLockPoint
                segmentRowNumber = .lockPointSegment(k)
                whichPoint = .lockPointEnd(k) 'Endpoint A = 1 = row 1; Endpoint B = 2 = row 2.
                ' Same mapping as PutPathInTable: end A is row s-1 and end B is row s.
                gridRowNumber = segmentRowNumber + whichPoint - 2
                Grid1.Rows(gridRowNumber).DefaultCellStyle.Font = BoldFont
            Next k
        End With

        Dim rownum As Integer
        Dim selectedPressure, selectedFraction As Single
        rownum = Grid1.CurrentCellAddress.Y
        selectedPressure = CSng(Grid1.Item(0, rownum).Value)
        selectedFraction = CSng(Grid1.Item(1, rownum).Value)
        UpdateDrawing()
        HighlightPoint(selectedPressure, selectedFraction)
        ' Enables the lock-point items in StandardRightClickMenu.
        nPointSelected = 1
        PointSelected_X(1) = selectedPressure
        PointSelected_Y(1) = selectedFraction

    End Sub

    Private Sub Grid1_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Grid1.CellMouseClick

        Call UserSelectsCell()

    End Sub

    Private Sub Grid1_KeyUp(sender As Object, e As KeyEventArgs) Handles Grid1.KeyUp
        Dim rownum As Integer

        'On table input, automatically copy the table entries to array Paths entries
        'NOTE THE KEYS PROGRAMMED TO DO THIS ARE:  1 write to table; 13 - enter key, 
        'and 9 tab key.  Initially the program checked for events 1 up, and 2 down - 40,
        'but this turned out to be too many events.

        'Press the enter 13 or tab 9 key to indicate writing to Paths() previously stored in the table
        If e.KeyValue = 13 Or e.KeyValue = 9 Then 'Enter or tab key pressed, and value is old picture
            GetPathFromTable(curPath)
            UpdateDrawing()
        End If

        If e.KeyValue = 46 Then ' Delete Key Pushed 46.
            'The update drawing occurs on key press.  But delete key press does not update.
            'Code only deletes row not columns.  Message to delete path if user deletes the segement
            'dropdown options.

            If Grid1.RowCount <= 3 Then 'two points and the new row
                MsgBox("Instead of deleting this segment, delete the path.")
                Exit Sub
            End If

            'Delete row
            rownum = Grid1.CurrentCellAddress.Y 'Get ID of row that contains the current cell
            'Shift all down data in table up by one slot.
            For i As Integer = rownum To Grid1.RowCount - 2 ' Loop to -2 b/c to be deleted 
                Grid1.Item(0, i).Value = Grid1.Item(0, i + 1).Value 'pressure data in each row.
                Grid1.Item(1, i).Value = Grid1.Item(1, i + 1).Value 'fraction open data
            Next i
            Grid1.RowCount = Grid1.RowCount - 1
            'write the new data to the path
            GetPathFromTable(curPath)
        End If

        Call UserSelectsCell()

        Direction.Visible = True

    End Sub
    ''' <summary>
    ''' Later paths shift down one index through Copy. The array keeps its length, and nPath alone
    ''' marks the end. Templates departing from the deleted path keep its name in departurePath, and
    ''' ConsistencyCheck reports them.
    ''' </summary>
    Private Sub deletePath(ByVal pathID)
        'This function will delete a path.
        'If the path is a template, it must already have been reconfigured to greater fraction open than that
        'from which it departs.
        Dim s, p As Integer
        'Before deleting this path, make sure that if this path is the  departure path of any other 
        'path, then reset that other's template...leavingFromMe to blank.
        For p = 1 To nPath
            For s = 1 To Paths(p).nSeg
                ' The inner loop repeats the same path-level test once per segment.
                If Paths(p).templateLeavingFromMe = Paths(pathID).Name Then
                    Paths(p).templateLeavingFromMe = ""
                    Paths(p).templateLeavingFromSegment = 0
                End If
            Next s
        Next p


        'Shift all of the paths to the path before.  Note self-referencing situation still works.
        For p = pathID To nPath - 1
            Paths(p).Copy(Paths(p + 1))
        Next p

        nPath = nPath - 1
        curPath = 0
        curSeg = 0
        ConsistencyCheck()
        UpdateDrawing()
        UpdateListBox()
        UpdateReverseDisplay(curPath)
    End Sub

    ''' <summary>
    ''' The table lists the A point of each segment, then the B point of the last one. This assumes
    ''' B of segment i equals A of segment i+1. For example, 3 segments fill rows 0..3.
    ''' </summary>
    Public Sub PutPathInTable(ByVal PathID As Integer)
        Dim i As Integer
        Dim BoldFont As Font
        Dim RegularFont As Font
        Dim selectedDirection As Integer
        Dim LF As String

        'Based on what is the current array Path(), update the table to reflect those data:
        Grid1.RowCount = Paths(PathID).nSeg + 2 'nSeg + 1 points, then the grid's new row
        With Paths(PathID)
            For i = 1 To .nSeg
                Grid1.Item(0, i - 1).Value = .Segments(i).pA
                Grid1.Item(1, i - 1).Value = .Segments(i).fA
            Next i
            Grid1.Item(0, .nSeg).Value = Paths(PathID).Segments(.nSeg).pB
            Grid1.Item(1, .nSeg).Value = Paths(PathID).Segments(.nSeg).fB
        End With

        'Initialize all the rows to regular font:
        RegularFont = New System.Drawing.Font(Grid1.Font, FontStyle.Regular)
        For i = 0 To Grid1.RowCount - 1
            Grid1.Rows(i).DefaultCellStyle.Font = RegularFont
        Next i

        'Highlight any rows that are lock points:
        BoldFont = New System.Drawing.Font(Grid1.Font, FontStyle.Bold)
        Dim s, e, r As Integer
        With Paths(PathID)
            For i = 1 To .nLockPoint
                's is segment; e is lock end of the segment; Bold should go to r
                s = .lockPointSegment(i)
                e = .lockPointEnd(i) 'Endpoint A = 1 = row 1; Endpoint B = 2 = row 2.
                ' End 1 (A) maps to row s-1 and end 2 (B) to row s. For example, segment 3 end B
                ' is row 3. Row 0 (segment 1, end A) is not bolded here.
                r = s + e - 2 'Row on which we want to set the bold font
                If r > 0 Then Grid1.Rows(r).DefaultCellStyle.Font = BoldFont
            Next i
        End With

        'Set the radio buttons based on directionality of first path segment:
        With Paths(PathID).Segments(1)
            If .direction = 1 Then selectedDirection = 1
            If .direction = -1 Then selectedDirection = -1
            If .direction = 0 Then selectedDirection = 0
        End With

        ' The radios follow segment 1's direction. Any change between neighbouring segments
        ' switches them to 9999, "varies".
        For s = 1 To Paths(PathID).nSeg - 1
            If Not Paths(PathID).Segments(s).direction = Paths(PathID).Segments(s + 1).direction Then
                selectedDirection = 9999
            End If
        Next s
        ' Setting Checked raises CheckedChanged, not Click, so this does not run StoreCheckBoxes.
        RadioButton1.Checked = selectedDirection = 1
        RadioButton2.Checked = selectedDirection = -1
        RadioButton3.Checked = selectedDirection = 0
        RadioButton4.Checked = selectedDirection = 9999

        'Initialize path data on right hand side
        labelTerm02.Text = "(none)"
        labelIsTemplate.Visible = Paths(PathID).IsATemplate
        LF = vbLf 'linefeed character

        'If it is a template then update path data on right hand side:
        If Paths(PathID).IsATemplate Then
            labelTerm02.Text = Paths(PathID).preferredTerminalPath & "  (segment " & _
                Paths(PathID).preferredTerminalSegment & ")"
            Dim terminalPathID As Integer = GetPathWithName(Paths(PathID).preferredTerminalPath)
            If terminalPathID < 1 Or terminalPathID > nPath Then
                MsgBox("An error has occurred.  You have a template, named " & Paths(PathID).Name & _
                       " that is a tempalte, but has an invalid terminal path name =" & Paths(PathID).preferredTerminalPath)
                ' Leaving here skips UpdateReverseDisplay and the side-panel visibility updates
                ' below.
                Exit Sub
            End If
            Dim pterm As Single
            pterm = Paths(PathID).Segments(Paths(PathID).nSeg).pB 'the template's terminal point
            labelTerm03.Text = "at " & pterm & " psig"
            labelIntersect02.Text = Paths(PathID).intersectedPath

            labelLock_02.Text = ""
            With Paths(PathID)
                For i = 1 To .nLockPoint
                    labelLock_02.Text = labelLock_02.Text & "(" & i & ") " & .getLockPressure(i) & " psig " & LF & _
                        "    lock type: " & .lockPointTypes(i) & LF
                Next i
            End With
        End If

        UpdateReverseDisplay(PathID)

        'Change visibility of these parts on the side panel.
        labelTerm02.Visible = labelIsTemplate.Visible
        labelTerm03.Visible = labelIsTemplate.Visible
        labelIntersect01.Visible = labelIsTemplate.Visible
        labelIntersect02.Visible = labelIsTemplate.Visible
        labelLock_01.Visible = labelIsTemplate.Visible
        labelLock_02.Visible = labelIsTemplate.Visible

        ListOfPaths.SelectedIndex = PathID - 1
    End Sub

    ''' <summary>
    ''' Reads the grid back into a path. Rows count only when both cells are non-empty, and filled
    ''' rows are assumed to be contiguous from the top. For example, 4 filled rows give nSeg = 3,
    ''' with segment i taking row i-1 as A and row i as B. StoreCheckBoxes works on curPath, so
    ''' pathid must equal curPath.
    ''' </summary>
    Public Sub GetPathFromTable(ByVal pathid As Single)
        'Description of Sub GetPathFromTable. Basic purpose is to read the table contents
        'to the PathID entry of array Path().  


        'Below we transfer data from Tablesegment entries that are not null into Path(curPath).Tablesegment entries. 
        'PART I. We need to set the correct number of segments for this path.
        'PART II. Now need to actually transfer the data, but if table data is null, fill segment with 
        'previous data A point with first path.

        If pathid = 0 Then Exit Sub

        'Declarations:
        'Need to make this work by rows not columns because column number is always 2, but row number can vary.
        Dim Tablesegment_Pressure As String, Tablesegment_Fraction As String

        Dim Pressure1, Fraction1, Pressure2, Fraction2 As Single
        Dim OldPath As New Path
        Dim i As Integer

        OldPath.Copy(Paths(CInt(pathid)))
        With Paths(CInt(pathid))

            'First determine the number of segments in the path (the number of rows in the table)
            'Read the nSeg value here so that we can dimension the array PathID correctly.
            Dim newSegNum As Integer = 0
            For i = 1 To Grid1.RowCount
                Tablesegment_Pressure = CStr(Grid1.Item(0, i - 1).Value)
                Tablesegment_Fraction = CStr(Grid1.Item(1, i - 1).Value)
                If Not Tablesegment_Pressure = "" And Not Tablesegment_Fraction = "" Then
                    newSegNum = newSegNum + 1
                End If
            Next i

            'Resize the segment array to be the same as the table:
            .nSeg = newSegNum - 1
            ReDim Preserve .Segments(0 To .nSeg)

            For i = 1 To .nSeg 'Fill in segments from the table rows that have contents.
                Tablesegment_Pressure = CStr(Grid1.Item(0, i - 1).Value)
                Tablesegment_Fraction = CStr(Grid1.Item(1, i - 1).Value)
                If Not Tablesegment_Pressure = "" And Not Tablesegment_Fraction = "" Then
                    ' Each segment is rebuilt as a new object. Only the four coordinates come from
                    ' the table; the other per-segment fields (direction, reverse segment, Show)
                    ' are carried over from OldPath's segment at the same index.
                    .Segments(i) = New Segment
                    If i <= OldPath.nSeg Then .Segments(i).Copy(OldPath.Segments(i))
                    .Segments(i).pA = CSng(Grid1.Item(0, i - 1).Value)
                    .Segments(i).fA = CSng(Grid1.Item(1, i - 1).Value)
                    .Segments(i).pB = CSng(Grid1.Item(0, i).Value)  'Read next data from next row
                    .Segments(i).fB = CSng(Grid1.Item(1, i).Value)  'Read next data from next row
                Else
                    'This segment was not transferred to the table
                End If
            Next i

            'Set the direction in .Segments(i).direction when the links are clicked by user upon loading the new array:
            StoreCheckBoxes()

        End With

        'IF THIS IS A TEMPLATE, THEN ENSURE THAT THE TERM1 AND TERMN DO NOT CHANGE FRACTION OPEN
        'OTHER THAN THAT ASSUMED BY THE TEMPLATE.
        With Paths(CInt(pathid))
            If .IsATemplate Then
                If Not (.Segments(1).fA = OldPath.Segments(1).fA) Then
                    MsgBox("You have modified the fraction open value for this template's departure point.  Only changes in departure pressure are recognized.")
                    .Segments(1).fA = OldPath.Segments(1).fA
                End If
                If Not (.Segments(.nSeg).fB = OldPath.Segments(OldPath.nSeg).fB) Then
                    MsgBox("You have modified the fraction open value for this template's termination point.  Only changes in departure pressure are recognized.")
                    .Segments(.nSeg).fB = OldPath.Segments(OldPath.nSeg).fB
                End If
                Dim pathIndex As Integer
                pathIndex = GetPathWithName(.departurePath)
                ' A template's end fractions are recomputed from the departure and terminal
                ' segments at the edited end pressures. Only pressure edits at the ends take
                ' effect.
                .Segments(1).fA = Paths(pathIndex).Segments(.departureSegment).f_of_p(.Segments(1).pA)
                pathIndex = GetPathWithName(.preferredTerminalPath)
                .Segments(.nSeg).fB = Paths(pathIndex).Segments(.preferredTerminalSegment).f_of_p(.Segments(.nSeg).pB)
                Call PutPathInTable(CInt(pathid))
            End If
        End With

    End Sub

    Public Sub UpdateReverseDisplay(ByVal PathID As Integer)
        Dim displayText1, displayText2, displayText3, displayText4, displayText5, displayText6 As String
        Dim s As Integer
        ListOfReverses.Items.Clear()
        If PathID = 0 Then
            ListOfReverses.Items.Clear()
            Exit Sub
        End If

        With Paths(PathID)

            'Show the current segment and its reverse segment:
            If Not .IsATemplate Then
                ' One item per segment in order, so item s-1 is segment s, as
                ' ListOfReverses_SelectedIndexChanged assumes.
                displayText1 = .Name & ".["
                For s = 1 To .nSeg
                    displayText2 = CStr(s) & "] "
                    With .Segments(s)
                        displayText3 = "Dir (none) "
                        If .direction = 1 Then displayText3 = " (+ p) "
                        If .direction = -1 Then displayText3 = " (- p) "
                        If .direction = 0 Then displayText3 = " (+/- p) "
                        If .direction = 0 Then
                            displayText4 = " " 'Bi-directional paths require no reverse path info
                        Else
                            displayText4 = " --> " & _
                                .reversePath & ".[" & _
                                .reverseSeg & "] "
                        End If
                        displayText5 = GetTemplateLeavingFromMe(Paths(PathID).Name, s)
                        If Not displayText5 = "" Then
                            displayText5 = displayText5 & " [template] "
                        End If
                    End With
                    ListOfReverses.Items.Add(displayText1 & displayText2 & displayText3 & displayText4 & displayText5)
                Next s
            End If

            'Show only the current segment if displaying a template.
            'Reverse segments are not relevant for templates.
            If .IsATemplate Then
                displayText1 = .Name & ".["
                For s = 1 To .nSeg
                    displayText2 = CStr(s) & "] "
                    ListOfReverses.Items.Add(displayText1 & displayText2)
                Next s
            End If

        End With
    End Sub
    Private Sub SelectPoint(ByVal Mouse As Point, ByRef p As Single, ByRef f As Single, _
                            ByRef onPath As Integer)
        Dim bestd2 As Single
        Dim d2pA, d2pB, pm, fm As Single
        Dim i, k As Integer
        'This function identifies the segment that has a point closest to the screen point X,Y
        'Returns in p & f values top the point, and the path on which it is found.
        'Inverse maps the screen coordinates into plot coordinates.
        InverseMapPoint(Mouse.X, Mouse.Y, pm, fm)

        'Scan all segments of all paths and identify min distance.
        For i = 1 To nPath
            If Paths(i).Segments(1).Show Then
                For k = 1 To Paths(i).nSeg
                    With Paths(i).Segments(k)
                        d2pA = ((pm - .pA) ^ 2 + (fm - .fA) ^ 2)
                        d2pB = ((pm - .pB) ^ 2 + (fm - .fB) ^ 2)

                        'If this is the first point then nNeither the A or B point can be closest so far.
                        If i = 1 And k = 1 Then
                            p = .pA
                            f = .fA
                            bestd2 = d2pA
                            onPath = i
                        End If
                        If d2pA < bestd2 Then
                            p = .pA
                            f = .fA
                            bestd2 = d2pA
                            onPath = i
                        End If
                        If d2pB < bestd2 Then
                            p = .pB
                            f = .fB
                            bestd2 = d2pB
                            onPath = i
                        End If
                    End With
                Next k
            End If
        Next i

    End Sub

    Private Sub SelectPathAndSegment(ByVal Mouse As Point, ByRef SegmentSelected As Integer, ByRef PathSelected As Integer, _
                                     ByRef JustReset As Boolean)
        'SelectPathAndSegment finds the segment on paths in array path closest to the input mouse point.
        Dim k As Integer
        Dim ypw As Single
        Dim pm, fm As Single
        Dim bestdistance, d As Single

        'Paths on which selection is actually made:
        Dim selectedSegments(nPath) As Integer, nSelectedPaths As Integer

        'Following two defined at end of this Sub:
        Dim selectedSegment As Integer, selectedPathID As Integer

        'Reset the picture if the mouse pointer is not actually in the plot area:
        InverseMapPoint(Mouse.X, Mouse.Y, pm, fm)
        'Redimension variables for next step.  Recreate pointer numbers.
        nSelectedPaths = 0
        For k = 1 To nPath
            selectedSegments(k) = 0
        Next k

        For k = 1 To nPath
            ' Visibility is tested on segment 1 only, so Show acts per path even though every
            ' segment carries it.
            If Paths(k).Segments(1).Show Then
                ' The first pass uses a tolerance box in plot units. For example, pWidth 20 and
                ' fHeight 1.95 give 0.02 psig by 0.0039 fraction. A single hit ends the search.
                selectedSegments(k) = Paths(k).InRange(pm, fm, pWidth / 1000, fHeight / 500) 'Tolerance in plot coordinates
                If selectedSegments(k) > 0 Then
                    nSelectedPaths = nSelectedPaths + 1
                    'This if/then block reserved to add code on how to handle
                    'when the current mouse point selects two paths in certain select modes.
                    SegmentSelected = selectedSegments(k)
                    PathSelected = k
                    If SelectionMode = 1 Then 'just in case there is a problem - catch it here
                        curPath = PathSelected
                        curSeg = SegmentSelected
                    End If
                End If
            End If
        Next k
        If nSelectedPaths = 1 Then Exit Sub
        'If nSelectedPaths > 1 then reset segment selection with deflection < 20% of peak-to-peak distance.
        'This if a mouse click (left click) is off the screen.
        'Therefore, set SegmentSelected = 0 numbers at the end of this sub.
        bestdistance = 9999

        Dim js As Integer
        For js = 1 To nPath
            If Paths(js).Segments(1).Show Then
                For k = 1 To Paths(js).nSeg
                    Dim m As Segment
                    m = Paths(js).Segments(k)
                    ' This is the perpendicular distance from the click to the infinite line
                    ' through A and B, in unscaled plot units.
                    d = (m.fB - m.fA) * pm - (m.pB - m.pA) * fm + m.pB * m.fA - m.fB * m.pA
                    d = System.Math.Abs(d)
                    d = d / CSng(Math.Sqrt((m.fB - m.fA) ^ 2 + (m.pB - m.pA) ^ 2))
                    If (k = 1 And js = 1) Then
                        bestdistance = d
                        selectedPathID = js
                        selectedSegment = k
                    End If
                    If d < bestdistance Then
                        bestdistance = d
                        selectedPathID = js
                        selectedSegment = k
                    End If
                Next k
            End If
        Next js

        JustReset = False
        If selectedPathID = 0 Then
            'No visible path could be selected.
            JustReset = True
            UpdateDrawing()
            Exit Sub
        End If
        With Paths(selectedPathID)
            ' Clicks beyond the nearest path's pressure range plus 10% count as a reset. For
            ' example, minP 5 and maxP 15 accept 4..16. Fractions outside -0.1..1.1 also reset.
            ypw = System.Math.Abs(Paths(selectedPathID).maxP - Paths(selectedPathID).minP) * 0.1
            '10% margin on either side allowed for selection of a path.
            If pm > Paths(selectedPathID).maxP + ypw Then JustReset = True
            If pm < Paths(selectedPathID).minP - ypw Then JustReset = True
            If fm > 1.1 Then JustReset = True
            If fm < -0.1 Then JustReset = True
        End With
        If JustReset Then
            UpdateDrawing()
        Else
            'This function always selects only one path and one segment.  This is the only time that
            'SelectedSegments() functions are updated.
            SegmentSelected = selectedSegment
            PathSelected = selectedPathID
            If SelectionMode = 1 Then 'just in case there is a problem - catch it here
                curPath = PathSelected
                curSeg = SegmentSelected
            End If
        End If

    End Sub


    Private Sub MapPoint(ByVal p As Single, ByVal f As Single, ByRef x As Single, ByRef y As Single)
        'This function asserts that
        '   p = pMin + pWidth*(x/(0.8* PBox.Width));  
        '       where p = engineering value of pressure to be plotted
        '       x = location in the pressure direction (in pixels) [width direction]
        '       pWidth = pMax-pMin;
    
        'Similarly
        '   y = 0.8*PBox.Height*[(f-fMin)/fHeight]

        'Y-Values must be adjusted taking into consideration the origin of the bounding box

        x = (0.8 * PBox.Width * ((p - pMin) / pWidth))
        ' Plot coordinates use the middle 80% of the box, offset 10% by xorigin and yorigin, with
        ' y flipped. For example, with a 462x341 box, p = pMin + pWidth/2 maps to x = 231, and f =
        ' fMin maps to y = 306.9.
        y = (0.8 * PBox.Height * ((f - fMin) / fHeight))
        x = x + xorigin
        y = y + yorigin
        y = PBox.Size.Height - y


    End Sub
    Private Sub InverseMapPoint(ByVal x As Single, ByVal y As Single, ByRef p As Single, ByRef f As Single)
        'This function is the inverse of the mapping function MapPoint.

        y = PBox.Size.Height - y
        x = x - xorigin
        y = y - yorigin

        ' This is the exact inverse of MapPoint, so the two must change together.
        p = pMin + x * pWidth / 0.8 / PBox.Width
        f = fMin + y * fHeight / 0.8 / PBox.Height

    End Sub
    Private Sub HighlightPoint(ByVal p As Single, ByVal f As Single)
        'This function with given p,f places a red circle on that point

        'Declarations:
        Dim x1, y1 As Single 'Size in pixels
        Dim pt As Point
        Dim regBox As Rectangle
        Dim diam As Single  'Diameter of the ellipse

        MapPoint(p, f, x1, y1)
        ' The circle radius is 1% of box width, about 4.6 pixels for a 462-pixel box.
        diam = CSng(PBox.Width / 100)
        pt.X = CInt(x1 - diam)
        pt.Y = CInt(y1 - diam)
        regBox.Width = CInt(diam * 2)
        regBox.Height = CInt(diam * 2)
        regBox.Location = pt
        myGraphics.FillEllipse(drawBrush_Red, regBox)
        PBox.Invalidate()
    End Sub
    Private Sub DrawLine(ByVal pA, ByVal fA, ByVal pB, ByVal fB)

        'Declarations:
        Dim x1, y1, x2, y2 As Single

        MapPoint(pA, fA, x1, y1)
        MapPoint(pB, fB, x2, y2)
        ' Uses whatever myPen the caller set last.
        myGraphics.DrawLine(myPen, x1, y1, x2, y2)
        PBox.Invalidate()

    End Sub
    Private Sub DrawArrow(ByVal pA, ByVal fA, ByVal pB, ByVal fB, ByVal dir)
        'Draw the arrow first:
        Dim arrowHeadhalfwidth As Single
        Dim arrowhead(3) As Point

        DrawLine(pA, fA, pB, fB)

        'Declarations:
        Dim x2, y2 As Single

        MapPoint(pB, fB, x2, y2)
        arrowHeadhalfwidth = PBox.Size.Width * 0.025
        ' dir 1 points the head along +x. Any other value points it up the screen.
        If dir = 1 Then
            arrowhead(1).X = x2 + arrowHeadhalfwidth
            arrowhead(1).Y = y2
            arrowhead(2).X = x2
            arrowhead(2).Y = y2 + arrowHeadhalfwidth / 2
            arrowhead(3).X = x2
            arrowhead(3).Y = y2 - arrowHeadhalfwidth / 2
        Else
            arrowhead(1).X = x2
            arrowhead(1).Y = y2 - arrowHeadhalfwidth
            arrowhead(2).X = x2 + arrowHeadhalfwidth / 2
            arrowhead(2).Y = y2
            arrowhead(3).X = x2 - arrowHeadhalfwidth / 2
            arrowhead(3).Y = y2
        End If
        arrowhead(0) = arrowhead(1)

        myGraphics.FillPolygon(drawBrush_Black, arrowhead)
    End Sub

    Private Sub DrawAxes()

        ' Draws with PenBlack_Small. DrawSegment sets its own pen afterwards.
        myPen = PenBlack_Small
        'Draw the axes
        DrawArrow(pMin, fMin, pMax * 0.98, fMin, 1) 'Draw the corresponding x axis arrowhead
        DrawArrow(pMin, fMin, pMin, fMax * 0.95, 2)


        'axis labeling
        Dim midp As Single

        midp = pMin + pWidth / 2
        Dim angle As Double = 0.5
        Dim axisLabelHeight As Single = 10
        Dim axisLabelLower As Single = 105
        myGraphics.DrawString("Fraction Open", New Drawing.Font("Verdana", 8),
            New SolidBrush(Drawing.Color.Black), New Point(20, 20))
        myGraphics.DrawString("Pressure (psig)", New Drawing.Font("Verdana", 8),
            New SolidBrush(Drawing.Color.Black), New Point(CInt(PBox.Width * 0.7), CInt(PBox.Height * 0.92)))
    End Sub


    Private Sub DrawSegment(ByVal Seg As Segment, ByVal segType As String, ByVal isTemplate As Boolean)
        ' Hidden segments also suppress their highlights and legend samples.
        If Not Seg.show Then Exit Sub

        If segType = "NormalSeg" Then myPen = PenNormalSeg
        If segType = "ReverseSeg" Then myPen = PenReverseSeg
        If segType = "TerminalSeg" Then myPen = PenTerminalSeg
        If segType = "IntersectSeg" Then myPen = PenIntersectSeg
        If segType = "SelectedSeg" Then myPen = PenSelectedSeg
        If segType = "TemplateSeg" Then myPen = PenTemplateSeg

        DrawLine(Seg.pA, Seg.fA, Seg.pB, Seg.fB)
        'Redrap the selected segments in the program's prefered manner:

        If segType = "SelectedSeg" Then
            myPen = PenWhite_Small
            DrawLine(Seg.pA, Seg.fA, Seg.pB, Seg.fB)
            HighlightPoint(Seg.pA, Seg.fA)
            HighlightPoint(Seg.pB, Seg.fB)
        End If
        If segType = "TerminalSeg" Or segType = "IntersectSeg" Then
            myPen = PenWhite_Small
            DrawLine(Seg.pA, Seg.fA, Seg.pB, Seg.fB)
        End If
    End Sub
    Private Sub DrawLegend(ByVal segType As String, ByVal isTemplate As Boolean)
        Dim frac As Double
        Dim x, y As Single
        Dim s As New Segment
        ' Samples stack down from fMax in 0.1 steps across a tenth of the pressure range. For
        ' example, with fMax 1.75 Normal is at 1.65 and Selected at 1.25.
        frac = 0.1
        s.pA = (pMax + pMin) / 2
        s.pB = s.pA + (pMax - pMin) / 10
        s.fA = fMax
        s.fB = s.fA
        If segType = "NormalSeg" Then s.fA = CSng(s.fA - frac)
        If segType = "ReverseSeg" Then s.fA = CSng(s.fA - 2 * frac)
        If segType = "TerminalSeg" Then s.fA = CSng(s.fA - 3 * frac)
        If segType = "IntersectSeg" Then s.fA = CSng(s.fA - 4 * frac)
        If segType = "SelectedSeg" Then s.fA = CSng(s.fA - 5 * frac)
        If segType = "TemplateSeg" Then s.fA = CSng(s.fA - 6 * frac)

        s.fB = s.fA
        DrawSegment(s, segType, isTemplate)
        MapPoint(s.pB + (s.pB - s.pA) / 2, s.fB, x, y)
        myGraphics.DrawString(Replace(segType, "Seg", " segment"), New Drawing.Font("Verdana", 8),
            New SolidBrush(Drawing.Color.Black), New Point(CInt(x), CInt(y - 5)))
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim response As Integer
        ' Aborting modes 2 or 3 leaves the half-built template in Paths.
        If SelectionMode = 2 Or SelectionMode = 3 Then
            response = MsgBox("Abort current template setup process?", MsgBoxStyle.YesNo)
            If response = vbNo Then Exit Sub
            MsgBox("You can manually edit your new template by double clicking on it.  Or, delete it and start over.")
        End If
        If SelectionMode = 20 Then
            response = MsgBox("Abort current reverse segment setup process?", MsgBoxStyle.YesNo)
            If response = vbNo Then Exit Sub
        End If
        SelectionMode = 1
        UpdateSMText()
    End Sub
End Class
