''' <summary>
''' Collects one fire-simulation run's inputs and results into string tables and plotted curves for
''' a PDF report. PopulateReport is the entry point. It resolves the lading, PRV, strength and TPS
''' or insulation records named in the inputs and creates every table list. It then calls
''' ReadResults to parse BELVANEX.plt rows into the pdfLine curves and scan cpp_output.dat for the
''' outcome, and DecorateFailure to mark where tank pressure reaches burst pressure. Finally it
''' fills the tables, letting the lading, PRV, TPS, insulation and strength objects add their own
''' rows. The curves are read in parallel by index, so they must all share one point count.
''' </summary>
Public Class Reporter

    'Hold nominal strings
    Public stringPair(2) As String
    Public stringTrio(3) As String

    'Hold lists of string pairs
    Public cpp_output As List(Of String())
    ''' <summary>
    ''' Every line of cpp_output.dat, kept as a one-element array per line by ReadResults.
    ''' </summary>
    Public AdminData As List(Of String())
    Public ModelingDecisions As List(Of String())
    Public LadingMetaData As List(Of String())
    Public TankMetaData As List(Of String())
    Public AnalysisData As List(Of String())
    Public PRVData As List(Of String())
    Public InsulationData As List(Of String())
    Public StrengthData As List(Of String())
    'Hold big table of output values
    Public RawOutput As List(Of String())
    Public TPSData_c As List(Of String())

    Public TPS_numEntriesInComponentTable As Integer 'number of entries in component table if TPS is used
    ''' <summary>
    ''' Left as it was when either result file fails to open; otherwise it is set to one of the
    ''' outcome sentences in ReadResults.
    ''' </summary>
    Public TankSurvivalResult As String
    ''' <summary>
    ''' True only when both the strength database flag and the chosen strength model's Larson-Miller
    ''' flag equal 1; it adds the ninth life-depleted column to parsing and to the raw table.
    ''' </summary>
    Public myLarsonMiller As Boolean

    'holds a pointer to the inputs used to generate the results
    Public Inputs As UserInput

    'These temporary variables can be used to set up the PDF report
    Public LadingTemperature As New pdfLine         '0
    Public MaxTankWallTemperature As New pdfLine    '1
    Public BurstPressure As New pdfLine             '2
    ''' <summary>
    ''' Gets at most one point, added by DecorateFailure, rather than one point per data row.
    ''' </summary>
    Public FailureMarking As New pdfLine            '3
    Public PressureInsideTank As New pdfLine        '4
    Public FractionFilled As New pdfLine            '5
    Public MassFraction As New pdfLine              '6
    Public ReleaseRate As New pdfLine               '7
    ''' <summary>
    ''' Filled only when myLarsonMiller is True, so it can stay empty while the other curves are
    ''' full.
    ''' </summary>
    Public LifeDepleted As New pdfLine              '8

    Public myLading As LadingData
    ''' <summary>
    ''' Stays Nothing unless the PRV database is on and the model name resolves to an ID above zero;
    ''' later code uses Nothing to choose the Basic versus Advanced labels.
    ''' </summary>
    Public myPRV As PRV
    Public genPRVpaths As New Dictionary(Of String, pdfLine)

    Public myInsulation As InsulationClass
    Public myTPS As TPSClass
    ''' <summary>
    ''' Must be set by PopulateReport before ReadResults reads its Larson-Miller flag.
    ''' </summary>
    Public myStrength As StrengthModel
    ''' <summary>
    ''' Only stores the inputs; PopulateReport must run before any table or curve holds data, since
    ''' it creates the lists.
    ''' </summary>
    Public Sub New(ByRef _Inputs As UserInput)
        Inputs = _Inputs
    End Sub

    Public Sub AddStringSingle(ByRef SP As List(Of String()), ByVal str1 As String)
        SP.Add({str1})
    End Sub

    Public Sub AddStringPair(ByRef SP As List(Of String()), ByVal str1 As String, str2 As String)
        SP.Add({str1, str2})
    End Sub

    Public Sub AddStringTrio(ByRef ST As List(Of String()), ByVal str1 As String, str2 As String, str3 As String)
        ST.Add({str1, str2, str3})
    End Sub

    Public Sub AddString_9cols(ByRef ST As List(Of String()), ByVal str1 As String, str2 As String, str3 As String, str4 As String, str5 As String, str6 As String, str7 As String, str8 As String, str9 As String)
        ST.Add({str1, str2, str3, str4, str5, str6, str7, str8, str9})
    End Sub

    Public Sub AddString_8cols(ByRef ST As List(Of String()), ByVal str1 As String, str2 As String, str3 As String, str4 As String, str5 As String, str6 As String, str7 As String, str8 As String)
        ST.Add({str1, str2, str3, str4, str5, str6, str7, str8})
    End Sub

    ''' <summary>
    ''' Checks every key in order, so with duplicate keys the last match wins; an unmatched code
    ''' yields the error text, e.g. Ivltype 3 against keys 1 and 2.
    ''' </summary>
    Public Function CIntToText(integerInput As Integer, keyVal1 As Integer, textVal1 As String, keyVal2 As Integer, textVal2 As String) As String
        CIntToText = "Error-contact developer"
        If (integerInput = keyVal1) Then CIntToText = textVal1
        If (integerInput = keyVal2) Then CIntToText = textVal2
    End Function

    ''' <summary>
    ''' Same lookup with a third key, used for the three fire types.
    ''' </summary>
    Public Function CIntToText(integerInput As Integer, keyVal1 As Integer, textVal1 As String, keyVal2 As Integer, textVal2 As String, keyVal3 As Integer, textVal3 As String) As String
        CIntToText = "Error-contact developer"
        If (integerInput = keyVal1) Then CIntToText = textVal1
        If (integerInput = keyVal2) Then CIntToText = textVal2
        If (integerInput = keyVal3) Then CIntToText = textVal3
    End Function

    ''' <summary>
    ''' The initial error text is always replaced, since the Boolean is either True or False.
    ''' </summary>
    Public Function CBoolToText(boolInput As Boolean, textValTrue As String, textValFalse As String) As String
        CBoolToText = "Error-contact developer"
        If (boolInput = True) Then
            CBoolToText = textValTrue
        Else
            CBoolToText = textValFalse
        End If
    End Function

    ''' <summary>
    ''' Returns a two-item list chosen as a pair by the flag; an Integer flag such as UseStrengthDB
    ''' converts so that any nonzero value picks the true pair.
    ''' </summary>
    Private Function FillTextFromBool(ByVal boolInput As Boolean, ByRef textValTrue1 As String, ByRef textValTrue2 As String, ByRef textValFalse1 As String, ByRef textValFalse2 As String) As List(Of String)
        Dim outList As New List(Of String)
        If boolInput Then
            outList.Add(textValTrue1)
            outList.Add(textValTrue2)
        Else
            outList.Add(textValFalse1)
            outList.Add(textValFalse2)
        End If
        Return outList
    End Function

    ''' <summary>
    ''' Splits on single spaces and drops the empty pieces that runs of spaces leave, e.g. "  12.5
    ''' 3 " gives {"12.5", "3"}.
    ''' </summary>
    Public Function SplitString(ByVal line As String) As List(Of String)
        Dim sL1() As String = line.Split(" ")
        Dim sl2 As New List(Of String)
        For Each item In sL1
            If item <> "" Then sl2.Add(item)
        Next
        Return sl2
    End Function

    ''' <summary>
    ''' Parses the time history into the curves, then reads the run log to set TankSurvivalResult; a
    ''' file that fails to open ends the method early. Needs cpp_output created and, when the
    ''' strength database is on, myStrength set by PopulateReport.
    ''' </summary>
    Public Sub ReadResults()
        'reads BELVANEX.plt and stores applicable results in pdfLines

        Dim FN As Integer
        FN = GlobalErrors.Open_File_GetUnitID("BELVANEX.plt", 1, "ReadResults", _
                                 "Cannot read BELVANEX.plt, which is needed for preparing " & _
                                 "the numerical output in the PDF file.", _
                                 "Check directory " & CurDir() & " to ensure you have proper access.  Contact the developer if the problem persists.")
        If FN = 0 Then Exit Sub

        Dim counter As Integer = 0
        Dim nextline As String
        Dim s() As Char = {" "c}

        ' Decided before parsing because it controls whether the ninth column is read.
        myLarsonMiller = False
        If Inputs.UseStrengthDB = 1 Then
            If myStrength.UseLarsonMiller = 1 Then myLarsonMiller = True
        End If

        While Not EOF(FN)
            counter = counter + 1
            nextline = LineInput(FN)
            If counter > 6 Then 'the first 6 lines have extraneous information
                ' Columns are separated by runs of spaces, so empty tokens are skipped below; a
                ' "#" token is skipped too and does not count as a column.
                Dim myStringArray() As String = nextline.Split(" ")
                Dim n As Integer = 0

                ' These locals have no initializers, so VB keeps their values from the previous
                ' row; a row with fewer columns reuses earlier values for the rest.
                Dim time As Single
                Dim LadingTemp As Single
                Dim TankWallTemp As Single
                Dim tankPressure As Single
                Dim burstPress As Single
                Dim massFrac As Single
                Dim fillLevel As Single
                Dim RelRate As Single
                Dim myLifeDepleted As Single

                ' n counts the kept tokens, mapping the first nine to time followed by the
                ' measured quantities; e.g. "0.50 70.2 95.1 ..." sets time to 0.5 and lading
                ' temperature to 70.2.
                For r As Integer = 0 To myStringArray.Count - 1
                    If Len(myStringArray(r)) > 0 And myStringArray(r) <> "#" Then
                        n = n + 1
                        If n = 1 Then time = CSng(myStringArray(r))
                        If n = 2 Then LadingTemp = CSng(myStringArray(r))
                        If n = 3 Then TankWallTemp = CSng(myStringArray(r))
                        If n = 4 Then tankPressure = CSng(myStringArray(r))
                        If n = 5 Then burstPress = CSng(myStringArray(r))
                        If n = 6 Then massFrac = CSng(myStringArray(r))
                        If n = 7 Then fillLevel = CSng(myStringArray(r))
                        If n = 8 Then RelRate = CSng(myStringArray(r))
                        If n = 9 And myLarsonMiller Then myLifeDepleted = CSng(myStringArray(r))
                    End If
                Next
                ' Every curve gets a point for each data row, keeping indices aligned for
                ' DecorateFailure and the raw-output table.
                LadingTemperature.AddPoint(time, LadingTemp)
                MaxTankWallTemperature.AddPoint(time, TankWallTemp)
                PressureInsideTank.AddPoint(time, tankPressure)
                BurstPressure.AddPoint(time, burstPress)
                MassFraction.AddPoint(time, massFrac)
                FractionFilled.AddPoint(time, fillLevel)
                ReleaseRate.AddPoint(time, RelRate)
                If myLarsonMiller Then LifeDepleted.AddPoint(time, myLifeDepleted)
            End If
        End While
        GlobalErrors.Close_File_WithUnitID(FN)

        FN = GlobalErrors.Open_File_GetUnitID("cpp_output.dat", 1, "ReadResults", "Cannot read cpp_output.dat, which is needed for preparing " & _
                                 "the PDF file.", "Check directory " & CurDir() & " to ensure you have proper access.  Contact the developer if the problem persists.")
        If FN = 0 Then Exit Sub
        ' Default detail text for the burst message when no all-numeric line came before the "Tank
        ' burst" line.
        Dim moreInfo As String = " (see numerical output for details)."
        ' Overwritten on every later path, either by a marker line or by the fallback after the
        ' loop.
        TankSurvivalResult = "(?)"
        Do While Not EOF(FN)
            nextline = LineInput(FN)
            ' Each line is stored for the report before any marker test.
            AddStringSingle(cpp_output, nextline)
            ' A line counts as numeric only if it has at least one token and every token is
            ' numeric; its first token then becomes moreInfo, so "12.5 300.0" just before "Tank
            ' burst" yields "Tank burst after 12.5 minutes ".
            Dim nL As List(Of String) = SplitString(nextline)
            Dim isnum As Boolean
            If nL.Count > 0 Then
                isnum = True
            Else
                isnum = False
            End If
            For Each subitem In nL
                isnum = IsNumeric(subitem) And isnum
            Next
            If isnum Then moreInfo = nL(0)

            ' The first marker line found decides the result and closes the file, so later lines
            ' are neither stored nor tested.
            If nextline.Contains("Simulation time exceeded") Then
                TankSurvivalResult = "Simulation completed successfully.  Tank did not fail."
                GlobalErrors.Close_File_WithUnitID(FN)
                Exit Sub
            End If
            If nextline.Contains("Tank burst") Then
                TankSurvivalResult = "Simulation completed successfully.  Tank burst after " & moreInfo & " minutes "
                GlobalErrors.Close_File_WithUnitID(FN)
                Exit Sub
            End If
            If nextline.Contains("Lading critical temperature exceeded") Then
                TankSurvivalResult = "Simulation did not run to completion.  Lading data became invalid."
                GlobalErrors.Close_File_WithUnitID(FN)
                Exit Sub
            End If
        Loop

        GlobalErrors.Close_File_WithUnitID(FN)
        ' Reached only when no marker line appears anywhere in the log.
        TankSurvivalResult = "Simulation did not complete successfully.  Result unclear."

    End Sub

    ''' <summary>
    ''' Adds one marker at the first time tank pressure reaches or exceeds burst pressure, placed
    ''' midway between the two; e.g. burst 300 psi and tank 310 psi at 42 min gives the point (42,
    ''' 305). Reads PressureInsideTank at the same index, relying on ReadResults giving both curves
    ''' equal length; with no crossing FailureMarking is unchanged.
    ''' </summary>
    Public Sub DecorateFailure()
        'Uses pdfLines BurstPressure and PressureInsideTank to decorate FailureMarking
        For i = 0 To BurstPressure.Points.Count - 1
            Dim thisTime As Single = BurstPressure.Points(i).coord(0)
            Dim pBurst As Single = BurstPressure.Points(i).coord(1)
            Dim pTank As Single = PressureInsideTank.Points(i).coord(1)
            Dim heightVal As Single = (pBurst + pTank) / 2
            If pTank >= pBurst Then
                FailureMarking.Points.Add(New pdfPoint(thisTime, heightVal))
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Order matters: the database objects must be resolved and the lists created before
    ''' ReadResults, and the curves must be read before the at-burst values and the raw table use
    ''' them.
    ''' </summary>
    Public Sub PopulateReport()
        myLading = GetLadingNamed(Inputs.LadingName)
        Dim SplitList As List(Of String)
        ' The PRV lookup runs only when the PRV database is on; otherwise pID is 0 and PRVData is
        ' built from the inputs.
        Dim pID As Integer = If(Inputs.UsePRVDB = 1, GetPRVModelID(Inputs.PRVModelName), 0)
        If pID > 0 Then myPRV = General.PRVs(GetPRVModelID(Inputs.PRVModelName))

        ' An ID of zero or less leaves myStrength unchanged.
        Dim sID As Integer = GetStrengthModelID(Inputs.StrengthModelName)
        If sID > 0 Then myStrength = General.Strength(sID)

        Dim tID As Integer
        Dim thisInsulation As New InsulationClass
        ' With TPS chosen the TPS record supplies its table; otherwise a local insulation object
        ' is filled from the named insulation for the insulation table.
        If Inputs.UseTPS Then
            tID = GetTPSID(Inputs.TPSName)
            myTPS = General.TPS(tID)
        Else
            thisInsulation.CopyFrom(InsulationWithName(Inputs.InsulationName))
        End If

        ' New lists on each call, so repeated calls do not append to older rows.
        AdminData = New List(Of String())
        ModelingDecisions = New List(Of String())
        LadingMetaData = New List(Of String())
        TankMetaData = New List(Of String())
        AnalysisData = New List(Of String())
        PRVData = New List(Of String())
        TPSData_c = New List(Of String())

        InsulationData = New List(Of String())
        StrengthData = New List(Of String())
        RawOutput = New List(Of String())
        cpp_output = New List(Of String())

        ' ReadResults needs cpp_output created above and myStrength set; DecorateFailure needs the
        ' curves that ReadResults fills.
        ReadResults()
        DecorateFailure()

        AddStringPair(AdminData, "Item", "Entry for this Run")
        AddStringPair(AdminData, "Code Version", General.Release)
        AddStringPair(AdminData, "Date of Run", Inputs.DateString)
        AddStringPair(AdminData, "Run by", Inputs.User)
        AddStringPair(AdminData, "Customer Name", Inputs.CustomerName)
        AddStringPair(AdminData, "Analysis Name", Inputs.Name)
        AddStringPair(AdminData, "Commodity", Inputs.LadingName)
        AddStringPair(AdminData, "Result", TankSurvivalResult)

        ' The "at burst" values are the last row read from BELVANEX.plt. This needs at least one
        ' point per curve.
        If TankSurvivalResult IsNot Nothing AndAlso TankSurvivalResult.Contains("burst") Then
            Dim LadingTempAtBurst As String = LadingTemperature.Points(LadingTemperature.Points.Count - 1).coord(1) & " deg-F (at burst)"
            Dim WallTempAtBurst As String = MaxTankWallTemperature.Points(MaxTankWallTemperature.Points.Count - 1).coord(1) & " deg-F (at burst)"
            Dim IPressure As String = PressureInsideTank.Points(PressureInsideTank.Points.Count - 1).coord(1) & " psi (at burst)"
            AddStringPair(AdminData, "Lading Temp.", LadingTempAtBurst)
            AddStringPair(AdminData, "Max. Wall Temp.", WallTempAtBurst)
            AddStringPair(AdminData, "Internal Pressure", IPressure)
        End If

        AddStringPair(ModelingDecisions, "Elements Represented", "Modeling Approach Chosen")
        AddStringPair(ModelingDecisions, "Shell Full Model", _
                      CIntToText(Inputs.UseDynamicShellFull, 0, "Basic Model", 1, "Basic and Dynamic Models, deferring to Basic", 2, "Dynamic Model"))
        ' Item 1 is the model-type label, Advanced when the strength database flag is nonzero;
        ' item 0, used in the tank table, is the model or material name.
        SplitList = FillTextFromBool(Inputs.UseStrengthDB, Inputs.StrengthModelName, _
                               "Advanced Model", General.TankMatlArray(Inputs.Imt), "Basic Model")
        AddStringTrio(ModelingDecisions, "Strength", SplitList(1), "")


        ' The label follows whether a PRV record was resolved, not only the database flag.
        Dim prdText As String = "Advanced Model"
        If myPRV Is Nothing Then prdText = "Basic Model"
        AddStringPair(ModelingDecisions, "Pressure Relief Device", prdText)
        Dim tpsText As String = "Basic Model"
        If Inputs.UseTPS Then tpsText = "Advanced Model"
        AddStringPair(ModelingDecisions, "TPS", tpsText)

        Dim ladingText As String = "Basic Model"
        If myLading.IsMultiSpecies <> 0 Then ladingText = "Advanced Model"
        AddStringPair(ModelingDecisions, "Lading", ladingText)

        myLading.PopulateReportTable(Me, LadingMetaData)
        ' Frat is a fraction shown as a percent, e.g. 0.5 becomes 50; the String parameter
        ' converts the number to text.
        AddStringTrio(LadingMetaData, "Fraction Filled", Inputs.Frat * 100, "percent")
        AddStringTrio(LadingMetaData, "Initial Temperature", Inputs.Temc, "deg-F")

        ' Ipad codes 1 to 3 each add one padding row; any other value adds none.
        If Inputs.Ipad = 1 Then AddStringTrio(LadingMetaData, "Padding Gas", "Used such that tank pressure starts at atmospheric", "")
        If Inputs.Ipad = 2 Then AddStringTrio(LadingMetaData, "Padding Gas", "Not Used", "")
        If Inputs.Ipad = 3 Then AddStringTrio(LadingMetaData, "Padding Gas", "Used such that tank pressure = " & Inputs.Ppid & "psi-g", "")


        AddStringTrio(TankMetaData, "Description", "Value for this Run", "Units/Specifics")
        AddStringTrio(TankMetaData, "Capacity", Inputs.Size, "gallons")
        AddStringTrio(TankMetaData, "Inside Diameter", Inputs.Diai, "inches")
        AddStringTrio(TankMetaData, "Wall Thickess", Inputs.Wtki, "inches")
        SplitList = FillTextFromBool(Inputs.UseTPS, "Advanced Model", Inputs.TPSName, _
                                        "Basic Model", Inputs.InsulationName)
        AddStringTrio(TankMetaData, "Thermal Protection System", SplitList(0), SplitList(1))

        ' Ivltype 1 or 2 selects the label; any other code shows the error text.
        Dim PRVstring As String = CIntToText(Inputs.Ivltype, 1, "Valve", 2, "Frangible Disc")
        If myPRV Is Nothing Then AddStringTrio(TankMetaData, "Pressure Relief Device", PRVstring, "Basic Model")
        If Not myPRV Is Nothing Then AddStringTrio(TankMetaData, "Pressure Relief Device", PRVstring, "Advanced Model")

        SplitList = FillTextFromBool(Inputs.UseStrengthDB, Inputs.StrengthModelName, _
                                "Advanced Model", General.TankMatlArray(Inputs.Imt), "Basic Model")
        AddStringTrio(TankMetaData, "Strength Model Type", SplitList(1), "")
        AddStringTrio(TankMetaData, "Material/Model Name", SplitList(0), "")


        AddStringTrio(AnalysisData, "Description", "Value for this Run", "Units/Specifics")
        AddStringTrio(AnalysisData, "Flame Temperature", Inputs.Temf, "deg-F")
        AddStringTrio(AnalysisData, "Percent engulfed", Inputs.Cfra * 100, "percent")
        AddStringTrio(AnalysisData, "Requested Simulation Length", Inputs.Tlimit, "minutes")
        AddStringTrio(AnalysisData, "Type of Fire", CIntToText(Inputs.Ifrtyp, 1, "Standard Pool Fire", _
                                                               2, "Standard Torch Fire", _
                                                               3, "Special Fire Conditions"), "")
        AddStringTrio(AnalysisData, "Tilt Angle", Inputs.Tilt, "degrees from vertical")

        myLading.makePDFlines()
        ' A resolved database PRV writes its own rows; otherwise the rows come straight from the
        ' inputs, with only the pressure field that matches the device type.
        If pID > 0 Then
            myPRV.ShowPaths("PopulateReport")
            myPRV.PopulateReportTable(Me, PRVData)
        Else
            AddStringTrio(PRVData, "Description", "Value for this Run", "Units/Specifics")
            AddStringTrio(PRVData, "Type of Relief Device", PRVstring, "")
            AddStringTrio(PRVData, "Area", Inputs.Avent, "sq. ft.")
            If Inputs.Ivltype = 2 Then AddStringTrio(PRVData, "Rupture Pressure", Inputs.Vgtd, "psi-g")
            If Inputs.Ivltype = 1 Then AddStringTrio(PRVData, "Start-to-discharge Pressure", Inputs.Pgtd, "psi-g")
            AddStringTrio(PRVData, "Rate flow capacity", Inputs.Scfm, "cu. ft./min")
            AddStringTrio(PRVData, "Flow rating pressure", Inputs.Pgsd, "psi-g")
            AddStringTrio(PRVData, "Liquid Discharge Coef.", Inputs.Cvlq, "")
            AddStringTrio(PRVData, "Vapor Discharge Coef.", Inputs.Cvad, "")
        End If

        ' TPS and insulation exclude each other, so only one of TPSData_c and InsulationData gets
        ' rows.
        If Inputs.UseTPS Then
            myTPS.PopulateReportTable(Me, TPSData_c, TPS_numEntriesInComponentTable)
        Else
            thisInsulation.PopulateReportTable(Me, InsulationData)
        End If

        ' Without the strength database, the notes name the built-in material by its index into
        ' TankMatlArray.
        If Inputs.UseStrengthDB > 0 Then
            myStrength.PopulateReportTable(Me, StrengthData)

        Else
            'In this case, we use hard-coded ultimate tensile strength and polynomial
            AddStringTrio(StrengthData, "Notes", "", "")
            AddStringTrio(StrengthData, "(1) Uses hard-coded ultimate tensile strength", "", "")
            AddStringTrio(StrengthData, "(2) Uses hard-coded polynomial factor that reduces strength based on temperature", "", "")
            AddStringTrio(StrengthData, "(3) Corresponds to ID Number " & Inputs.Imt, "", "")
            AddStringTrio(StrengthData, "(4) Name is " & General.TankMatlArray(Inputs.Imt), "", "")
        End If

        ' Three header rows form the column heading; the Larson-Miller layout adds the
        ' life-depleted column so header and data widths match.
        If myLarsonMiller Then
            AddString_9cols(RawOutput, "", "Lading", "Max. Wall", "Internal", "Burst", "Mass", "Fill", "Release ", "Life")
            AddString_9cols(RawOutput, "Time", "Temp.", "Temp", "Pressure", "Pressure", "Remaining", "Level", "Rate ", "Depleted")
            AddString_9cols(RawOutput, "(min)", "(F)", "(F)", "(psi)", "(psi)", "(fraction)", "(fraction)", "(lbm/min)", "(log(frac.))")
        Else
            AddString_8cols(RawOutput, "", "Lading", "Max. Wall", "Internal", "Burst", "Mass", "Fill", "Release ")
            AddString_8cols(RawOutput, "Time", "Temp.", "Temp", "Pressure", "Pressure", "Remaining", "Level", "Rate ")
            AddString_8cols(RawOutput, "(min)", "(F)", "(F)", "(psi)", "(psi)", "(fraction)", "(fraction)", "(lbm/min)")
        End If
        ' One row per data row of BELVANEX.plt, indexing every curve by the lading-temperature
        ' position, which relies on their equal lengths.
        For j = 0 To LadingTemperature.Points.Count - 1
            Dim ThisTime As Single = LadingTemperature.Points(j).coord(0)
            If myLarsonMiller Then
                ' Time and release rate get two decimals, temperatures and pressures one,
                ' fractions three; the life-depleted value is passed unformatted.
                AddString_9cols(RawOutput, FS_2(ThisTime), FS_1(LadingTemperature.Points(j).coord(1)), _
                                 FS_1(MaxTankWallTemperature.Points(j).coord(1)), _
                                 FS_1(PressureInsideTank.Points(j).coord(1)), _
                                 FS_1(BurstPressure.Points(j).coord(1)), _
                                 FS_3(MassFraction.Points(j).coord(1)), _
                                 FS_3(FractionFilled.Points(j).coord(1)), _
                                 FS_2(ReleaseRate.Points(j).coord(1)), _
                                 LifeDepleted.Points(j).coord(1))
            Else
                AddString_8cols(RawOutput, FS_2(ThisTime), FS_1(LadingTemperature.Points(j).coord(1)), _
                                FS_1(MaxTankWallTemperature.Points(j).coord(1)), _
                                FS_1(PressureInsideTank.Points(j).coord(1)), _
                                FS_1(BurstPressure.Points(j).coord(1)), _
                                FS_3(MassFraction.Points(j).coord(1)), _
                                FS_3(FractionFilled.Points(j).coord(1)), _
                                FS_2(ReleaseRate.Points(j).coord(1)))
            End If
        Next

    End Sub


    ''' <summary>
    ''' Pads to three integer digits and three decimals before Strip0s, e.g. 3.14159 formats as
    ''' "003.142".
    ''' </summary>
    Private Function FS_3(ByVal number As Single) As String
        Return (Strip0s(Format(number, "000.000")))
    End Function

    ''' <summary>
    ''' Same as FS_3 with two decimals, e.g. 12.5 formats as "012.50".
    ''' </summary>
    Private Function FS_2(ByVal number As Single) As String
        Return (Strip0s(Format(number, "000.00")))
    End Function

    ''' <summary>
    ''' One decimal, e.g. 305.26 formats as "305.3".
    ''' </summary>
    Private Function FS_1(ByVal number As Single) As String
        Return (Strip0s(Format(number, "000.0")))
    End Function

End Class
