Imports System.IO
Imports NPlot
Imports WindowsApplication1.General

''' <summary>
''' Holds one line chart on a PDF page. Data lines live in data units in lines; everything drawn,
''' including axes, border and legend, ends up in linesPG in page units and is written out by
''' Assemble.
''' </summary>
Public Class pdfGraph
    Public name As String
    Public myColors As List(Of String)
    Public widths As List(Of String)
    Public minVal As pdfPoint
    Public maxVal As pdfPoint
    Public lines As pdfLines ' this is data in the actual units
    Public linesPG As pdfLines ' this is the data in pageGraphic units
    Public lineLabels As List(Of String)
    Public linesShapesPG As pdfLines

    Public myCircle_PG As pdfLine
    Public myCircle_PG_color As String
    Public myCircle_radius As Integer
    Public myCircle_location_DataCoord As pdfPoint
    Public myCircle_location_PG As pdfPoint

    Public minValPG As pdfPoint
    Public maxValPG As pdfPoint
    Public axes As pdfLines ' this is series of horizontal and vertical separate lines in page graphic coords
    Public border As pdfLines
    Public text As Dictionary(Of String, pdfPoint) ' text labels at pageGraphic coordinates
    Public axesColor As String
    Public axesWidth As String
    Public bufferBot As Integer
    Public bufferTop As Integer
    Public bufferLeft As Integer
    Public bufferRight As Integer
    Public graphSize As List(Of Integer)
    Public graphPosition As pdfPoint
    Public axisLabels As List(Of String)
    Public textHeightPG As Integer
    Public averageFontWidthPG As Integer
    Public ticLength As Integer
    Public allTextForPDF As String = ""
    Public fullObjectForPDF As String = ""
    Public iGoOnPage As Integer
    Public myFontKey As String
    Public Sub New(_iGoOnPage As Integer, _name As String, _graphPosition As pdfPoint, _graphSize As List(Of Integer), xLabel As String, yLabel As String)

        iGoOnPage = _iGoOnPage
        ticLength = 5
        name = _name
        graphPosition = _graphPosition
        graphSize = New List(Of Integer)
        ' Style strings are PDF content-stream fragments written out as they are. RG sets the
        ' stroke colour and w sets the line width.
        axesColor = " .5 .5 .5 RG 1 w"
        axesWidth = " 1 w "
        textHeightPG = 5
        averageFontWidthPG = 7
        ticLength = 10
        graphSize.Add(_graphSize(0))
        graphSize.Add(_graphSize(1))
        axisLabels = New List(Of String)
        axisLabels.Add(xLabel)
        axisLabels.Add(yLabel)

        myColors = New List(Of String)
        myColors.Add(" .8 .3 .3 RG 4 w ")
        myColors.Add(" .3 .8 .3 RG 4 w ")
        myColors.Add(" .3 .3 .8 RG 4 w ")
        lines = New pdfLines
        linesPG = New pdfLines
        axes = New pdfLines
        border = New pdfLines
        ' Placeholder range only. FindMinMax and then CreateAxes replace both points before any
        ' transform uses them.
        minVal = New pdfPoint(9999999.0F, 9999999.0F)
        maxVal = New pdfPoint(-9999999.0F, -100000000.0F)
        minValPG = New pdfPoint(0.0F, 0.0F)
        maxValPG = New pdfPoint(0.0F, 0.0F)
        text = New Dictionary(Of String, pdfPoint)
        myFontKey = "F3"
        ' A negative radius means "no marker". AddShapeAsData and CreateAllGraphElements test
        ' radius >= 0.
        myCircle_radius = -1
    End Sub

    Public Sub AddData(ByVal line As pdfLine, ByVal _Label As String, ByVal _color As String)
        Dim myLine As New pdfLine

        ' An empty line is replaced by ten points (x = 0 to 900, y = -1000). These points also
        ' count toward the min/max range.
        If line.Points.Count = 0 Then
            For i = 0 To 9
                myLine.AddPoint(New pdfPoint(i * 100.0F, -1000))
            Next
            MsgBox("Adding empty data to graph, label = " & _Label)
        End If

        For i = 0 To line.Points.Count - 1
            Dim newX = line.Points(i).coord(0)
            Dim newY = line.Points(i).coord(1)
            Dim newPoint As New pdfPoint(newX, newY)
            myLine.AddPoint(newPoint)
        Next


        'In some cases like frames where data comes in as points, there will be only one point in a line. In that case, augment the data with another point far away to enforce the color.
        If line.Points.Count = 1 Then
            Dim newX = myLine.Points(0).coord(0)
            Dim newY = myLine.Points(0).coord(1)
            Dim newPoint As New pdfPoint(newX + 100, newY)
            myLine.AddPoint(newPoint)
            MsgBox("Augmenting single datapoint in graph, label = " & _Label)
        End If

        lines.AddLine(myLine, _Label, _color)
    End Sub

    ''' <summary>
    ''' The offset is in page units and is subtracted after mapping. An offset of (0, 10) lands 10
    ''' units below the mapped point.
    ''' </summary>
    Public Function transform(_pdfPoint As pdfPoint, offsetPG As pdfPoint) As pdfPoint
        Dim res As pdfPoint = transformNO(_pdfPoint)
        For i = 0 To 1
            res.coord(i) -= offsetPG.coord(i)
        Next
        Return res
    End Function
    ''' <summary>
    ''' Linear map from data units to page units. With graphSize 400, bufferLeft 56 and bufferRight
    ''' 7, the usable width is 337; x = 25 on a 0..50 range maps to graphPosition.x + 56 + 168.5,
    ''' and Int makes that graphPosition.x + 224. The 1e-7 term keeps a zero range from dividing by
    ''' zero.
    ''' </summary>
    Public Function transformNO(_pdfPoint As pdfPoint) As pdfPoint
        Dim res As New pdfPoint(_pdfPoint.coord(0), _pdfPoint.coord(1))

        For i = 0 To 1
            Dim myGraphSize As Single
            If i = 0 Then
                myGraphSize = graphSize(i) - (bufferLeft + bufferRight)
            Else
                myGraphSize = graphSize(i) - (bufferBot + bufferTop)
            End If
            Dim myBuffPG As Integer
            If i = 0 Then
                myBuffPG = bufferLeft
            Else
                myBuffPG = bufferBot
            End If
            res.coord(i) = Int(graphPosition.coord(i) + myBuffPG + myGraphSize * (_pdfPoint.coord(i) - minVal.coord(i)) / (maxVal.coord(i) - minVal.coord(i) + 0.0000001))
        Next
        Return res
    End Function
    ''' <summary>
    ''' Needs maxVal and minVal to differ, because there is no guard term here.
    ''' </summary>
    Public Function scale(length As Single, k As Integer) As Single
        Dim myGraphSize As Single
        If k = 0 Then
            myGraphSize = graphSize(k) - (bufferLeft + bufferRight)
        Else
            myGraphSize = graphSize(k) - (bufferBot + bufferTop)
        End If
        Return myGraphSize * length / (maxVal.coord(k) - minVal.coord(k))

    End Function
    ''' <summary>
    ''' Inverse of transformNO, but without the Int truncation or the 1e-7 term. A round trip can
    ''' therefore shift a point by up to one page unit.
    ''' </summary>
    Public Function unTransform(_pdfPoint As pdfPoint) As pdfPoint
        Dim res As New pdfPoint(_pdfPoint.coord(0), _pdfPoint.coord(1))

        For i = 0 To 1
            Dim myGraphSize As Single
            If i = 0 Then
                myGraphSize = graphSize(i) - (bufferLeft + bufferRight)
            Else
                myGraphSize = graphSize(i) - (bufferBot + bufferTop)
            End If
            Dim myBuffPG As Integer
            If i = 0 Then
                myBuffPG = bufferLeft
            Else
                myBuffPG = bufferBot
            End If
            res.coord(i) = minVal.coord(i) + (_pdfPoint.coord(i) - graphPosition.coord(i) - myBuffPG) * (maxVal.coord(i) - minVal.coord(i)) / myGraphSize
        Next
        Return res
    End Function

    ''' <summary>
    ''' Only "circle" is accepted. The radius is only compared against zero in this class.
    ''' </summary>
    Public Sub AddShape(ByVal ShapeType As String, ByVal ShapeLabel As String, ByVal Location_DataCoords As pdfPoint, ByVal size_PageCoords As Integer, ByVal lineColor As String)

        If ShapeType <> "circle" Then
            MsgBox("Internal error: Bad shape declaration for pdfGraph: " & ShapeType)
        Else
            myCircle_location_DataCoord = Location_DataCoords
            myCircle_radius = size_PageCoords
            myCircle_PG_color = lineColor
        End If

    End Sub

    ''' <summary>
    ''' Builds the failure marker as a path: marker point, down to data y = 0, back to the marker,
    ''' then across to data x = 0. It must run after CreateAxes, which fixes minVal, maxVal and the
    ''' buffers.
    ''' </summary>
    Public Sub AddShapeAsData(ByVal lineColor As String)

        If myCircle_radius < 0 Then Exit Sub

        myCircle_location_PG = transformNO(myCircle_location_DataCoord)

        myCircle_PG = New pdfLine

        Dim rp = myCircle_radius
        Dim xp = myCircle_location_PG.coord(0)
        Dim yp = myCircle_location_PG.coord(1)
        Dim pvm As New pdfPoint(myCircle_location_DataCoord.coord(0), 0)
        Dim pvmPG = transformNO(pvm)
        myCircle_PG.AddPoint(xp, yp)
        myCircle_PG.AddPoint(pvmPG)
        Dim phm As New pdfPoint(0.0, myCircle_location_DataCoord.coord(1))
        Dim phmPG = transformNO(phm)
        myCircle_PG.AddPoint(xp, yp)
        myCircle_PG.AddPoint(phmPG)
        Dim myCircle_asData As New pdfLine
        ' Points go back to data units because AddData stores data units and TransformData maps
        ' every data line to page units again.
        For j = 0 To myCircle_PG.Points.Count - 1
            Dim unT = unTransform(myCircle_PG.Points(j))
            myCircle_asData.AddPoint(unT)
        Next

        AddData(myCircle_asData, "FAILURE INDICATOR (The tank failed at " & myCircle_location_DataCoord.coord(0) & " minutes)", " .3 .3 .3 RG 2 w  [3] 0 d ")

        Dim myCircleText_DataCoord As New pdfPoint(myCircle_location_DataCoord)
        myCircleText_DataCoord.coord(0) = 0.0
        myCircleText_DataCoord.coord(1) += textHeightPG
        Dim myCircleHoriz_DataCoord As New pdfPoint(myCircle_location_DataCoord)
        myCircleHoriz_DataCoord.coord(1) = minVal.coord(1)
        myCircleHoriz_DataCoord.coord(1) += textHeightPG
        Dim myCircle_V_text_PageCoord = transformNO(myCircleText_DataCoord)
        Dim myCircle_H_text_PageCoord = transformNO(myCircleHoriz_DataCoord)
        Dim yTicText As String = CStr(Me.myCircle_location_DataCoord.coord(1))
        Dim xTicText As String = CStr(Me.myCircle_location_DataCoord.coord(0))

        ' The keys are the bare numbers; when both are equal, the x key gets a trailing space so
        ' each label keeps its own entry. Dictionary.Add throws if the same string is already a
        ' key.
        If xTicText = yTicText Then xTicText &= " "
        text.Add(yTicText, myCircle_V_text_PageCoord)
        text.Add(xTicText, myCircle_H_text_PageCoord)

    End Sub

    Sub TransformData()
        For i = 0 To lines.Line.Count - 1
            Dim myLine As New pdfLine

            For Each myPoint In lines.Line(i).Points
                Dim PGPoint = transformNO(myPoint)
                myLine.AddPoint(PGPoint)
            Next
            linesPG.AddLine(myLine, lines.Line(i).myLabel, lines.Line(i).myColor)
        Next
    End Sub
    ''' <summary>
    ''' Resets to ±1e9 so a range from an earlier call is not carried over.
    ''' </summary>
    Sub FindMinMax()
        Dim Huge As Single = 1000000000.0F
        minVal.coord(0) = Huge
        minVal.coord(1) = Huge
        maxVal.coord(0) = -Huge
        maxVal.coord(1) = -Huge

        If lines.Line.Count = 0 Then
            MsgBox("Internal error in plotter: No data")
        End If

        lines.FindMinMax(minVal, maxVal)
    End Sub
    ''' <summary>
    ''' Count is Int(range / tic + 1), and values are truncated to integers. For example, 0, 50, 10
    ''' gives 0, 10, 20, 30, 40, 50.
    ''' </summary>
    Function GetTicList(first As Single, last As Single, tic As Single) As List(Of Single)
        Dim numTics As Integer = Int((last - first) / tic + 1)
        Dim res As New List(Of Single)
        For i = 0 To numTics - 1
            res.Add(Int(first + i * tic))
        Next
        Return res
    End Function
    ''' <summary>
    ''' Picks the first spacing, smallest to largest, that gives 4 to 6 tics. For v1 = 3 and v2 =
    ''' 47, spacing 5 gives 11 tics (0..50), while 10 gives 6 tics: 0, 10, ..., 50.
    ''' </summary>
    Function GetOptimalTics(v1 As Single, v2 As Single, coordDirection As Integer, ByRef BestTicSpacing As Single) As List(Of Single)
        Dim res As New List(Of Single)

        ' A flat range gets three tics at v1 - d, v1 and v1 + d, where d = max(10, 10% of |v1|).
        If Math.Abs(v1 - v2) < 0.000000001 Then
            Dim deltaRange As Double = Math.Max(10, 0.1 * Math.Abs(v1))
            res.Add(v1 - deltaRange)
            res.Add(v1)
            res.Add(v1 + deltaRange)
            Return res
        End If

        Dim possibleTics() = {0.00001, 0.00002, 0.00005, 0.0001, 0.0002, 0.0005, 0.001, 0.002, 0.005, 0.01, 0.02, 0.05, 0.1, 0.2, 0.5, 1.0, 2.0, 5.0, 10.0, 15.0, 20.0, 25.0, 30.0, 50.0, 60.0, 100.0, 200.0, 500.0, 1000.0, 2000.0, 5000.0, 10000.0}
        Dim numTics As Integer
        For j = 0 To possibleTics.Count - 1
            Dim myTicSpacing As Single = CSng(possibleTics(j))
            ' Int floors but CInt rounds to nearest, so the next two lines push the ends outward
            ' when they fall inside the range.
            Dim firstTicOnOrbelowV1 As Single = myTicSpacing * Int(v1 / myTicSpacing)
            Dim lastTicOnOrAbovev2 As Single = myTicSpacing * CInt(v2 / myTicSpacing)
            If lastTicOnOrAbovev2 < v2 Then lastTicOnOrAbovev2 += myTicSpacing
            If firstTicOnOrbelowV1 > v1 Then firstTicOnOrbelowV1 = firstTicOnOrbelowV1 - myTicSpacing

            numTics = CInt((lastTicOnOrAbovev2 - firstTicOnOrbelowV1) / myTicSpacing) + 1

            If numTics > 3 And numTics < 7 Then 'This is a well-spaced series
                For i = 0 To numTics - 1
                    Dim x As Single = firstTicOnOrbelowV1 + i * myTicSpacing
                    ' The string round trip drops float noise, for example 0.30000001 left over
                    ' from 3 * 0.1.
                    Dim asSingle As Single = CSng(CStr(x))
                    res.Add(asSingle)
                Next
                Return res
            End If
        Next
        'We ended up here if none of the constructed tic series show between about 4 and 6 tics.
        'this is a poorly-scaled graph (like if all the y values are zero!)

        For i = 0 To 3
            res.Add(v1 + i * (v2 - v1) / 3.0F)
        Next

        Return res
    End Function
    Sub CreateAxes()
        FindMinMax()
        Dim myTicList(2) As List(Of Single)
        Dim xOptimalTics, yOptimalTics As List(Of Single)
        Dim myTicSpacing(2) As Single
        Dim xTicSpacing As Single = 0
        Dim yTicSpacing As Single = 0
        xOptimalTics = GetOptimalTics(minVal.coord(0), maxVal.coord(0), 0, xTicSpacing)
        yOptimalTics = GetOptimalTics(minVal.coord(1), maxVal.coord(1), 1, yTicSpacing)
        myTicList(0) = xOptimalTics
        myTicList(1) = yOptimalTics
        myTicSpacing(0) = xTicSpacing
        myTicSpacing(1) = yTicSpacing

        ' The axes now start and end exactly on the first and last tic. This has to happen before
        ' any transformNO call.
        For i = 0 To 1
            minVal.coord(i) = myTicList(i)(0)
            maxVal.coord(i) = myTicList(i)(myTicList(i).Count - 1)
        Next
        Dim yTicMaxWidth As Integer = Len(CStr(myTicList(1)(0)))
        For j = 0 To myTicList(1).Count - 1
            yTicMaxWidth = Math.Max(yTicMaxWidth, Len(CStr(myTicList(1)(j))))
        Next
        ' Reserves about 5 units per character plus 5 characters of slack. A 7-character label
        ' gives 60, which beats the default 56, so bufferLeft becomes (60 + 10) * 1.1 = 77.
        yTicMaxWidth = yTicMaxWidth + 5
        yTicMaxWidth = yTicMaxWidth * 5
        If yTicMaxWidth > Me.bufferLeft Then Me.bufferLeft = (yTicMaxWidth + ticLength) * 1.1

        For j = 0 To 1
            Me.minValPG.coord(j) = Me.transformNO(Me.minVal).coord(j)
            Me.maxValPG.coord(j) = Me.transformNO(Me.maxVal).coord(j)
        Next

        axes.AddLine(Me.minValPG.coord(0), Me.minValPG.coord(1), maxValPG.coord(0), minValPG.coord(1), "", axesColor)
        axes.AddLine(Me.minValPG.coord(0), Me.minValPG.coord(1), minValPG.coord(0), maxValPG.coord(1), "", axesColor)

        ' transform subtracts myTicDir, so each tic runs ticLength below the x axis. In the next
        ' loop the tics run left of the y axis.
        For tic = 0 To myTicList(0).Count - 1 'do y axis separately from x axis - no scaling/sliding.

            Dim xTic = myTicList(0)(tic)
            Dim xTicP As New pdfPoint(xTic, minVal.coord(1))
            Dim myTicDir As New pdfPoint(0.0F, ticLength)
            Dim myTicPG = New pdfLine(Me.transformNO(xTicP), Me.transform(xTicP, myTicDir), axesColor, "")
            axes.AddLine(myTicPG, "", axesColor)

            'axes.addline could just refer to me.linesPG 
            'The final graph assumes that all linesPG are data lines. We have a problem drawing extra shapes, like circles
            'This is still just 'data' so you can find the PF location of, say, the center of the circle. Then, when you are creating the axes, you are ready to add the circle shape as 'data'

            'next, put the labels for this increment
            Dim myTextWidth As Integer = Len(CStr(xTic))
            Dim textWidthPGCoord As Single = myTextWidth * averageFontWidthPG * 1.1
            Dim xTicName As String = CStr(Int(xTic))

            ' The prefix lets the same number appear on both axes; Assemble strips it. Int can
            ' give two tics the same name, and the second one is skipped.
            If Not text.ContainsKey("x-tic:" & xTicName) Then text.Add("x-tic:" & xTicName, Me.transform(New pdfPoint(xTic, minVal.coord(1)), New pdfPoint(textWidthPGCoord / 2.0F, ticLength + textHeightPG * 1.1)))

        Next

        For tic = 0 To myTicList(1).Count - 1
            Dim yTic = myTicList(1)(tic)
            Dim yTicP As New pdfPoint(minVal.coord(0), yTic)
            Dim myTicDir As New pdfPoint(ticLength, 0.0F)
            Dim myTicPG = New pdfLine(Me.transformNO(yTicP), Me.transform(yTicP, myTicDir), axesColor, "")
            axes.AddLine(myTicPG, "", axesColor)


            'next, put the labels for this increment
            Dim myTextWidth As Integer = Len(CStr(yTic))
            Dim textWidthPGCoord As Single = myTextWidth * averageFontWidthPG * 1.1
            Dim yTicName As String = CStr(Int(yTic))

            'small-scaled results keep their decimals
            If maxVal.coord(1) < 10.1 Then yTicName = CStr(yTic)
            If Not text.ContainsKey("y-tic:" & yTicName) Then
                text.Add("y-tic:" & yTicName, Me.transform(New pdfPoint(minVal.coord(0), yTic), New pdfPoint(ticLength + yTicMaxWidth, textHeightPG / 2.0)))
                ' All y-tic labels start 5 units inside the left edge of the graph frame, whatever
                ' their width.
                text("y-tic:" & yTicName).coord(0) = Me.graphPosition.coord(0) + 5.0F
            Else
                Debug.Print("Note: Adding duplicate y-tic, probably for small-scaled results")
            End If
        Next

        'Add the labels for the axes
        Dim axisValue(2) As Single
        Dim axisTextWidth(2) As Single
        For i = 0 To 1
            axisValue(i) = (minVal.coord(i) + maxVal.coord(i)) / 2.0F ' a value in the center of the axis
            axisTextWidth(i) = Len(axisLabels(i)) ' the number of characters
        Next

        'We need to put location (x,y) in the center of the axis and offset x or y by half the length of the x or y axis label
        Dim newAxisName As New pdfPoint(0, 0)
        Dim offsetPGCoord As New pdfPoint(0, 0) 'offset actual coord. direction will be along the appropriate axis.
        offsetPGCoord.coord(0) = Me.averageFontWidthPG * (Len(Me.axisLabels(0)) / 2.0) 'this represents the size in pixels of half the long side of the x-axis
        offsetPGCoord.coord(1) = 5 * textHeightPG
        newAxisName.coord(0) = axisValue(0) ' it will write along the x-axis, so y value is always the bottom of the chart
        newAxisName.coord(1) = Me.minVal.coord(1) ' bottom
        ' Add throws if this label is already a key. The y label below uses the indexer, so an
        ' equal name replaces this entry instead.
        text.Add(Me.axisLabels(0), transform(newAxisName, offsetPGCoord))

        offsetPGCoord.coord(0) = 0 ' it will write along the y-axis so the x value is ignored. 
        offsetPGCoord.coord(1) = -textHeightPG * 2 ' move up one line because the tic labels will be below the graph
        newAxisName.coord(0) = minVal.coord(0) ' left
        newAxisName.coord(1) = maxVal.coord(1) 'top
        text(Me.axisLabels(1)) = transform(newAxisName, offsetPGCoord)

    End Sub
    Sub CreateBorders()

        Dim x0 As Single = Me.graphPosition.coord(0)
        Dim y0 As Single = Me.graphPosition.coord(1)
        Dim x1 As Single = x0 + Me.graphSize(0)
        Dim y1 As Single = y0 + Me.graphSize(1)

        border.AddLine(x0, y0, x1, y0, "", " .5 .5 .5 RG 1 w ")
        border.AddLine(x1, y0, x1, y1, "", " .5 .5 .5 RG 1 w ")
        border.AddLine(x1, y1, x0, y1, "", " .5 .5 .5 RG 1 w ")
        border.AddLine(x0, y1, x0, y0, "", " .5 .5 .5 RG 1 w ")
    End Sub


    ''' <summary>
    ''' Order matters. The buffers feed every transform, CreateAxes fixes the range, the marker is
    ''' added as data before TransformData, and Assemble needs all parts.
    ''' </summary>
    Function CreateAllGraphElements() As Integer 'call this just before assembling the final graph - after the graph is completely set.
        Dim totalLines = Me.lines.Line.Count
        If Me.myCircle_radius >= 0 Then totalLines += 1
        bufferBot = textHeightPG * 6
        ' This reserves one legend row per line plus one. Two lines plus a marker give 5 * 3 * 4 =
        ' 60.
        bufferTop = textHeightPG * 3 * (1 + totalLines)
        bufferLeft = averageFontWidthPG * 8
        bufferRight = averageFontWidthPG * 1
        CreateAxes()
        AddShapeAsData(Me.myCircle_PG_color)
        TransformData()
        CreateBorders()
        Assemble()
        ' Returns a y value one graph height plus 50 below graphPosition.
        Return graphPosition.coord(1) - Me.graphSize(1) - 50
    End Function

    ''' <summary>
    ''' Diagnostic that only fires for labels containing "Rising". It lists all text keys through
    ''' GlobalErrors and then clears them.
    ''' </summary>
    Sub showkeys(i As Integer)
        If Me.lines.Line(i).myLabel.Contains("Rising") Then
            Dim myMsg As String = ""
            myMsg += "Trying to add label = " & lines.Line(i).myLabel & vbLf
            myMsg += "List of keys in Me.text: " & vbLf
            For k = 0 To Me.text.Keys.Count - 1
                myMsg += "key " & k & " = " & Me.text.Keys(k) & vbLf
            Next
            GlobalErrors.AddError("x-tic error", myMsg)
            GlobalErrors.Show()
            GlobalErrors.Clear()
        End If
    End Sub
    Sub Assemble()
        Dim endLine As String = vbLf
        ' Add the Axes data
        For i = 0 To axes.Line.Count - 1
            ' Axes and border are appended after the data lines, so they are stroked on top.
            linesPG.AddLine(axes.Line(i), axes.Label(i), axesColor)
            myColors.Add(Me.axesColor)
        Next

        'Add the border data
        For i = 0 To border.Line.Count - 1
            linesPG.AddLine(border.Line(i), border.Label(i), axesColor)
        Next


        'Add the key data
        'We are creating the actual (internally created) key data on this go around because 
        'this is the one that will sort the data stream and the final key will not be sorted.
        'If we do this, the KEY algorithm would scramble the data (layout is, if colors change, it's a new line...)

        For i = 0 To lines.Line.Count - 1
            If lines.Line(i).myLabel <> "" Then
                ' The legend starts 25 units above the top-left corner of the plot area, because
                ' transform subtracts the negative offset.
                Dim yHead As New pdfPoint(0.0F, -25.0F)
                Dim tempPoint As New pdfPoint(transform(New pdfPoint(minVal.coord(0), maxVal.coord(1)), yHead))

                Dim myLineStart As New pdfPoint(tempPoint)
                myLineStart.coord(0) += (bufferLeft + bufferRight) * 0.1
                Dim myLineEnd As New pdfPoint(tempPoint)
                myLineEnd.coord(0) += (bufferLeft + bufferRight) * 0.5
                ' Uses the index i, so an unlabeled line still takes up a legend row.
                Dim spacing As Single = textHeightPG * i * 2.5
                myLineStart.coord(1) += spacing
                myLineEnd.coord(1) += spacing
                linesPG.AddLine(myLineStart, myLineEnd, lines.Line(i).myLabel, lines.Line(i).myColor)

                Dim tempPoint2 As New pdfPoint(myLineEnd)
                tempPoint2.coord(0) += 5
                tempPoint2.coord(1) -= textHeightPG / 2

                If text.Keys.Contains(lines.Line(i).myLabel) Then
                    MsgBox("Error in adding x-tics " & lines.Line(i).myLabel)
                Else
                    text.Add(lines.Line(i).myLabel, tempPoint2)
                End If

            End If
        Next

        ' Each label is one BT..ET block: font at size 10, Td to the position, and the text inside
        ' a PDF literal string.
        allTextForPDF = ""
        For Each key In text.Keys
            Dim myKey As String = key.Replace("x-tic:", "")
            myKey = myKey.Replace("y-tic:", "")
            Dim temp = pdfNum(text(key).coord(0)) & " " & pdfNum(text(key).coord(1))
            allTextForPDF += "BT /" & myFontKey & " 10 Tf " & temp & " Td (" & myKey & ")Tj ET " & endLine
        Next
        allTextForPDF += endLine


        fullObjectForPDF = ""
        For Each key In text.Keys
            Dim myKey As String = key.Replace("x-tic:", "")
            myKey = myKey.Replace("y-tic:", "")
            Dim temp = pdfNum(text(key).coord(0)) & " " & pdfNum(text(key).coord(1))
            fullObjectForPDF += "BT /" & myFontKey & " 10 Tf " & temp & " Td (" & myKey & ")Tj ET " & endLine
        Next


        Dim allGraphicsForPDF As String = ""
        For j = 0 To linesPG.Line.Count - 1
            ' q/Q saves and restores the graphics state, so each line's colour, width and dash
            ' pattern do not carry over to the next line. The first point is m, the rest l, and S
            ' strokes the path.
            allGraphicsForPDF += " q " & linesPG.Line(j).myColor & " "
            Dim myPLine As pdfLine
            myPLine = linesPG.Line(j)
            Dim count = 0
            For jj = 0 To myPLine.Points.Count - 1
                Dim tempPt As pdfPoint
                tempPt = linesPG.Line(j).Points(jj)
                allGraphicsForPDF += " " & pdfNum(tempPt.coord(0)) & " " & pdfNum(tempPt.coord(1))
                If count = 0 Then
                    allGraphicsForPDF += " m "
                Else
                    allGraphicsForPDF += " l "
                End If
                count += 1
            Next
            allGraphicsForPDF += " S Q " & endLine
        Next

        fullObjectForPDF += allGraphicsForPDF
    End Sub
End Class
