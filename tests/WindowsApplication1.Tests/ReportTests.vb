' Reports after a run of an analysis: File > Write to PDF, File > Write to CSV, File > Print
' Currently Shown Results and Options > Printer Font. The menu handlers first show a file or printer
' dialog, so the tests call what the handlers call once the dialog is answered.
Public Class ReportTests
    Private Shared Function Rx(text As String, pattern As String) As List(Of System.Text.RegularExpressions.Match)
        Return System.Text.RegularExpressions.Regex.Matches(text, pattern).Cast(Of System.Text.RegularExpressions.Match)().ToList()
    End Function

    ''' <summary>Selects the shipped analysis in the Main grid, after an optional change, and runs it with the run button.</summary>
    Private Shared Sub RunShippedAnalysis(Optional change As Action(Of UserInput) = Nothing)
        OpenShippedDatabase()
        If change IsNot Nothing Then change(RunDatabase(1))
        Dim m = MainWindow()
        DisplayRunDatabase(m.Grid1)
        m.Grid1.CurrentCell = m.Grid1.Item(0, 0)
        Raise(m, "Button2_Click")
        Assert.True(System.IO.File.Exists("BELVANEX.plt"))
    End Sub

    ''' <summary>Writes the PDF as File > Write to PDF does, checks what a reader relies on and returns the file's text.</summary>
    Private Shared Function WritePdf() As String
        Dim file = CurDir() & "/" & CurrentInputs.Name & ".pdf"
        Call New pdfWriter().writePDF(file)
        Dim pdf = System.IO.File.ReadAllText(file, System.Text.Encoding.GetEncoding("ISO-8859-1"))
        Assert.StartsWith("%PDF-1.4", pdf)
        Assert.Matches("%%EOF\s*$", pdf)
        ' Every reference names a written object, the page tree counts every page, and each
        ' stream's /Length is its byte count.
        Dim objects = Rx(pdf, "(?m)^(\d+) +0 obj").Select(Function(o) o.Groups(1).Value).ToList()
        For Each r In Rx(pdf, "(\d+) 0 R\b")
            Assert.Contains(r.Groups(1).Value, objects)
        Next
        Assert.Equal(Rx(pdf, "/Type /Page\s").Count.ToString(), Rx(pdf, "/Count (\d+)")(0).Groups(1).Value)
        For Each s In Rx(pdf, "/Length (\d+)>>\nstream\n")
            Assert.Equal(s.Index + s.Length + CInt(s.Groups(1).Value), pdf.IndexOf(vbLf & "endstream", s.Index))
        Next
        Assert.Equal(3, Rx(pdf, "/Type /Font\s+/Subtype /Type1\s").Count)
        ' startxref points at the xref table, whose entry k gives the byte offset of object k.
        Dim xref = CInt(Rx(pdf, "startxref\s+(\d+)")(0).Groups(1).Value)
        Assert.StartsWith("xref", pdf.Substring(xref))
        Dim offsets = Rx(pdf.Substring(xref), "(\d{10}) 00000 n").Select(Function(e) CInt(e.Groups(1).Value)).ToList()
        Assert.Equal(objects.Count, offsets.Count)
        For Each o In objects
            Assert.Matches("^" & o & " +0 obj", pdf.Substring(offsets(CInt(o) - 1), 20))
        Next
        Assert.Contains("/Size " & (objects.Count + 1) & "/", pdf)
        Return pdf
    End Function

    ''' <summary>The data rows of BELVANEX.plt (after its six header lines), as numbers.</summary>
    Private Shared Function PlotRows() As List(Of Double())
        Return System.IO.File.ReadAllLines("BELVANEX.plt").Skip(6).Where(Function(l) l.Trim() <> "").
            Select(Function(l) l.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(v) Double.Parse(v, Globalization.CultureInfo.InvariantCulture)).ToArray()).ToList()
    End Function

    ''' <summary>Writes the CSV as File > Write to CSV does and returns its non-empty lines split into fields.</summary>
    Private Shared Function WriteCsv() As List(Of String())
        Dim file = CurDir() & "/" & CurrentInputs.Name & ".csv"
        Call New csvWriter().writeCSV(file)
        Return System.IO.File.ReadAllLines(file).Where(Function(l) l.Trim() <> "").Select(Function(l) l.Split(","c).Select(Function(f) f.Trim()).ToArray()).ToList()
    End Function

    ''' <summary>
    ''' The printer: there is none here, and Mono's PrintDocument.Print reads the page size from it,
    ''' so each job's page is printed on a bitmap through the document's PrintPage event and the job
    ''' then ends.
    ''' </summary>
    Private Class BitmapPrinter
        Inherits System.Drawing.Printing.PrintController
        Public Pages As New List(Of System.Drawing.Bitmap)
        Public Texts As New List(Of String)
        Public Overrides Sub OnStartPrint(document As System.Drawing.Printing.PrintDocument, e As System.Drawing.Printing.PrintEventArgs)
            Dim page As New System.Drawing.Bitmap(850, 1100)
            Using g = System.Drawing.Graphics.FromImage(page)
                g.Clear(System.Drawing.Color.White)
                Dim area As New System.Drawing.Rectangle(0, 0, 850, 1100)
                Dim onPrintPage = GetType(System.Drawing.Printing.PrintDocument).GetMethod("OnPrintPage", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                onPrintPage.Invoke(document, {New System.Drawing.Printing.PrintPageEventArgs(g, area, area, Nothing)})
            End Using
            Pages.Add(page)
            Texts.Add(MainWindow().StringToPrint)
            e.Cancel = True
        End Sub
    End Class

    ''' <summary>Prints the shown results as File > Print Currently Shown Results does once a printer is chosen.</summary>
    Private Shared Function PrintShownResults() As BitmapPrinter
        Dim m = MainWindow()
        Dim printer As New BitmapPrinter
        Dim before = m.PrintDocument1.PrintController
        m.PrintDocument1.PrintController = printer
        Try
            m.PrintCurrentlyShownResults()
        Finally
            m.PrintDocument1.PrintController = before
        End Try
        Return printer
    End Function

    ''' <summary>The first row of a page with any ink on it.</summary>
    Private Shared Function FirstInkedRow(page As System.Drawing.Bitmap) As Integer
        For y = 0 To page.Height - 1
            For x = 0 To page.Width - 1
                If page.GetPixel(x, y).R < 128 Then Return y
            Next
        Next
        Return -1
    End Function

    <Fact>
    Public Sub WriteToPdfWritesTheReportOfTheRun()
        RunShippedAnalysis()
        Dim pdf = WritePdf()
        For Each shown In {"(Administrative Information)", "(Simulation completed successfully.  Tank did not fail.)",
                           "(Results Summary)", "(Pressure (psi-g))", "(Lading Properties)", "(PRV Details)",
                           "(TPS Details - Basic Model)", "(Strength Details - Basic Model)",
                           "(From BELVANEX.plt)", "(From BELVANEX.plt (continued))"}
            Assert.Contains(shown, pdf)
        Next
        ' The numeric table runs on to the last row of BELVANEX.plt.
        Assert.Contains("(" & PlotRows().Last()(0).ToString("0.00") & ")", pdf)
    End Sub

    <Fact>
    Public Sub WriteToCsvWritesTheSeriesAsColumns()
        RunShippedAnalysis()
        Dim csv = WriteCsv()
        Assert.Equal({"Time (min)", "Lading Temperature (deg-F)", "Max. Tank Wall Temperature (deg-F)", "Pressure Inside Tank (psig)",
                      "Burst Pressure (psig)", "Fraction of Mass Remaining", "Fraction Filled", "Release Rate (lbs/min)"}, csv(0))
        Dim plt = PlotRows()
        Assert.Equal(plt.Count, csv.Count - 1)
        For i = 0 To plt.Count - 1
            For j = 0 To 7
                Assert.Equal(plt(i)(j), Double.Parse(csv(i + 1)(j), Globalization.CultureInfo.InvariantCulture), 2)
            Next
        Next
    End Sub

    <Fact>
    Public Sub PrintCurrentlyShownResultsPrintsTwoJobsWithTheHeader()
        RunShippedAnalysis()
        Dim m = MainWindow()
        Dim printer = PrintShownResults()
        Assert.Equal(2, printer.Texts.Count)
        Assert.Contains(" || INPUT SUMMARY", printer.Texts(0))
        Assert.Contains(" || BELVANEX RESULTS", printer.Texts(1))
        For Each job In printer.Texts
            Assert.Contains(" ||   Job ID: Butane_Example", job)
            Assert.Contains(" ||   Release 5.11", job)
        Next
        Assert.EndsWith(m.InputSummaryRichTextBox.Text, printer.Texts(0))
        Assert.EndsWith(m.OutputRichTextBox.Text, printer.Texts(1))
        Assert.Contains("Pressure", m.OutputRichTextBox.Text)
        Assert.All(printer.Pages, Sub(p) Assert.True(FirstInkedRow(p) >= 100))
    End Sub

    <Fact>
    Public Sub PrinterFontSetsTheFontOfThePrintJobs()
        RunShippedAnalysis()
        Dim m = MainWindow()
        Dim before = m.FontDialog1.Font
        Try
            ' What the font dialog leaves when it is answered (under Mono, with a size from its list).
            m.FontDialog1.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 8)
            Dim small = FirstInkedRow(PrintShownResults().Pages(0))
            m.FontDialog1.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 24)
            Dim large = FirstInkedRow(PrintShownResults().Pages(0))
            ' Each job starts with an empty line, whose height is the font's.
            Assert.True(large > small + 20, small & " / " & large)
        Finally
            m.FontDialog1.Font = before
        End Try
    End Sub

    <Fact>
    Public Sub ResultOfABurstQuotesTheBurstTimeAndTheValuesAtBurst()
        RunShippedAnalysis(Sub(a) a.Pnbrs = 100)
        Dim last = PlotRows().Last()
        Assert.True(last(3) >= last(4))
        Dim report As New Reporter(CurrentInputs)
        report.PopulateReport()
        Dim admin = report.AdminData.ToDictionary(Function(r) r(0), Function(r) r(1))
        Assert.Equal("Simulation completed successfully.  Tank burst after " & last(0).ToString("0.000") & " minutes ", admin("Result"))
        Assert.Equal(CSng(last(1)) & " deg-F (at burst)", admin("Lading Temp."))
        Assert.Equal(CSng(last(2)) & " deg-F (at burst)", admin("Max. Wall Temp."))
        Assert.Equal(CSng(last(3)) & " psi (at burst)", admin("Internal Pressure"))
        ' The pressure graph marks where the tank pressure first reaches the burst pressure.
        Assert.Equal(CSng(last(0)), report.FailureMarking.Points.Single().coord(0))
        Assert.Contains("(FAILURE INDICATOR (The tank failed at " & CSng(last(0)) & " minutes))", WritePdf())
    End Sub

    <Fact>
    Public Sub ResourceModelsOfTheAnalysisAddTheirPagesAndTheLifeColumn()
        ' A relief device, a two-layer TPS and a Larson-Miller strength model, as their New buttons
        ' make them, used by the analysis.
        Dim useModels = Sub(a As UserInput)
                            NumPRVs += 1 : ReDim Preserve PRVs(NumPRVs) : PRVs(NumPRVs) = New PRV
                            NumStrength += 1 : ReDim Preserve Strength(NumStrength) : Strength(NumStrength) = New StrengthModel
                            NumTPS += 1 : ReDim Preserve TPS(NumTPS) : TPS(NumTPS) = New TPSClass
                            TPS(NumTPS).Name = "Two layers" : TPS(NumTPS).LIBRARY_or_LIST = "LIST"
                            For layer = 0 To 1
                                TPS(NumTPS).Components.Add(New TPS_ComponentClass)
                                TPS(NumTPS).Components(layer).TPS_RawMat_Name = TPS_RawMat(1).Name
                            Next
                            TPS(NumTPS).Components(1).eps_R = 0.5
                            a.UsePRVDB = 1 : a.PRVModelName = PRVs(NumPRVs).Name
                            a.UseTPS = True : a.TPSName = "Two layers"
                            a.UseStrengthDB = 1 : a.StrengthModelName = Strength(NumStrength).Name
                        End Sub
        Try
            RunShippedAnalysis(useModels)
            Dim pdf = WritePdf()
            For Each shown In {"(PRV Data)", "(Default PRV Model)", "(Elbow Factor)",
                               "(TPS Details - Advanced Model)", "(Layer 1 (The innermost TPS layer))", "(Layer 2 (The outermost TPS layer))",
                               "(0.91/0.91)", "(0.91/0.5)", "(TPS Details - Thermal Conductivities (k(T)) by Layer)",
                               "(Strength Details - Advanced Model)", "(  \(1\) Larson-Miller )", "(Stress(MPa))", "(Depleted)"}
                Assert.Contains(shown, pdf)
            Next
            Dim csv = WriteCsv()
            Assert.Equal("Fraction Life Depleted", csv(0).Last())
            Assert.All(csv, Sub(row) Assert.Equal(9, row.Length))
            Assert.Equal(PlotRows().Last()(8), Double.Parse(csv.Last()(8), Globalization.CultureInfo.InvariantCulture), 2)
        Finally
            ' Init, at the next test's start, leaves the relief devices as they are.
            NumPRVs = 0 : ReDim PRVs(0)
        End Try
    End Sub
End Class
