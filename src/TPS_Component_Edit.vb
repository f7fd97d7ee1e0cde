Option Explicit On

Imports NPlot
Imports System.Drawing.Drawing2D
Public Class TPS_Component_Edit

    Dim myComponent As TPS_ComponentClass
    Dim myGraphics As System.Drawing.Graphics

    'Aug 2017:  Start to add capability to modify the Coverage% at specified angles
    'Aug 2013:  Start to add capability to consider multiple TPS layers

    Dim xWidth, yHeight, xMin, yMin, ComponentRadiusPhys As Single
    Dim sweepNow As Boolean
    Dim moveBlueBall As Integer
    Dim blueBallRadiusPhys As Single
    Dim Theta, Theta0 As Single
    Dim cAngles As List(Of Integer)
    Dim Coverage As Dictionary(Of Integer, Integer)
    Dim arcRect As Rectangle
    Dim motionPen As Pen
    Dim segmentSelected_Old, coverageSelected_Old As Integer
    Dim segmentLockedInWithClick As Boolean
    Dim MousePositionOld, MousePositionCurrent As Point
    Dim MouseIsDown As Boolean
    Dim lastRightClickMenu As ContextMenuStrip

    Sub Receive(ByRef incomingComponent As TPS_ComponentClass)
        'When called from the main form, the incoming TPS component info gets bassed via this subroutine by reference
        myComponent = incomingComponent

    End Sub
    Private Sub TPS_Component_Edit_Load(sender As Object, e As EventArgs) Handles Me.Load
        Location = Main.Location
        'Move the form's Text_Variable control to the proper location for the incoming data and initialize stuff
        With myComponent
            Text_Name.Text = .Name
            Text_Eps_Inner.Text = .eps_L
            Text_Eps_Exterior.Text = .eps_R
            Text_Thickness.Text = .Width
            'myComponent.TPS_RawMat_Name is a String
        End With

        'Step 1: load the array of all available bulk materials
        Dim count As Integer
        For count = 1 To UBound(TPS_RawMat)
            List_AvailableMats.Items.Add(TPS_RawMat(count).Name)
        Next count

        'Step 2: be sure that the list will display the correct bulk material as selected by default
        Dim row As Integer
        ' FindStringExact selects the first item that matches the whole text, ignoring case.
        row = List_AvailableMats.FindStringExact(myComponent.TPS_RawMat_Name)
        If row >= 0 Then
            List_AvailableMats.SelectedIndex = row
        Else
            MsgBox("This component is comprised of a bulk material named " _
                   & myComponent.TPS_RawMat_Name _
                   & ", which has not in the materials database.  You can add that material through this window, if you like.")
        End If

        ' Drawing goes into a bitmap that the PictureBox shows, so a repaint keeps the figure.
        PictureBox1.Image = New Bitmap(PictureBox1.ClientSize.Width, PictureBox1.ClientSize.Height)
        myGraphics = Graphics.FromImage(PictureBox1.Image)
        ' The physical frame is a 1 × 1 square mapped onto the 260 px PictureBox; the ring radius
        ' 0.4 is 104 px and a ball radius 0.03 is 7.8 px.
        xWidth = 1 : yHeight = 1 : xMin = 0 : yMin = 0
        sweepNow = False : moveBlueBall = -1
        Theta0 = 90 'Start at the top
        blueBallRadiusPhys = xWidth * 0.03
        cAngles = New List(Of Integer)
        Coverage = New Dictionary(Of Integer, Integer)

        ' 90 is the bottom (0 measured from the bottom), so the list always closes at the bottom;
        ' the component's boundaries are added after it and sorted top to bottom.
        cAngles.Add(90)
        For count = myComponent.NumCoverage To 1 Step -1
            cAngles.Add(angle_belvanex2graphics(myComponent.EndAngle(count)))
        Next count
        cAngles.Sort()

        'Repeat, to build up the dictionary with key-value pairs relating the division angles with their coverage values
        For count = myComponent.NumCoverage To 1 Step -1
            Dim a, c As Integer
            a = angle_belvanex2graphics(myComponent.EndAngle(count))
            c = CInt(myComponent.Coverage(count))
            ' Dictionary.Add throws if two stored EndAngles map to the same degree.
            Coverage.Add(a, c)
        Next count

        segmentSelected_Old = -1
        coverageSelected_Old = 100
        segmentLockedInWithClick = False
        MousePositionOld = Nothing : MousePositionCurrent = Nothing
        MouseIsDown = False

        '==Initialize the coverage display parameters
        ComponentRadiusPhys = 0.4
        ' The ring's bounding box is centred on the left edge at mid-height: X = -104, Y = 26,
        ' size 208, so only the right half, drawn from -90 over 180, is visible.
        With arcRect
            .Width = scaleLength(ComponentRadiusPhys * 2)
            .Height = scaleLength(ComponentRadiusPhys * 2)
            Dim xG, yG As Single
            MapPoint(-ComponentRadiusPhys, yHeight / 2 + ComponentRadiusPhys, xG, yG)
            .X = xG
            .Y = yG
        End With
        motionPen = New Pen(Color.Black)
        DrawDivisions()
    End Sub

    Private Sub DrawDivisions()
        ' While a ball is dragged, a 20 px white band 20 degrees wide around Theta is painted over
        ' before the balls are redrawn.
        If moveBlueBall >= 0 Then
            Dim eraser As New Pen(Color.White)
            eraser.Width = 20
            myGraphics.DrawArc(eraser, arcRect, Theta - 10, 20)
            eraser.Dispose()
            Label_Theta.Text = CStr(angle_graphics2afftac(Theta)) & " degrees"
        End If

        Dim ringPen As New Pen(Color.Maroon)
        ringPen.Width = 2
        myGraphics.DrawArc(ringPen, arcRect, -90, 180)
        ringPen.Dispose()

        Dim bluePen As New Pen(Color.Navy)
        Dim blueBrush As New SolidBrush(Color.Navy)
        For count = 0 To cAngles.Count - 1

            'coordinates are in [angle, radial position]
            Dim r As Single
            Dim thetaRad As Double
            r = ComponentRadiusPhys
            thetaRad = cAngles(count) * 3.14 / 180

            Dim xPhys, yPhys, xGtop, yGtop, xMin As Single
            xPhys = r * Math.Cos(thetaRad)
            yPhys = -r * Math.Sin(thetaRad) + yHeight / 2
            ' Sin is negated because GDI+ angles run clockwise with y down; the box's top-left is
            ' one ball radius left and up from the centre. Example: angle 0 gives centre (0.4,
            ' 0.5), top-left (0.37, 0.53), about (96, 122) px.
            xGtop = xPhys - blueBallRadiusPhys
            yGtop = yPhys + blueBallRadiusPhys

            Dim xG, yG As Single
            MapPoint(xGtop, yGtop, xG, yG)
            If count = moveBlueBall Then
                bluePen.Width = 2
                myGraphics.DrawEllipse(bluePen, xG, yG, _
                                       scaleLength(blueBallRadiusPhys * 2), scaleLength(blueBallRadiusPhys * 2))
            Else
                myGraphics.FillEllipse(blueBrush, xG, yG, scaleLength(blueBallRadiusPhys * 2), scaleLength(blueBallRadiusPhys * 2))
            End If

        Next count
        bluePen.Dispose()
        blueBrush.Dispose()
        PictureBox1.Invalidate()
    End Sub

    Private Sub DrawDoubleArcs(ByVal theta_begin As Single, ByVal theta_end As Single, ByVal theta_anchor As Single)

        'This routine is used ONLY for defining a NEW coverage for a certain angular segment
        Dim offsetThickRect As New Rectangle    'for creating a thick arc by drawing two smaller ones
        Dim offsetThickRect2 As New Rectangle    'for creating a thick arc by drawing two smaller ones
        Dim frac As Single = 0.1
        Dim arcSweep As Single
        Dim thickPen As Pen
        With arcRect
            ' The two rectangles sit one tenth of the ring height (about 20.8 px) inside and
            ' outside the ring, giving two gray arcs that frame the band.
            Dim thickness As Single = .Height * frac
            offsetThickRect.Width = .Width - thickness
            offsetThickRect.X = .X
            offsetThickRect.Height = .Height - thickness * 2
            offsetThickRect.Y = .Y + thickness
            offsetThickRect2.Width = .Width + thickness
            offsetThickRect2.X = .X
            offsetThickRect2.Height = .Height + thickness * 2
            offsetThickRect2.Y = .Y - thickness

            thickPen = New Pen(Color.Gray)
            thickPen.Color = Color.Gray
            thickPen.Width = 3
            arcSweep = theta_end - theta_begin
            myGraphics.DrawArc(thickPen, offsetThickRect, theta_begin, arcSweep)
            myGraphics.DrawArc(thickPen, offsetThickRect2, theta_begin, arcSweep)

            thickPen.Color = Color.White
            thickPen.Width = 4
            ' White arcs from theta_end to the edge of the half circle erase gray left from a
            ' longer sweep earlier in the drag: toward the top (-90) when the end is above the
            ' anchor, toward the bottom (+90) otherwise. Example: an end of -20 sweeps -70, up to
            ' -90.
            If theta_end <= theta_anchor Then
                'The rule above means that the angle is being moved in the same (CW) direction
                'as the initial sweep would have taken (mouse left-to-right)
                arcSweep = -90 - theta_end
                myGraphics.DrawArc(thickPen, offsetThickRect, theta_end, arcSweep)
                myGraphics.DrawArc(thickPen, offsetThickRect2, theta_end, arcSweep)
            Else
                'The rule above means that the angle is moved from beyond the CCW limit
                'to an angle more CCW (mouse right-to-left)

                'Switch to lower sweep angline
                arcSweep = 90 - theta_end
                myGraphics.DrawArc(thickPen, offsetThickRect, theta_end, arcSweep)
                myGraphics.DrawArc(thickPen, offsetThickRect2, theta_end, arcSweep)
            End If
            thickPen.Dispose()
            PictureBox1.Invalidate()

        End With

    End Sub

    Private Sub MapPoint(ByVal x As Single, ByVal y As Single, ByRef xGraphics As Single, ByRef yGraphics As Single)
        'The [0,0] point of the graphics control is at the TOP-LEFT corner, whereas
        'The [0,0] point of the physical coordinate system [xMin,yMin] is at the BOTTOM LEFT corner.
        xGraphics = scaleLength(x - xMin)
        ' Both axes are scaled by the width, so the PictureBox must stay square for the ring to
        ' stay round.
        yGraphics = scaleLength(yHeight - y)
    End Sub

    Private Sub InverseMapPoint(ByVal xGraphic As Single, ByVal yGraphic As Single, ByRef x As Single, ByRef y As Single)
        'The [0,0] point of the graphics control is at the TOP-LEFT corner, whereas
        'The [0,0] point of the physical coordinate system [xMin,yMin] is at the BOTTOM LEFT corner.
        yGraphic = PictureBox1.Size.Height - yGraphic
        x = xMin + xGraphic * xWidth / PictureBox1.Width
        y = -yMin + yGraphic * yHeight / PictureBox1.Height
    End Sub

    Private Function scaleLength(ByVal lengthPhys As Single) As Single
        'Returns the graphical length corresponding to a physical length -- make sure proper proportions in x- and y- dimensions
        Dim xPhys As Single = 1
        Dim yPhys As Single = 1
        Dim lengthGrafix As Single

        'Formula is G = xMaxGrafix * P / xMaxPhys
        lengthGrafix = PictureBox1.Width * lengthPhys / xPhys
        Return lengthGrafix
    End Function

    Private Function FindSegment(ByVal e As MouseEventArgs) As Integer
        '--Use this while moving a blue circle
        'Reverse math:  Find out the angle you glided (slided) across
        Theta = 180 / 3.14 * Math.Atan((e.Y - PictureBox1.Height / 2) / (e.X + 0.000001))
        Label_Theta.Text = CStr(angle_graphics2afftac(Theta)) & " degrees"
        For Icounter = 0 To cAngles.Count - 2
            ' A non-positive product means Theta lies between the two neighbours, ends included;
            ' at a shared end the lower index wins. Example: bounds -30 and 90 with Theta 10 give
            ' 40 × -80 < 0, so segment 0.
            If (Theta - cAngles(Icounter)) * (Theta - cAngles(Icounter + 1)) <= 0 Then
                Label_Segment.Text = CStr(angle_graphics2afftac(cAngles(Icounter + 1))) & " to " & CStr(angle_graphics2afftac(cAngles(Icounter))) & " deg (from bottom)"
                Return Icounter
            End If
        Next Icounter
        Label_Segment.Text = "No segment selected"
        Return -1
    End Function

    Private Sub HighlightSegment(ByVal e As MouseEventArgs)
        Dim seg As Integer
        seg = FindSegment(e)
        ' Redraws only when the segment under the mouse changes, not on every move.
        If seg = segmentSelected_Old Then
            Exit Sub
        Else
            segmentSelected_Old = seg
        End If

        myGraphics.Clear(Color.White)
        DrawDivisions()
        If seg >= 0 Then
            Dbug.Text = ""
            Dbug.Text = Dbug.Text & vbLf & "Found new segment to be = " & seg
            Dbug.Text = Dbug.Text & vbLf & "Highlighting it: angles from " & cAngles(seg) & " to " & cAngles(seg + 1)
            Dim angle As Integer
            angle = cAngles(seg)

            Dim coverageOnDeck As Single
            ' The lower bound must have a Coverage entry; the Dictionary indexer throws otherwise.
            coverageOnDeck = Coverage(angle)
            Text_Coverage.Text = coverageOnDeck
            Dim bandPen As New Pen(Color.Maroon, 5)
            myGraphics.DrawArc(bandPen, arcRect, cAngles(seg), cAngles(seg + 1) - cAngles(seg))
            bandPen.Dispose()

        End If
    End Sub

    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        Text_Coverage.Enabled = False
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            StandardRightClickMenu(e.Location)
        Else
            'Reverse math to find out WHICH of the blue balls you are trying to select
            Dim closestBallDistance, thisBallTheta, Theta, dSweep As Single
            Theta = 180 / 3.14 * Math.Atan((e.Y - PictureBox1.Height / 2) / (e.X + 0.000001))
            moveBlueBall = -1

            'In the loop below, first check to see if you are within the annulus
            Dim rp As Single 'radial position at this mouse click
            rp = Math.Sqrt(e.X ^ 2 + (e.Y - PictureBox1.Height / 2) ^ 2)
            Dim RadiusBigPix, RadiusLittlePix, RadiusTolPix As Single
            RadiusBigPix = arcRect.Width / 2
            RadiusLittlePix = scaleLength(2 * blueBallRadiusPhys)
            ' A click counts as on the ring when its distance from the centre is within half a
            ' ball diameter of the radius: 104 px radius, 15.6 px ball, so ±7.8 px.
            If Math.Abs(RadiusBigPix - rp) < RadiusLittlePix / 2 Then
                RadiusTolPix = RadiusLittlePix / RadiusBigPix
                ' The ratio just above is replaced; grabbing uses a fixed 5-degree window.
                RadiusTolPix = 5
                'Have found a big blue ball -- so first determine if you are inside one of the inner annuli
                For Icounter = 1 To cAngles.Count - 2
                    'The center of the ball is at radial position RadiusBigPix
                    dSweep = Math.Abs(cAngles(Icounter) - Theta)
                    ' Only inner balls (index 1 to Count-2) are tested, so the first and last
                    ' boundaries in sorted cAngles cannot be dragged.
                    If dSweep < RadiusTolPix Then
                        moveBlueBall = Icounter
                        ' The grabbed ball's coverage is remembered so MouseUp can give it to any
                        ' boundary left without an entry after the move.
                        coverageSelected_Old = Coverage(cAngles(moveBlueBall))
                        myGraphics.Clear(Color.White)
                        DrawDivisions()
                        Exit Sub
                    End If
                Next Icounter
            End If

            'You are not inside the annulus, so start the process of defining a coverage for this new range
            'First know which ball you've selected -- specifying specifically WHICH ball was selected is needed
            'for sweeping between two blue balls, in which case the controlling starting angle is determined by
            'whichever ball was grabbed
            'First assume you have selected the leftmost ball
            Dim I_ball_closestSoFar As Integer = 0
            ' Otherwise the press starts a new sweep anchored at the nearest boundary; that angle
            ' becomes Theta0, the fixed end of the gray band.
            closestBallDistance = Math.Abs(cAngles(I_ball_closestSoFar) - Theta)
            For Icounter = 1 To cAngles.Count - 1
                dSweep = Math.Abs(cAngles(Icounter) - Theta)
                If dSweep < closestBallDistance Then
                    closestBallDistance = dSweep
                    I_ball_closestSoFar = Icounter
                End If
            Next Icounter
            Theta0 = cAngles(I_ball_closestSoFar)

            MousePositionOld.X = e.X
            MousePositionOld.Y = e.Y
            MousePositionCurrent.X = e.X
            MousePositionCurrent.Y = e.Y
            MouseIsDown = True
        End If

    End Sub

    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        'sweepNow is whether or not the sweeping process with the green band is actively engaged.
        'It can become engaged when highlightSegment has been used to select a particular angular
        'segment, or when the user left-clicks and drags the mouse, and then
        If MouseIsDown Then
            MousePositionCurrent.X = e.X
            MousePositionCurrent.Y = e.Y
            Dim distance As Single
            distance = Math.Sqrt((MousePositionCurrent.X - MousePositionOld.X) ^ 2 + (MousePositionCurrent.Y - MousePositionOld.Y) ^ 2)
            ' A drag only becomes a sweep after moving more than Width/50 (5.2 px at 260 px), so a
            ' plain click does not prompt for a new region.
            If distance > PictureBox1.Width / 50 Then sweepNow = True
        End If

        'The order of conditions in the "if statement" is important/intentional.  First, just
        'check if we are in the process of moving a blue ball ( moveBlueBall >= 0 ),
        'then if not, check to see if we ought to be highlighting a region because the mouse
        'is gliding over the band ( segmentLockedInWithClick = False ) and we are not clicked/pressed
        'somewhere on an empty part of the figure, and are subsequently dragging him.
        If moveBlueBall < 0 And sweepNow = False Then
            'The code above determines only whether a YELLOW segment should be displayed
            'when the mouse becomes clicked, moveBlueBall should equal the selected ball
            'with the smallest angle, and the mouse pointer is then moved to the same
            'coordinate as the next blue ball, and the same process should be repeated
            If Not (segmentLockedInWithClick) Then
                HighlightSegment(e)
                Exit Sub
            End If
        End If

        If moveBlueBall >= 0 Then
            'Change the angle associated with the currently-highlighted blue circle
            'cAngles WILL be changed here, renumbering is implied elsewhere
            Theta = 180 / 3.14 * Math.Atan((e.Y - PictureBox1.Height / 2) / (e.X + 0.000001))
            ' Assigning the Single Theta to the Integer list rounds it to whole degrees; the list
            ' stays unsorted until MouseUp.
            cAngles(moveBlueBall) = Theta
            DrawDivisions()
        Else
            'THIS is to create a NEW coverage IF a blue band is NOT being moved
            '--Don't know if the new coverage band is in the coverage dictionary yet
            '==DRAW THE GREEN BAND (the NEW coverage region)
            If sweepNow Then DrawSweepingArc(e.X, e.Y)
        End If

    End Sub

    Private Sub PictureBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseUp
        MouseIsDown = False
        If moveBlueBall >= 0 Then
            'BEWARE:  This section occurs whenever the ball is moved via mouse
            'up, no mater how far it's moved
            For Icounter = 0 To cAngles.Count - 2
                ' Runs before updateCoverage so that every segment lower bound has an entry; any
                ' that lacks one takes the grabbed ball's old coverage.
                If Not Coverage.ContainsKey(cAngles(Icounter)) Then
                    Coverage.Add(cAngles(Icounter), coverageSelected_Old)
                End If
            Next Icounter
            updateCoverage() 'Update the Coverage dictionary per the newly arranged cAngles()
            ' Sorting restores angular order if the ball was dragged past a neighbour, so index i
            ' again bounds segment i.
            cAngles.Sort()
            moveBlueBall = -1
            DrawDivisions()
            HighlightSegment(e)
            UpdateDisplay()
        ElseIf sweepNow Then
            Dim todo As Integer
            todo = MsgBox("Do you want to create a new region, as shown, in which to " _
                   & "specify a percent coverage value?", MsgBoxStyle.YesNo, "Query")
            If todo = MsgBoxResult.Yes Then
                Theta0 = Theta
                'Add a new arc in which to specify a percent coverage (thermal protection)
                If Not cAngles.Contains(CInt(Theta)) Then
                    cAngles.Add(Theta)
                    cAngles.Sort()
                    ' The new boundary is rounded to a whole degree and its segment starts at 100%;
                    ' the segment it splits keeps its value under its own lower bound. Nothing is
                    ' added if a boundary already sits at that degree.
                    Coverage.Add(Theta, 100)
                End If
            End If
            sweepNow = False
            UpdateDisplay()
        End If
    End Sub

    Private Sub PictureBox1_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox1.MouseLeave
        ' Leaving the PictureBox cancels a sweep or ball drag without the MouseUp handling.
        sweepNow = False
        moveBlueBall = -1
    End Sub

    Private Sub StandardRightClickMenu(ByVal location As Point)
        'When the user right-clicks the PictureBox, this gives a list of menu options for any selected curves.
        Dim MyRightClickMenu As New ContextMenuStrip
        If lastRightClickMenu IsNot Nothing Then lastRightClickMenu.Dispose()
        lastRightClickMenu = MyRightClickMenu
        Dim sAny(9) As ToolStripItem
        Dim numEntries As Integer = 2
        For count = 1 To numEntries
            If count = 1 Then sAny(count) = MyRightClickMenu.Items.Add("Set coverage for this segment")
            If count = 2 Then sAny(count) = MyRightClickMenu.Items.Add("Delete coverage segment")
            ' The tag tells rightClickMenuPBox which item was chosen: 1 sets coverage, 2 deletes.
            sAny(count).Tag = count
            AddHandler sAny(count).Click, AddressOf rightClickMenuPBox
        Next count
        MyRightClickMenu.Show(PictureBox1, location)
    End Sub

    Private Sub rightClickMenuPBox(ByVal sender As Object, ByVal e As EventArgs)
        Dim I_event As ToolStripMenuItem = sender
        Dim a As Integer = CInt(I_event.Tag)
        Dim Nselection As Integer
        If a = 1 Then
            'Selected from the menu:  ... To set the coverage for THIS segment
            'Display the percent coverage for this segment
            segmentLockedInWithClick = True
            Text_Coverage.Enabled = True
            Text_Coverage.Select()
        End If
        If a = 2 Then
            Nselection = -1
            ' Segment 0's lower bound is the fixed first ball, so deleting there removes index 1
            ' instead. Either way two segments merge and keep the coverage of the one nearer the
            ' top; updateCoverage drops the other entry.
            If segmentSelected_Old = 0 Then
                Nselection = 1
            Else
                Nselection = segmentSelected_Old
            End If
            ' segmentSelected_Old is -1 when no segment is under the mouse; nothing is deleted
            ' then, nor when only one segment remains.
            If Nselection < 0 Or cAngles.Count < 3 Then Exit Sub

            cAngles.RemoveAt(Nselection)
            updateCoverage()

            'Update the figure
            myGraphics.Clear(Color.White)
            DrawDivisions()
        End If
    End Sub

    Private Sub DrawSweepingArc(ByVal xGraphics As Single, ByVal yGraphics As Single)
        'This subroutine creates and makes visible a sweeping line from the last segment break
        'so that the operator can draw an arc of specified coverage, from inside the graphical display
        Dim mouseCoordinate As New Point(xGraphics, yGraphics)
        Dim deltaTheta As Single
        Dim eraser As Pen
        Theta = (180 / 3.14) * Math.Atan((yGraphics - PictureBox1.Height / 2) / (xGraphics + 0.000001))
        deltaTheta = Theta - Theta0
        Label_Theta.Text = CStr(angle_graphics2afftac(Theta)) & " degrees"
        DrawDoubleArcs(Theta0, Theta, Theta0)
    End Sub

    Private Sub UpdateDisplay()
        Dim a As Single
        Dim b As Single
        List_Coverage.Items.Clear()  'Reset it so that it doesn't keep incrementing the list of ranges
        For I = cAngles.Count - 2 To 0 Step -1
            a = cAngles.Item(I + 1)  'upper limit
            b = cAngles.Item(I)     'lower limit
            Dim text2display As String = ""
            text2display = text2display & CStr(angle_graphics2afftac(a))
            text2display = text2display & " to "
            text2display = text2display & CStr(angle_graphics2afftac(b))
            text2display = text2display & " has coverage "
            text2display = text2display & Coverage(cAngles(I))
            text2display = text2display & "%"

            List_Coverage.Items.Add(text2display)
        Next I
        myGraphics.Clear(Color.White)
        DrawDivisions()
    End Sub

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click

        'Write parameters back to the main screen
        myComponent.Name = Text_Name.Text
        ' Non-numeric text leaves the stored value unchanged; the name is always written.
        If IsNumeric(Text_Eps_Inner.Text) Then myComponent.eps_L = CSng(Text_Eps_Inner.Text)
        If IsNumeric(Text_Eps_Exterior.Text) Then myComponent.eps_R = CSng(Text_Eps_Exterior.Text)
        If IsNumeric(Text_Thickness.Text) Then myComponent.Width = CSng(Text_Thickness.Text)

        'NOTE:  number OF coverage regions must have already been updated by the time that
        'number OF angles (cAngles.count) is appropriate
        ReDim myComponent.EndAngle(0)
        ' ReDim without Preserve drops the old end angles and coverages; both are rebuilt from
        ' cAngles below, sized to the new number of segments.
        ReDim myComponent.EndAngle(cAngles.Count - 1), myComponent.Coverage(cAngles.Count - 1)
        myComponent.NumCoverage = cAngles.Count - 1
        myComponent.TPS_RawMat_Name = CStr(List_AvailableMats.SelectedItem)

        Dim I As Integer = 0
        ' cAngles is in ascending graphics order, so EndAngle is filled from the top index down
        ' and ends up in ascending bottom-measured order. Example: cAngles {-30, 40, 90} gives
        ' NumCoverage 2, EndAngle(2) = 120 and EndAngle(1) = 50; the last entry, 90 (the bottom),
        ' is not written.
        For count = myComponent.NumCoverage To 1 Step -1
            myComponent.EndAngle(count) = (angle_graphics2afftac(cAngles(I)))
            I = I + 1
        Next count
        cAngles.Sort()

        'Repeat, to build up the dictionary with key-value pairs relating the division angles with their coverage values
        I = 0
        ' Each segment's coverage is keyed by its lower graphics bound, so with the example above
        ' Coverage(2) takes Coverage(-30) and Coverage(1) takes Coverage(40).
        For count = myComponent.NumCoverage To 1 Step -1
            myComponent.Coverage(count) = (Coverage(cAngles(I)))
            I = I + 1
        Next count

        Me.Close()

    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Me.Close()

    End Sub

    Private Sub TPS_Component_Edit_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If myGraphics IsNot Nothing Then myGraphics.Dispose()
        If lastRightClickMenu IsNot Nothing Then lastRightClickMenu.Dispose()
    End Sub

    ''' <summary>
    ''' Fires once after the form shows, then disables itself, so the figure drawn in Load before
    ''' the form was visible is drawn again.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        UpdateDisplay()
        Timer1.Enabled = False

    End Sub

    Private Sub Text_Coverage_TextChanged(sender As Object, e As EventArgs) Handles Text_Coverage.TextChanged
        Dim newCoverageText As String = Text_Coverage.Text
        If Not (IsNumeric(newCoverageText)) Then Exit Sub

        'If the value is numeric, then update the coverage for the angular segment
        If segmentSelected_Old < 0 Then Exit Sub
        ' Coverage is stored under the segment's lower bound; CInt rounds a fractional entry to a
        ' whole percent.
        Coverage(cAngles(segmentSelected_Old)) = CInt(newCoverageText)
        segmentLockedInWithClick = False
        UpdateDisplay()
    End Sub

    Private Sub Text_Coverage_MouseLeave(sender As Object, e As EventArgs) Handles Text_Coverage.MouseLeave
        segmentLockedInWithClick = False
        UpdateDisplay()
    End Sub

    Private Sub Text_Coverage_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Text_Coverage.KeyPress
        'Pressing ENTER finishes editing the coverage value and releases the locked segment
        Dim uc As Char = e.KeyChar
        Dim KeyCharEnter As Char = Chr(13)

        If uc = KeyCharEnter Then
            Text_Coverage.Enabled = False
            segmentLockedInWithClick = False
            UpdateDisplay()
        End If
    End Sub


    ''' <summary>
    ''' Drops every Coverage entry whose key is no longer a boundary in cAngles; entries for
    ''' remaining boundaries keep their values.
    ''' </summary>
    Private Sub updateCoverage()
        'Only if a blue bal has moved, check the Coverage dictionary to see
        'if first that the key doesn't match a key in the list cAngles(), but the
        'corresponding Key DOES exist in the list cAngles(), for ANY cAngles value
        'Obviously there's a better way to code this, but it works.
        Dim testKey As Integer
        Dim Iinner As Integer
        For Icounter = 0 To Coverage.Count - 1
            testKey = Coverage.Keys(Icounter)
            '--Check that each key still has a corresponding ball in cAngles, and
            '--if not, delete that entry from Coverage
            Dim keyTruth As Boolean = False
            For Iinner = 0 To cAngles.Count - 1
                If cAngles.Contains(testKey) Then
                    keyTruth = True
                End If
            Next Iinner
            If Not keyTruth Then
                Coverage.Remove(testKey)
            End If
        Next Icounter
    End Sub

    ''' <summary>
    ''' Converts between angles measured from the bottom (as stored in the component and shown to
    ''' the user) and GDI+ angles, which run clockwise from the +x axis with y pointing down. The
    ''' map is its own inverse: 0 → 90 (bottom), 90 → 0 (right), 180 → -90 (top).
    ''' </summary>
    Private Function angle_belvanex2graphics(ByVal belvanexAngle As Integer) As Integer
        angle_belvanex2graphics = 90 - belvanexAngle
    End Function

    Private Function angle_graphics2afftac(ByVal graphicsAngle As Integer) As Integer
        angle_graphics2afftac = 90 - graphicsAngle
    End Function
    Private Sub Button_EditMaterials_Click(sender As Object, e As EventArgs) Handles Button_EditMaterials.Click
        Dim nextForm As New TPS_MatList_Edit
        nextForm.ShowDialog()
    End Sub

    Private Sub List_AvailableMats_SelectedIndexChanged(sender As Object, e As EventArgs) Handles List_AvailableMats.SelectedIndexChanged
    End Sub

    Private Sub List_AvailableMats_DoubleClick(sender As Object, e As EventArgs) Handles List_AvailableMats.DoubleClick
        'Efficiency note:  Perhaps this sub should update the ROW of the Bulk material selected or
        'that it should check to see if any changes have been done.
        'Could do that by comparing a list of [fullname, easyname] before and after variable is called
        Dim num As Integer
        ' The list holds TPS_RawMat from index 1, so list row 0 is array entry 1.
        num = List_AvailableMats.SelectedIndex + 1
        If num < 1 Then Exit Sub 'first item is empty
        Dim nextForm As New TPS_RawMat_Edit
        nextForm.Receive(TPS_RawMat(num))
        nextForm.ShowDialog()
    End Sub

    Private Sub BELVANEX_Advisor_Click(sender As Object, e As EventArgs) Handles BELVANEX_Advisor.Click
        Dim myMessager As New BELVANEX_Advisor
        myMessager.currentTopic = "GeneralTPSEditing_Component"
        myMessager.ShowDialog()
    End Sub
End Class
