''' <summary>
''' Collects text, tables, graphs, decor and headers per page into lists. writePDF then turns them
''' into PDF streams, numbers every object, links streams and fonts to pages, and writes them out.
''' </summary>
Public Class pdfWriter


    ' This is as far as I have gotten on multiple pdf pages
    ' Instead of thinking of each page as something which has text, I
    ' need to think of each page as a set of objects, each object having
    ' an empty, beginning box.  Within the limits of that box, each object
    ' can position itself (and do word-wrap).

    Public textWidth As Integer
    Public textHeight As Integer

    ''' <summary>
    ''' Zero-based index of the page objects are being added to.
    ''' </summary>
    Private currentPage As Integer


    ''' <summary>
    ''' Running y position in PDF points that moves down the page as tables and text are placed.
    ''' </summary>
    Private StartLocation As Integer
    ''' <summary>
    ''' Slot index within the current grid, reset to -1 before each group of plots.
    ''' </summary>
    Private countThisPagesPlots As Integer

    Private myReport As Reporter
    Private plotID As Integer


    Private myDecor0, myDecor1, myDecor2, myDecor3 As pdfDecor
    Private myHeader0, myHeader1, myHeader2 As pdfSectionHeader


    Private rList As New List(Of pdfObjResource)
    Private fList As New List(Of pdfObjFont)
    Private sList As New List(Of pdfObjStream)
    Private pageKidList As New List(Of pdfObjPageKid)
    Private pList As New List(Of pdfObjCatalog)
    Private pageList As New List(Of pdfObjPage)
    Private myDecor As New List(Of pdfDecor)
    Private myHeader As New List(Of pdfSectionHeader)

    Private myColors As New List(Of String)
    Private myTable As New List(Of pdfTable)
    Private myText As New List(Of pdfText)
    Private myGraph As New List(Of pdfGraph)
    Public myPDFlayout As New pdfPageLayout

    Public Sub New()

        ' Each entry is a PDF stroke-colour operator followed by a 2-point line width, indexed by
        ' series. The PRV path plot cycles through them; myColors(mult - 1) can use at most these
        ' 9 entries.
        myColors.Add(" .8 .3 .3 RG 2 w ")
        myColors.Add(" .3 .3 .8 RG 2 w ")
        myColors.Add(" .2 .5 .2 RG 2 w ")
        myColors.Add(" .2 .4 .2 RG 2 w ")
        myColors.Add(" .4 .2 .2 RG 2 w ")
        myColors.Add(" .2 .2 .4 RG 2 w ")
        myColors.Add(" .2 .99 .2 RG 2 w ")
        myColors.Add(" .99 .2 .2 RG 2 w ")
        myColors.Add(" .2 .2 .99 RG 2 w ")

        ' The catalog text names object 2 as its page tree, and the trailer names object 1 as the
        ' root. Both depend on the numbering in writePDF giving this catalog the first ID and
        ' pageParent_01 the next one.
        pList.Add(New pdfObjCatalog("Catalog_01", " 0 obj<</Type /Catalog /Pages 2 0 R>>"))
        pageList.Add(New pdfObjPage("pageParent_01"))
        fList.Add(New pdfObjFont("Helvetica"))
        fList.Add(New pdfObjFont("Helvetica-Bold"))
        fList.Add(New pdfObjFont("Courier-Bold"))
        rList.Add(New pdfObjResource("FontsOnly"))
        rList.Add(New pdfObjResource("GraphicsOnly"))

    End Sub

    Private Sub AddPage(ByRef currentPage As Integer, ByVal headerPlacement As String)
        pageKidList.Add(New pdfObjPageKid("Page_01", myPDFlayout))
        ' With + evaluated before &, the label is currentPage + 2 computed before the increment.
        ' writePDF starts currentPage at -1, so the first page reads "Page 1", the second "Page
        ' 2", and so on.
        myDecor.Add(New pdfDecor(myPDFlayout, "", "BELVANEX Analysis Report", " ", " ", "Page " & currentPage + 2, " .8 .8 .8 RG 1 w ", headerPlacement))
        ' currentPage is ByRef and callers pass the field, so the field advances and later objects
        ' land on the new page.
        currentPage = currentPage + 1
    End Sub

    Private Sub AddPage(ByRef currentPage As Integer, ByVal headerPlacement As String, ByVal SectionHeader As String)
        AddPage(currentPage, headerPlacement)
        If SectionHeader <> "" Then
            myHeader.Add(New pdfSectionHeader(myPDFlayout, "", myPDFlayout.TextTop, SectionHeader, " .3 .3 .6 RG 2 w "))
        End If
    End Sub


    Public Sub writePDF(ByVal fileName As String)

        Dim iStream As Integer
        Dim i As Integer
        Dim n As String


        myReport = New Reporter(CurrentInputs)
        myReport.PopulateReport()

        ' Both start at -1 because each is incremented before use. The first AddPage yields page
        ' 0, and plotID always equals myGraph.Count - 1 just after a graph is added. The object
        ' lists are not cleared, so a second call on the same instance appends a second set of
        ' pages.
        currentPage = -1
        plotID = -1

        ' Gather the book and add all pages/ copies of other objects:
        writeInputsSummary()

        ' Sections are called in page order, and each appends its pages after the previous
        ' section's.
        writeResultsSummary()
        writeLadingDetails()
        writePRVDetails()
        writeTPSDetails()
        writeStrengthDetails()
        write_RawOutput()

        ' Starting at -1 keeps iStream equal to the index of the stream just added.
        iStream = -1 ' So that I can use the += symbol to increment by 1 every time I add a stream.
        For i = 0 To myText.Count - 1
            n = myText(i).position.coord(0) & " " & myText(i).position.coord(1)
            sList.Add(New pdfObjStream())
            iStream += 1
            sList(iStream).SetAssembledTextOutput(myText(i).iGoOnPage, "", myText(i).fullObjectForPDF)
        Next
        For i = 0 To myTable.Count - 1
            sList.Add(New pdfObjStream())
            iStream += 1
            sList(iStream).SetAssembledTextOutput(myTable(i).iGoOnPage, "", myTable(i).fullObjectForPDF)
        Next
        ' The decor index doubles as the page index, which holds because AddPage adds exactly one
        ' pdfDecor per page.
        For i = 0 To myDecor.Count - 1
            sList.Add(New pdfObjStream())
            iStream += 1
            sList(iStream).SetAssembledTextOutput(i, "", myDecor(i).fullObjectForPDF)
        Next
        ' currentPage is reused here as a header counter, so after this loop it no longer holds
        ' the last page built.
        currentPage = 0
        ' Header i is attached to page i, so every page must add exactly one section header and in
        ' page order. The first page adds its header by hand after AddPage, and any later AddPage
        ' given an empty SectionHeader would push every following header one page too early.
        For i = 0 To myHeader.Count - 1
            sList.Add(New pdfObjStream())
            iStream += 1
            sList(iStream).SetAssembledTextOutput(currentPage, "", myHeader(i).fullObjectForPDF)
            currentPage += 1
        Next
        For i = 0 To myGraph.Count - 1
            sList.Add(New pdfObjStream())
            iStream += 1
            sList(iStream).SetAssembledTextOutput(myGraph(i).iGoOnPage, "", myGraph(i).fullObjectForPDF)
        Next


        ' Assign ID numbers to objects
        Dim currentID As Integer = 1
        ' IDs are handed out in the same list order used for writing below: catalog, page tree,
        ' pages, fonts, resources, streams. Each setID returns the next free number, so any change
        ' here must keep the catalog at 1 and the page tree at 2.
        For i = 0 To pList.Count - 1
            currentID = pList(i).setID(currentID)
        Next
        For i = 0 To pageList.Count - 1
            currentID = pageList(i).setID(currentID)
        Next
        For i = 0 To pageKidList.Count - 1
            currentID = pageKidList(i).setID(currentID)
        Next
        For i = 0 To fList.Count - 1
            currentID = fList(i).setID(currentID)
        Next
        For i = 0 To rList.Count - 1
            currentID = rList(i).setID(currentID)
        Next
        ' Numbering must finish before the linking loops below, which read each object's ID.
        For i = 0 To sList.Count - 1
            currentID = sList(i).setID(currentID)
        Next

        ' F1 to F3 must line up with the order of fList and with the font names passed to pdfText
        ' ("F2" title, "F3" monospaced output).
        rList(0).AddType("Font", New List(Of String) From {"F1", "F2", "F3"}, New List(Of String) From {"Helvetica", "Helvetica-Bold", "Courier-Bold"}, fList)
        rList(1).AddType("Font", New List(Of String) From {"F1", "F2", "F3"}, New List(Of String) From {"Helvetica", "Helvetica-Bold", "Courier-Bold"}, fList)
        For i = 0 To pageKidList.Count - 1
            ' Every page gets the "FontsOnly" resource created in the constructor, and the name
            ' must match it.
            pageKidList(i).linkToResource("FontsOnly", rList)
        Next
        For i = 0 To pageKidList.Count - 1
            pageKidList(i).linkToParent("pageParent_01", pageList)
            ' Kids are listed in pageKidList order, which sets the page order in the file.
            pageList(0).kids.Add(pageKidList(i).ID)
        Next
        For i = 0 To sList.Count - 1
            ' The value returned is the page index given to SetAssembledTextOutput and is used to
            ' index pageKidList, so every iGoOnPage must lie between 0 and pageKidList.Count - 1.
            iStream = sList(i).addMeToPageKid
            pageKidList(iStream).streamList.Add(sList(i).ID)
        Next


        ' Write them all in the correct order:
        Dim fileUnit As Integer = GlobalErrors.Open_File_GetUnitID(fileName, 2, "writePDF", "Unable to write PDF file " & fileName & " in " & CurDir(), "Ensure you have access to that directory and that no one else is accessing that file.  Contact the developer if the problem persists.")
        ' A return of 0 means the file could not be opened. The method then stops before writing
        ' anything, leaving the built objects in the lists.
        If fileUnit = 0 Then Exit Sub
        Dim s1 As String
        ' Lines end with a bare LF.
        Dim nextLine As String = vbLf
        s1 = "%PDF-1.4" & nextLine
        GlobalErrors.IOT(2, fileUnit, s1)
        For i = 0 To pList.Count - 1
            pList(i).print(fileUnit)
        Next
        For i = 0 To pageList.Count - 1
            pageList(i).print(fileUnit)
        Next
        For i = 0 To pageKidList.Count - 1
            pageKidList(i).print(fileUnit)
        Next
        For i = 0 To fList.Count - 1
            fList(i).print(fileUnit)
        Next
        For i = 0 To rList.Count - 1
            rList(i).print(fileUnit)
        Next
        For i = 0 To sList.Count - 1
            sList(i).print(fileUnit)
        Next
        GlobalErrors.Close_File_WithUnitID(fileUnit)
        ' The cross-reference table holds the byte offset of each object's "ID 0 obj" line, so the
        ' file is read back one character per byte to find them, and the table is appended.
        Dim latin1 As System.Text.Encoding = System.Text.Encoding.GetEncoding(28591)
        Dim written As String = System.IO.File.ReadAllText(fileName, latin1)
        ' Objects are written in ID order, so each search starts at the previous object's line.
        Dim offset As Integer = 0
        s1 = "xref" & nextLine & "0 " & currentID & nextLine & "0000000000 65535 f " & nextLine
        For i = 1 To currentID - 1
            offset = New System.Text.RegularExpressions.Regex(vbLf & i & " +0 obj").Match(written, offset).Index + 1
            s1 = s1 & Format(offset, "0000000000") & " 00000 n " & nextLine
        Next
        s1 = s1 & "trailer <</Size " & currentID & "/Root 1 0 R>>" & nextLine
        s1 = s1 & "startxref" & nextLine
        s1 = s1 & written.Length & nextLine
        s1 = s1 & "%%EOF" & nextLine
        System.IO.File.AppendAllText(fileName, s1, latin1)

    End Sub

    Public Sub writeInputsSummary()

        ' The first page puts its decor at the bottom only and adds its header below the title
        ' itself, since AddPage would place a header at TextTop.
        AddPage(currentPage, "bottom")
        ' Coordinates are PDF points from the lower-left corner.
        myText.Add(New pdfText(currentPage, "", "F2", "24", New pdfPoint(104, 693)))
        myText.Last.AddNewLineOfText("BELVANEX Analysis Execution Report")
        myText.Last.CreateAllTextElements(StartLocation, myPDFlayout)

        '========================================================================
        ' Add a table of summary data:
        myHeader.Add(New pdfSectionHeader(myPDFlayout, "", myPDFlayout.TextTopBelowTitle, "Summary (part 1 of 2)", " .3 .3 .6 RG 2 w "))
        ' If I create a business-like worked up stuff for inputs, then I could make the inputs clickable?
        ' Also, there is an option like what is in the pdfTable.GetWrappedText subroutine where text wrapping takes place  - I may want to use that.  Not now though...
        StartLocation = myPDFlayout.TextTopBelowTitle - 40
        ' CreateAllTableElements returns the next free y, so each table starts where the previous
        ' one ended.
        myTable.Add(New pdfTable(currentPage, myPDFlayout, "Administrative Information", StartLocation, 2))
        myTable.Last.manuallyAdjustColumnWidths(0, 130)
        For i As Integer = 0 To myReport.AdminData.Count - 1
            For j As Integer = 0 To 1
                myTable.Last.addEntry(i, j, myReport.AdminData(i)(j))
            Next
        Next
        StartLocation = myTable.Last.CreateAllTableElements()

        ' The next tables pass StartLocation straight through, so they stack below the previous
        ' one on the same page.
        myTable.Add(New pdfTable(currentPage, myPDFlayout, "Analysis Setup", StartLocation, 3))
        For i = 0 To myReport.AnalysisData.Count - 1
            For j = 0 To 2
                myTable.Last.addEntry(i, j, myReport.AnalysisData(i)(j))
            Next
        Next
        StartLocation = myTable.Last.CreateAllTableElements()

        myTable.Add(New pdfTable(currentPage, myPDFlayout, "High-Level Modeling Decisions", StartLocation, 3))
        For i = 0 To myReport.ModelingDecisions.Count - 1
            For j = 0 To 1
                myTable.Last.addEntry(i, j, myReport.ModelingDecisions(i)(j))
            Next
        Next
        StartLocation = myTable.Last.CreateAllTableElements()


        ' ==========I'm just totally running out of room on this page, so...============
        AddPage(currentPage, "both", "Summary (part 2 of 2)")
        StartLocation = myPDFlayout.TextTop - 40

        '========================================================================
        ' Add a table of Lading meta-data:
        myTable.Add(New pdfTable(currentPage, myPDFlayout, "Lading Meta-Data", StartLocation, 3))
        For i = 0 To myReport.LadingMetaData.Count - 1
            For j = 0 To 2
                myTable.Last.addEntry(i, j, myReport.LadingMetaData(i)(j))
            Next
        Next
        StartLocation = myTable.Last.CreateAllTableElements()


        '========================================================================
        ' Add a table of tank meta-data:
        myTable.Add(New pdfTable(currentPage, myPDFlayout, "Basic Properties of the Tank", StartLocation, 3))
        For i = 0 To myReport.TankMetaData.Count - 1
            For j = 0 To 2
                myTable.Last.addEntry(i, j, myReport.TankMetaData(i)(j))
            Next
        Next
        StartLocation = myTable.Last.CreateAllTableElements()

    End Sub
    Sub writeResultsSummary()

        '========================================================================
        ' Add a new page to the PDF.
        AddPage(currentPage, "both", "Results Summary")

        '========================================================================
        ' Create a 2 x 1 grid of graph spacing and dimensions
        Dim myGrid As New pdfGrid(New pdfPoint(myPDFlayout.LeftMargin, myPDFlayout.TextTop - 20), New pdfPoint(myPDFlayout.RightEnd, myPDFlayout.BotMargin), 2, 1)
        Dim gSize As List(Of Integer) = myGrid.graphSize()


        '===================================================================================================================================
        ' Add a graph of the lading and maximum wall temperatures

        plotID += 1
        myGraph.Add(New pdfGraph(currentPage, "", myGrid.graphPosition(0, 0), myGrid.graphSize(), "Time (min)", "Temperature (deg-F)"))
        myGraph(plotID).AddData(myReport.LadingTemperature, "Lading", myColors(0))
        myGraph(plotID).AddData(myReport.MaxTankWallTemperature, "Max Wall", myColors(1))

        ' Throw it into the list of pdfGraphs:
        myGraph(plotID).CreateAllGraphElements()


        '===================================================================================================================================
        ' Add a graph of the interior and burst pressures

        plotID += 1
        myGraph.Add(New pdfGraph(currentPage, "", myGrid.graphPosition(1, 0), myGrid.graphSize(), "Time (min)", "Pressure (psi-g)"))
        myGraph(plotID).AddData(myReport.PressureInsideTank, "Interior", myColors(0))
        myGraph(plotID).AddData(myReport.BurstPressure, "Burst", myColors(1))

        ' The failure circle (radius 10) is drawn only when the report found a failure point, and
        ' only its first point is used.
        If myReport.FailureMarking.Points.Count > 0 Then

            ' Mark it with a circle:
            Dim aR As Integer = 10
            myGraph(plotID).AddShape("circle", "POINT OF FAILURE", myReport.FailureMarking.Points(0), aR, myColors(2))

        End If

        ' Throw it into the list of pdfGraphs:
        myGraph(plotID).CreateAllGraphElements()


        ' ==========I'm just totally running out of room on this page, so...============
        AddPage(currentPage, "both", "Results Summary (continued)")

        '===================================================================================================================================
        ' Add a graph of the filled and mass fractions
        plotID += 1
        ' The grid from the previous page is reused, so these graphs take the same two positions.
        myGraph.Add(New pdfGraph(currentPage, "", myGrid.graphPosition(0, 0), myGrid.graphSize(), "Time (min)", "Fractions of Initial"))
        myGraph(plotID).AddData(myReport.FractionFilled, "Filled", myColors(0))
        myGraph(plotID).AddData(myReport.MassFraction, "Mass", myColors(1))


        ' Throw it into the list of pdfGraphs:
        myGraph(plotID).CreateAllGraphElements()


        '===================================================================================================================================
        ' Add a graph of the release rate
        plotID += 1
        myGraph.Add(New pdfGraph(currentPage, "", myGrid.graphPosition(1, 0), myGrid.graphSize(), "Time (min)", "Release Rate"))
        myGraph(plotID).AddData(myReport.ReleaseRate, "PRD", myColors(0))

        ' Throw it into the list of pdfGraphs:
        myGraph(plotID).CreateAllGraphElements()


    End Sub

    Sub writeLadingDetails()

        '=========================================================================================================================================================================================
        ' Writes a variable number of lines in the report, organized in a grid with 2 columns:

        AddPage(currentPage, "both", "Lading Properties")


        ' Set the number of rows based on whether or not there is a gas-vapor mass fraction
        Dim r As Integer = 6


        Dim c As Integer = 2      ' columns of plots
        ' Substance = False adds the HiC series and the extra plots. That gives 3 + 3 + 3 = 9
        ' plots instead of 3 + 3 = 6, matching r, and needs Line indices up to 8 instead of up to
        ' 7.
        If myReport.myLading.Substance = False Then r = 9


        Dim myGrid As New pdfGrid(New pdfPoint(myPDFlayout.LeftMargin, myPDFlayout.TextTop - 20), New pdfPoint(myPDFlayout.RightEnd, myPDFlayout.BotMargin), r, c)
        Dim gSize As List(Of Integer) = myGrid.graphSize()


        countThisPagesPlots = -1
        Dim myLadingData As LadingData = myReport.myLading

        '===================================================================================================================================
        ' Layer 1 & 2: vapor & liquid temperatures, vapor & liquid pressures, masses, volumes, fraction filled, Tw(centerline)
        ' Layer 1 & 2: Tg, Tl, Pg, Pl, m_g, m_l, v_g, v_l, Nu of layer 1 & 2, k(T) of layer 1 & 2
        For i = 0 To 2
            Dim p1 As pdfPoint
            plotID += 1
            countThisPagesPlots += 1
            p1 = myGrid.graphPosition(countThisPagesPlots)
            myGraph.Add(New pdfGraph(currentPage, "", p1, gSize, myLadingData.DataAsPDFlines_LoC.Line(i).xLabel, myLadingData.DataAsPDFlines_LoC.Line(i).yLabel))
            myGraph(plotID).AddData(myLadingData.DataAsPDFlines_LoC.Line(i), myLadingData.DataAsPDFlines_LoC.Line(i).myLabel, myColors(0))
            If myReport.myLading.Substance = False Then
                myGraph(plotID).AddData(myLadingData.DataAsPDFlines_HiC.Line(i), myLadingData.DataAsPDFlines_HiC.Line(i).myLabel, myColors(1))
            End If
            myGraph(plotID).CreateAllGraphElements()

        Next

        ' Layer 3: Tw, Nu, rhs about the temperature: (layer 2 of multi-line)
        For i = 3 To 7 Step 2
            Dim p1 As pdfPoint
            plotID += 1
            countThisPagesPlots += 1
            p1 = myGrid.graphPosition(countThisPagesPlots)
            myGraph.Add(New pdfGraph(currentPage, "", p1, gSize, myLadingData.DataAsPDFlines_LoC.Line(i).xLabel, myLadingData.DataAsPDFlines_LoC.Line(i).yLabel))
            myGraph(plotID).AddData(myLadingData.DataAsPDFlines_LoC.Line(i), myLadingData.DataAsPDFlines_LoC.Line(i).myLabel, myColors(0))
            If myReport.myLading.Substance = False Then
                myGraph(plotID).AddData(myLadingData.DataAsPDFlines_HiC.Line(i), myLadingData.DataAsPDFlines_HiC.Line(i).myLabel, myColors(1))
            End If

            myGraph(plotID).CreateAllGraphElements()

            ' Expand this if needed for the sinusoids after the first pair.
            If myReport.myLading.Substance = False Then
                Dim p1Two As pdfPoint
                plotID += 1
                countThisPagesPlots += 1
                p1Two = myGrid.graphPosition(countThisPagesPlots)
                myGraph.Add(New pdfGraph(currentPage, "sinusoids_" & plotID, p1Two, gSize, myLadingData.DataAsPDFlines_LoC.Line(i + 1).xLabel, myLadingData.DataAsPDFlines_LoC.Line(i + 1).yLabel))
                myGraph(plotID).AddData(myLadingData.DataAsPDFlines_LoC.Line(i + 1), myLadingData.DataAsPDFlines_LoC.Line(i + 1).myLabel, myColors(0))
                myGraph(plotID).AddData(myLadingData.DataAsPDFlines_HiC.Line(i + 1), myLadingData.DataAsPDFlines_HiC.Line(i + 1).myLabel, myColors(1))

                myGraph(plotID).CreateAllGraphElements()

            End If

        Next

        myLadingData = Nothing
    End Sub

    Sub writePRVDetails()
        '=========================================================================================================================================================================================
        ' Writes the PRV data table and, for a general PRV, a plot of its paths:

        AddPage(currentPage, "both", "PRV Details")




        '========================================================================
        ' Add the table of PRV meta-data:
        StartLocation = myPDFlayout.TextTop - 40
        myTable.Add(New pdfTable(currentPage, myPDFlayout, "PRV Data", StartLocation, 3))
        For i As Integer = 0 To myReport.PRVData.Count - 1
            For j As Integer = 0 To 2
                myTable.Last.addEntry(i, j, myReport.PRVData(i)(j))
            Next
        Next
        StartLocation = myTable.Last.CreateAllTableElements()


        ' A plot is drawn only when the database PRV is used and useGenPRV is nonzero. It sits in
        ' a 1 x 1 grid starting 80 points below the table.
        If myReport.Inputs.UsePRVDB Then


            ' too many plots - just not enough space!
            Dim c As Integer = 1      ' columns of plots
            Dim r As Integer = 1      ' rows of plots


            Dim myGrid As New pdfGrid(New pdfPoint(myPDFlayout.LeftMargin, StartLocation - 80), New pdfPoint(myPDFlayout.RightEnd, myPDFlayout.BotMargin), r, c)
            Dim gSize As List(Of Integer) = myGrid.graphSize()


            countThisPagesPlots = -1
            Dim myPRVData As PRV = myReport.myPRV

            '===================================================================================================================================
            ' Fraction open vs. pressure for each path:
            If myPRVData.useGenPRV <> 0 Then
                Dim p1 As pdfPoint
                plotID += 1
                countThisPagesPlots += 1
                p1 = myGrid.graphPosition(countThisPagesPlots)
                Dim myGraphObj As New pdfGraph(currentPage, "", p1, gSize, "Pressure (psi-g)", "Fraction Open")
                myGraph.Add(myGraphObj)
                For iPath = 0 To myPRVData.pdfPaths.Line.Count - 1
                    myGraph(plotID).AddData(myPRVData.pdfPaths.Line(iPath), myPRVData.pdfPaths.Line(iPath).myLabel, myColors(iPath Mod myColors.Count))
                Next
                myGraph(plotID).CreateAllGraphElements()
            End If

            myPRVData = Nothing

        End If

    End Sub


    Sub writeTPSDetails()
        '=========================================================================================================================================================================================
        ' Writes the TPS tables and the thermal conductivity plots by layer:

        If myReport.Inputs.UseTPS = False Then
            AddPage(currentPage, "both", "TPS Details - Basic Model")
        Else
            AddPage(currentPage, "both", "TPS Details - Advanced Model")
        End If


        '========================================================================
        ' Add the table of meta-data:
        StartLocation = myPDFlayout.TextTop - 40
        If myReport.Inputs.UseTPS = False Then
            myTable.Add(New pdfTable(currentPage, myPDFlayout, "Basic Thermal Protection System Inputs", StartLocation, 3))
            For i As Integer = 0 To myReport.InsulationData.Count - 1
                For j As Integer = 0 To 2
                    myTable.Last.addEntry(i, j, myReport.InsulationData(i)(j))
                Next
            Next
            StartLocation = myTable.Last.CreateAllTableElements()
        End If


        '========================================================================
        ' Add the table(s) of data - advanced:
        If myReport.Inputs.UseTPS = True Then
            Dim iTPSdata As Integer = 0
            For i As Integer = 0 To myReport.myTPS.Components.Count - 1
                Dim myTitle As String = ""
                ' With a single layer this branch wins, so that layer is titled innermost.
                If i = 0 Then
                    myTitle = "Layer " & CStr(i + 1) & " (The innermost TPS layer)"
                ElseIf i = myReport.myTPS.Components.Count - 1 Then
                    myTitle = "Layer " & CStr(i + 1) & " (The outermost TPS layer)"
                Else
                    myTitle = "Layer " & CStr(i + 1) & " (Outside of and adjacent to layer " & CStr(i) & ")"
                End If
                myTable.Add(New pdfTable(currentPage, myPDFlayout, myTitle, StartLocation, 3))
                ' TPSData_c is one flat list with TPS_numEntriesInComponentTable rows per layer,
                ' and iTPSdata runs across all layers. With 5 rows per layer, the second layer
                ' reads entries 5 to 9.
                For ix As Integer = 0 To myReport.TPS_numEntriesInComponentTable - 1
                    For j As Integer = 0 To 2
                        myTable.Last.addEntry(ix, j, myReport.TPSData_c(iTPSdata)(j))
                    Next
                    iTPSdata += 1
                Next
                StartLocation = myTable.Last.CreateAllTableElements()
            Next
        End If


        '=========================================================================================================================================================================================
        ' Writes the thermal conductivity plots, 3 rows per page:
        Dim conductivities As Boolean = True
        Dim r As Integer = 3      ' rows of plots

        ' conductivities is always True here, so only UseTPS decides whether these pages are
        ' added.
        If myReport.Inputs.UseTPS = True And conductivities = True Then

            AddPage(currentPage, "both", "TPS Details - Thermal Conductivities (k(T)) by Layer")
            Dim myGrid As New pdfGrid(New pdfPoint(myPDFlayout.LeftMargin, myPDFlayout.TextTop - 50), New pdfPoint(myPDFlayout.RightEnd, myPDFlayout.BotMargin), r, 1)
            Dim gSize As List(Of Integer) = myGrid.graphSize()


            countThisPagesPlots = -1
            Dim myTPSData As TPSClass = myReport.myTPS

            '===================================================================================================================================
            ' k(T) of each layer
            For i = 0 To myReport.myTPS.Components.Count - 1
                ' A new page starts once r plots are on the current one, and the same grid
                ' positions are reused there. With 5 layers, 3 plots go on the first page and 2 on
                ' the next.
                If countThisPagesPlots + 1 > r - 1 Then
                    AddPage(currentPage, "both", "TPS Details - Thermal Conductivities (k(T)) by Layer")
                    countThisPagesPlots = -1
                End If
                Dim p1 As pdfPoint
                plotID += 1
                countThisPagesPlots += 1
                p1 = myGrid.graphPosition(countThisPagesPlots)
                myGraph.Add(New pdfGraph(currentPage, "", p1, gSize, "Temperature (deg-F)", "k (BTU/hr deg-F ft)"))
                Dim rawMatID As Integer = GetTPS_RawMatID(myTPSData.Components(i).TPS_RawMat_Name)
                Dim num As Integer = TPS_RawMat(rawMatID).num
                ' num curves per material, each taking myColors(mult - 1), so num can be at most
                ' 9.
                For mult = 1 To num
                    Dim myline As pdfLine = TPS_RawMat(rawMatID).kAsPDFlines.Line(mult - 1)
                    myline.myColor = myColors(mult - 1)
                    myGraph(plotID).AddData(myline, myReport.myTPS.Components(i).TPS_RawMat_Name & " (activated at " & myline.myLabel & " (deg-F))", myColors(0))
                Next
                myGraph(plotID).CreateAllGraphElements()
            Next

            myTPSData = Nothing
        End If
    End Sub


    Sub writeStrengthDetails()

        '======================================================================
        ' Adds a new page to the pdf.
        If myReport.Inputs.UseStrengthDB <> 1 Then
            AddPage(currentPage, "both", "Strength Details - Basic Model")
        Else
            AddPage(currentPage, "both", "Strength Details - Advanced Model")
        End If


        '========================================================================
        ' Add the table of meta-data:
        StartLocation = myPDFlayout.TextTop - 40
        If myReport.Inputs.UseStrengthDB <> 1 Then
            myTable.Add(New pdfTable(currentPage, myPDFlayout, "Basic Strength Model Inputs", StartLocation, 3))
            For i As Integer = 0 To myReport.StrengthData.Count - 1
                For j As Integer = 0 To 2
                    myTable.Last.addEntry(i, j, myReport.StrengthData(i)(j))
                Next
            Next
            StartLocation = myTable.Last.CreateAllTableElements()
        End If


        '========================================================================
        ' Add the table of meta-data:
        If myReport.Inputs.UseStrengthDB = 1 Then
            myTable.Add(New pdfTable(currentPage, myPDFlayout, "Strength/Failure Options", StartLocation, 3))
            For i As Integer = 0 To myReport.StrengthData.Count - 1
                For j As Integer = 0 To 2
                    myTable.Last.addEntry(i, j, myReport.StrengthData(i)(j))
                Next
            Next
            StartLocation = myTable.Last.CreateAllTableElements()



            ' A model with no plots gets a one-cell grid that stays empty. Creep strain counts only with Larson-Miller.

            ' Must specify the number of plots which are active:
            Dim NumberStrengthPlots As Integer = 0
            If myReport.myStrength.UseCreepStrain = 1 And myReport.myStrength.UseLarsonMiller = 1 Then
                NumberStrengthPlots += 1
            End If
            If myReport.myStrength.UseLarsonMiller Then
                NumberStrengthPlots += 1
            End If
            If myReport.myStrength.UseUTS Then
                NumberStrengthPlots += 1
            End If

            Dim colsOfPlots As Integer = 2
            Dim myGrid As pdfGrid
            ' With three relations the grid runs to the bottom margin. Otherwise it is a fixed
            ' band 170 points tall, from 10 above to 160 below the table end.
            If NumberStrengthPlots > 2 Then
                myGrid = New pdfGrid(New pdfPoint(myPDFlayout.LeftMargin, StartLocation + 10), New pdfPoint(myPDFlayout.RightEnd, myPDFlayout.BotMargin), NumberStrengthPlots, colsOfPlots)
            Else
                myGrid = New pdfGrid(New pdfPoint(myPDFlayout.LeftMargin, StartLocation + 10), New pdfPoint(myPDFlayout.RightEnd, StartLocation - 160), Math.Max(NumberStrengthPlots, 1), colsOfPlots)

            End If

            Dim gSize As List(Of Integer) = myGrid.graphSize()

            countThisPagesPlots = -1

            '===================================================================================================================================
            ' Larson Miller relation:
            If myReport.myStrength.UseLarsonMiller Then
                Dim p1 As pdfPoint
                countThisPagesPlots += 1
                p1 = myGrid.graphPosition(countThisPagesPlots)
                Dim myprop As PropVsTempClass = myReport.myStrength.LMP_vs_Stress
                plotID += 1
                Dim myGraphObj As New pdfGraph(currentPage, "", p1, gSize, myprop.AbsissaName & "(" & myprop.AbsissaUnits & ")", myprop.Symbol & "(" & myprop.Units & ")")
                myGraph.Add(myGraphObj)
                myGraph(plotID).AddData(myprop.DataAsPDFline, "", myColors(1))
                myprop = Nothing

                myGraph(plotID).CreateAllGraphElements()
            End If
            '===================================================================================================================================
            ' Ultimate Tensile Strength relation:
            If myReport.myStrength.UseUTS Then
                Dim p1 As pdfPoint
                countThisPagesPlots += 1
                p1 = myGrid.graphPosition(countThisPagesPlots)
                Dim myprop As PropVsTempClass = myReport.myStrength.UTS_vs_Temp
                plotID += 1
                ' Put the first curve into the graph:
                Dim myGraphObj As New pdfGraph(currentPage, "", p1, gSize, myprop.AbsissaName & "(" & myprop.AbsissaUnits & ")", myprop.Symbol & "(" & myprop.Units & ")")
                myGraph.Add(myGraphObj)
                myGraph(plotID).AddData(myprop.DataAsPDFline, "", myColors(1))
                myprop = Nothing

                myGraph(plotID).CreateAllGraphElements()
            End If
            '===================================================================================================================================
            ' Total Creep Strain relation:
            If myReport.myStrength.UseCreepStrain = 1 And myReport.myStrength.UseLarsonMiller = 1 Then
                Dim p1 As pdfPoint
                countThisPagesPlots += 1
                p1 = myGrid.graphPosition(countThisPagesPlots)
                Dim myprop As PropVsTempClass = myReport.myStrength.Eps_vs_Temp
                plotID += 1
                ' Put the first curve into the graph:
                Dim myGraphObj As New pdfGraph(currentPage, "", p1, gSize, myprop.AbsissaName & "(" & myprop.AbsissaUnits & ")", myprop.Symbol & "(" & myprop.Units & ")")
                myGraph.Add(myGraphObj)
                myGraph(plotID).AddData(myprop.DataAsPDFline, "", myColors(1))
                myprop = Nothing

                myGraph(plotID).CreateAllGraphElements()
            End If
        End If
    End Sub
    Public Sub write_cpp_output()

        Dim ts As String = "10"

        AddPage(currentPage, "both", "Numerical Output")
        StartLocation = myPDFlayout.TextTopBelowTitle
        myText.Add(New pdfText(currentPage, "", "F3", ts, New pdfPoint(20, StartLocation)))
        Dim ct As Integer = 0
        ' Only the first cell of each cpp_output row is printed.
        For mrw = 0 To myReport.cpp_output.Count - 1

            Dim mcl As Integer = 0
            Dim needLine As Boolean = False

            myText.Last.AddNewLineOfText(myReport.cpp_output(mrw)(mcl))
            ct += 1

            ' The test runs after the line is added, so the line that trips it stays on the
            ' current page. The line pitch equals the font size: with a top of 700 and a bottom
            ' margin of 50, the break comes when 700 - ct*10 < 60, at ct = 65.
            If myPDFlayout.TextTopBelowTitle - (ct * CDbl(ts)) < myPDFlayout.BotMargin + CDbl(ts) Then
                StartLocation = myText.Last.CreateAllTextElements(StartLocation, myPDFlayout)
                AddPage(currentPage, "both", "Numerical Output (continued)")
                StartLocation = myPDFlayout.TextTopBelowTitle
                myText.Add(New pdfText(currentPage, "", "F3", "10", New pdfPoint(20, StartLocation)))
                ct = 0
            End If
        Next
        ' This should be a new line for reports, not any vertical makeup for not fully-completed report lines:
        StartLocation = myText.Last.CreateAllTextElements(StartLocation, myPDFlayout)

    End Sub


    Public Sub write_RawOutput()

        ' Font size is 10, and each string should be about 6 characters with 12 spaces between them:
        Dim myFontSize As String = "10"
        Dim mySpacing As Integer = 12
        Dim numCols As Integer = 8
        ' The Larson-Miller output carries one extra column.
        If myReport.myLarsonMiller = True Then numCols = 9

        AddPage(currentPage, "both", "Numerical Output")
        StartLocation = myPDFlayout.TextTopBelowTitle

        ' From a simple table:
        ' Just assuming the title is only one line...
        myTable.Add(New pdfTable(currentPage, myPDFlayout, "From BELVANEX.plt", StartLocation, numCols))
        With myTable.Last
            .fontSize = CInt(myFontSize)
            .spacing = mySpacing
            ' Four lines are reserved for the table header.
            .linesInHeader = 4
        End With
        Dim ct As Integer = 0
        For i = 0 To myReport.RawOutput.Count - 1
            ct += 1
            ' Note, RawOutput.Count == number of lines needed to write all output
            ' Note, numCols (or numCols - 1) == number of columns in the table
            If myPDFlayout.TextTopBelowTitle - (ct * mySpacing) < myPDFlayout.BotMargin + CDbl(myFontSize) Then
                StartLocation = myTable.Last.CreateAllTableElements()
                AddPage(currentPage, "both", "Numerical Output (continued)")
                StartLocation = myPDFlayout.TextTopBelowTitle
                myTable.Add(New pdfTable(currentPage, myPDFlayout, "From BELVANEX.plt (continued)", StartLocation, numCols))
                With myTable.Last
                    .fontSize = CInt(myFontSize)
                    .spacing = mySpacing
                    .linesInHeader = 4
                End With
                ct = 0

                ' Redo the first 3 rows by brute force, then continue as usual afterwards
                Dim i2 As Integer = 0
                ' On each continuation table the first three RawOutput rows are repeated as table
                ' rows 1 to 3 to serve as the column header. The current row then goes at row 4,
                ' so continuation pages hold three fewer data rows.
                For i1 = 0 To 2
                    ct += 1
                    For j = 0 To numCols - 1
                        ' Every RawOutput row must have at least numCols entries: 8, or 9 with
                        ' Larson-Miller.
                        myTable.Last.addEntry(ct, j, myReport.RawOutput(i2)(j))

                    Next

                    i2 += 1

                Next
                ct += 1

            End If
            For j = 0 To numCols - 1
                myTable.Last.addEntry(ct, j, myReport.RawOutput(i)(j))

            Next
        Next
        StartLocation = myTable.Last.CreateAllTableElements()
    End Sub

End Class
