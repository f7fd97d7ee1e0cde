''' <summary>
''' Holds the settings of one relief device, either a valve (ValveID 1) or a vent (ValveID 2),
''' together with an optional list of generalized pressure-versus-open-fraction paths, and moves
''' them between a keyword database file, a compound input file, report rows and plot lines.
''' PRV_input reads keyword/value line pairs until $End_PRV and grows Paths on each $BeginPath.
''' PRV_output and WriteCompFile both write through WriteAllData, which emits the same keywords so a
''' database record reads back. In the compound file, template paths are not written as paths; they
''' become $fan, $template and $lock_point blocks instead, and a path with two lock points is split
''' into two chained fans. Paths is filled from index 1 up to nPath, and Changed is cleared by
''' PRV_input and PRV_output and set by the constructor.
''' </summary>
Public Class PRV
    Public Name As String
    Public PRVfactor_FullOpen As Double   'in the PRV full open state, liquid pressure will be this value
    Public PRVfactor_FullClose As Double   'in the PRV closed state, liquid pressure will be this value
    Public PRVfactor_Elbow As Double   'when the PRV first opens, pressure will be this value
    Public PRVfactor_ElbowFrac As Double   'when the PRV first opens, fraction open is this value
    ''' <summary>
    ''' PopulateReportTable treats any nonzero value as the product form: it reports PRVarea_input
    ''' as Cd x Area and omits the separate liquid coefficient and area rows.
    ''' </summary>
    Public Cd_Liq_IsWithArea As Integer '0 means pressure velocity rel is determined by Cd_Liq * Area * ... , 1 means it is determined by Cd_Liq_Area *....
    Public DischargeCoef_Liq As Double  'only used with liquids - vapors uses the following value regardless of PRV model
    Public DischargeCoef_Vap As Double  'assumed to be 0.8 .... should this value be pressure dependent?
    Public PRVarea_input As Double   'this value is only used if the PRV model is set to use Cd_Liq * Area computed rather than input.
    Public DiskRupturePressure As Double   'disk rupture presure in psi-g
    Public ValveFlowRatingPressure As Double   'pressure used to rate the flow capacity in psi
    Public ValveFlowCapacity As Double
    Public StartToDischargePressure As Double  'what pressure, in psi-g, that the start to discharge percentage is based on for Pressure safety valve
    Public ValveID As Integer  'identifies the type of valve for selection of the derived table - 1 = pressure relief valve and 2 = vent
    Public ComputeOrInputArea As Integer    '1 means the model is set to (compute Cd_Liq * Area during run) and 0 means it is set to input value of Cd_Liq * Area
    Public AllowRelease As Integer    'is set to 1 to allow penetrant release during upset events.   Is set to 0 when no penetrant releases are modeled
    Public FixedOpenFraction As Double   'allows the user to input a fixed open fraction when allowrelease is set to 0 and valve ID set to 1 for PRV
    ''' <summary>
    ''' In PopulateReportTable, a value of 1 also swaps the four factor rows for the
    ''' start-to-discharge pressure row when ValveID is 1.
    ''' </summary>
    Public useGenPRV As Integer  'if this is set to 1, then a PDFplotter graph will be generated that contains area vs pressure on the abcissa.
    ''' <summary>
    ''' Number of used entries in Paths. Every loop over paths runs 1 To nPath, so with the
    ''' constructor's 0 they do nothing, even though Paths is never allocated there.
    ''' </summary>
    Public nPath As Integer
    ''' <summary>
    ''' Indexed from 1; element 0 is never filled, which lets GetPathWithName use 0 to mean no
    ''' match.
    ''' </summary>
    Public Paths() As Path
    Public Changed As Boolean
    ''' <summary>
    ''' Rebuilt from scratch by MakePDFLines, one line per path in Paths order.
    ''' </summary>
    Public pdfPaths As New pdfLines()

    ''' <summary>
    ''' Clears the collection first so repeated calls do not pile up duplicate lines; each path
    ''' builds its own pdfPath before that line and its label are added.
    ''' </summary>
    Public Sub MakePDFLines()
        pdfPaths.Line.Clear()
        Dim p As Integer
        For p = 1 To nPath
            Paths(p).MakePDFline()
            pdfPaths.AddLine(Paths(p).pdfPath, Paths(p).pdfPath.myLabel, "")
        Next p
    End Sub

    ''' <summary>
    ''' Path data is copied whether or not the source uses generalized paths, so paths kept while
    ''' the model is switched off survive Edit, Copy/Paste and Delete.
    ''' </summary>
    Public Sub Copy(ByRef Source As PRV)

        With Source
            Me.Name = .Name
            Me.PRVfactor_FullOpen = .PRVfactor_FullOpen
            Me.PRVfactor_FullClose = .PRVfactor_FullClose
            Me.PRVfactor_Elbow = .PRVfactor_Elbow
            Me.PRVfactor_ElbowFrac = .PRVfactor_ElbowFrac
            Me.Cd_Liq_IsWithArea = .Cd_Liq_IsWithArea
            Me.DischargeCoef_Liq = .DischargeCoef_Liq
            Me.DischargeCoef_Vap = .DischargeCoef_Vap
            Me.PRVarea_input = .PRVarea_input
            Me.DiskRupturePressure = .DiskRupturePressure
            Me.ValveFlowRatingPressure = .ValveFlowRatingPressure
            Me.ValveFlowCapacity = .ValveFlowCapacity
            Me.StartToDischargePressure = .StartToDischargePressure
            Me.ValveID = .ValveID
            Me.ComputeOrInputArea = .ComputeOrInputArea
            Me.AllowRelease = .AllowRelease
            Me.FixedOpenFraction = .FixedOpenFraction
            Me.useGenPRV = .useGenPRV


                ' ReDim Preserve keeps any Path objects already held at indexes 1 to nPath, so
                ' they are overwritten through Path.Copy rather than replaced. Slots past the old
                ' size start as Nothing and get a new Path, and when the source has fewer paths
                ' the extra ones are dropped.
                Dim p As Integer
                Me.nPath = .nPath
                ReDim Preserve Me.Paths(Me.nPath)
                For p = 1 To Me.nPath
                    If (Me.Paths(p) Is Nothing) Then
                        Me.Paths(p) = New Path
                    End If
                    ' Expects every source entry from 1 to .nPath to be a live Path.
                    Me.Paths(p).Copy(.Paths(p))
                Next p
            Me.Changed = .Changed
        End With


    End Sub

    ''' <summary>
    ''' Appends description/value/units trios to myMetaData; which rows appear depends on ValveID
    ''' and useGenPRV. ValveID 1 with useGenPRV 0 gives the four factor rows, ValveID 1 with
    ''' useGenPRV 1 gives the start-to-discharge row, and ValveID 2 gives only the disc rupture row
    ''' whatever useGenPRV holds.
    ''' </summary>
    Sub PopulateReportTable(ByRef Report As Reporter, ByVal myMetaData As List(Of String()))

        Report.AddStringTrio(myMetaData, "Description", "Value for this Run", "Units/Specifics")
        Report.AddStringTrio(myMetaData, "Name", Name, "")
        Report.AddStringTrio(myMetaData, "Type of Device", Report.CIntToText(ValveID, 1, "Valve", 2, "Vent"), "")
        If ((ValveID = 1) And (useGenPRV = 0)) Then
            Report.AddStringTrio(myMetaData, "Full Open Factor", CStr(PRVfactor_FullOpen), "")
            Report.AddStringTrio(myMetaData, "Full Close Factor", CStr(PRVfactor_FullClose), "")
            Report.AddStringTrio(myMetaData, "Elbow Factor", CStr(PRVfactor_Elbow), "")
            Report.AddStringTrio(myMetaData, "Fracion Open at Elbow", CStr(PRVfactor_ElbowFrac), "")
        End If
        If ((ValveID = 1) And (useGenPRV = 1)) Then
            Report.AddStringTrio(myMetaData, "Start-to-Discharge Press.", CStr(StartToDischargePressure), "psi-g")
        End If
        If (ValveID = 2) Then
            Report.AddStringTrio(myMetaData, "Disc Rupture Pressure", CStr(DiskRupturePressure), "psi-g")
        End If
        Report.AddStringTrio(myMetaData, "Flow Rating Pressure", CStr(ValveFlowRatingPressure), "psi-g")
        Report.AddStringTrio(myMetaData, "Flow Capacity", CStr(ValveFlowCapacity), "gal/min")
        ' Any nonzero flag means Cd and area were entered as one product, so PRVarea_input is
        ' shown in that role and the liquid coefficient row is left out.
        If (Cd_Liq_IsWithArea <> 0) Then
            Report.AddStringTrio(myMetaData, "User entered Cd x Area ", "", "Note")
            Report.AddStringTrio(myMetaData, "as a product with this value ", CStr(PRVarea_input), "sq. in")
        Else
            Report.AddStringTrio(myMetaData, "Liquid Discharge Coef.", CStr(DischargeCoef_Liq), "")
            ' Only exactly 1 reports the area as computed; any other value shows PRVarea_input as
            ' the entered area.
            If (ComputeOrInputArea = 1) Then
                Report.AddStringTrio(myMetaData, "Area", "Computed during run", "")
            Else
                Report.AddStringTrio(myMetaData, "Area", CStr(PRVarea_input), "sq. in")
            End If
        End If
        Report.AddStringTrio(myMetaData, "Vapor Discharge Coef.", CStr(DischargeCoef_Vap), "")
        ' Plot lines are rebuilt here as a side effect of reporting, and only when generalized
        ' paths are in use.
        If (useGenPRV = 1) Then
            MakePDFLines()
        End If
    End Sub

    Public Sub ShowPaths(ByVal callerInfo As String)

    End Sub

    ''' <summary>
    ''' Reads from an already open file number. Each line is compared with every keyword, and a
    ''' match consumes the following line as its value. Lines matching no keyword, such as blank
    ''' lines or the descriptive text WriteAllData writes, are passed over. The loop ends normally
    ''' at $End_PRV. An early end of file, a failed number conversion or a path read error each
    ''' record a message in GlobalErrors and stop, leaving the fields read so far in place.
    ''' </summary>
    Sub PRV_input(ByVal UnitID As Integer)
        Dim input_string As String
        ' Counts $BeginPath markers as they arrive, separately from the $nPath value read below.
        Dim path_counter As Integer = 0

        ' Cleared before loading, since the values now match what is on file.
        Me.Changed = False
        Do
            '----------------------------------------------------------------------
            If (EOF(UnitID) = True) Then
                GlobalErrors.AddError("PRV_input", "Unexpected end-of-file reached when reading a PRV Resource.")
                Exit Do
            End If

            '----------------------------------------------------------------------
            input_string = LineInput(UnitID)
            ' CDbl and CInt throw on text that is not a number, for example "$ValveID" followed by
            ' "abc", which lands in the Catch and stops reading.
            Try
                If (input_string = "$PRV_Name") Then Name = LineInput(UnitID)
                If (input_string = "$PRVfactor_FullOpen") Then PRVfactor_FullOpen = CDbl(LineInput(UnitID))
                If (input_string = "$PRVfactor_FullClose") Then PRVfactor_FullClose = CDbl(LineInput(UnitID))
                If (input_string = "$PRVfactor_ElbowPres") Then PRVfactor_Elbow = CDbl(LineInput(UnitID))
                If (input_string = "$PRVfactor_ElbowFrac") Then PRVfactor_ElbowFrac = CDbl(LineInput(UnitID))
                If (input_string = "$Cd_Liq_IsWithArea") Then Cd_Liq_IsWithArea = CInt(LineInput(UnitID))
                If (input_string = "$DischargeCoef_Liq") Then DischargeCoef_Liq = CDbl(LineInput(UnitID))
                If (input_string = "$DischargeCoef_Vap") Then DischargeCoef_Vap = CDbl(LineInput(UnitID))
                If (input_string = "$PRVarea_input") Then PRVarea_input = CDbl(LineInput(UnitID))
                If (input_string = "$DiskRupturePressure") Then DiskRupturePressure = CDbl(LineInput(UnitID))
                If (input_string = "$ValveFlowRatingPressure") Then ValveFlowRatingPressure = CDbl(LineInput(UnitID))
                If (input_string = "$ValveFlowCapacity") Then ValveFlowCapacity = CDbl(LineInput(UnitID))
                If (input_string = "$StartToDischargePressure") Then StartToDischargePressure = CDbl(LineInput(UnitID))
                If (input_string = "$ValveID") Then ValveID = CInt(LineInput(UnitID))
                If (input_string = "$ComputeOrInputArea") Then ComputeOrInputArea = CInt(LineInput(UnitID))
                If (input_string = "$AllowRelease") Then AllowRelease = CInt(LineInput(UnitID))
                If (input_string = "$FixedOpenFraction") Then FixedOpenFraction = CDbl(LineInput(UnitID))
                If (input_string = "$UseGenPRV") Then useGenPRV = CInt(LineInput(UnitID))
                ' nPath is taken from this keyword, not from path_counter; later loops run to
                ' nPath, so the file's count and its number of $BeginPath blocks are expected to
                ' agree.
                If (input_string = "$nPath") Then nPath = CInt(LineInput(UnitID)) 'counter for generalized PRV paths.
            Catch
                GlobalErrors.AddError("PRV_input", "Error encountered when reading scalar data for a PRV Resource.")
                Exit Do
            End Try

            ' The path's own block is read by Path.readDBfile from the current file position, so
            ' control returns here only after that block is consumed.
            If (input_string = "$BeginPath") Then
                path_counter += 1

                ' Grows the array by one slot per path; the first $BeginPath gives slots 0 and 1,
                ' and earlier paths survive.
                ReDim Preserve Me.Paths(path_counter)    ' increase size of array to accommodate the new path

                ' When this object already held paths, the existing Path at this index is reused
                ' and overwritten by the read.
                If (Me.Paths(path_counter) Is Nothing) Then
                    Me.Paths(path_counter) = New Path
                End If
                Me.Paths(path_counter).readDBfile(UnitID)
                If (GlobalErrors.HasError = True) Then
                    GlobalErrors.AddError("PRV_input", "Error encountered when reading data for PRV Resources, path number " & path_counter & ".")
                    Exit Do
                End If
            End If
            '----------------------------------------------------------------------

            If (input_string = "$End_PRV") Then
                Exit Sub
            End If
        Loop

        '----------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Writes one database record: a blank line, every keyword and path in database form, then the
    ''' $End_PRV marker that PRV_input stops on. Any write failure jumps to out_error, which shows a
    ''' message box instead of raising.
    ''' </summary>
    Sub PRV_output(ByVal unit As Integer)
        On Error GoTo out_error

        ' Cleared before writing, because after this call the object matches the saved record.
        Me.Changed = False      'we have no reason to believe that the resource is changed right now....

        '----------------------------------------------------------------------
        GlobalErrors.IOT(2, unit, " ")
        Me.WriteAllData(unit, 1)
        GlobalErrors.IOT(2, unit, " ")
        GlobalErrors.IOT(2, unit, "$End_PRV")
        GlobalErrors.IOT(2, unit, " ")
        '----------------------------------------------------------------------

        Exit Sub
