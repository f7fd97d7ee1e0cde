''' <summary>
''' Holds one lading's property tables and composition, and moves them between the editing form, the
''' saved command-driven data file, the PDF report and the computational module's input file. Nine
''' PropVsTempClass tables for low concentration (LoCProp) and nine for high concentration (HiCProp)
''' share the names, symbols and units set in the constructor, and the Concentration grid gives each
''' of them a low and a high concentration value. IO_to_TS_CommandDriven reads or writes the keyword
''' file and calls SetTypeCode, so the stored TypeCode and the Substance, IsADefault and
''' IsBasedOnDefault flags stay in step. MakeComputationalInputFile first writes plot files through
''' PlotLadingData, then writes one of three layouts chosen by IsMultiSpecies and Substance, using
''' the fixed-width masks set in the constructor. PDF output needs makePDFlines to create the
''' pdfLines holders before any property line is added.
''' </summary>
Public Class LadingData
    Public Name As String
    ''' <summary>
    ''' Bounds the property loops in reading, writing and CopyFrom; the constructor sets it to 9 and
    ''' a $NumProp entry overwrites it, and it cannot usefully exceed 9 because LoCProp and HiCProp
    ''' have upper bound 9.
    ''' </summary>
    Dim NumProp As Integer
    'NumProp is usually 9: there are three properties, Hi C and Low C.
    Public Substance As Boolean 'is this a pure substance, or a binary solution?
    ''' <summary>
    ''' HasCriticalTemperature and CriticalTemperature are only stored, read, written and copied in
    ''' this class; no calculation here uses them.
    ''' </summary>
    Public HasCriticalTemperature As Boolean
    Public CriticalTemperature As Single
    ''' <summary>
    ''' Indices start at 0, but only rows 1..2 and columns 1..9 are used; the constructor fills
    ''' every used cell with 0.5, and the binary computational layout writes the pair (1,i),(2,i)
    ''' for properties 1 to 5.
    ''' </summary>
    Dim Concentration(2, 9) As Single  '1=Low C, 2=Hi C; 1=Solute,2=Solvent, Third index is from 1 to 9 for each property
    ''' <summary>
    ''' Number of values per row read or written under $Concentration; the loops run j = 1 To
    ''' NumConcentration for both rows, so a value above 9 on reading throws inside the Try and is
    ''' reported as a $Concentration error. The default of 5 equals the number of properties (1 to
    ''' 5) that carry a concentration pair in the binary computational file.
    ''' </summary>
    Public NumConcentration As Single = 5
    ''' <summary>
    ''' MolecularWeight_1 goes into both computational layouts, MolecularWeight_2 only into the
    ''' binary one.
    ''' </summary>
    Public MolecularWeight_1, MolecularWeight_2 As Single

    ''' <summary>
    ''' Indexed 1 to 9 in the order listed in the constructor; element 0 is never assigned.
    ''' </summary>
    Public LoCProp(9) As PropVsTempClass 'Low C ethyl oxide plot
    ''' <summary>
    ''' Holds the same names, symbols, units and point limits as LoCProp. It is read and written
    ''' alongside LoCProp, but the pure-substance computational layout and the plot files use only
    ''' LoCProp.
    ''' </summary>
    Public HiCProp(9) As PropVsTempClass 'Hi C ethyl oxide plot
    'Temperature (to avoid confusion with Hi C and Low C) is always in deg. F
    Public IsADefault As Boolean
    ''' <summary>
    ''' IsADefault and IsBasedOnDefault map to TypeCode 2 and 3 in SetTypeCode, and both imply
    ''' Substance when a file is read.
    ''' </summary>
    Public IsBasedOnDefault As Boolean
    ''' <summary>
    ''' Shown in EmissivityText and copied by CopyFrom, but it is not among the keywords written to
    ''' the data file here.
    ''' </summary>
    Public Emissivity As Single = 0.90909090

    'For Non-ideal gas law
    Public BulkModulus As Single
    'Separate input for goo and solvent in goo case

    'Note: we might want vapor pressure, even though it is time dependent, since it
    'can be used to compute the liquid phase velocity

    Public TN(10) As Integer     'Translator from data index numbers to TypeCodes

    'Text for output
    Dim I10 As String
    ''' <summary>
    ''' Fixed-width masks assigned in the constructor: each is ten characters, F10_k keeps k
    ''' decimals and I10 holds ten integer digits, and Format pads with leading zeros, e.g.
    ''' Format(3.14159, F10_2) gives "0000003.14".
    ''' </summary>
    Dim F10_1, F10_2, F10_3, F10_4, F10_5 As String

    ' 1. Need to be able to produce output ready for the PDF report
    ' as output from this class.
    Public DataAsPDFlines As pdfLines
    ''' <summary>
    ''' The Low-C and Hi-C report holders are filled by the Add..._toPDFlines methods; makePDFlines
    ''' recreates all three holders, discarding any earlier lines.
    ''' </summary>
    Public DataAsPDFlines_LoC As pdfLines
    Public DataAsPDFlines_HiC As pdfLines

    ''' <summary>
    ''' Integer flag: MakeComputationalInputFile and PopulateReportTable take the n-species path
    ''' only when it equals 1, while writing the keyword file and CopyFrom handle the species arrays
    ''' whenever it is greater than 0.
    ''' </summary>
    Public IsMultiSpecies As Integer
    Public nSpecies As Integer
    ''' <summary>
    ''' The species arrays are 1-based with upper bound nSpecies after ReDim Preserve, and element 0
    ''' is unused; each name also builds a file name and is used to look up a SpeciesData through
    ''' GetSpeciesNamed.
    ''' </summary>
    Public Species_Name() As String
    Public Species_Concentration() As Single

    ''' <summary>
    ''' Written to the n-species computational file, where 1 adds the vapor pressures and 2 selects
    ''' Raoult's Law; the constructor sets 1.
    ''' </summary>
    Public PressureLaw As Integer

    ''' <summary>
    ''' DataAsPDFlines_LoC must already exist, as makePDFlines creates it; MakePDFline runs first so
    ''' that DataAsPDFline reflects the current table. Only the Low-C table is used, in line with
    ''' the pure-substance computational layout, which also reads only LoCProp.
    ''' </summary>
    Public Sub AddPureSubstanceProperty_toPDFlines(trueIndex As Integer)
        Call LoCProp(trueIndex).MakePDFline()
        DataAsPDFlines_LoC.AddLine(LoCProp(trueIndex).DataAsPDFline)
    End Sub
    ''' <summary>
    ''' Builds each table's line and appends it to the matching holder with a "Low-C" or "Hi-C" tag,
    ''' so both holders keep property order.
    ''' </summary>
    Public Sub AddBinarySolutionProperty_toPDFlines(i As Integer)
        'write property data to pdfLines
        LoCProp(i).MakePDFline()
        DataAsPDFlines_LoC.AddLine(LoCProp(i).DataAsPDFline, "Low-C")
        HiCProp(i).MakePDFline()
        DataAsPDFlines_HiC.AddLine(HiCProp(i).DataAsPDFline, "Hi-C")
    End Sub
    ''' <summary>
    ''' Rebuilds the holders from scratch and adds all nine properties in binary form whatever
    ''' Substance is; DataAsPDFlines itself is left empty here.
    ''' </summary>
    Public Sub makePDFlines()
        DataAsPDFlines = New pdfLines()
        DataAsPDFlines_LoC = New pdfLines()
        DataAsPDFlines_HiC = New pdfLines()

        For i = 1 To 9
            AddBinarySolutionProperty_toPDFlines(i)
        Next
    End Sub
    ''' <summary>
    ''' Appends three-string rows to LadingMetaData: a header row, then the name, then the make-up.
    ''' The n-species test comes first, so IsMultiSpecies = 1 reports species even when Substance is
    ''' True; for example, nSpecies 3 gives "3 species".
    ''' </summary>
    Public Sub PopulateReportTable(ByRef Report As Reporter, ByVal LadingMetaData As List(Of String()))
        Report.AddStringTrio(LadingMetaData,
                             "Description", "Value for this Run", "Units/Specifics")
        Report.AddStringTrio(LadingMetaData,
                             "Lading Name", Name, "")
        If IsMultiSpecies = 1 Then
            Report.AddStringTrio(LadingMetaData,
                                "Lading Make-Up", nSpecies & " species", "n-Species Model")
        Else
            If Substance Then
                Report.AddStringTrio(LadingMetaData,
                                "Lading Make-Up", "Pure Substance", "Basic Model")
            Else
                Report.AddStringTrio(LadingMetaData,
                                "Lading Make-Up", "Binary Solution", "Basic Model")
            End If
        End If
    End Sub


    ''' <summary>
    ''' Writes an integer as ten zero-padded digits, e.g. 7 -&gt; "0000000007", then passes it
    ''' through Strip0s; it gives the point count that heads each table block.
    ''' </summary>
    Private Function Format223(n As Integer) As String
        Return Strip0s(Format(n, I10))
    End Function
    ''' <summary>
    ''' Joins a temperature/value pair with no separator between the two fixed-width fields,
    ''' temperature to 2 decimals and value to 4, e.g. (70, 0.4512) gives "0000070.00" and
    ''' "00000.4512", each passed through Strip0s.
    ''' </summary>
    Private Function Format225(a As Single, b As Single) As String
        Return Strip0s(Format(a, F10_2)) &
                Strip0s(Format(b, F10_4))
    End Function
    ''' <summary>
    ''' Same layout with the value to 5 decimals; used for specific volume in the binary file.
    ''' </summary>
    Private Function Format226(a As Single, b As Single) As String
        Return Strip0s(Format(a, F10_2)) &
                Strip0s(Format(b, F10_5))
    End Function
    ''' <summary>
    ''' Value to 1 decimal; used for heat of vaporization in both layouts.
    ''' </summary>
    Private Function Format227(a As Single, b As Single) As String
        Return Strip0s(Format(a, F10_2)) &
                Strip0s(Format(b, F10_1))
    End Function
    ''' <summary>
    ''' Both fields to 2 decimals; used for vapor pressures, compressibility factors and Cp/Cv.
    ''' </summary>
    Private Function format229(a As Single, b As Single) As String
        Return Strip0s(Format(a, F10_2)) &
                Strip0s(Format(b, F10_2))
    End Function
    ''' <summary>
    ''' Single field to 2 decimals; used for the molecular weights and bulk modulus in the binary
    ''' layout.
    ''' </summary>
    Private Function Format247(a As Single) As String
        Return Strip0s(Format(a, F10_2))
    End Function
    ''' <summary>
    ''' Both fields to 3 decimals; gives the low/high concentration pair that heads each of
    ''' properties 1 to 5 in the binary layout.
    ''' </summary>
    Private Function Format255(a As Single, b As Single) As String
        'addresses a bug in the format output in the original versions 
        'of VB.NET
        Return Strip0s(Format(a, F10_3)) &
                    Strip0s(Format(b, F10_3))
    End Function
    ''' <summary>
    ''' Lays out all nine property rows first, then sets the form-wide controls: Text6, Label5 and
    ''' Label6 follow Option2, which is treated throughout as the two-component case, and Text3 and
    ''' Label3 follow Check2.
    ''' </summary>
    Public Sub PrepareForm(Form As ProductProperties_AddNew)
        For i = 1 To 9
            Call PrepareFormForProp(i, Form)
        Next
        With Form
            .Text6.Visible = .Option2.Checked
            .Label5.Visible = .Option2.Checked
            .Label6.Visible = .Option2.Checked
            .Text3.Visible = .Check2.Checked
            .Label3.Visible = .Check2.Checked
        End With
    End Sub
    ''' <summary>
    ''' Sets the visibility, position and contents of property row ID (1..9). Option2 selects the
    ''' two-component layout, and Check1(ID) chooses between text entry (Text2/Text8) and a button
    ''' (Command3/Command4). The form's control arrays must accept indices up to 9, since Text4,
    ''' Text7 and Text8 are used for rows 6 to 9 below.
    ''' </summary>
    Public Sub PrepareFormForProp(ByVal ID As Integer, Form As ProductProperties_AddNew)
        Dim i As Integer

        With Form
            Dim Is2Lading As Boolean
            Is2Lading = .Option2.Checked
            ' Takes a snapshot of every Check1 box, though only IsMixture(ID) is read afterwards.
            Dim IsMixture(9) As Boolean
            For i = 1 To 9
                IsMixture(i) = .Check1(i).Checked
            Next

            'Visible
            If (ID < 6) Then .Text4(ID).Visible = Is2Lading
            ' The concentration columns Text4 and Text7, and the Hi-C controls, are only shown for
            ' properties 1 to 5; rows 6 to 9 are hidden by the loop further down.
            If (ID < 6) Then .Text7(ID).Visible = Is2Lading
            ' Heading visibility and enablement follow Option2 alone; each pass sets the same four
            ' headings to the same values.
            For i = 0 To 9
                .Heading1.Visible = Is2Lading
                .Heading2.Visible = Is2Lading
                .Heading3.Visible = Is2Lading
                .Heading4.Visible = Is2Lading
                .Heading1.Enabled = Is2Lading
                .Heading2.Enabled = Is2Lading
                .Heading3.Enabled = Is2Lading
                .Heading4.Enabled = Is2Lading
            Next

            'Visible
            .Text2(ID).Visible = IsMixture(ID)
            ' A checked Check1 means the property is entered as text in Text2 rather than through
            ' the Command3 button, so outside the special case below exactly one of the two is
            ' shown.
            .Text2(ID).Enabled = IsMixture(ID)
            If (ID < 6) Then .Text8(ID).Visible = Is2Lading And IsMixture(ID)
            .Command3(ID).Visible = Not IsMixture(ID)
            .Command3(ID).Enabled = Not IsMixture(ID)
            If (ID < 6) Then .Command4(ID).Visible = Is2Lading And Not IsMixture(ID)

            'Left
            If Form.Option2.Checked Then
                ' The label moves to column 5 in the two-component layout and to column 2
                ' otherwise.
                .Label2_(ID).Left = Form.Pos_EntriesCol5
            Else
                .Label2_(ID).Left = Form.Pos_EntriesCol2
            End If
            'Special case
            If (ID = 5 Or ID = 7 Or ID = 9) Then
                ' IDs 5, 7 and 9 are the solvent properties in the constructor's list, so the
                ' whole row, checkbox included, is shown only in the two-component layout. Each
                ' Enabled copies the Visible just set, overriding the general settings above.
                .Check1(ID).Visible = Is2Lading
                .Label2_(ID).Visible = Is2Lading
                .Command3(ID).Visible = Is2Lading And Not IsMixture(ID)
                .Text2(ID).Visible = Is2Lading And IsMixture(ID)
                .Check1(ID).Enabled = .Check1(ID).Visible
                .Label2_(ID).Enabled = .Label2_(ID).Visible
                .Command3(ID).Enabled = .Command3(ID).Visible
                .Text2(ID).Enabled = .Text2(ID).Visible
            End If
            'Everything else invisible
            For i = 6 To 9
                ' Turns the concentration and Hi-C controls off for rows 6 to 9 on every call,
                ' whatever ID is.
                .Text4(i).Visible = False
                .Text7(i).Visible = False
                .Text8(i).Visible = False
                .Command4(i).Visible = False
                .Text4(i).Enabled = False
                .Text7(i).Enabled = False
                .Text8(i).Enabled = False
                .Command4(i).Enabled = False
            Next

            'Text entries
            .Text4(ID).Text = Concentration(1, ID)
            .Text7(ID).Text = Concentration(2, ID)
            ' Text2 and Text8 take the text form of the Low-C and Hi-C tables; EmissivityText is
            ' refilled on each of the nine calls from PrepareForm.
            .Text2(ID).Text = LoCProp(ID).MyText()
            .Text8(ID).Text = HiCProp(ID).MyText()
            .EmissivityText.Text = Emissivity

        End With

        'This is okay, since the properties are loaded before the user
        'is allowed to modify them.
        Form.Label2_(ID).Text = LoCProp(ID).name
        If Form.Option2.Checked And ID = 4 Then
            AddPhraseToLabel(Form.Label2_(ID), "-- Solute")
        End If
        If Form.Option2.Checked And ID = 5 Then
            AddPhraseToLabel(Form.Label2_(ID), "-- Solvent")
        End If
        If Form.Option2.Checked And ID = 6 Then
            AddPhraseToLabel(Form.Label2_(ID), "-- Solute")
        End If
        If Form.Option2.Checked And ID = 7 Then
            AddPhraseToLabel(Form.Label2_(ID), "-- Solvent")
        End If
        If Form.Option2.Checked And ID = 8 Then
            AddPhraseToLabel(Form.Label2_(ID), "-- Solute")
        End If
        If Form.Option2.Checked And ID = 9 Then
            AddPhraseToLabel(Form.Label2_(ID), "-- Solvent")
        End If
        AddPhraseToLabel(Form.Label2_(ID), " (" & LoCProp(ID).Units & ")")


    End Sub
    ''' <summary>
    ''' Appends the phrase after a single separating space.
    ''' </summary>
    Public Sub AddPhraseToLabel(ByVal Label As Label, ByVal Phrase As String)
        Label.Text = Label.Text & " " & Phrase
    End Sub
    ''' <summary>
    ''' Low1_High2 selects the row (1 low, 2 high) and Index the property (1..9); indices outside
    ''' 0..2 or 0..9 throw IndexOutOfRangeException.
    ''' </summary>
    Public Sub SetConcentration(ByVal Low1_High2 As Integer, ByVal Index As Integer, ByVal value As Single)
        Concentration(Low1_High2, Index) = value
    End Sub
    Public Function GetConcentration(ByVal Low1_High2 As Integer, ByVal Index As Integer) As Single
        Return Concentration(Low1_High2, Index)
    End Function

    ''' <summary>
    ''' Only a pure substance gets plot files: one per slot TN(1..6), named from Propnames and the
    ''' lading name, e.g. "SpecificHeat_" &amp; Name &amp; ".plt", with one Format225
    ''' temperature/value pair per line. If a file cannot be opened the method returns and later
    ''' files are not written; a write failure is reported as non-fatal, closes that file and also
    ''' returns.
    ''' </summary>
    Public Sub PlotLadingData()
        'Save the data for each property as a plt file.
        Dim Is1Lading As Boolean
        Is1Lading = Substance
        ' Propnames(i) labels table LoCProp(TN(i)), so entries 5 and 6 label tables 6
        ' (compressibility factor) and 8 (Cp/Cv).
        Dim Propnames(10) As String
        Propnames(1) = "SpecificHeat"
        Propnames(2) = "SpecificVolume_Liq"
        Propnames(3) = "HeatOfVaporization"
        Propnames(4) = "VaporPressure_Solute"
        Propnames(5) = "Z_Solute"
        Propnames(6) = "gamma_Solute"
        If Is1Lading Then
            For i = 1 To 6
                Dim UID As Integer
                UID = GlobalErrors.Open_File_GetUnitID(
                    Propnames(i) & "_" & Name & ".plt",
                    2,
                    "PlotLadingData",
                    "Unable to open a plot file for a lading property.",
                    "Ensure you have access to the directory in which BELVANEX is trying to write this file."
                    )
                ' A unit ID of zero is treated as a failed open, and the method stops without
                ' writing the remaining files.
                If UID = 0 Then Exit Sub
                For j = 1 To LoCProp(TN(i)).NPoints
                    Try
                        GlobalErrors.IOT(2, UID,
                             Format225(LoCProp(TN(i)).GetT(j),
                                       LoCProp(TN(i)).GetVal(j))
                                     )
                    Catch
                        GlobalErrors.AddError("PlotLadingData", "Unable to write lading values to a plot file when creating the computational module input file.")
                        GlobalErrors.RecommendedAction = "This is a non-fatal error, but a nuisance.  Ensure you have access to the " & CurDir() & " directory.  If problems persist, contact the developer."
                        GlobalErrors.Show()
                        GlobalErrors.Clear()
                        GlobalErrors.Close_File_WithUnitID(UID)
                        Exit Sub
                    End Try
                Next
                GlobalErrors.Close_File_WithUnitID(UID)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Writes the plot files first, then the computational-module input file. Once the file is
    ''' open, On Error sends any runtime error to L0, which shows a message and closes the file;
    ''' each successful path closes the file itself and exits before L0. The layout is the n-species
    ''' keyword file when IsMultiSpecies = 1, otherwise a six-table pure-substance file or a
    ''' two-component file.
    ''' </summary>
    Public Sub MakeComputationalInputFile()
        PlotLadingData()

        'Substance: write the lading file for the computational module
        Dim UnitID As Integer
        UnitID = GlobalErrors.Open_File_GetUnitID(
            LadingDataComputationalFile,
            2,
            "LadingData.MakeComputationalInputFile",
            "Cannot open " & LadingDataComputationalFile & " for writing in " & CurDir(),
            "Ensure you have access to that subdirectory and that no one else is accessing that file.")
        If UnitID = 0 Then Exit Sub

        On Error GoTo L0

        Dim i As Integer

        ' The n-species file describes itself: explanatory lines sit between $-keywords, each
        ' keyword is followed by its value, and the file ends at $end.
        If IsMultiSpecies = 1 Then
            'n-Species calculation
            GlobalErrors.IOT(2, UnitID, "============================================================")
            GlobalErrors.IOT(2, UnitID, "Begin: Inputs for a simulation for a lading comprised of")
            GlobalErrors.IOT(2, UnitID, "       any number of species.")
            GlobalErrors.IOT(2, UnitID, "============================================================")
            GlobalErrors.IOT(2, UnitID, "")
            GlobalErrors.IOT(2, UnitID, "This is a flag telling the computational module this is an n-species calculation.")
            GlobalErrors.IOT(2, UnitID, "")
            GlobalErrors.IOT(2, UnitID, "$IsMultiSpecies")
            GlobalErrors.IOT(2, UnitID, IsMultiSpecies)
            GlobalErrors.IOT(2, UnitID, "")
            GlobalErrors.IOT(2, UnitID, "This input tells the computational module how many species are involved.")
            GlobalErrors.IOT(2, UnitID, "")
            GlobalErrors.IOT(2, UnitID, "$nSpecies")
            GlobalErrors.IOT(2, UnitID, nSpecies)
            GlobalErrors.IOT(2, UnitID, "")
            GlobalErrors.IOT(2, UnitID, "This input contains, for each species, in this order:")
            GlobalErrors.IOT(2, UnitID, "")
            GlobalErrors.IOT(2, UnitID, "   (o) The species name")
            GlobalErrors.IOT(2, UnitID, "   (o) The filename that contains its properties")
            GlobalErrors.IOT(2, UnitID, "   (o) Its initial concentration in the lading mixture")
            GlobalErrors.IOT(2, UnitID, "")
            GlobalErrors.IOT(2, UnitID, "$SpeciesInfo")
            ' Each species adds three lines in this order: its name, a data file name built as
            ' "SpeciesDataComputationalFile_" & name, and its concentration.
            For i = 1 To nSpecies
                GlobalErrors.IOT(2, UnitID, Species_Name(i))
                GlobalErrors.IOT(2, UnitID, "SpeciesDataComputationalFile_" & Species_Name(i))
                GlobalErrors.IOT(2, UnitID, Species_Concentration(i))
            Next
            'Make each species MakeComputationalInputFile
            For i = 1 To nSpecies
                Dim S As SpeciesData
                S = GetSpeciesNamed(Species_Name(i))
                S.MakeComputationalInputFile()
            Next
            ' The pressure-law description comes before $BulkModulus, which is written between
            ' that text and $PressureLaw.
            GlobalErrors.IOT(2, UnitID, "")
            GlobalErrors.IOT(2, UnitID, "This input is a flag describing which pressure law is used for the mixture.")
            GlobalErrors.IOT(2, UnitID, "   (o) 1 --> Simply add the vapor pressures")
            GlobalErrors.IOT(2, UnitID, "   (o) 2 --> Use Raoult's Law")
            GlobalErrors.IOT(2, UnitID, "")
            GlobalErrors.IOT(2, UnitID, "$BulkModulus")
            GlobalErrors.IOT(2, UnitID, BulkModulus)
            GlobalErrors.IOT(2, UnitID, "$PressureLaw")
            GlobalErrors.IOT(2, UnitID, PressureLaw)
            GlobalErrors.IOT(2, UnitID, "$end")
            GlobalErrors.IOT(2, UnitID, "============================================================")
            GlobalErrors.IOT(2, UnitID, "End: n-Species input")
            GlobalErrors.IOT(2, UnitID, "============================================================")
            GlobalErrors.Close_File_WithUnitID(UnitID)
            Exit Sub
        End If

        'Writes a command driven file
        If Substance Then

            'This writes out out a six-property lading characterization
            '   Specific Heat
            '   Specific Volume
            '   Heat of Vaporization
            '   Vapor Pressure
            '   "Compressibility Factor" (1 + Deltai*Deltav/v)
            '   Cp/Cv
            For i = 1 To 2
                ' Tables are chosen through TN, so i = 1..6 writes tables 1, 2, 3, 4, 6 and 8
                ' (specific heat, specific volume, heat of vaporization, solute vapor pressure,
                ' compressibility factor, Cp/Cv). Each block is a point count followed by that
                ' many temperature/value lines, with a precision set per table.
                GlobalErrors.IOT(2, UnitID, Format223(LoCProp(TN(i)).NPoints))
                For j = 1 To LoCProp(TN(i)).NPoints
                    GlobalErrors.IOT(2, UnitID,
                             Format225(LoCProp(TN(i)).GetT(j),
                                       LoCProp(TN(i)).GetVal(j))
                                     )
                Next
            Next
            ' Heat of vaporization uses Format227, which gives the value to 1 decimal.
            i = 3
            GlobalErrors.IOT(2, UnitID, Format223(LoCProp(TN(i)).NPoints))
            For j = 1 To LoCProp(TN(i)).NPoints
                GlobalErrors.IOT(2, UnitID,
                             Format227(LoCProp(TN(i)).GetT(j),
                                       LoCProp(TN(i)).GetVal(j))
                                     )
            Next
            ' TN(4) = 4 and TN(5) = 6 select the solute vapor pressure and the compressibility
            ' factor, both at 2 decimals.
            For i = 4 To 5
                GlobalErrors.IOT(2, UnitID, Format223(LoCProp(TN(i)).NPoints))
                For j = 1 To LoCProp(TN(i)).NPoints
                    GlobalErrors.IOT(2, UnitID,
                             format229(LoCProp(TN(i)).GetT(j),
                                       LoCProp(TN(i)).GetVal(j))
                                     )
                Next
            Next
            ' TN(6) = 8 selects Cp/Cv.
            For i = 6 To 6
                GlobalErrors.IOT(2, UnitID, Format223(LoCProp(TN(i)).NPoints))
                For j = 1 To LoCProp(TN(i)).NPoints
                    GlobalErrors.IOT(2, UnitID,
                             format229(LoCProp(TN(i)).GetT(j),
                                       LoCProp(TN(i)).GetVal(j))
                                     )
                Next
            Next

            ' These two lines apply the mask directly, without Strip0s, e.g. a MolecularWeight_1
            ' of 44.05 gives "0000044.05".
            GlobalErrors.IOT(2, UnitID, Format(MolecularWeight_1, F10_2))
            GlobalErrors.IOT(2, UnitID, Format(BulkModulus, F10_2))

        Else             'Writes a command driven file

            '
            'This next chunk of code has to be modified to handle
            ' five properties.
            '
            'This writes out out a two-species lading, with
            ' five properties for each species:
            '   Specific Heat
            '   Specific Volume
            '   Heat of Vaporization
            '   Vapor Pressure
            '   "Compressibility Factor" (1 + Deltai*Deltav/v)
            '   Cp/Cv
            'And a molecular weight for each species.

            i = 1
            ' Binary layout: each of properties 1 to 5 starts with its (low, high) concentration
            ' pair at 3 decimals, then a Low-C block and a Hi-C block, each a count followed by
            ' temperature/value lines. Indices are used directly, without TN.
            GlobalErrors.IOT(2, UnitID, Format255(Concentration(1, i), Concentration(2, i)))
            GlobalErrors.IOT(2, UnitID, Format223(LoCProp(i).NPoints))
            For j = 1 To LoCProp(i).NPoints
                GlobalErrors.IOT(2, UnitID,
                             Format225(LoCProp(i).GetT(j),
                                       LoCProp(i).GetVal(j))
                                     )
            Next
            GlobalErrors.IOT(2, UnitID, Format223(HiCProp(i).NPoints))
            For j = 1 To HiCProp(i).NPoints
                GlobalErrors.IOT(2, UnitID,
                             Format225(HiCProp(i).GetT(j),
                                       HiCProp(i).GetVal(j))
                                     )
            Next

            ' Specific volume uses Format226, which gives the value to 5 decimals.
            i = 2
            GlobalErrors.IOT(2, UnitID, Format255(Concentration(1, i), Concentration(2, i)))
            GlobalErrors.IOT(2, UnitID, Format223(LoCProp(i).NPoints))
            For j = 1 To LoCProp(i).NPoints
                GlobalErrors.IOT(2, UnitID,
                             Format226(LoCProp(i).GetT(j),
                                       LoCProp(i).GetVal(j))
                                     )
            Next
            GlobalErrors.IOT(2, UnitID, Format223(HiCProp(i).NPoints))
            For j = 1 To HiCProp(i).NPoints
                GlobalErrors.IOT(2, UnitID,
                             Format226(HiCProp(i).GetT(j),
                                       HiCProp(i).GetVal(j))
                                     )
            Next
            i = 3
            GlobalErrors.IOT(2, UnitID, Format255(Concentration(1, i), Concentration(2, i)))
            GlobalErrors.IOT(2, UnitID, Format223(LoCProp(i).NPoints))
            For j = 1 To LoCProp(i).NPoints
                GlobalErrors.IOT(2, UnitID,
                             Format227(LoCProp(i).GetT(j),
                                       LoCProp(i).GetVal(j))
                                     )
            Next
            GlobalErrors.IOT(2, UnitID, Format223(HiCProp(i).NPoints))
            For j = 1 To HiCProp(i).NPoints
                GlobalErrors.IOT(2, UnitID,
                             Format227(HiCProp(i).GetT(j),
                                       HiCProp(i).GetVal(j))
                                     )
            Next

            ' Covers both vapor pressures, solute and solvent.
            For i = 4 To 5
                GlobalErrors.IOT(2, UnitID, Format255(Concentration(1, i), Concentration(2, i)))
                GlobalErrors.IOT(2, UnitID, Format223(LoCProp(i).NPoints))
                For j = 1 To LoCProp(i).NPoints
                    GlobalErrors.IOT(2, UnitID,
                             format229(LoCProp(i).GetT(j),
                                       LoCProp(i).GetVal(j))
                                     )
                Next
                GlobalErrors.IOT(2, UnitID, Format223(HiCProp(i).NPoints))
                For j = 1 To HiCProp(i).NPoints
                    GlobalErrors.IOT(2, UnitID,
                             format229(HiCProp(i).GetT(j),
                                       HiCProp(i).GetVal(j))
                                     )
                Next
            Next

            ' Properties 6 to 9 (the compressibility factors and Cp/Cv) have no concentration pair
            ' and only a Low-C block.
            For i = 6 To 9
                GlobalErrors.IOT(2, UnitID, Format223(LoCProp(i).NPoints))
                For j = 1 To LoCProp(i).NPoints
                    GlobalErrors.IOT(2, UnitID,
                             format229(LoCProp(i).GetT(j),
                                       LoCProp(i).GetVal(j))
                                     )
                Next
            Next

            ' The closing scalars are both molecular weights and then the bulk modulus, each
            ' through Format247.
            GlobalErrors.IOT(2, UnitID, Format247(MolecularWeight_1))
            GlobalErrors.IOT(2, UnitID, Format247(MolecularWeight_2))
            GlobalErrors.IOT(2, UnitID, Format247(BulkModulus))
        End If
        GlobalErrors.Close_File_WithUnitID(UnitID)
        Exit Sub
' Reached only through On Error GoTo, which is set after the UnitID = 0 check, so the file is open
' here.
L0:  'An error writing lading data
        MsgBox("Error writing computational data for lading " & Name, MsgBoxStyle.OkOnly, "Internal Error")
        GlobalErrors.Close_File_WithUnitID(UnitID)
    End Sub
    ''' <summary>
    ''' With ioval 1 it reads keyword blocks from an open file until $end; with ioval 2 it writes
    ''' the same blocks. Each keyword line is followed by its value lines, and a line matching no
    ''' keyword is passed over. On a read error it adds to GlobalErrors and returns at once, so
    ''' fields read before the error keep their new values.
    ''' </summary>
    Public Sub IO_to_TS_CommandDriven(ByVal ioval As Integer, ByVal UnitID As Integer)
        Dim TypeCode As Integer
        Dim InputKeyWord As String
        If ioval = 1 Then
' Each pass consumes one keyword line and the lines that belong to it, and the GoTo below comes
' back here until $end; reaching end-of-file first is an error.
L0:
            'Cannot use IOT here, since file is open and read-only at this stage
            If EOF(UnitID) Then
                GlobalErrors.AddError("IO_To_TS_CommandDriven", "Unexpected end-of-file reached when reading a Lading.")
                Exit Sub
            End If
            InputKeyWord = LineInput(UnitID)
            Try
                ' At most one of these matches on each pass, and the value line is converted to
                ' the field's type, e.g. "$NumProp" then "9" sets NumProp to 9. $TypeCode goes
                ' into the local TypeCode, which SetTypeCode applies to the flags once $end is
                ' reached.
                If InputKeyWord = "$Name" Then Name = LineInput(UnitID)
                If InputKeyWord = "$MolecularWeight_1" Then MolecularWeight_1 = LineInput(UnitID)
                If InputKeyWord = "$MolecularWeight_2" Then MolecularWeight_2 = LineInput(UnitID)
                If InputKeyWord = "$BulkModulus" Then BulkModulus = LineInput(UnitID)
                If InputKeyWord = "$TypeCode" Then TypeCode = LineInput(UnitID)
                If InputKeyWord = "$HasCriticalTemperature" Then HasCriticalTemperature = LineInput(UnitID)
                If InputKeyWord = "$CriticalTemperature" Then CriticalTemperature = LineInput(UnitID)
                If InputKeyWord = "$NumProp" Then NumProp = LineInput(UnitID)
                If InputKeyWord = "$IsMultiSpecies" Then IsMultiSpecies = LineInput(UnitID)
                If InputKeyWord = "$PressureLaw" Then PressureLaw = LineInput(UnitID)
            Catch
                GlobalErrors.AddError("IO_To_TS_CommandDriven", "Error reading scalar lading data.")
                Exit Sub
            End Try
            ' $SpeciesInfo holds nSpecies followed by name/concentration pairs; the arrays are
            ' resized first so that indices 1..nSpecies exist, and each concentration is checked
            ' through GlobalErrors.HasError after it is read.
            If InputKeyWord = "$SpeciesInfo" Then
                Try
                    nSpecies = LineInput(UnitID)
                Catch
                    GlobalErrors.AddError("IO_To_TS_CommandDriven", "Error reading $SpeciesInfo (nSpecies).")
                    Exit Sub
                End Try
                ReDim Preserve Species_Name(nSpecies)
                ReDim Preserve Species_Concentration(nSpecies)
                For i = 1 To nSpecies
                    Try
                        Species_Name(i) = LineInput(UnitID)
                    Catch
                        GlobalErrors.AddError("IO_To_TS_CommandDriven", "Error reading Species name.")
                        Exit Sub
                    End Try
                    Species_Concentration(i) = LineInput(UnitID)
                    If GlobalErrors.HasError() Then
                        GlobalErrors.AddError("IO_To_TS_CommandDriven", "Error reading Species number " & i & ".")
                        Exit Sub
                    End If
                Next
            End If
            ' Reads NumConcentration, then all low-row values before the high-row values, matching
            ' the write order below.
            If InputKeyWord = "$Concentration" Then
                Try
                    NumConcentration = LineInput(UnitID)
                    For i = 1 To 2
                        For j = 1 To NumConcentration
                            Concentration(i, j) = LineInput(UnitID)
                        Next
                    Next
                Catch
                    GlobalErrors.AddError("IO_To_TS_CommandDriven", "Error reading $Concentration information.")
                    Exit Sub
                End Try
            End If
            ' NumProp must already be set when $LoCProp and $HiCProp appear, since each loop reads
            ' NumProp tables, and the writer puts $NumProp before them. Each table reads itself
            ' through Prop_IOT, and failures show up through GlobalErrors.HasError.
            If InputKeyWord = "$LoCProp" Then
                For i = 1 To NumProp
                    LoCProp(i).Prop_IOT(ioval, UnitID)
                    If GlobalErrors.HasError() = True Then
                        GlobalErrors.AddError("IO_To_TS_CommandDriven",
                                              "Error reading $LoCProp information, number " & i & ".")
                        Exit Sub
                    End If
                Next
            End If
            If InputKeyWord = "$HiCProp" Then
                For i = 1 To NumProp
                    HiCProp(i).Prop_IOT(ioval, UnitID)
                    If GlobalErrors.HasError() = True Then
                        GlobalErrors.AddError("IO_To_TS_CommandDriven",
                                              "Error reading $HiCProp information, number " & i & ".")
                        Exit Sub
                    End If
                Next
            End If

            ' Loops back for the next keyword; only $end stops reading.
            If InputKeyWord <> "$end" Then GoTo L0

            ' Applies the TypeCode read to Substance, IsADefault and IsBasedOnDefault; if no
            ' $TypeCode was present it stays 0, which makes the lading a binary solution.
            SetTypeCode(ioval, TypeCode)
        End If
        If ioval = 2 Then
            ' On writing, TypeCode is first worked out from the flags so the file records the
            ' current kind of lading.
            SetTypeCode(ioval, TypeCode)
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "$Name")
            GlobalErrors.IOT(2, UnitID, Name)
            GlobalErrors.IOT(2, UnitID, " ")

            GlobalErrors.IOT(2, UnitID, "$MolecularWeight_1")
            GlobalErrors.IOT(2, UnitID, MolecularWeight_1)
            GlobalErrors.IOT(2, UnitID, " ")

            GlobalErrors.IOT(2, UnitID, "$MolecularWeight_2")
            GlobalErrors.IOT(2, UnitID, MolecularWeight_2)
            GlobalErrors.IOT(2, UnitID, " ")

            GlobalErrors.IOT(2, UnitID, "$BulkModulus")
            GlobalErrors.IOT(2, UnitID, BulkModulus)
            GlobalErrors.IOT(2, UnitID, " ")

            GlobalErrors.IOT(2, UnitID, "$TypeCode")
            GlobalErrors.IOT(2, UnitID, TypeCode)
            GlobalErrors.IOT(2, UnitID, " ")

            GlobalErrors.IOT(2, UnitID, "$HasCriticalTemperature")
            GlobalErrors.IOT(2, UnitID, HasCriticalTemperature)
            GlobalErrors.IOT(2, UnitID, " ")

            GlobalErrors.IOT(2, UnitID, "$CriticalTemperature")
            GlobalErrors.IOT(2, UnitID, CriticalTemperature)
            GlobalErrors.IOT(2, UnitID, " ")

            ' $NumProp, $IsMultiSpecies and $PressureLaw have no blank lines between them; on
            ' reading, a blank line matches no keyword and is passed over.
            GlobalErrors.IOT(2, UnitID, "$NumProp")
            GlobalErrors.IOT(2, UnitID, NumProp)

            GlobalErrors.IOT(2, UnitID, "$IsMultiSpecies")
            GlobalErrors.IOT(2, UnitID, IsMultiSpecies)

            GlobalErrors.IOT(2, UnitID, "$PressureLaw")
            GlobalErrors.IOT(2, UnitID, PressureLaw)

            ' Species data is written only for a multi-species lading, as a count and then a name
            ' and concentration per species, which is the layout the $SpeciesInfo reader expects.
            If IsMultiSpecies > 0 Then
                GlobalErrors.IOT(2, UnitID, "$SpeciesInfo")
                GlobalErrors.IOT(2, UnitID, nSpecies)
                For i = 1 To nSpecies
                    GlobalErrors.IOT(2,
                                     UnitID,
                                     Species_Name(i)
                                     )
                    GlobalErrors.IOT(2,
                                     UnitID,
                                     Species_Concentration(i)
                                     )
                Next
            End If

            GlobalErrors.IOT(2, UnitID, "$Concentration")
            GlobalErrors.IOT(2, UnitID, NumConcentration)

            ' Writes the low row, then the high row, NumConcentration values each.
            For i = 1 To 2
                For j = 1 To NumConcentration
                    GlobalErrors.IOT(2, UnitID, Concentration(i, j))
                Next
            Next

            GlobalErrors.IOT(2, UnitID, " ")

            GlobalErrors.IOT(2, UnitID, "$LoCProp")
            GlobalErrors.IOT(2, UnitID, " ")
            ' A banner with the property number and name comes before each table.
            For i = 1 To NumProp
                GlobalErrors.IOT(2, UnitID, "********************** Property " & i & " under LoCProp")
                GlobalErrors.IOT(2, UnitID, "                       (" & LoCProp(i).name & ")")
                LoCProp(i).Prop_IOT(ioval, UnitID)
            Next

            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "$HiCProp")
            GlobalErrors.IOT(2, UnitID, " ")
            For i = 1 To NumProp
                GlobalErrors.IOT(2, UnitID, "********************** Property " & i & " under HiCProp")
                GlobalErrors.IOT(2, UnitID, "                       (" & HiCProp(i).name & ")")
                HiCProp(i).Prop_IOT(ioval, UnitID)
            Next

            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "$end")

        End If

        ' Runs after both reading and writing: for a default lading, Low-C table 2 is relabelled
        ' as a change in specific volume with symbol "Delta" and no units, while HiCProp(2) keeps
        ' its labels.
        If IsADefault Then              ' I can clean some of these up now that I don't need backwards compatibility
            LoCProp(2).name = "Change in Specific Volume"
            LoCProp(2).Symbol = "Delta"
            LoCProp(2).Units = ""

        End If
    End Sub
    ''' <summary>
    ''' On writing (ioval 2) the flags set TypeCode: 0 binary, 1 pure substance, 2 default, 3 based
    ''' on default; 3 wins when both default flags are set because it is assigned last. On reading
    ''' (ioval 1) the code is turned back into flags; codes 2 and 3 both imply a pure substance, and
    ''' any other value leaves the flags unchanged. For example, Substance True with neither default
    ''' flag writes 1, which reads back as Substance True and both default flags False.
    ''' </summary>
    Public Sub SetTypeCode(ByVal ioval As Object, ByRef TypeCode As Object)

        If ioval = 2 Then
            If Not IsADefault And Not IsBasedOnDefault Then
                If Substance Then TypeCode = 1 Else TypeCode = 0
            End If
            If IsADefault Then TypeCode = 2
            If IsBasedOnDefault Then TypeCode = 3
        End If
        If ioval = 1 Then
            If TypeCode = 0 Then Substance = False : IsADefault = False : IsBasedOnDefault = False
            If TypeCode = 1 Then Substance = True : IsADefault = False : IsBasedOnDefault = False
            If TypeCode = 2 Then Substance = True : IsADefault = True : IsBasedOnDefault = False
            If TypeCode = 3 Then Substance = True : IsADefault = False : IsBasedOnDefault = True
        End If
    End Sub
    ''' <summary>
    ''' Has no declared return type, so the value comes back as Object.
    ''' </summary>
    Public Function GetNumProp()
        Return NumProp
    End Function
    ''' <summary>
    ''' Copies tables 1 up to the source's NumProp through each table's CopyFrom before taking
    ''' NumProp itself, then copies all nine concentration pairs and the scalar fields. The species
    ''' arrays are resized and copied only when the source is multi-species; otherwise this instance
    ''' keeps its own arrays.
    ''' </summary>
    Public Sub CopyFrom(ByVal Source As LadingData)
        Name = Source.Name
        Dim i As Integer
        Dim J As Integer
        For i = 1 To Source.GetNumProp()
            LoCProp(i).CopyFrom(Source.GetLoCProperty(i))
            HiCProp(i).CopyFrom(Source.GetHiCProperty(i))
        Next

        NumProp = Source.GetNumProp()
        Substance = Source.Substance
        IsADefault = Source.IsADefault
        IsBasedOnDefault = Source.IsBasedOnDefault

        HasCriticalTemperature = Source.HasCriticalTemperature
        CriticalTemperature = Source.CriticalTemperature

        Emissivity = Source.Emissivity

        For i = 1 To 2
            For J = 1 To 9
                Concentration(i, J) = Source.GetConcentration(i, J)
            Next
        Next
        MolecularWeight_1 = Source.MolecularWeight_1
        MolecularWeight_2 = Source.MolecularWeight_2

        BulkModulus = Source.BulkModulus

        IsMultiSpecies = Source.IsMultiSpecies
        nSpecies = Source.nSpecies
        PressureLaw = Source.PressureLaw
        If IsMultiSpecies > 0 Then
            ReDim Preserve Species_Name(nSpecies)
            ReDim Preserve Species_Concentration(nSpecies)
            For i = 1 To nSpecies
                Species_Name(i) = Source.Species_Name(i)
                Species_Concentration(i) = Source.Species_Concentration(i)
            Next
        End If

    End Sub
    ''' <summary>
    ''' row is 1-based, so the name goes into column 0 of grid row row - 1.
    ''' </summary>
    Public Sub DisplayInGrid(ByVal Grid As DataGridView, ByVal row As Integer)
        'Diagnostic device
        Grid.Item(0, row - 1).Value = Name
    End Sub
    ''' <summary>
    ''' Name, symbol, units and text all come from the Low-C table, and the constructor gives
    ''' HiCProp the same name, symbol and units. These functions have no declared type and return
    ''' Object.
    ''' </summary>
    Public Function PropertyName(Index As Integer)
        Return LoCProp(Index).name
    End Function
    Public Function PropertySymbol(Index As Integer)
        Return LoCProp(Index).Symbol
    End Function
    Public Function PropertyUnits(Index As Integer)
        Return LoCProp(Index).Units
    End Function
    Public Function PropertyText(Index As Integer)
        Return LoCProp(Index).MyText
    End Function
    Public Function LoCPropertyNPoints(Index As Integer)
        Return LoCProp(Index).NPoints
    End Function
    Public Function HiCPropertyNPoints(Index As Integer)
        Return HiCProp(Index).NPoints
    End Function
    ''' <summary>
    ''' Only indices 1 to 9 hold tables.
    ''' </summary>
    Public Function GetLoCProperty(Index As Integer) As PropVsTempClass
        Return LoCProp(Index)
    End Function
    Public Function GetHiCProperty(Index As Integer) As PropVsTempClass
        Return HiCProp(Index)
    End Function

    Public Sub SetLoCPropertyNPoints(Index As Integer, NPoints_ As Integer)
        LoCProp(Index).NPoints = NPoints_
    End Sub
    Public Sub SetHiCPropertyNPoints(Index As Integer, NPoints_ As Integer)
        HiCProp(Index).NPoints = NPoints_
    End Sub

    ''' <summary>
    ''' Builds the nine Low-C and nine Hi-C tables, labels them and sets defaults: a pure,
    ''' single-species lading named "New Lading", with NumProp 9, every concentration 0.5 and no
    ''' critical temperature.
    ''' </summary>
    Public Sub New()


        'Property index--
        '   1        Specific Heat
        '   2        Specific Volume
        '   3        Heat of Vaporization
        '   4        Vapor Pressure (Solute)
        '   5        Vapor Pressure (Solvent)
        '   6        Compressibility Factor (Solute)
        '   7        Compressibility Factor (Solvent)
        '   8        Cp/Cv                 (Solute)
        '   9        Cp/Cv                 (Solvent)

        Dim i As Integer
        ' Both arrays must be filled before any label or limit below is set.
        For i = 1 To 9
            LoCProp(i) = New PropVsTempClass()
            HiCProp(i) = New PropVsTempClass()
        Next

        IsADefault = False
        IsBasedOnDefault = False
        Substance = True

        Name = "New Lading"

        LoCProp(1).name = "Specific Heat"
        LoCProp(2).name = "Specific Volume"
        LoCProp(3).name = "Heat of Vaporization"
        LoCProp(4).name = "Vapor Pressure"
        LoCProp(5).name = "Vapor Pressure (Solvent)"
        LoCProp(6).name = "Compressibility Factor"
        LoCProp(7).name = "Compressibility Factor (Solvent)"
        LoCProp(8).name = "Cp/Cv"
        LoCProp(9).name = "Cp/Cv (Solvent)"

        LoCProp(1).Symbol = "Cp"
        LoCProp(2).Symbol = "1/rho"
        LoCProp(3).Symbol = "Hv"
        LoCProp(4).Symbol = "Pv"
        LoCProp(5).Symbol = "Pv (Solvent)"
        LoCProp(6).Symbol = "Cf"
        LoCProp(7).Symbol = "Cf (Solvent)"
        LoCProp(8).Symbol = "Cp/Cv"
        LoCProp(9).Symbol = "Cp/Cv (Solvent)"

        LoCProp(1).Units = "BTU/lb F"
        LoCProp(2).Units = "ft^3/lb"
        LoCProp(3).Units = "BTU/lb"
        LoCProp(4).Units = "psia"
        LoCProp(5).Units = "psia"
        LoCProp(6).Units = "No units"
        LoCProp(7).Units = "No units"
        LoCProp(8).Units = "No units"
        LoCProp(9).Units = "No units"

        Dim J As Integer
        For i = 1 To 9
            With LoCProp(i)
                ' General tables allow 2 to 8 points with no odd/even rule.
                .MinNPoints = 2
                .MaxNPoints = 8
                .MustBeOdd = False
            End With
            With HiCProp(i)
                .MinNPoints = 2
                .MaxNPoints = 8
                .MustBeOdd = False
            End With
        Next i

        ' The vapor pressure tables (4 and 5) instead allow 3 to 15 points and need an odd count,
        ' i.e. 3, 5, 7, and so on up to 15.
        For i = 4 To 5
            With LoCProp(i)
                .MinNPoints = 3
                .MaxNPoints = 15
                .MustBeOdd = True
            End With
            With HiCProp(i)
                .MinNPoints = 3
                .MaxNPoints = 15
                .MustBeOdd = True
            End With
        Next i
        ' Hi-C labels are copied from Low-C, so this loop must come after the Low-C assignments
        ' above.
        For i = 1 To 9
            HiCProp(i).name = LoCProp(i).name
            HiCProp(i).Symbol = LoCProp(i).Symbol
            HiCProp(i).Units = LoCProp(i).Units
        Next

        NumProp = 9

        HasCriticalTemperature = False
        CriticalTemperature = 100.0

        For i = 1 To 2
            For J = 1 To 9
                Concentration(i, J) = 0.5
            Next
        Next

        ' Clears PolyAllowed on every table.
        For i = 1 To 9
            LoCProp(i).PolyAllowed = False
            HiCProp(i).PolyAllowed = False
        Next

        I10 = "0000000000"
        F10_1 = "00000000.0"
        F10_2 = "0000000.00"
        F10_3 = "000000.000"
        F10_4 = "00000.0000"
        F10_5 = "0000.00000"

        'Assume a single species lading by default.
        IsMultiSpecies = 0
        nSpecies = 0
        PressureLaw = 1

        ' Default to some physically unrealistic bulk modulus
        BulkModulus = 312000.0

        ' TN maps the six pure-substance slots to table indices: slots 5 and 6 point to tables 6
        ' and 8 (solute compressibility factor and Cp/Cv), skipping solvent tables 5 and 7. TN(7)
        ' to TN(10) stay 0.
        TN(1) = 1
        TN(2) = 2
        TN(3) = 3
        TN(4) = 4
        TN(5) = 6
        TN(6) = 8

    End Sub
End Class
