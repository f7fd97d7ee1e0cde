''' <summary>
''' Lets the user view and edit thermal protection system setups (the shared TPS array) and the bulk
''' materials they use (TPS_RawMat), with each setup drawn as concentric rings on a bitmap. On load,
''' the form passes a per-session backup file to the TPS database routine. Cancel reopens that file
''' in the other mode to recover the setups, while Write only checks the inputs and closes, keeping
''' the edits made in place. Mouse positions go through InverseMapPoint to a model radius, and
''' GetLayerFromGraphic turns that radius into a 1-based layer number. Clicks, hover and the
''' right-click menu use that layer to show, outline, add, edit or delete layers. The three filter
''' radio buttons choose which setups and materials the two lists show.
''' </summary>
Public Class TPS_Main
    Dim myGraphics As Drawing.Graphics
    Dim PenBlack As Pen
    Dim PenRed As Pen
    Dim drawBrush_Black As SolidBrush
    ''' <summary>
    ''' With xMin 0, yMin 0.5 and both spans 1, model x runs 0 to 1 across the picture and model y
    ''' runs -0.5 to 0.5 upward, so the ring centre (0,0) lands on the left edge at mid-height.
    ''' </summary>
    Dim xWidth As Single
    Dim yHeight As Single
    Dim xMin As Single
    Dim yMin As Single
    ''' <summary>
    ''' Both arrays get slots 0 to 10 in New, but only slots 1 to 8 are filled, from the first eight
    ''' niceColors.
    ''' </summary>
    Dim Pens() As Pen
    Dim numPens As Integer
    Dim allBrushes() As SolidBrush
    Dim numBrushes As Integer
    ''' <summary>
    ''' Slots 1 to 9 start as digit strings; slots 1 to 4 are overwritten with the menu labels, and
    ''' StandardRightClickMenu shows only those four.
    ''' </summary>
    Dim rightClickText(9) As String
    ''' <summary>
    ''' Set on every picture click before the button is checked, so the menu handler can recompute
    ''' the layer from the point where the menu was opened.
    ''' </summary>
    Dim Mouse As Point
    Dim numComponents As Integer
    ''' <summary>
    ''' Ring geometry in model units: layer n spans radius 0.3 + 0.05(n-1) to 0.3 + 0.05n, so layer
    ''' 1 is 0.30–0.35 and layer 3 is 0.40–0.45; the disc inside 0.3 is layer 0.
    ''' </summary>
    Dim ComponentThicknessGraphic As Single
    Dim ComponentMinRadiusGraphic As Single
    Dim matColors As New Dictionary(Of String, Color)
    Dim niceColors(15) As Color
    ''' <summary>
    ''' Layer currently outlined on hover; it starts at -1 so the first mouse move always differs
    ''' from it and draws.
    ''' </summary>
    Dim selectedLayerOLD As Integer
    ''' <summary>
    ''' Built in Load from the user directory and the session stamp, so each session has its own
    ''' backup; Cancel reopens the same path.
    ''' </summary>
    Dim tmpFile As String
    Dim DisplayWarning As Boolean

    ''' <summary>
    ''' Cur_TPS, Cur_Raw and Cur_Comp index the 1-based shared arrays, with 0 or less meaning
    ''' nothing selected. Cur_TPSComp is a 1-based layer, so its component is Components(Cur_TPSComp
    ''' - 1).
    ''' </summary>
    Dim Cur_TPS As Integer
    Dim Cur_Comp As Integer
    Dim Cur_Raw As Integer
    Dim Cur_TS As Integer
    Dim Cur_TPSComp As Integer
    Dim Old_TPSComp As Integer
    ''' <summary>
    ''' Copy fills CB_TPS and Paste reads it back, so a copied setup survives later edits or
    ''' deletion of the original.
    ''' </summary>
    Dim CB_TPS As TPSClass
    Dim CB_Comp As TPS_ComponentClass
    Dim CB_TS As PropVsTempClass
    Dim CB_TSwitch As Single
    Dim CB_Cur_TPSComp As Integer

    ''' <summary>
    ''' InitializeComponent must run first, because the bitmap is sized from PictureBox1's client
    ''' area as it is at construction.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        PenBlack = New Pen(Brushes.Black, 10)
        PenRed = New Pen(Brushes.Maroon, 10)
        numPens = 10
        ReDim Pens(numPens)
        numBrushes = 10
        ReDim allBrushes(numBrushes)

        Dim i As Integer
        For i = 1 To 9
            rightClickText(i) = CStr(i)
        Next i
        rightClickText(1) = "Insert new layer, inside "
        rightClickText(2) = "Insert new layer, outside"
        rightClickText(3) = "Edit this layer"
        rightClickText(4) = "Delete this layer"

        drawBrush_Black = New SolidBrush(Color.Black)
        ' This Graphics draws into a bitmap that PictureBox1 shows, so a repaint keeps the picture.
        PictureBox1.Image = New Bitmap(PictureBox1.ClientSize.Width, PictureBox1.ClientSize.Height)
        myGraphics = Graphics.FromImage(PictureBox1.Image)
        xWidth = 1
        yHeight = 1
        xMin = 0
        yMin = 0.5
        ComponentMinRadiusGraphic = 0.3
        ComponentThicknessGraphic = 0.05
        numComponents = 7
        selectedLayerOLD = -1

        niceColors(1) = Color.FromArgb(250, 20, 20)
        niceColors(2) = Color.FromArgb(200, 20, 20)
        niceColors(3) = Color.FromArgb(150, 20, 20)
        niceColors(4) = Color.FromArgb(100, 20, 20)
        niceColors(5) = Color.FromArgb(100, 100, 20)
        niceColors(6) = Color.FromArgb(20, 250, 20)
        niceColors(7) = Color.FromArgb(20, 200, 20)
        niceColors(8) = Color.FromArgb(20, 150, 20)
        niceColors(9) = Color.FromArgb(20, 100, 20)
        niceColors(10) = Color.FromArgb(10, 100, 100)
        niceColors(11) = Color.FromArgb(20, 20, 250)
        niceColors(12) = Color.FromArgb(20, 20, 200)
        niceColors(13) = Color.FromArgb(20, 20, 150)
        niceColors(14) = Color.FromArgb(20, 20, 100)
        niceColors(15) = Color.FromArgb(100, 10, 100)

        ' Only entries 1 to 8 get pens and brushes; all 15 colours are offered later as custom
        ' colours in Button_SetColor_Click.
        For i = 1 To 8
            Pens(i) = New Pen(niceColors(i))
        Next i
        For i = 1 To 8
            allBrushes(i) = New SolidBrush(niceColors(i))
        Next i

    End Sub

    ''' <summary>
    ''' Lists are filled before the backup is handled, and the material list after it.
    ''' </summary>
    Private Sub TPS_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Location = Main.Location
        Height = 550
        Width = 788

        Cur_TPS = 0
        Cur_Comp = 0
        Cur_Raw = 0
        Cur_TS = 0
        Cur_TPSComp = 0
        Old_TPSComp = 0
        CB_TPS = New TPSClass
        CB_Comp = New TPS_ComponentClass
        CB_TS = New PropVsTempClass

        Cur_TPS_Text.Text = ""
        Refresh_TPS()

        Dim FileFlag As Integer = 2
        ' Appending the session stamp after the ".db" extension keeps one backup per session.
        tmpFile = UserDir + "\TPS_backup.db" + ThisSessionDateTime

        ' A unit ID of 0 means the open failed; the error texts passed in go to the error handler
        ' and nothing is written.
        Dim unitID As Integer = GlobalErrors.Open_File_GetUnitID(tmpFile, FileFlag, "TPS Model Manager", GlobalErrors.Standard_LoadBackup_Error, GlobalErrors.Standard_LoadBackup_Action)
        If unitID <> 0 Then
            IO_TPSDatabaseFile_CommandDriven(2, unitID)
            GlobalErrors.Close_File_WithUnitID(unitID)
        End If

        ' These run after the text box is cleared, since any change to its text enables TPS_Add
        ' through TextChanged.
        TPS_Add.Enabled = False
        TPS_Delete.Enabled = False
        TPS_Copy.Enabled = False
        TPS_Paste.Enabled = False

        Refresh_AllRawMat()

    End Sub

    ''' <summary>
    ''' Returns True when any setup among 1 to numSetups that uses a TPS names a setup whose
    ''' Components list contains a layer of this material. The scan does not stop at the first
    ''' match, unknown setup names (ID 0) are skipped, and only the Components list is compared. The
    ''' arrays are read and never changed.
    ''' </summary>
    Private Function rawMatUsedBy(rawMatName As String, ByRef numSetups As Integer, ByRef setups() As UserInput) As Boolean
        rawMatUsedBy = False
        Dim Setup As Integer
        For Setup = 1 To numSetups
            If setups(Setup).UseTPS = True Then
                Dim tpsID As Integer = GetTPSID(setups(Setup).TPSName)
                If tpsID > 0 Then
                    Dim N_Comp As Integer = TPS(tpsID).Components.Count
                    Dim Comp As Integer
                    For Comp = 1 To N_Comp
                        If TPS(tpsID).Components(Comp - 1).TPS_RawMat_Name = rawMatName Then rawMatUsedBy = True
                    Next Comp
                End If
            End If
        Next Setup
    End Function

    ''' <summary>
    ''' Rebuilds the material list under the chosen filter. "All" lists every material. "Test" lists
    ''' those used by a regression setup. "New" lists those used by a run setup or by no regression
    ''' setup, so a material in neither list shows, one only in regression setups is hidden, and one
    ''' in both shows.
    ''' </summary>
    Private Sub Refresh_AllRawMat()

        AllRawMat_List.Items.Clear()

        If RB_All.Checked Then
            Dim Raw As Integer
            For Raw = 1 To NumTPS_RawMat
                AllRawMat_List.Items.Add(TPS_RawMat(Raw).Name)
            Next Raw
        End If

        If RB_Test.Checked Then
            Dim Raw As Integer
            For Raw = 1 To NumTPS_RawMat
                Dim tmpFlag As Boolean = False
                If rawMatUsedBy(TPS_RawMat(Raw).Name, NumRegression, RegressionDatabase) = True Then
                    AllRawMat_List.Items.Add(TPS_RawMat(Raw).Name)
                End If
            Next Raw
        End If

        If RB_New.Checked Then
            Dim Raw As Integer
            For Raw = 1 To NumTPS_RawMat
                Dim tmpFlag As Boolean = False
                If rawMatUsedBy(TPS_RawMat(Raw).Name, NumDatabase, RunDatabase) = True Then tmpFlag = True
                If tmpFlag = False Then
                    If rawMatUsedBy(TPS_RawMat(Raw).Name, NumRegression, RegressionDatabase) = False Then tmpFlag = True
                End If
                If tmpFlag = True Then
                    AllRawMat_List.Items.Add(TPS_RawMat(Raw).Name)
                End If
            Next Raw
        End If

        ' Cur_Raw - 1 is used as the list position, clamped to the last item. An empty list gives
        ' -1, which clears the selection, and a Cur_Raw of -1 skips the restore.
        If Cur_Raw > 0 Then
            AllRawMat_List.SelectedIndex = Math.Min(Cur_Raw - 1, AllRawMat_List.Items.Count - 1)
        End If

    End Sub

    Private Sub AllRawMat_List_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllRawMat_List.Click

    End Sub

    Private Sub AllRawMat_List_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllRawMat_List.SelectedIndexChanged

        ' When no material is found, RGBbox keeps whatever colour and visibility it had before.
        Cur_Raw = GetTPS_RawMatID(CStr(AllRawMat_List.SelectedItem))
        If Cur_Raw > 0 Then
            RGBbox.BackColor = TPS_RawMat(Cur_Raw).Color
            RGBbox.ForeColor = TPS_RawMat(Cur_Raw).Color
            RGBbox.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' The editor gets the material object itself and is modal, so the list is rebuilt after it
    ''' closes to show any change.
    ''' </summary>
    Private Sub AllRawMat_List_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllRawMat_List.DoubleClick
        Cur_Raw = GetTPS_RawMatID(CStr(AllRawMat_List.SelectedItem))
        If Cur_Raw < 1 Then Exit Sub

        Dim F1 As New TPS_RawMat_Edit
        F1.Receive(TPS_RawMat(Cur_Raw))
        F1.ShowDialog()

        Refresh_AllRawMat()
    End Sub

    ''' <summary>
    ''' Returns 0 with no setup selected, inside the white centre, or beyond the outermost ring. The
    ''' loop keeps the last matching layer, so a radius on a shared boundary goes to the outer
    ''' layer; r = 0.42 gives layer 3.
    ''' </summary>
    Private Function GetLayerFromGraphic(rGraphic As Single) As Integer

        GetLayerFromGraphic = 0

        If Cur_TPS = 0 Then Exit Function

        Dim numLayers As Integer
        ' A LIBRARY setup counts its layers in num and names them through the shared component
        ' list, while a LIST setup keeps its own Components.
        If TPS(Cur_TPS).LIBRARY_or_LIST = "LIBRARY" Then
            numLayers = TPS(Cur_TPS).num
        Else
            numLayers = TPS(Cur_TPS).Components.Count
        End If

        For layer = 1 To numLayers
            Dim rMax As Single = ComponentMinRadiusGraphic + ComponentThicknessGraphic * layer
            Dim rMin As Single = rMax - ComponentThicknessGraphic
            If rGraphic >= rMin And rGraphic <= rMax Then GetLayerFromGraphic = layer
        Next layer


    End Function

    ''' <summary>
    ''' The ellipse's top-left corner is the model point (centre x - r, centre y + r) mapped to
    ''' pixels. It is filled first and then outlined so the pen edge stays visible, and Invalidate
    ''' makes the picture box repaint the bitmap.
    ''' </summary>
    Private Sub DrawCircle(xCenter, yCenter, radius, ByRef thePen, ByRef theBrush, dRadius)
        Dim x, y As Single
        x = xCenter - radius
        y = yCenter + radius
        Dim gx, gy As Single
        MapPoint(x, y, gx, gy)
        myGraphics.FillEllipse(theBrush, gx, gy, scaleLength(CSng(radius * 2)), scaleLength(CSng(radius * 2)))
        myGraphics.DrawEllipse(thePen, gx, gy, scaleLength(CSng(radius * 2)), scaleLength(CSng(radius * 2)))
        PictureBox1.Invalidate()
    End Sub

    ''' <summary>
    ''' Each layer is drawn as a filled disc out to its outer radius, so only drawing from the
    ''' outside in leaves rings. Layer 0 is a white disc of radius 0.3 that blanks the centre.
    ''' </summary>
    Private Sub DrawComponent(layerID As Integer)

        Dim cBrush As SolidBrush
        Dim cPen As Pen

        If layerID = 0 Then
            cBrush = New SolidBrush(Color.White)
            cPen = New Pen(Color.White)
            DrawCircle(0, 0, ComponentMinRadiusGraphic + ComponentThicknessGraphic * layerID, cPen, cBrush, 0)

        Else
            Dim rawMatName As String
            If TPS(Cur_TPS).LIBRARY_or_LIST = "LIBRARY" Then
                ' The mode value 2 with an empty name is the form this file uses to read the name
                ' of layer layerID.
                Dim compName As String = TPS(Cur_TPS).ACCESS_Component_Name(2, "", layerID)
                Dim compID As Integer = GetTPS_ComponentID(compName)
                rawMatName = TPS_Component(compID).TPS_RawMat_Name
            Else
                rawMatName = TPS(Cur_TPS).Components(layerID - 1).TPS_RawMat_Name
            End If
            Dim rawMatID As Integer = GetTPS_RawMatID(rawMatName)
            ' A layer whose material is no longer in the list (CheckInputs warns of it) is grey.
            Dim tColor As Color = If(rawMatID > 0, TPS_RawMat(rawMatID).Color, Color.Gray)
            cBrush = New SolidBrush(tColor)

            Dim r As Integer = tColor.R
            Dim g As Integer = tColor.G
            Dim b As Integer = tColor.B

            cPen = New Pen(tColor)

            ' The width-3 white outline separates neighbouring rings, and DrawLineCircle relies on
            ' it to erase hover outlines.
            cPen = New Pen(Color.White)
            cPen.Width = 3


            DrawCircle(0, 0, ComponentMinRadiusGraphic + ComponentThicknessGraphic * layerID, cPen, cBrush, ComponentThicknessGraphic)



        End If

    End Sub

    ''' <summary>
    ''' Clears the bitmap and paints layers from the outermost inward, then the white centre. With
    ''' no setup selected the bitmap is left as it was.
    ''' </summary>
    Private Sub DrawTPS()

        If Cur_TPS > 0 Then

            myGraphics.Clear(Color.White)
            If TPS(Cur_TPS).LIBRARY_or_LIST = "LIBRARY" Then
                Dim Comp As Integer
                For Comp = TPS(Cur_TPS).num To 1 Step -1
                    DrawComponent(Comp)
                Next Comp
            Else
                Dim numComp As Integer = TPS(Cur_TPS).Components.Count
                Dim Comp As Integer
                For Comp = numComp To 1 Step -1
                    DrawComponent(Comp)
                Next Comp
            End If

            DrawComponent(0)

            ' The hint appears whenever Components is empty, matching the click handler, which
            ' adds the first layer in that case.
            If TPS(Cur_TPS).Components.Count = 0 Then
                Dim tmpPoint As New Point
                tmpPoint.X = CInt(PictureBox1.Width * 0.4)
                tmpPoint.Y = CInt(PictureBox1.Height * 0.05)
                myGraphics.DrawString("Left-click anywhere to add the ", New Font("Courier", 8), New SolidBrush(Color.Black), tmpPoint)
                tmpPoint.Y = tmpPoint.Y + 15
                myGraphics.DrawString("first, generic layer", New Font("Courier", 8), New SolidBrush(Color.Black), tmpPoint)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Model to pixel: x scales across the width, and y is shifted by yMin, scaled and then flipped
    ''' because pixel y grows downward; (0,0) maps to (0, H/2).
    ''' </summary>
    Private Sub MapPoint(x As Single, y As Single, ByRef xGraphics As Single, ByRef yGraphics As Single)

        xGraphics = PictureBox1.Width * ((x - xMin) / xWidth)
        yGraphics = PictureBox1.Height * ((y + yMin) / yHeight)
        yGraphics = PictureBox1.Size.Height - yGraphics
    End Sub

    ''' <summary>
    ''' Exact inverse of MapPoint: the pixel point (0.42W, H/2) gives model (0.42, 0), so radius
    ''' 0.42, which is layer 3.
    ''' </summary>
    Private Sub InverseMapPoint(xGraphic As Single, yGraphic As Single, ByRef x As Single, ByRef y As Single)
        yGraphic = PictureBox1.Size.Height - yGraphic
        x = xMin + (xGraphic * xWidth) / PictureBox1.Width
        y = -yMin + (yGraphic * yHeight) / PictureBox1.Height
    End Sub

    ''' <summary>
    ''' Lengths are scaled by the picture width only, so with the unit window a ring of radius 0.35
    ''' gets a diameter of 0.7W pixels on both axes.
    ''' </summary>
    Private Function scaleLength(length As Single) As Single
        Dim tmpPictureWidth As Single = 1.0
        Dim tmpxw As Single = 1.0
        scaleLength = (PictureBox1.Width * length) / tmpPictureWidth
    End Function

    ''' <summary>
    ''' Outlines a layer's two boundary circles, its outer radius and the outer radius of the layer
    ''' inside it. White width 3 restores the separators, blue width 1 highlights. For layer -1 the
    ''' radii are 0.25 and 0.2, inside the white centre, so the first erase leaves no mark.
    ''' </summary>
    Private Sub DrawLineCircle(layerID As Integer, ByRef penColor As Color, ByRef penWidth As Integer)

        Dim x, y As Single
        Dim gx, gy As Single
        Dim cPen As Pen
        cPen = New Pen(penColor)
        cPen.Width = penWidth

        Dim r As Single
        r = ComponentMinRadiusGraphic + ComponentThicknessGraphic * layerID
        x = -r
        y = r
        MapPoint(x, y, gx, gy)
        myGraphics.DrawEllipse(cPen, gx, gy, scaleLength(r * 2), scaleLength(r * 2))
        r = ComponentMinRadiusGraphic + ComponentThicknessGraphic * (layerID - 1)
        x = -r
        y = r
        MapPoint(x, y, gx, gy)
        myGraphics.DrawEllipse(cPen, gx, gy, scaleLength(r * 2), scaleLength(r * 2))
        PictureBox1.Invalidate()


    End Sub

    Private Sub PictureBox1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove

        Dim x As Single
        Dim y As Single
        InverseMapPoint(e.X, e.Y, x, y)

        Dim r As Single = Math.Sqrt((x ^ 2) + (y ^ 2))

        Dim layerID As Integer = GetLayerFromGraphic(r)
        ' Redrawing happens only when the pointer crosses into a different layer; the old outline
        ' is erased before the new one is drawn.
        If layerID = selectedLayerOLD Then Exit Sub

        DrawLineCircle(selectedLayerOLD, Color.White, 3)
        ' Updated even for layer 0, so moving off the rings erases the outline once and then stops
        ' redrawing.
        selectedLayerOLD = layerID
        If layerID <= 0 Then Exit Sub

        DrawLineCircle(layerID, Color.Blue, 1)

    End Sub

    ''' <summary>
    ''' Picks a contrast colour from the channel sum. Below 20 it gives green, above 255 × 0.24 =
    ''' 61.2 it gives black, and in between it gives blue; (10,10,30) sums to 50 and gives blue. RGB
    ''' builds an OLE colour value and FromOle turns it back into a Color.
    ''' </summary>
    Private Function highlightColor(ByRef inColor As Color) As Color
        Dim r As Integer = inColor.R
        Dim g As Integer = inColor.G
        Dim b As Integer = inColor.B
        Dim r0 As Integer = r
        Dim g0 As Integer = g
        Dim b0 As Integer = b

        Dim totalColor As Integer = r + g + b

        If totalColor < 20 Then
            r = 0
            g = 250
            b = 0
        Else
            If totalColor > (255 * 0.24) Then
                r = 0
                g = 0
                b = 0
            Else
                r = 0
                g = 0
                b = 250
            End If
        End If
        highlightColor = ColorTranslator.FromOle(RGB(r, g, b))

    End Function

    ''' <summary>
    ''' A right click opens the layer menu. A left click redraws, which also wipes the previous
    ''' material label, and then writes the clicked layer's material at 50% width and 10% height of
    ''' the picture.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.Click
        Mouse = New Point(e.X, e.Y)

        If e.Button = Windows.Forms.MouseButtons.Right Then
            StandardRightClickMenu(e.Location)
            Exit Sub
        End If

        If Cur_TPS > 0 Then
            With TPS(Cur_TPS)
                ' A LIST setup with no layers gets one generic layer on the first left click, as
                ' the hint drawn by DrawTPS says; it uses the first bulk material.
                If .Components.Count = 0 Then
                    .AddComp("", 0)
                End If
            End With
        End If
        DrawTPS()

        Dim x, y As Single
        InverseMapPoint(Mouse.X, Mouse.Y, x, y)

        Dim r As Single = Math.Sqrt((x ^ 2) + (y ^ 2))

        ' Cur_TPSComp also records the clicked layer for later menu actions; 0 means the click
        ' missed every ring.
        Cur_TPSComp = GetLayerFromGraphic(r)

        If Cur_TPSComp > 0 Then
            Dim rawMatName As String
            If TPS(Cur_TPS).LIBRARY_or_LIST = "LIBRARY" Then
                Dim tmpName As String = TPS(Cur_TPS).ACCESS_Component_Name(2, "", Cur_TPSComp)
                Dim compID As Integer = GetTPS_ComponentID(tmpName)
                rawMatName = TPS_Component(compID).TPS_RawMat_Name
            Else
                rawMatName = TPS(Cur_TPS).Components(Cur_TPSComp - 1).TPS_RawMat_Name
            End If

            Dim tmpLocation As New Point
            tmpLocation.X = CInt(PictureBox1.Width * 0.5)
            tmpLocation.Y = CInt(PictureBox1.Height * 0.1)
            myGraphics.DrawString(" Material: " + rawMatName, New Font("Courier", 8), New SolidBrush(Color.Black), tmpLocation)
        End If


    End Sub

    ''' <summary>
    ''' A new menu is built on each right click, and each item's Tag holds its option number 1 to 4
    ''' for rightClickMenuPBox.
    ''' </summary>
    Private Sub StandardRightClickMenu(location As Point)


        Dim x As Single
        Dim y As Single
        InverseMapPoint(location.X, location.Y, x, y)

        Dim r As Single = Math.Sqrt((x ^ 2) + (y ^ 2))

        Dim rightClickDropDown As New ContextMenuStrip
        Dim rightClickMenu(9) As ToolStripItem
        Dim numRightClickMenuItems As Integer
        numRightClickMenuItems = 4

        ' GetLayerFromGraphic returns 0 when no setup is selected, so the OrElse below never reads
        ' TPS(0).
        Cur_TPSComp = GetLayerFromGraphic(r)
        ' No menu appears unless the click is on a layer. Cur_TPSComp keeps that layer for the
        ' delete branch of the menu handler. Every menu item works on Components, which only a
        ' LIST setup fills, so a LIBRARY setup gets no menu.
        If Cur_TPSComp = 0 OrElse TPS(Cur_TPS).LIBRARY_or_LIST = "LIBRARY" Then Exit Sub

        Dim componentName As String = TPS(Cur_TPS).Components(Cur_TPSComp - 1).Name

        Dim a As Integer
        For a = 1 To numRightClickMenuItems
            rightClickMenu(a) = rightClickDropDown.Items.Add(rightClickText(a))
            rightClickMenu(a).Tag = a
            AddHandler rightClickMenu(a).Click, AddressOf rightClickMenuPBox
        Next a

        rightClickDropDown.Show(PictureBox1, location)

    End Sub

    ''' <summary>
    ''' The option comes from the item's Tag, and the layer is recomputed from Mouse, the point
    ''' where the menu was opened.
    ''' </summary>
    Private Sub rightClickMenuPBox(sender As System.Object, e As System.EventArgs)

        Dim clickedItem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)

        Dim menuID As Integer = CInt(clickedItem.Tag)

        Dim x As Single
        Dim y As Single
        InverseMapPoint(Mouse.X, Mouse.Y, x, y)

        Dim r As Single = Math.Sqrt((x ^ 2) + (y ^ 2))
        Dim layerID As Integer = GetLayerFromGraphic(r)
        If layerID = 0 Then Exit Sub

        ' For clicked layer 3, option 1 passes 2, the clicked layer's own 0-based index, and
        ' option 2 passes 3, the index just past it. Layers are numbered from the centre outward,
        ' so these are the inside and outside positions.
        If menuID = 1 Then
            TPS(Cur_TPS).AddComp("", layerID - 1)
            DrawTPS()
        End If

        If menuID = 2 Then
            TPS(Cur_TPS).AddComp("", layerID)
            DrawTPS()
        End If
        If menuID = 3 Then

            ' The editor receives the layer object itself, so the redraw afterwards shows any
            ' material change.
            Dim F1 As New TPS_Component_Edit
            F1.Receive(TPS(Cur_TPS).Components(layerID - 1))
            F1.ShowDialog()
            DrawTPS()
        End If
        ' Uses Cur_TPSComp, set when the menu opened, which names the same layer as layerID
        ' because both come from the same click point.
        If menuID = 4 Then
            Dim a As MsgBoxResult = MsgBox("Delete layer " + CStr(Cur_TPSComp) + ", material = " + TPS(Cur_TPS).Components(Cur_TPSComp - 1).TPS_RawMat_Name + "?", MsgBoxStyle.YesNo)
            If a = vbYes Then
                TPS(Cur_TPS).DeleteComp(Cur_TPSComp - 1)
                DrawTPS()

            End If
        End If

        If menuID = 5 Then

        End If
        If menuID = 6 Then

        End If
        If menuID = 7 Then

        End If
        If menuID = 8 Or menuID = 9 Then
            Exit Sub

        End If


    End Sub

    ''' <summary>
    ''' The colour belongs to the selected material and is stored straight into TPS_RawMat, so rings
    ''' show it on the next redraw. Cancelling the dialog changes nothing.
    ''' </summary>
    Private Sub Button_SetColor_Click(sender As Object, e As EventArgs) Handles Button_SetColor.Click

        Dim customColors() As Integer
        Dim i As Integer
        ' The colour belongs to the selected material, so nothing is done until one is selected.
        If Cur_Raw < 1 Then Exit Sub
        ' Each pass grows the array to i + 1 slots and fills slot i - 1. After 15 passes there are
        ' 16 slots: 0 to 14 hold niceColors 1 to 15 as OLE values, and slot 15 stays 0.
        For i = 1 To niceColors.Length - 1
            ReDim Preserve customColors(i)
            customColors(i - 1) = ColorTranslator.ToOle(niceColors(i))
        Next i
        ColorDialog1.CustomColors = customColors
        Dim DR As Windows.Forms.DialogResult
        DR = ColorDialog1.ShowDialog
        Dim OutColor As Color
        If DR = Windows.Forms.DialogResult.OK Then
            OutColor = ColorDialog1.Color
        Else
            Exit Sub
        End If
        RGBbox.BackColor = OutColor
        RGBbox.ForeColor = OutColor


        TPS_RawMat(Cur_Raw).Color = OutColor

    End Sub

    ''' <summary>
    ''' Appends an empty component to the 1-based shared array and makes it current.
    ''' </summary>
    Private Sub Add_TPS_Component()
        NumTPS_Component = NumTPS_Component + 1
        ReDim Preserve TPS_Component(NumTPS_Component)
        TPS_Component(NumTPS_Component) = New TPS_ComponentClass
        Cur_Comp = NumTPS_Component

    End Sub

    ''' <summary>
    ''' Removes Cur_Comp by copying each later component down one slot and dropping the last. With 5
    ''' components, deleting 2 copies 3–5 into 2–4, leaves 4, and Cur_Comp is clamped if it fell off
    ''' the end.
    ''' </summary>
    Private Sub DeleteComponent()
        If Cur_Comp < 1 Or Cur_Comp > NumTPS_Component Then Exit Sub

        Dim comp As Integer
        For comp = Cur_Comp To NumTPS_Component - 1
            TPS_Component(comp).Copy(TPS_Component(comp + 1))
        Next comp
        NumTPS_Component = NumTPS_Component - 1

        ReDim Preserve TPS_Component(NumTPS_Component)
        If Cur_Comp > NumTPS_Component Then Cur_Comp = NumTPS_Component

    End Sub

    Private Sub Label11_Click(sender As Object, e As EventArgs)
        Dim a As String = ""
        a = a + "A thermal protection system (TPS) is comprised of components, which can also be thought "
        a = a + "of as layers.  A component is, in turn, made of a bulk material, which is defined in the far left section  "
        a = a + "of this window.  Once the bulk material is selected for the component using the Assign button, the definition of the "
        a = a + "component is completed by entering its thickness and the emissivity of its surface.  You can also define the defects "
        a = a + "or coverage in the layer as a function of angle using the tabular entries. "

        MsgBox(a, MsgBoxStyle.OkOnly, "Note")

    End Sub


    Private Sub Label15_Click(sender As Object, e As EventArgs)
        Dim a As String = ""
        a = a + "In this section, you can define how many defects there are in the currently-selected layer, and do so as a function of angle.  "
        a = a + "By double-clicking on the table area, a window will appear that will allow you to enter two columns of data.  The left column "
        a = a + "will be angle, as measured from the bottom of the tank car.  The right column will be a number from 0 to 100 that expresses the "
        a = a + "percent coverage of the layer.  The general TPS model allows convection and radiation to occur through the defects, or open areas, of "
        a = a + "the layer.  NOTE: The angular dependence does not recognize tilt of the tank car and assumes symmetry around a vertical plane aligned "
        a = a + "with the axis of the tank."
        a = a + " "
        MsgBox(a, MsgBoxStyle.OkOnly, "Note")
    End Sub

    Private Sub Cur_TPS_Text_KeyPress(KeyAscii As Integer)
        ' Enter (key code 13) renames the current setup from the text box and clears it.
        If KeyAscii = 13 Then
            TPS(Cur_TPS).Name = Cur_TPS_Text.Text
            Refresh_TPS()
            Cur_TPS_Text.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Same three filters as the material list, applied to setup names through TPSusedBy. The
    ''' Delete button's visibility depends on the total count, not on what the filter shows.
    ''' </summary>
    Private Sub Refresh_TPS()

        TPS_List.Items.Clear()
        If RB_All.Checked Then
            Dim tpsIndex As Integer
            For tpsIndex = 1 To NumTPS
                TPS_List.Items.Add(TPS(tpsIndex).Name)
            Next tpsIndex
        End If

        If RB_Test.Checked Then
            Dim tpsIndex As Integer
            For tpsIndex = 1 To NumTPS
                If TPSusedBy(TPS(tpsIndex).Name, NumRegression, RegressionDatabase) = True Then
                    TPS_List.Items.Add(TPS(tpsIndex).Name)
                End If
            Next tpsIndex
        End If

        If RB_New.Checked Then
            Dim tpsIndex As Integer
            For tpsIndex = 1 To NumTPS
                Dim tmpFlag As Boolean = False
                If TPSusedBy(TPS(tpsIndex).Name, NumDatabase, RunDatabase) = True Then tmpFlag = True
                If tmpFlag = False Then
                    If TPSusedBy(TPS(tpsIndex).Name, NumRegression, RegressionDatabase) = False Then tmpFlag = True
                End If
                If tmpFlag = True Then
                    TPS_List.Items.Add(TPS(tpsIndex).Name)
                End If
            Next tpsIndex

        End If

        If NumTPS = 0 Then
            TPS_Delete.Visible = False
        Else
            TPS_Delete.Visible = True
        End If



    End Sub

    ''' <summary>
    ''' Re-reads the current setup from the list selection and drops a layer number beyond the
    ''' setup's num.
    ''' </summary>
    Private Sub Refresh_Comp()

        Dim text As String = ""
        Cur_TPS = GetTPSID(CStr(TPS_List.SelectedItem))
        If Cur_TPS < 1 Then
            Exit Sub
        End If

        If Cur_TPSComp > TPS(Cur_TPS).num Then Cur_TPSComp = 0

    End Sub

    ''' <summary>
    ''' Appends a blank setup and makes it current; callers set its name and mode.
    ''' </summary>
    Private Sub Add_TPS()
        NumTPS = NumTPS + 1
        ReDim Preserve TPS(NumTPS)
        TPS(NumTPS) = New TPSClass
        Cur_TPS = NumTPS

    End Sub


    Private Sub TPS_Add_Click(sender As Object, e As EventArgs) Handles TPS_Add.Click

        Add_TPS()
        TPS(Cur_TPS).Name = Cur_TPS_Text.Text
        ' Setups made here are always LIST, holding their own Components.
        TPS(Cur_TPS).LIBRARY_or_LIST = "LIST"

        Refresh_TPS()
        TPS_Add.Enabled = False
        Cur_TPS_Text.Text = ""
        ' Under the Test filter only setups used by a regression setup are listed, and a new setup
        ' is not one of them.
        If RB_Test.Checked = True Then
            MsgBox("To see your new TPS, choose either of the other two display options ('All' or 'Recommended') in the lower-left corner.")
        End If

    End Sub

    Private Sub TPS_Copy_Click(sender As Object, e As EventArgs) Handles TPS_Copy.Click
        CB_TPS.Copy(TPS(Cur_TPS))
        TPS_Paste.Enabled = True

    End Sub

    Private Sub TPS_Delete_Click(sender As Object, e As EventArgs) Handles TPS_Delete.Click
        DeleteTPS()
    End Sub

    Private Sub TPS_List_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TPS_List.SelectedIndexChanged

        Cur_TPS = GetTPSID(CStr(TPS_List.SelectedItem))
        Refresh_Comp()
        ' A cleared selection (Cur_TPS 0) leaves nothing to copy or delete.
        TPS_Copy.Enabled = Cur_TPS > 0
        TPS_Delete.Enabled = Cur_TPS > 0


        DrawTPS()

    End Sub

    Private Sub TPS_List_Click(sender As Object, e As EventArgs) Handles TPS_List.Click


    End Sub

    Private Sub TPS_Paste_Click(sender As Object, e As EventArgs) Handles TPS_Paste.Click
        Add_TPS()
        ' The paste copies from the buffer into a new slot, so the buffer stays unchanged for
        ' further pastes.
        TPS(Cur_TPS).Copy(CB_TPS)
        ' The buffer keeps its own name, so a second paste takes another "_Copy" while the name
        ' is taken.
        TPS(Cur_TPS).Name = TPS(Cur_TPS).Name + "_Copy"
        ' Repeats until looking the name up gives back the new setup's own index. If "Shield_Copy"
        ' already exists, the new one becomes "Shield_Copy_Copy".
        Do While GetTPSID(TPS(Cur_TPS).Name) <> Cur_TPS
            TPS(Cur_TPS).Name = TPS(Cur_TPS).Name + "_Copy"
        Loop

        Refresh_TPS()
        TPS_List.SelectedItem = TPS(Cur_TPS).Name
        If RB_Test.Checked = True Then
            MsgBox("To see your new TPS, choose either of the other two display options ('All' or 'Recommended') in the lower-left corner.")
        End If
    End Sub

    ''' <summary>
    ''' Deletes Cur_TPS by copying later setups down one slot and shrinking the array. The list
    ''' position is then clamped: deleting the last of three items selects index 1, and an empty
    ''' list gives -1, which disables Copy and Delete.
    ''' </summary>
    Private Sub DeleteTPS()
        Dim itemIndex As Integer = TPS_List.SelectedIndex

        Dim tpsIndex As Integer

        For tpsIndex = Cur_TPS To NumTPS - 1
            TPS(tpsIndex).Copy(TPS(tpsIndex + 1))
        Next tpsIndex
        NumTPS = NumTPS - 1
        ReDim Preserve TPS(NumTPS)

        Refresh_TPS()
        If itemIndex > TPS_List.Items.Count - 1 Then itemIndex = TPS_List.Items.Count - 1

        TPS_List.SelectedIndex = itemIndex

        If TPS_List.SelectedIndex < 0 Then
            TPS_Delete.Enabled = False
            TPS_Copy.Enabled = False
        End If

        DrawTPS()
    End Sub

    ''' <summary>
    ''' The rename dialog gets the index, not the object; both lists are refreshed afterwards to
    ''' show the new name.
    ''' </summary>
    Private Sub TPS_List_DoubleClick(sender As Object, e As EventArgs) Handles TPS_List.DoubleClick
        Cur_TPS = GetTPSID(CStr(TPS_List.SelectedItem))
        If Cur_TPS < 1 Then Exit Sub

        Dim F1 As New TPS_Name_Edit
        F1.Receive(Cur_TPS)
        F1.ShowDialog()
        Refresh_TPS()
        Refresh_Comp()

    End Sub

    Private Sub Label17_Click(sender As Object, e As EventArgs) Handles Label17.Click
        Dim a As String = ""
        a = a + "This is a list of the TPSs that you have created.  It is these names that are ultimately referenced in "
        a = a + "defining an analysis. A TPS consists of components that are arranged in order by selecting a componen (layer) and clicking "
        a = a + "the Add Before or Add After buttons on the right. "
        a = a + "  "
        a = a + "  "
        a = a + "  "
        a = a + "  "
        a = a + "  "
        a = a + " "
        MsgBox(a, MsgBoxStyle.OkOnly, "Note")
    End Sub

    Private Sub DeleteTPSComp_Click(sender As Object, e As EventArgs)
        Cur_TPS = GetTPSID(CStr(TPS_List.SelectedItem))
        If Cur_TPS < 1 Then MsgBox("First select a TPS from which you want to delete a component.")
        Refresh_Comp()

    End Sub

    ''' <summary>
    ''' Warns about broken name references before closing. For each LIBRARY setup it checks that
    ''' setup's component names and then the whole shared component list, so shared-list warnings
    ''' repeat once per LIBRARY setup. Only LIST warnings can be stopped by answering Yes.
    ''' </summary>
    Private Sub CheckInputs()
        DisplayWarning = True
        Dim tpsIndex As Integer
        Dim unassignedComponent As String
        Dim tmpError As String
        Dim comp As Integer
        Dim LF As String = vbLf
        Dim LF2 As String = LF + LF
        For tpsIndex = 1 To NumTPS
            If TPS(tpsIndex).LIBRARY_or_LIST = "LIBRARY" Then
                For comp = 1 To TPS(tpsIndex).num
                    Dim compID As Integer = GetTPS_ComponentID(TPS(tpsIndex).ACCESS_Component_Name(2, unassignedComponent, comp))
                    If compID = 0 Then MsgBox("WARNING" + vbLf + "TPS " + TPS(tpsIndex).Name + " has a component named " + TPS(tpsIndex).ACCESS_Component_Name(2, unassignedComponent, comp) + "," + vbLf + "which is not in the database.  Fix this before trying to run the model.")
                Next comp
                For comp = 1 To NumTPS_Component
                    Dim rawMatID As Integer = GetTPS_RawMatID(TPS_Component(comp).TPS_RawMat_Name)
                    If rawMatID = 0 Then MsgBox("WARNING" + vbLf + "TPS component " + TPS_Component(comp).Name + " refers to a material named " + TPS_Component(comp).TPS_RawMat_Name + "," + vbLf + "which is not in the database.  Fix this before trying to run the model.")

                Next comp
            Else
                For comp = 1 To TPS(tpsIndex).Components.Count
                    If DisplayWarning = True Then
                        If GetTPS_RawMatID(TPS(tpsIndex).Components(comp - 1).TPS_RawMat_Name) = 0 Then
                            tmpError = ""
                            tmpError = tmpError + "WARNING" + LF2
                            tmpError = tmpError + "In the TPS setup named " + TPS(tpsIndex).Name + ", the component/layer named " + TPS(tpsIndex).Components(comp - 1).Name + " "
                            tmpError = tmpError + "refers to a material named " + TPS(tpsIndex).Components(comp - 1).TPS_RawMat_Name + ", "
                            tmpError = tmpError + "which is not in the database (for instance, if you deleted it).  You should fix "
                            tmpError = tmpError + "this before trying to run any models using that TPS setup. Multiple TPS setups "
                            tmpError = tmpError + "might use that same material, and so this message may repeat multiple times. " + LF2
                            tmpError = tmpError + "Skip continued messages like this, just for now?" + LF2
                            Dim msgResult As MsgBoxResult = MsgBox(tmpError, MsgBoxStyle.YesNo, "Warning/Query")
                            If msgResult = MsgBoxResult.Yes Then DisplayWarning = False
                        End If
                    End If

                Next comp
            End If
        Next tpsIndex

    End Sub


    Private Sub AddBEfore_Click(sender As Object, e As EventArgs)
        AddBEfore_Execute()
    End Sub
    ''' <summary>
    ''' Exits with a message when no setup is current, then re-reads the setup from the list and
    ''' refreshes the layer state.
    ''' </summary>
    Private Sub AddBEfore_Execute()
        If Cur_TPS < 1 Then
            MsgBox("Select a TPS first.")
            Exit Sub
        End If

        Cur_TPS = GetTPSID(CStr(TPS_List.SelectedItem))
        If Cur_TPS < 1 Then
            MsgBox("Select a TPS first.")
            Exit Sub
        End If

        Refresh_Comp()
    End Sub

    Private Sub AddAFter_Click(sender As Object, e As EventArgs)
        AddAfter_Execute()
    End Sub
    ''' <summary>
    ''' Adds the current shared component to the current setup by name, then refreshes the layer
    ''' state.
    ''' </summary>
    Private Sub AddAfter_Execute()
        Dim position As Integer
        If Cur_TPS < 1 Then
            MsgBox("Select a TPS first.")
            Exit Sub
        End If

        TPS(Cur_TPS).AddComp(TPS_Component(Cur_Comp).Name, position)
        Refresh_Comp()
    End Sub

    ''' <summary>
    ''' Edits already live in the shared arrays, so Write only checks them and closes.
    ''' </summary>
    Private Sub Write_Click(sender As Object, e As EventArgs) Handles Write.Click

        CheckInputs()
        Me.Close()

    End Sub


    Private Sub Cur_TPS_Text_TextChanged(sender As Object, e As EventArgs) Handles Cur_TPS_Text.TextChanged
        TPS_Add.Enabled = True
    End Sub

    Private Sub Button_EditMatList_Click(sender As Object, e As EventArgs) Handles Button_EditMatList.Click
        Dim tableGridMat As New TPS_MatList_Edit
        tableGridMat.ShowDialog()
        ' -1 stops Refresh_AllRawMat from reselecting by a position the edited list may no longer
        ' match.
        Cur_Raw = -1
        Refresh_AllRawMat()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both the button turned off and the one turned on, so one switch
    ''' refreshes both lists twice.
    ''' </summary>
    Private Sub RB_New_CheckedChanged(sender As Object, e As EventArgs) Handles RB_New.CheckedChanged
        Refresh_TPS()
        Refresh_AllRawMat()
    End Sub

    Private Sub RB_Test_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Test.CheckedChanged
        Refresh_TPS()
        Refresh_AllRawMat()
    End Sub

    Private Sub RB_All_CheckedChanged(sender As Object, e As EventArgs) Handles RB_All.CheckedChanged
        Refresh_TPS()
        Refresh_AllRawMat()
    End Sub

    Private Sub BELVANEX_Advisor_Click(sender As Object, e As EventArgs) Handles BELVANEX_Advisor.Click
        Dim myAdvisor As New BELVANEX_Advisor
        myAdvisor.currentTopic = "GeneralTPSEditing_Main"
        myAdvisor.ShowDialog()
    End Sub

    ''' <summary>
    ''' Mode 1 reads the session backup back over the setups. If the file cannot be opened the form
    ''' stays open. A read error is reported as serious and cleared, and the form still closes.
    ''' </summary>
    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click

        Dim FileFlag As Integer = 1

        Dim unitID As Integer = GlobalErrors.Open_File_GetUnitID(tmpFile, FileFlag, "Advanced TPS Window", GlobalErrors.Standard_CancelButton_Error, GlobalErrors.Standard_CancelButton_Action)
        If unitID = 0 Then Exit Sub
        IO_TPSDatabaseFile_CommandDriven(1, unitID)
        GlobalErrors.Close_File_WithUnitID(unitID)

        If GlobalErrors.HasError Then
            GlobalErrors.AddError("Advanced TPS Window", "SERIOUS ERROR - Was not able to recover TPS setups upon Cancel.")
            GlobalErrors.RecommendedAction = "Exit BELVANEX now, without saving your work.  Create a backup copy of your udb file and try BELVANEX again.  If this problem persists, contact the developer."
            GlobalErrors.Show()
            GlobalErrors.Clear()
        End If
        Me.Close()

    End Sub
End Class