out_error:
        MsgBox("WARNING: Error writing StrengthModel data")
        Exit Sub
    End Sub
    ''' <summary>
    ''' Writes a banner, then all data in compound-file form; unlike PRV_output it leaves Changed as
    ''' it is.
    ''' </summary>
    Sub WriteCompFile(ByVal input_UnitID As Integer)
        GlobalErrors.IOT(2, input_UnitID, "==============================================")
        GlobalErrors.IOT(2, input_UnitID, "")
        GlobalErrors.IOT(2, input_UnitID, "PRV Inputs from PRV Database")
        GlobalErrors.IOT(2, input_UnitID, "")
        GlobalErrors.IOT(2, input_UnitID, "==============================================")
        GlobalErrors.IOT(2, input_UnitID, "")
        Me.WriteAllData(input_UnitID, 2)
        GlobalErrors.IOT(2, input_UnitID, "")
        GlobalErrors.IOT(2, input_UnitID, "==============================================")


    End Sub

    ''' <summary>
    ''' Writes each setting as a keyword line followed by its value line, the form PRV_input reads
    ''' back in any order. Mode 1 writes every path through writeDBfile. Any other mode writes only
    ''' non-template paths through writeCompFile, and only mode 2 then turns template paths into fan
    ''' blocks, so a mode of 3 would write neither the templates nor their fans.
    ''' </summary>
    Sub WriteAllData(ByVal unit As Integer, ByVal DB_or_CompFile As Integer)    'specifies whether to do a DB file or a compound file.  1 = db file, 2 = comp file.

        Dim p As Integer
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        GlobalErrors.IOT(2, unit, "")
        ' These descriptive lines match no keyword, so PRV_input skips them on reading.
        GlobalErrors.IOT(2, unit, "The values below correspond to the setup of parameters for the valve or vent")
        GlobalErrors.IOT(2, unit, "you selected from the PRD database. ")
        GlobalErrors.IOT(2, unit, "")
        GlobalErrors.IOT(2, unit, "")
        GlobalErrors.IOT(2, unit, "$PRV_Name") : GlobalErrors.IOT(2, unit, Me.Name)
        GlobalErrors.IOT(2, unit, "$PRVfactor_FullOpen") : GlobalErrors.IOT(2, unit, Me.PRVfactor_FullOpen)
        GlobalErrors.IOT(2, unit, "$PRVfactor_FullClose") : GlobalErrors.IOT(2, unit, Me.PRVfactor_FullClose)
        GlobalErrors.IOT(2, unit, "$PRVfactor_ElbowPres") : GlobalErrors.IOT(2, unit, Me.PRVfactor_Elbow)
        GlobalErrors.IOT(2, unit, "$PRVfactor_ElbowFrac") : GlobalErrors.IOT(2, unit, Me.PRVfactor_ElbowFrac)
        GlobalErrors.IOT(2, unit, "$Cd_Liq_IsWithArea") : GlobalErrors.IOT(2, unit, Me.Cd_Liq_IsWithArea)
        GlobalErrors.IOT(2, unit, "$DischargeCoef_Liq") : GlobalErrors.IOT(2, unit, Me.DischargeCoef_Liq)
        GlobalErrors.IOT(2, unit, "$DischargeCoef_Vap") : GlobalErrors.IOT(2, unit, Me.DischargeCoef_Vap)
        GlobalErrors.IOT(2, unit, "$PRVarea_input") : GlobalErrors.IOT(2, unit, Me.PRVarea_input)
        GlobalErrors.IOT(2, unit, "$DiskRupturePressure") : GlobalErrors.IOT(2, unit, Me.DiskRupturePressure)
        GlobalErrors.IOT(2, unit, "$ValveFlowRatingPressure") : GlobalErrors.IOT(2, unit, Me.ValveFlowRatingPressure)
        GlobalErrors.IOT(2, unit, "$ValveFlowCapacity") : GlobalErrors.IOT(2, unit, Me.ValveFlowCapacity)
        GlobalErrors.IOT(2, unit, "$StartToDischargePressure") : GlobalErrors.IOT(2, unit, Me.StartToDischargePressure)
        GlobalErrors.IOT(2, unit, "$ValveID") : GlobalErrors.IOT(2, unit, Me.ValveID)
        GlobalErrors.IOT(2, unit, "$ComputeOrInputArea") : GlobalErrors.IOT(2, unit, Me.ComputeOrInputArea)
        GlobalErrors.IOT(2, unit, "$AllowRelease") : GlobalErrors.IOT(2, unit, Me.AllowRelease)
        GlobalErrors.IOT(2, unit, "$FixedOpenFraction") : GlobalErrors.IOT(2, unit, Me.FixedOpenFraction)
        GlobalErrors.IOT(2, unit, "$UseGenPRV") : GlobalErrors.IOT(2, unit, Me.useGenPRV)
        GlobalErrors.IOT(2, unit, "$nPath") : GlobalErrors.IOT(2, unit, Me.nPath)

        If DB_or_CompFile = 1 Then
            For p = 1 To Me.nPath
                Me.Paths(p).writeDBfile(unit)
            Next
        Else
            For p = 1 To Me.nPath
                ' Template paths are left out here because they appear below only as fan, template
                ' and lock point blocks.
                If Not (Me.Paths(p).IsATemplate) Then
                    Me.Paths(p).writeCompFile(unit)
                End If
            Next
        End If


        If DB_or_CompFile = 2 Then
            For p = 1 To Me.nPath
                With Paths(p)
                    If (.IsATemplate = True) Then
                        ' With 0 or 1 lock points, the template becomes one fan named "Fan_" &
                        ' Name whose next fan is None. Exactly 2 lock points take the split branch
                        ' below, and more than 2 write nothing for this path.
                        If (.nLockPoint < 2) Then
                            GlobalErrors.IOT(2, unit, " ")
                            GlobalErrors.IOT(2, unit, "$fan")
                            GlobalErrors.IOT(2, unit, "Fan_" & .Name)
                            GlobalErrors.IOT(2, unit, "None")
                            ' Origin and preferred terminal are written as path_segment names, so
                            ' departurePath "Main" with segment 3 gives "Main_3".
                            GlobalErrors.IOT(2, unit, .departurePath & "_" & .departureSegment)
                            GlobalErrors.IOT(2, unit, .preferredTerminalPath & "_" & .preferredTerminalSegment)
                            ' The terminals are every segment of the intersected path, named
                            ' Name_1 to Name_nSeg. An intersectedPath naming no path (unset,
                            ' "not specified" or deleted) writes a terminal count of 0.
                            i = Me.GetPathWithName(.intersectedPath)
                            If (i > 0) Then
                                GlobalErrors.IOT(2, unit, Me.Paths(i).nSeg)
                                For j = 1 To Me.Paths(i).nSeg
                                    GlobalErrors.IOT(2, unit, Me.Paths(i).Name & "_" & CStr(j))
                                Next j
                            Else
                                GlobalErrors.IOT(2, unit, CStr(0))
                            End If
                            GlobalErrors.IOT(2, unit, "--------------------------------------------------------------------------------")
                            GlobalErrors.IOT(2, unit, "Fan Name, Next Fan, Origin, Preferred Terminal, Num.Terminals, List of terminals")
                            GlobalErrors.IOT(2, unit, "")

                            GlobalErrors.IOT(2, unit, "$template")
                            GlobalErrors.IOT(2, unit, "Fan_" & .Name)
                            ' The unsplit template writes the first segment's start pressure as
                            ' the departure pressure, then the direction, then nSeg pairs of each
                            ' segment's end pressure and end fraction; nSeg 3 gives three pB/fB
                            ' pairs.
                            GlobalErrors.IOT(2, unit, .Segments(1).pA_abs)
                            GlobalErrors.IOT(2, unit, .PathDirection())
                            GlobalErrors.IOT(2, unit, .nSeg)

                            For j = 1 To .nSeg
                                GlobalErrors.IOT(2, unit, .Segments(j).pB_abs)
                                GlobalErrors.IOT(2, unit, .Segments(j).fB)
                            Next
                            GlobalErrors.IOT(2, unit, "----------------------------------------------------------------------------------------------")
                            GlobalErrors.IOT(2, unit, "Fan Name, Departure Pressure, Direction, Number of Segments, pressure - fractionOpen pairs")
                            GlobalErrors.IOT(2, unit, "")
                            ' One lock point adds a single lock point block using the first type;
                            ' with none, no block is written.
                            If (.nLockPoint > 0) Then
                                GlobalErrors.IOT(2, unit, "$lock_point")
                                GlobalErrors.IOT(2, unit, "Fan_" & .Name)
                                GlobalErrors.IOT(2, unit, .lockPointTypes(1))
                                GlobalErrors.IOT(2, unit, "----------------------------")
                                GlobalErrors.IOT(2, unit, "Fan Name, Type of lock point")
                            End If
                        End If

                        If (.nLockPoint = 2) Then
                            ' Index 0 is left unused so the names line up with fans 1 and 2.
                            ' Setting index 3 to "None" chains the fans: Fan_X_1 names Fan_X_2 as
                            ' next, and Fan_X_2 names None.
                            Dim tempName(3) As String
                            For j = 1 To 2
                                tempName(j) = "Fan_" & .Name & "_" & CStr(j)
                            Next j
                            tempName(3) = "None"

                            For j = 1 To 2      'write two fans to the output file
                                GlobalErrors.IOT(2, unit, " ")
                                GlobalErrors.IOT(2, unit, "$fan")
                                GlobalErrors.IOT(2, unit, tempName(j))
                                GlobalErrors.IOT(2, unit, tempName(j + 1))
                                GlobalErrors.IOT(2, unit, .departurePath & "_" & .departureSegment)
                                GlobalErrors.IOT(2, unit, .preferredTerminalPath & "_" & .preferredTerminalSegment)
                                ' Both split fans get the same origin, preferred terminal and
                                ' terminal list.
                                i = Me.GetPathWithName(.intersectedPath)
                                If (i > 0) Then
                                    GlobalErrors.IOT(2, unit, Me.Paths(i).nSeg)
                                    For k = 1 To Me.Paths(i).nSeg
                                        GlobalErrors.IOT(2, unit, Me.Paths(i).Name & "_" & CStr(k))
                                    Next k
                                Else
                                    GlobalErrors.IOT(2, unit, CStr(0))
                                End If
                                GlobalErrors.IOT(2, unit, "--------------------------------------------------------------------------------")
                                GlobalErrors.IOT(2, unit, "Fan Name, Next Fan, Origin, Preferred Terminal, Num.Terminals, List of terminals")
                                GlobalErrors.IOT(2, unit, "")
                            Next j

                            GlobalErrors.IOT(2, unit, "")

                            Dim aFan(2) As Integer
                            Dim bFan(2) As Integer

                            ' Fan 1 covers segments 1 through the first lock point's segment and
                            ' fan 2 runs from that same segment to nSeg, so the lock segment
                            ' belongs to both. With nSeg 5 and the lock at 3, fan 1 covers 1 to 3
                            ' and fan 2 covers 3 to 5.
                            aFan(1) = 1
                            aFan(2) = .lockPointSegment(1)
                            bFan(1) = .lockPointSegment(1)
                            bFan(2) = .nSeg

                            For j = 1 To 2
                                GlobalErrors.IOT(2, unit, " ")
                                GlobalErrors.IOT(2, unit, "$template")
                                GlobalErrors.IOT(2, unit, tempName(j))
                                ' Both split fans write the first segment's start pressure as the
                                ' departure pressure and the whole path's direction.
                                GlobalErrors.IOT(2, unit, .Segments(1).pA_abs)
                                GlobalErrors.IOT(2, unit, .PathDirection())
                                ' The count is the number of pressure-fraction pairs that follow:
                                ' one pA/fA pair per segment and one closing pB/fB pair. For
                                ' segments 1 to 3 the count is 4.
                                GlobalErrors.IOT(2, unit, CStr(bFan(j) - aFan(j) + 2))

                                ' Unlike the unsplit template, this writes start pressure and
                                ' start fraction for each segment in the range, then closes with
                                ' the last segment's end pair. Segments 3 to 5 write three pA/fA
                                ' pairs plus one pB/fB pair.
                                For k = aFan(j) To bFan(j)
                                    GlobalErrors.IOT(2, unit, .Segments(k).pA_abs)
                                    GlobalErrors.IOT(2, unit, .Segments(k).fA)
                                Next
                                GlobalErrors.IOT(2, unit, .Segments(bFan(j)).pB_abs)
                                GlobalErrors.IOT(2, unit, .Segments(bFan(j)).fB)
                                GlobalErrors.IOT(2, unit, "----------------------------------------------------------------------------------------------")
                                GlobalErrors.IOT(2, unit, "Fan Name, Departure Pressure, Direction, Number of Segments, pressure-fractionOpen pairs")
                                GlobalErrors.IOT(2, unit, "")
                            Next j
                            ' One lock point block is written for each split fan, each with its
                            ' own lock point's type.
                            For j = 1 To 2
                                GlobalErrors.IOT(2, unit, "$lock_point")
                                GlobalErrors.IOT(2, unit, tempName(j))
                                GlobalErrors.IOT(2, unit, .lockPointTypes(j))
                                GlobalErrors.IOT(2, unit, "----------------------------")
                                GlobalErrors.IOT(2, unit, "Fan Name, Type of lock point")
                            Next j
                        End If
                    End If
                End With
            Next p

        End If

    End Sub
    ''' <summary>
    ''' Searches paths 1 to nPath in order and returns the index of the first one whose Name equals
    ''' _name, so with duplicate names the lowest index wins. It returns 0 when nothing matches,
    ''' including when nPath is 0.
    ''' </summary>
    Public Function GetPathWithName(ByVal _name As String) As Integer
        Dim j As Integer
        For j = 1 To Me.nPath
            If (_name = Me.Paths(j).Name) Then Return j
        Next j
        Return 0
    End Function

    ''' <summary>
    ''' Sets a working default valve, leaves Paths unallocated with nPath 0, and marks the resource
    ''' as unsaved.
    ''' </summary>
    Public Sub New()
        Me.Name = "Default PRV Model"
        Me.PRVfactor_FullClose = 0.9
        Me.PRVfactor_Elbow = 0.93
        Me.PRVfactor_FullOpen = 1.03
        Me.PRVfactor_ElbowFrac = 0.85
        Me.Cd_Liq_IsWithArea = 0
        Me.DischargeCoef_Liq = 0.6
        Me.DischargeCoef_Vap = 0.8
        Me.PRVarea_input = 1
        Me.DiskRupturePressure = 200
        Me.ValveID = 1
        Me.ComputeOrInputArea = 1
        Me.ValveFlowCapacity = 32000
        Me.StartToDischargePressure = 247.5
        Me.ValveFlowRatingPressure = 270
        Me.AllowRelease = 1
        Me.FixedOpenFraction = 1
        Me.useGenPRV = 0
        Me.nPath = 0
        Me.Changed = True ' the resources begin unsaved
        Me.pdfPaths.Line.Clear() 'a new resource starts with no paths.
    End Sub

End Class
