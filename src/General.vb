Module General

    'This module provides the control and service functions for BELVANEX.
    'A service function is one which returns a value from a database or variable and stores or processes it.
    'The sub Init initializes the important variables for the analysis.
    'A routine's function can be understood by looking at the name of it.
    'They are called from other modules.

    Public ProductPropertiesForm As New EditLading()
    Public TankPropertiesForm As New EditTankCarProperties()

    Public Version As String
    Public Copyright As String
    Public Release As String
    ' Heads messages shown before Init has set Release and Version.
    Public FirstLine As String = "BELVANEX_Net" & vbLf & vbLf
    Public ReleaseUnderscores As String
    Public Build As String
    Public SessionID As String

    Public DefaultInputs As New UserInput
    Public CurrentInputs As New UserInput
    Public TmpUserInputs As New UserInput
    Public CurrentFinalLog As String
    Public CurrentErrorLog As String
    Public CurrentOutputFile As String
    Public CurrentReportFile As String
    Public CurrentUnifiedDBFile As String
    Public ThisSessionDateTime As String
    Public WorkingDirectory As String

    Public BELVANEX_exe As String
    Public BELVANEX_cpp_exe As String

    Public CurrentForm As Integer
    Public CurrentDBID As Integer
    Public ViewForm As Form
    ''' <summary>
    ''' Indexed by UserInput.Imt. LoadTankMatlArray fills slots 0-27 only. Slots 1-15, 16-19 and
    ''' 20-27 line up with the three classes that GetSpecificImt separates.
    ''' </summary>
    Public TankMatlArray(30) As String  'holds all tank material names listed in J. Appendix A for UserInput.Imt choice
    Public LadingDataComputationalFile As String

    Public RunDatabaseChanged As Boolean
    Public LadingsDatabaseChanged As Boolean
    Public InsulationDatabaseChanged As Boolean
    Public SpeciesDatabaseChanged As Boolean
    Public RunRequested As Boolean
    Public SaveRequested As Boolean
    Public JustGettingStarted As Boolean

    Public TheUser As New UserPreferences
    Public HOURGLASS As Integer
    Public ARROW As Integer
    Public Margin As Integer
    Public PrintColWidth As Integer
    Public UserTipShown(50) As Boolean

    ''' <summary>
    ''' These lists are used from index 1 to their Num count; element 0 is never used. Adding and
    ''' deleting entries resizes them with ReDim Preserve to the new count.
    ''' </summary>
    Public RunDatabase() As UserInput
    Public NumDatabase As Integer
    Public RegressionDatabase() As UserInput
    Public NumRegression As Integer

    Public Lading() As LadingData
    Public NumLading As Integer

    Public Species() As SpeciesData
    Public NumSpecies As Integer

    Public Insulation() As InsulationClass
    Public NumInsulation As Integer

    Public TPS() As TPSClass
    Public NumTPS As Integer

    Public Strength() As StrengthModel
    Public NumStrength As Integer
    Public CurStrength As Integer
    Public PRVs() As PRV
    Public NumPRVs As Integer
    Public CurPRV As Integer

    Public NumPies As Integer   'number of pie slices to be colored; number of statuses
    Public PieEndAngle() As Single 'angular position of ending point of each pie slice

    Public TPS_Component() As TPS_ComponentClass
    Public NumTPS_Component As Integer
    Public TPS_RawMat() As TPS_RawMatClass
    Public NumTPS_RawMat As Integer

    Public UserTip As Integer
    Public UserTipResult As Integer     'answer from inputbox: yes, no, or cancel
    Public MessageBoard As String
    Public IncomingInsName As String
    Public IncomingLadName As String

    Public CommandDrivenAnalyses As Boolean
    Public UserDir As String
    Public InstallDir As String
    Public RecoverDir As String
    Public EditAnalysisStatus As Integer

    Public GlobalErrors As New ErrorData

    Public Sub HardCodedDefaultInputs()
        'Hard coded defaults, must be done in code before creating user file...
        'Nothing to turn on/off, just default values, subset of UserInput class.
        With DefaultInputs
            .Name = "Not Named"     '.Name in the past (prior to 4.0), this was ignored by the 
            '                           computational code but, is now fed to the computational code
            .User = ""
            .notes = ""
            .CustomerName = ""
            .DateString = ""
            ' Looked up later by name among the ladings, so this name has to match a lading entry
            ' exactly. The same holds for InsulationName below.
            .LadingName = "Butane"
            .AdminSet = False
            ' Cleared here; CopyUserInput carries it across with the other fields.
            .Changed = False        'a flag used when copying from the database to the current actively being edited input set

            'BELVANEX General Variables
            .Size = 33000           'before 2.0, this was 5000 gal and now it is L
            .Diai = 119
            .Wtki = 0.75

            'new variables added for the new IR structure.
            .Imt = 12
            ' 81000 matches the 81 Kpsi minimum tensile strength of material 12, the default Imt
            ' above.
            .Tnsrth = 81000     'new preferable way but, it is fedback to the UserInput class.
            .Pnbrs = 850
            .Pcbrs = 1021.0


            'BELVANEX Risk Variables
            .Iptype = 3
            .Isbsl = 1
            .Ipr = 21
            .Icr = 1
            .Tcrit = 1
            .Frat = 0.95
            .Temc = 60
            .Conc = 0.5

            'Commodity Variables
            .Ipad = 2           ' "pad" flag key,  2 if liquid spills on the ground , 1 if not.
            .Ppid = 0

            'BELVANEX Valve Variables
            .Ivltype = 1
            .Avent = 1
            .Vgtd = 1
            .Scfm = 25800
            .Pgsd = 285.5
            ' The following were not included in UserInputs in the older version, so, they are added here.
            .Pgtd = 255
            .Cvad = 0.8
            .Cvlq = 0.6

            'BELVANEX Post Puncture Variables
            .Tilt = 0

            'Historical default values, based on 2000s tests
            'but, do not affect the simulation as background variables.

            .InsulationName = "Example 1"
            .Ifrtyp = 1
            .Temf = 1500
            .Cfra = 1
            .Catr = 1
            .Erad = 0.8
            .Tlimit = 100

            'division of the analysis in 'waves'
            .Delt = 0.1
            .Intv = 20

        End With

    End Sub

    ''' <summary>
    ''' The TPS counts only for setups that have UseTPS on. Setups are read from 1 to numSetups.
    ''' </summary>
    Function TPSusedBy(ByVal TPSname As String, _
                                  ByRef numSetups As Integer, ByRef setups() As UserInput) As Boolean
        'determines if a particular TPS is being used by any of the
        'run setups
        Dim i As Integer
        TPSusedBy = False

        For i = 1 To numSetups
            If setups(i).UseTPS And setups(i).TPSName = TPSname Then TPSusedBy = True
        Next i

    End Function

    ''' <summary>
    ''' The insulation counts only for setups that do not use a TPS, so the same name in a TPS setup
    ''' is ignored.
    ''' </summary>
    Function InsulationUsedBy(ByVal InsulationName As String, _
                                  ByRef numSetups As Integer, ByRef setups() As UserInput) As Boolean
        'determines if a particular insulation is being used by any of the
        'run setups
        Dim i As Integer
        InsulationUsedBy = False

        For i = 1 To numSetups
            If (Not setups(i).UseTPS) And setups(i).InsulationName = InsulationName Then InsulationUsedBy = True
        Next i

    End Function

    Function StrengthModelUsedBy(ByVal StrengthModelName As String, _
                                  ByRef numSetups As Integer, ByRef setups() As UserInput) As Boolean
        'determines if a particular strength model is being used by any of the
        'run setups
        Dim i As Integer

        StrengthModelUsedBy = False

        For i = 1 To numSetups
            ' The model counts only for setups that take their strength from the strength list
            ' (UseStrengthDB).
            StrengthModelUsedBy = StrengthModelUsedBy Or (setups(i).UseStrengthDB And (setups(i).StrengthModelName = StrengthModelName))
        Next i

    End Function

    Function PRDusedBy(ByVal PRDname As String, _
                                  ByRef numSetups As Integer, ByRef setups() As UserInput) As Boolean
        'determines if a particular PRD is being used by any of the
        'run setups
        Dim i As Integer

        PRDusedBy = False

        For i = 1 To numSetups
            PRDusedBy = PRDusedBy Or (setups(i).UsePRVDB And (setups(i).PRVModelName = PRDname))
        Next i

    End Function

    ''' <summary>
    ''' Only the fields listed here are compared. DateString, Changed, VerificationValue, TPSName,
    ''' UseTPS, SprayonCoverage and the strength and PRV choices are copied by CopyUserInput but not
    ''' compared, so a change made only there is reported as no difference. Numbers are compared
    ''' exactly.
    ''' </summary>
    Function UserInputsDifferent(ByVal a As UserInput, ByVal B As UserInput) As Boolean

        UserInputsDifferent = False
        UserInputsDifferent = UserInputsDifferent Or (a.Name <> B.Name)
        UserInputsDifferent = UserInputsDifferent Or (a.User <> B.User)
        UserInputsDifferent = UserInputsDifferent Or (a.notes <> B.notes)
        UserInputsDifferent = UserInputsDifferent Or (a.CustomerName <> B.CustomerName)
        UserInputsDifferent = UserInputsDifferent Or (a.LadingName <> B.LadingName)
        UserInputsDifferent = UserInputsDifferent Or (a.AdminSet <> B.AdminSet)

        UserInputsDifferent = UserInputsDifferent Or (a.Size <> B.Size)
        UserInputsDifferent = UserInputsDifferent Or (a.Diai <> B.Diai)
        UserInputsDifferent = UserInputsDifferent Or (a.Wtki <> B.Wtki)

        'new variables added for the new IR structure.
        UserInputsDifferent = UserInputsDifferent Or (a.Imt <> B.Imt)
        UserInputsDifferent = UserInputsDifferent Or (a.Tnsrth <> B.Tnsrth)
        UserInputsDifferent = UserInputsDifferent Or (a.Pnbrs <> B.Pnbrs)   'it doesn't matter if these change because don't get fed back to the Edit/NewAnalysis GUI
        UserInputsDifferent = UserInputsDifferent Or (a.Pcbrs <> B.Pcbrs)

        'BELVANEX Risk Variables
        UserInputsDifferent = UserInputsDifferent Or (a.Iptype <> B.Iptype)
        UserInputsDifferent = UserInputsDifferent Or (a.Isbsl <> B.Isbsl)
        UserInputsDifferent = UserInputsDifferent Or (a.Ipr <> B.Ipr)
        UserInputsDifferent = UserInputsDifferent Or (a.Icr <> B.Icr)
        UserInputsDifferent = UserInputsDifferent Or (a.Tcrit <> B.Tcrit)
        UserInputsDifferent = UserInputsDifferent Or (a.Frat <> B.Frat)
        UserInputsDifferent = UserInputsDifferent Or (a.Temc <> B.Temc)
        UserInputsDifferent = UserInputsDifferent Or (a.Conc <> B.Conc)

        'Commodity Variables
        UserInputsDifferent = UserInputsDifferent Or (a.Ipad <> B.Ipad)
        UserInputsDifferent = UserInputsDifferent Or (a.Ppid <> B.Ppid)

        'BELVANEX Valve Variables
        UserInputsDifferent = UserInputsDifferent Or (a.Ivltype <> B.Ivltype)
        UserInputsDifferent = UserInputsDifferent Or (a.Avent <> B.Avent)
        UserInputsDifferent = UserInputsDifferent Or (a.Vgtd <> B.Vgtd)
        UserInputsDifferent = UserInputsDifferent Or (a.Scfm <> B.Scfm)
        UserInputsDifferent = UserInputsDifferent Or (a.Pgsd <> B.Pgsd)
        ' The following added to reach the UserInput requirements
        UserInputsDifferent = UserInputsDifferent Or (a.Pgtd <> B.Pgtd)
        UserInputsDifferent = UserInputsDifferent Or (a.Cvad <> B.Cvad)
        UserInputsDifferent = UserInputsDifferent Or (a.Cvlq <> B.Cvlq)

        'BELVANEX Post Puncture Variables
        UserInputsDifferent = UserInputsDifferent Or (a.Tilt <> B.Tilt)

        UserInputsDifferent = UserInputsDifferent Or (a.InsulationName <> B.InsulationName)

        'BELVANEX Fire Variables
        UserInputsDifferent = UserInputsDifferent Or (a.Ifrtyp <> B.Ifrtyp)
        UserInputsDifferent = UserInputsDifferent Or (a.Temf <> B.Temf)
        UserInputsDifferent = UserInputsDifferent Or (a.Cfra <> B.Cfra)
        UserInputsDifferent = UserInputsDifferent Or (a.Catr <> B.Catr)
        UserInputsDifferent = UserInputsDifferent Or (a.Erad <> B.Erad)
        UserInputsDifferent = UserInputsDifferent Or (a.Tlimit <> B.Tlimit)

        'BELVANEX Computational Constraints
        UserInputsDifferent = UserInputsDifferent Or (a.Delt <> B.Delt)
        UserInputsDifferent = UserInputsDifferent Or (a.Intv <> B.Intv)
    End Function


    ''' <summary>
    ''' Columns are counted from 1. Runs of spaces count as one separator and leading spaces are
    ''' skipped, so GetStrCol("  ab  cd", 2) returns "cd". Only the space character separates
    ''' columns. Asking for a column past the last one returns "".
    ''' </summary>
    Function GetStrCol(ByVal str As String, ByVal col As Integer) As String
        'returns the col-th space-delimited substring from str
        Dim i, Length As Integer
        Dim LastCharSpace, LookingAtSpace As Boolean
        Dim StartChar As Integer
        Dim StopChar As Integer
        Dim numcol As Integer

        StartChar = 0
        StopChar = 0

        LookingAtSpace = False
        numcol = 0
        Length = Len(str)

        For i = 1 To Length
            'get signals
            If Mid(str, i, 1) = " " Then
                LookingAtSpace = True
            Else
                LookingAtSpace = False
            End If

            If (i = 1) And (Not LookingAtSpace) Then
                numcol = numcol + 1
                LastCharSpace = False
                If numcol = col And StartChar = 0 Then StartChar = i
            Else
                If Not LookingAtSpace Then
                    If LastCharSpace Then numcol = numcol + 1
                    LastCharSpace = False

                    If numcol = col And StartChar = 0 Then StartChar = i

                Else
                    If LookingAtSpace Then
                        LastCharSpace = True
                        If numcol = col Then StopChar = i - 1
                    Else
                    End If
                End If


            End If

            If (StartChar > 0) And (StopChar > 0) Then
                GetStrCol = Mid(str, StartChar, StopChar - StartChar + 1)
                Exit Function
            End If

        Next i

        ' The wanted column runs to the end of the string, so no trailing space closed it.
        If (StartChar > 0) Then
            StopChar = Length
            GetStrCol = Mid(str, StartChar, StopChar - StartChar + 1)
        Else
            GetStrCol = ""
        End If

    End Function


    Sub EditCurrentInputs()
        ' Shows the four editing windows on CurrentInputs, starting from RunDatabase(CurrentDBID).
        ' Each window sets CurrentForm to the next one to show (Back, Next) or to 0 to stop
        ' (Cancel, Run Now, Save and Close, the X). Nothing is stored unless a save or run was asked.
        If CurrentDBID > 0 Then CopyUserInput(CurrentInputs, RunDatabase(CurrentDBID))
        RunRequested = False
        SaveRequested = False

        CurrentForm = 1
        Do While CurrentForm > 0
            Select Case CurrentForm
                Case 1
                    ViewForm = EditAnalysisConditions
                Case 2
                    ViewForm = TankPropertiesForm
                Case 3
                    ViewForm = SelectTPS
                Case 4
                    ViewForm = ProductPropertiesForm
            End Select
            ViewForm.ShowDialog()
        Loop

        If SaveRequested Or RunRequested Then EditingSequenceFinished()
        If RunRequested Then Main.RunAndDisplayResults()
    End Sub


    Sub EditingSequenceFinished()
        ' CurrentDBID 0 means the edited inputs are not tied to a stored run, so nothing is
        ' written back. Otherwise the edits are copied into that run's own object.
        If CurrentDBID > 0 Then CopyUserInput(RunDatabase(CurrentDBID), CurrentInputs) '1.45.2
        DisplayRunDatabase(Main.Grid1)  'the panel display
        RunDatabaseChanged = True
    End Sub


    ''' <summary>
    ''' Returns the 1-based index of the first TPS with this name, or 0 when none matches. The other
    ''' Get...ID lookups below follow the same rule.
    ''' </summary>
    Function GetTPSID(ByVal Name As String) As Integer
        Dim i As Integer

        For i = 1 To NumTPS
            If TPS(i).Name = Name Then
                GetTPSID = i
                Exit Function
            End If
        Next i

        GetTPSID = 0
    End Function

    Function GetStrengthModelID(ByVal Name As String) As Integer
        Dim i As Integer

        For i = 1 To NumStrength
            If Strength(i).Name = Name Then
                GetStrengthModelID = i
                Exit Function
            End If
        Next i

        GetStrengthModelID = 0
    End Function

    Function GetPRVModelID(ByVal Name As String) As Integer
        Dim i As Integer

        For i = 1 To NumPRVs
            If PRVs(i).Name = Name Then
                GetPRVModelID = i
                Exit Function
            End If
        Next i

        GetPRVModelID = 0
    End Function


    Function GetTPS_ComponentID(ByVal Name As String) As Integer
        Dim i As Integer

        For i = 1 To NumTPS_Component
            If TPS_Component(i).Name = Name Then
                GetTPS_ComponentID = i
                Exit Function
            End If
        Next i

        GetTPS_ComponentID = 0
    End Function

    Function GetTPS_RawMatID(ByVal Name As String) As Integer
        Dim i As Integer

        For i = 1 To NumTPS_RawMat
            If TPS_RawMat(i).Name = Name Then
                GetTPS_RawMatID = i
                Exit Function
            End If
        Next i

        GetTPS_RawMatID = 0
    End Function


    Sub Init()
        'Initializes several "global" variables.

        Release = "5.11"
        ReleaseUnderscores = "5_11"
        Version = "2004_002"

        Copyright = "2000-2025 Northwind Engineering Group"

        CurrentUnifiedDBFile = ""

        ThisSessionDateTime = AppendDateTime("")

        RunDatabaseChanged = False
        LadingsDatabaseChanged = False
        SpeciesDatabaseChanged = False
        InsulationDatabaseChanged = False


        HOURGLASS = 11
        ARROW = 1
        LadingDataComputationalFile = "input_lading"

        RunRequested = False

        JustGettingStarted = True

        ' Only the counts are reset here; the lists themselves are not resized.
        NumDatabase = 0
        NumLading = 0
        NumSpecies = 0
        NumInsulation = 0
        NumTPS = 0
        NumTPS_Component = 0
        NumTPS_RawMat = 0
        NumStrength = 0

        MessageBoard = ""

        LoadTankMatlArray()

        CommandDrivenAnalyses = False

        ' Tips 1 to 50 are cleared; slot 0 is never used.
        For Index As Integer = 1 To 50
            UserTipShown(Index) = False
        Next
    End Sub

    Function CheckPrinter() As Boolean
        Dim EnumResult As Integer

    End Function

    Function SetNewPrinterFonts() As Boolean

        With Main.FontDialog1
        End With

        Exit Function


    End Function


    ''' <summary>
    ''' Leading zeroes become spaces and the length is kept, so "007" gives "  7". An all-zero
    ''' string keeps its last zero: "000" gives "  0".
    ''' </summary>
    Function Strip0s(ByVal S As String) As String
        'Takes a string s, and returns the same string s,
        'but with the leading zeroes turned to spaces.

        Dim ctr As Integer
        Dim length As Integer

        Dim rtnstr As String

        rtnstr = "" 'initialize rtnstr

        length = Len(S)

        For ctr = 1 To length
            If Mid(S, ctr, 1) = "0" Then
                rtnstr = rtnstr + " "
            Else
                rtnstr = rtnstr + Mid(S, ctr, length - ctr + 1)
                Return rtnstr
            End If
        Next

        Return Mid(rtnstr, 1, length - 1) + "0"
    End Function

    Function GetMclass(ByVal Imt As Integer) As Integer
        'This is done so the actual code doesn't have to change everywhere

    End Function

    ''' <summary>
    ''' Inverse of GetBELVANEXImt. Codes 1-15 are class 1 and pass through, 16-19 become 1-4, and
    ''' 20-27 become 1-8. For example, 17 gives 2, and GetBELVANEXImt(2, 2) gives 17 back. Above 27 an
    ''' error box is shown and the result is 0.
    ''' </summary>
    Function GetSpecificImt(ByVal Imt As Integer) As Integer

        If Imt <= 15 Then
            GetSpecificImt = Imt
        Else
            If Imt <= 19 Then
                GetSpecificImt = Imt - 15
            Else
                If Imt <= 27 Then
                    GetSpecificImt = Imt - 19
                Else
                    MsgBox("Error, .Imt = " & Imt, MsgBoxStyle.OkCancel, "Error")
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Class 1 keeps SpecificImt, class 2 adds 15 and class 3 adds 19, matching the ranges split
    ''' apart by GetSpecificImt. Any other class shows an error box and returns 0.
    ''' </summary>
    Function GetBELVANEXImt(ByVal Mclass As Integer, ByVal SpecificImt As Integer) As Integer
        'Transforms two in to one identification
        If Mclass = 1 Then GetBELVANEXImt = SpecificImt
        If Mclass = 2 Then GetBELVANEXImt = SpecificImt + 15
        If Mclass = 3 Then GetBELVANEXImt = SpecificImt + 19
        If (Mclass <> 3) And (Mclass <> 2) And (Mclass <> 1) Then
            MsgBox("Error, SpecificImt = " & SpecificImt, MsgBoxStyle.OkCancel, "Error")
        End If

    End Function

    ''' <summary>
    ''' The direction argument must be exactly "FromScreen" or "ToScreen"; any other text only shows
    ''' an error box. Coming from the screen, text that is not numeric leaves val unchanged.
    ''' </summary>
    Sub ScreenDataTransfer_Sng(ByVal FromScreenOrToScreen As String, ByRef val As Single, _
                           ByVal Text As TextBox)
        If FromScreenOrToScreen = "FromScreen" Then
            If IsNumeric(Text.Text) Then val = CSng(Text.Text)
        Else
            If FromScreenOrToScreen = "ToScreen" Then
                Text.Text = CStr(val)
            Else
                MsgBox("Screen data transfer error.")
            End If
        End If

    End Sub

    Sub ScreenDataTransfer_Int(ByVal FromScreenOrToScreen As String, ByRef val As Integer, _
                            ByVal Text As TextBox)
        If FromScreenOrToScreen = "FromScreen" Then
            If IsNumeric(Text.Text) Then val = CInt(CSng(Text.Text))
        Else
            If FromScreenOrToScreen = "ToScreen" Then
                Text.Text = CStr(val)
            Else
                MsgBox("Screen data transfer error.")
            End If
        End If

    End Sub

    Sub InsertNewEntry()
        'this routine adds an element, set to the default inputs, at the end of the x-database
        NumDatabase = NumDatabase + 1
        ReDim Preserve RunDatabase(NumDatabase)
        RunDatabase(NumDatabase) = New UserInput
        CopyUserInput(RunDatabase(NumDatabase), DefaultInputs)
    End Sub

    Sub DeleteDatabaseEntry(ByVal entry As Integer)
        'this routine deletes a specific element of the x-database
        Dim i As Integer
        If NumDatabase = 0 Then Exit Sub

        ' Each later entry is copied into the one before it, then the last slot is dropped. Entry
        ' must lie between 1 and NumDatabase.
        For i = entry To NumDatabase - 1
            CopyUserInput(RunDatabase(i), RunDatabase(i + 1))
        Next i

        NumDatabase = NumDatabase - 1
        ReDim Preserve RunDatabase(NumDatabase)
    End Sub

    Sub DeleteLadingEntry(ByVal entry As Integer)
        'this routine deletes a specific element of the x-database
        'unsaved changes are lost, so a save warning will be put in the
        'calling routine
        Dim i As Integer
        If NumLading = 0 Then Exit Sub

        ' The count is lowered first, so the loop copies entry+1 through the old last entry down
        ' one place.
        NumLading = NumLading - 1
        For i = entry To NumLading
            Lading(i).CopyFrom(Lading(i + 1))
        Next i

        ReDim Preserve Lading(NumLading)
    End Sub

    Sub DeleteSpeciesEntry(ByVal entry As Integer)
        'this routine deletes a specific element of the x-database
        'unsaved changes are lost, so a save warning will be put in the
        'calling routine
        Dim i As Integer
        If NumSpecies = 0 Then Exit Sub

        NumSpecies = NumSpecies - 1
        For i = entry To NumSpecies
            Species(i).CopyFrom(Species(i + 1))
        Next i

        ReDim Preserve Species(NumSpecies)
    End Sub

    Sub DeleteInsulationEntry(ByVal entry As Integer)
        'this routine deletes a specific element of the x-database
        'unsaved changes are lost, so a save warning will be put in the
        'calling routine
        Dim i As Integer
        If NumInsulation = 0 Then Exit Sub

        NumInsulation = NumInsulation - 1
        For i = entry To NumInsulation
            Insulation(i).CopyFrom(Insulation(i + 1))
        Next i

        ReDim Preserve Insulation(NumInsulation)
    End Sub

    ''' <summary>
    ''' Fields are copied into the existing Target object rather than replacing it, so every
    ''' reference to Target sees the new values. Fields not named here are left as they were in
    ''' Target.
    ''' </summary>
    Sub CopyUserInput(ByVal Target As UserInput, ByVal Source As UserInput)

        With Target
            .Name = Source.Name
            .User = Source.User
            .notes = Source.notes
            .CustomerName = Source.CustomerName
            .DateString = Source.DateString
            .LadingName = Source.LadingName
            .AdminSet = Source.AdminSet
            .Changed = Source.Changed

            .VerificationValue = Source.VerificationValue

            .Size = Source.Size
            .Diai = Source.Diai
            .Wtki = Source.Wtki

            'new variables added for the new IR structure.
            .Imt = Source.Imt
            .Tnsrth = Source.Tnsrth
            .Pnbrs = Source.Pnbrs
            .Pcbrs = Source.Pcbrs

            .Iptype = Source.Iptype
            .Isbsl = Source.Isbsl
            .Ipr = Source.Ipr
            .Icr = Source.Icr
            .Tcrit = Source.Tcrit
            .Frat = Source.Frat
            .Temc = Source.Temc
            .Conc = Source.Conc

            .Ipad = Source.Ipad
            .Ppid = Source.Ppid

            .Ivltype = Source.Ivltype
            .Avent = Source.Avent
            .Vgtd = Source.Vgtd
            .Scfm = Source.Scfm
            .Pgsd = Source.Pgsd
            .Pgtd = Source.Pgtd
            .Cvad = Source.Cvad
            .Cvlq = Source.Cvlq

            .Tilt = Source.Tilt
            .InsulationName = Source.InsulationName
            .TPSName = Source.TPSName
            .UseTPS = Source.UseTPS
            .SprayonCoverage = Source.SprayonCoverage

            .Ifrtyp = Source.Ifrtyp
            .Temf = Source.Temf
            .Cfra = Source.Cfra
            .Catr = Source.Catr
            .Erad = Source.Erad
            .Tlimit = Source.Tlimit
            .Delt = Source.Delt
            .Intv = Source.Intv
            .OutputInterval = Source.OutputInterval
            .TimeBetweenOutput = Source.TimeBetweenOutput
            .idsc = Source.idsc
            .usum = Source.usum


            .UseDynamicShellFull = Source.UseDynamicShellFull
            .CalibrateValve = Source.CalibrateValve
            .CalibrationPressure = Source.CalibrationPressure
            .CalibrationTemperature = Source.CalibrationTemperature
            .CalibrationArea = Source.CalibrationArea
            .Emissivity_InnerSurface = Source.Emissivity_InnerSurface

            .UseStrengthDB = Source.UseStrengthDB
            .StrengthModelName = Source.StrengthModelName
            .UsePRVDB = Source.UsePRVDB
            .PRVModelName = Source.PRVModelName

            .UnitTest = Source.UnitTest
        End With
    End Sub

    Function DisplayFileInGrid(ByVal FileName As String, ByVal RTB As RichTextBox) As Boolean
        Dim DispStr As String

        Dim TS As Object ' TextStream
        Dim FS As Object

        DisplayFileInGrid = False

        FS = CreateObject("Scripting.FileSystemObject")

        ' A missing file returns False without a message. Lines are joined with a line feed, which
        ' every RichTextBox takes as a line break (Mono's drops a lone carriage return).
        If Dir(FileName) = "" Then
            Exit Function
        End If

        On Error GoTo ErrorOpeningFile
        TS = FS.OpenTextFile(FileName)

        DispStr = ""

        Do Until TS.AtEndOfStream = True
            DispStr = DispStr & TS.ReadLine
            DispStr = DispStr + vbLf

        Loop
        GoTo end_display
ErrorOpeningFile:
        MsgBox("Error opening " & FileName)
        Exit Function
end_display:
        RTB.Text = DispStr

        DisplayFileInGrid = True
        TS.Close

    End Function


    ''' <summary>
    ''' Returns the stored object itself, so changes made through it change the list. Nothing means
    ''' no match; the first match wins when names repeat.
    ''' </summary>
    Function InsulationWithName(ByVal Name As String) As InsulationClass
        ' Return a reference to the insulation data with this name.

        Dim I As Integer
        For I = 1 To NumInsulation
            If Name = Insulation(I).Name Then
                Return Insulation(I)
            End If
        Next

        Return Nothing
    End Function

    Function LadingWithName(ByVal Name As String) As LadingData
        ' Return a reference to the lading data with this name.

        Dim I As Integer
        For I = 1 To NumLading
            If Name = Lading(I).Name Then
                Return Lading(I)
            End If
        Next

        Return Nothing
    End Function

    Sub GridInsertRow(ByVal Grid As DataGridView, ByVal AtRow As Integer)
        Dim I, J As Integer
        Dim EmptyCell As Object

        Grid.Rows.Add(EmptyCell)
        For J = 0 To Grid.ColumnCount - 1
            ' The rows are walked from the bottom up so each value is copied down before its old
            ' row is overwritten. AtRow is then blanked.
            For I = Grid.RowCount - 1 To AtRow + 1 Step -1
                Grid.Item(J, I).Value = Grid.Item(J, I - 1).Value
            Next
        Next

        For J = 0 To Grid.ColumnCount - 1
            Grid.Item(J, AtRow).Value = ""
        Next
    End Sub

    Function AppendDateTime(ByVal prefix As String) As String
        'The function takes the "prefix" string and appends the Date and
        'Time (in military time) underdash delimiters and downdash for
        'replace slashes and colons.

        'If any of the strings are empty the string uses the date replacing
        'the blank string with the date.

        'This insures that any string sent to this function returns with at
        'least the date prepended to it.

        Dim DateString As String
        ' The text follows the current date and time format of the machine. Up to three slashes
        ' and three colons become dashes and the first space becomes an underscore. An empty
        ' prefix, as Init passes, leaves the result starting with "_".
        DateString = CStr(Today) + "_" + CStr(TimeOfDay)

        DateString = Replace(DateString, "/", "-", 1, 3)
        DateString = Replace(DateString, " ", "_", 1, 1)
        DateString = Replace(DateString, ":", "-", 1, 3)
        AppendDateTime = prefix + "_" + DateString
    End Function


    Sub IO(ByVal ioval, ByVal Unit, ByRef value)
        'changes the input to output or output to input based
        'on the value of ioval global.
        If ioval = 1 Then
            value = LineInput(Unit)
            Exit Sub
        End If
        GlobalErrors.IOT(2, Unit, value)

    End Sub

    Function OpenTextStream(ByVal ioval As Integer, ByVal FileName As String, _
                            ByRef ts As Object) As Boolean
        'This function opens the file as a read stream if the ioval is 1
        'and also a write stream for ioval of 2.

        Dim FS As Object

        Do
            FS = CreateObject("Scripting.FileSystemObject")

            'First open the file for reading.
            If ioval = 1 Then
                On Error GoTo FileDoesntExist1

                If Dir(FileName) = "" Then GoTo FileDoesntExist1
                ts = FS.OpenTextFile(FileName, 1)
            End If

            'Then open it for writing regardless if it is there or not.
            If ioval = 2 Then
                ' An existing file is deleted first, so writing always starts from an empty file.
                If Dir(FileName) <> "" Then
                    Kill(FileName)
                End If
                ts = FS.CreateTextFile(FileName, True)
            End If
            Return True

FileDoesntExist1:
            If ioval = 1 Then
                MsgBox("Current Directory is " & CurDir())
                ' Answering No leaves the function returning False.
                If (MsgBox("Error opening " & FileName & " for reading.  Do you wish to try a new location?", MsgBoxStyle.YesNo, "Query")) = MsgBoxResult.No Then Exit Function
                If Dir(FileName) = "" Then GoTo FileDoesntExist1
            End If

            If ioval = 2 Then
                MsgBox("Error opening " & FileName & " for writing.")
                ts = Nothing
                Return False
            End If

            If (ioval = 1) And (Dir(FileName) = "") Then GoTo FileDoesntExist1
        Loop Until (ioval = 1)
        Return False
    End Function


    Function IO_Version(ByVal ioval As Integer, ByVal FileNumber As Integer)
        'reads or writes the version and date of a file 
        On Error GoTo NoVersionRead
        ' This local Version hides the module field, so the module value has to be named as
        ' General.Version.
        Dim Version As String = ""

        If ioval = 2 Then Version = General.Version
        GlobalErrors.IOT(ioval, FileNumber, Version)

        Return Version

NoVersionRead:
        ' A failed read returns an empty version string.
        IO_Version = "" 'if the function ends w/o being read, Pre version 5.0 of BELVANEX, will treat it as if it is version 1
        MsgBox("No Version read.", vbOKOnly, Nothing)
        Exit Function

    End Function

    Function IsAscii(ByVal KeyAscii As Integer)
        IsAscii = False

        ' True only for the printable range, space (32) through tilde (126).
        If (KeyAscii >= 32) And (KeyAscii <= 126) Then
            IsAscii = True
        End If
    End Function

    ''' <summary>
    ''' Analysis N of the 1-based RunDatabase is shown in grid row N-1, with the columns of
    ''' RegressionMain's list. One empty row follows the last analysis, so RowCount is
    ''' NumDatabase + 1 and the Main grid handlers take a row past NumDatabase as no analysis.
    ''' </summary>
    Sub DisplayRunDatabase(ByVal Grid As DataGridView)
        Dim iCol As Integer
        Dim iRow As Integer
        Grid.Rows.Clear()
        Grid.ColumnCount = 8
        Grid.ColumnHeadersVisible = True
        Dim columnHeaderStyle As New DataGridViewCellStyle()     ' Set the style of the column headers.
        columnHeaderStyle.BackColor = Color.Beige
        columnHeaderStyle.Font = New Font("Verdana", 8, FontStyle.Bold)
        Grid.ColumnHeadersDefaultCellStyle = columnHeaderStyle
        Grid.Columns(0).Name = "Job ID"
        Grid.Columns(1).Name = "User"
        Grid.Columns(2).Name = "Date"
        Grid.Columns(3).Name = "Customer"
        Grid.Columns(4).Name = "Lading"
        Grid.Columns(5).Name = "Setup for Insulation/TPS"
        Grid.Columns(6).Name = "PRV"
        Grid.Columns(7).Name = "Notes"

        For iRow = 1 To NumDatabase + 1
            Grid.Rows.Add()
        Next

        For iRow = 1 To NumDatabase
            Call DisplayUserInput(Grid, iRow, RunDatabase(iRow), 1)
        Next

        For iCol = 0 To Grid.ColumnCount - 1
            Grid.AutoResizeColumn(iCol)
        Next
        Grid.ClearSelection()
        ' With no analysis no cell is current, so the handlers read CurrentDBID 0 and reject it.
        ' A CurrentDBID out of range leaves the first analysis current.
        If NumDatabase = 0 Then
            Grid.CurrentCell = Nothing
        ElseIf CurrentDBID > 0 And CurrentDBID <= NumDatabase Then
            Grid.CurrentCell = Grid.Item(0, CurrentDBID - 1)
            Grid.Rows(CurrentDBID - 1).Selected = True
        Else
            Grid.CurrentCell = Grid.Item(0, 0)
            Grid.Rows(0).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Mode 1 writes Rec into grid row Row - 1 (Row is 1-based), column 0 holding its Name.
    ''' </summary>
    Sub DisplayUserInput(ByVal Grid As DataGridView, ByVal Row As Integer, ByVal Rec As UserInput, ByVal Mode As Integer)
        If Mode <> 1 Then Exit Sub

        With Rec
            Grid.Item(0, Row - 1).Value = .Name
            Grid.Item(1, Row - 1).Value = .User
            Grid.Item(2, Row - 1).Value = .DateString
            Grid.Item(3, Row - 1).Value = .CustomerName
            Grid.Item(4, Row - 1).Value = .LadingName
            If .UseTPS Then
                Grid.Item(5, Row - 1).Value = .TPSName
            Else
                Grid.Item(5, Row - 1).Value = .InsulationName
            End If
            ' Run.vb writes the database PRV only for a UsePRVDB of 1.
            If .UsePRVDB = 1 Then
                Grid.Item(6, Row - 1).Value = .PRVModelName
            Else
                Grid.Item(6, Row - 1).Value = "Basic Model"
            End If
            Grid.Item(7, Row - 1).Value = .notes
        End With
    End Sub

    Sub DeleteGridRow(ByVal Grid As DataGridView)
        Dim I As Integer, J As Integer

        If Grid.RowCount = 1 Then Exit Sub
        If Grid.RowCount < 1 Then Exit Sub

        ' Rows below the current cell are moved up one place and the last row is dropped. A grid
        ' with one row or none is left unchanged.
        For I = Grid.CurrentCellAddress.Y To Grid.RowCount - 2
            For J = 0 To Grid.ColumnCount - 1
                Grid.Item(J, I).Value = Grid.Item(J, I + 1).Value
            Next
        Next

        Grid.RowCount = Grid.RowCount - 1
    End Sub

    Sub Update2DChart(ByVal Chart As NPlot.Windows.PlotSurface2D, ByVal Prop As PropVsTempClass)
        Chart.Clear()
        Dim Line1 As New NPlot.LinePlot

        Dim x As Double()
        ReDim x(Prop.NPoints - 1)
        Dim y As Double()
        ReDim y(Prop.NPoints - 1)
        Dim I As Integer
        ' Prop.T and Prop.val are used from 1 to NPoints and are copied into 0-based arrays for
        ' the plot.
        For I = 1 To Prop.NPoints
            x(I - 1) = Prop.T(I)
            y(I - 1) = Prop.val(I)
        Next I

        Line1.AbscissaData = x
        Line1.OrdinateData = y
        Chart.Add(Line1)
        Chart.XAxis1.Label = Prop.AbsissaName + " (" + Prop.AbsissaUnits + ")"
        Chart.YAxis1.Label = Prop.Symbol + " (" + Prop.Units + ")"

        Line1.Color = Color.FromArgb(0, 0, 255)
        Chart.Refresh()
    End Sub

    Sub Update2DChart(ByVal Chart As NPlot.Windows.PlotSurface2D, _
                ByVal Grid As DataGridView, _
                ByVal xlabel As String, ByVal xunits As String, _
                ByVal ylabel As String, ByVal yunits As String)

        Chart.Clear()

        Dim Line1 As New NPlot.LinePlot

        Dim x As Double()
        ' The last grid row is left out of the plot. Cells in columns 0 and 1 are converted
        ' implicitly to Double, so they must hold numbers.
        ReDim x(Grid.RowCount - 2)
        Dim y As Double()
        ReDim y(Grid.RowCount - 2)

        Dim I As Integer
        For I = 0 To Grid.RowCount - 2
            x(I) = Grid.Item(0, I).Value
            y(I) = Grid.Item(1, I).Value
        Next I

        Line1.AbscissaData = x
        Line1.OrdinateData = y
        Chart.Add(Line1)
        Chart.XAxis1.Label = xlabel + " (" + xunits + ")"
        Chart.YAxis1.Label = ylabel + " (" + yunits + ")"

        Line1.Color = Color.FromArgb(0, 0, 255)
        Chart.Refresh()
    End Sub

    Sub Update2DChartPoly(ByVal Chart As NPlot.Windows.PlotSurface2D, _
                    ByVal xmin As Double, ByVal xmax As Double, _
                    ByVal c0 As Double, ByVal c1 As Double, ByVal c2 As Double, _
                    ByVal xlabel As String, ByVal xunits As String, _
                    ByVal ylabel As String, ByVal yunits As String)

        Chart.Clear()

        Dim Line1 As New NPlot.LinePlot

        Dim x(100) As Double
        Dim y(100) As Double

        Dim I As Integer
        ' 101 evenly spaced points from xmin to xmax inclusive; for xmin 0 and xmax 100 the step
        ' is 1. y = c0 + c1*x + c2*x^2.
        For I = 0 To 100
            x(I) = xmin + I * (xmax - xmin) / 100.0
            y(I) = c0 + c1 * x(I) + c2 * x(I) * x(I)
        Next

        Line1.AbscissaData = x
        Line1.OrdinateData = y
        Chart.Add(Line1)
        Chart.XAxis1.Label = xlabel + " (" + xunits + ")"
        Chart.YAxis1.Label = ylabel + " (" + yunits + ")"

        Line1.Color = Color.FromArgb(0, 0, 255)
        Chart.Refresh()
    End Sub


    Function LeftListBoxEntry(ByVal list As ListBox, ByVal Index As Integer)
        Dim Mystring As String
        Dim i As Integer

        ' The entry must contain a comma. The text before the first comma is returned, so
        ' "Water,12" gives "Water".
        Mystring = CType(list.Items(Index), String)
        i = InStr(Mystring, ",")
        LeftListBoxEntry = Left(Mystring, i - 1)
    End Function

    Function RightListBoxEntry(ByVal list As ListBox, ByVal Index As Integer)
        Dim mystring As String
        Dim i As Integer

        ' The text after the first comma is returned, so "Water,12" gives "12". Without a comma
        ' the whole entry is returned.
        mystring = CType(list.Items(Index), String)
        i = InStr(mystring, ",")
        RightListBoxEntry = Right(mystring, Len(mystring) - i)
    End Function

    Sub Highlight(ByVal textbox As TextBox)
        textbox.SelectAll()
    End Sub

    Function NeedToEnterAdminData() As Boolean
        'Check to see if there is any analysis which has not been set by the user 
        'with administrative data, and return a list of the run for which data needs
        'to be obtained
        Dim I As Integer, entry As Integer
        Dim index() As Integer
        Dim message As String

        entry = 0

        For I = 1 To NumDatabase
            If Not RunDatabase(I).AdminSet Then
                entry = entry + 1
                ReDim Preserve index(entry)
                index(entry) = I
            End If
        Next I

        message = ""
        If entry > 0 Then

            If entry > 1 Then
                message = message + "The following analyses have no administrative information." + vbLf
                message = message + vbLf
                For I = 1 To entry
                    message = message + "Analysis No. " & CStr(index(I)) + vbLf
                Next I
            End If

            If entry = 1 Then message = message + "Analysis No. " & CStr(index(1)) + " has no administrative information." + vbLf
            message = message + vbLf
            message = message + "Any analyses without administrative information will not be saved in your input file." + vbLf
            message = message + "Do you wish to add the information now?  "
            ' Answering Yes returns True and keeps every run. Answering No removes the listed runs
            ' from RunDatabase at once.
            If MsgBox(message, MsgBoxStyle.YesNo, "Query") = MsgBoxResult.Yes Then
                NeedToEnterAdminData = True
                Exit Function
            End If
            ' Entries are deleted from the highest index down, so the indices still waiting in
            ' index() keep pointing at the same runs.
            For I = entry To 1 Step -1
                DeleteDatabaseEntry(index(I))
            Next I
        End If
        ' Also reached when every run already has administrative data.
        NeedToEnterAdminData = False
    End Function

    Function IsEven(ByVal num As Integer) As Boolean
        'returns TRUE if the integer is even

        Dim test1, test2, dif As Single

        ' 0 and 1 are answered directly. Otherwise an odd number leaves a remainder of 0.5 after
        ' halving, which fails the test.
        If num = 0 Then
            IsEven = True
        Else
            If num = 1 Then
                IsEven = False
            Else
                test1 = num / 2
                test2 = Int(num / 2)
                dif = test1 - test2

                If dif < 0.0001 Then
                    IsEven = True
                Else
                    IsEven = False
                End If
            End If
        End If
    End Function

    Function GetIDLadingNamed(ByVal Name As String) As Integer
        'finds a lading with a given name and returns its index number
        Dim i As Integer

        For i = 1 To NumLading
            If Lading(i).Name = Name Then
                ' The first lading with the name wins. When none matches, an error box is shown
                ' and 0 is returned.
                GetIDLadingNamed = i
                Exit Function
            End If
        Next i

        'This condition should not occur 
        MsgBox("Lading named " & Name & " not found.", MsgBoxStyle.OkOnly, "Note/Internal Error")
    End Function

    Function GetLadingNamed(ByVal Name As String) As LadingData
        'finds a lading with a given name and returns it. 
        Dim i As Integer

        For i = 1 To NumLading
            If Lading(i).Name = Name Then
                GetLadingNamed = Lading(i)
                Exit Function
            End If
        Next i

        'This condition should not occur 
        GetLadingNamed = Nothing
        MsgBox("Lading named " & Name & " not found.", MsgBoxStyle.OkOnly, "Note/Internal Error")
    End Function

    Function GetSpeciesNamed(ByVal Name As String) As SpeciesData
        'finds a Species with a given name and returns it. 
        Dim i As Integer

        For i = 1 To NumSpecies
            If Species(i).Name = Name Then
                GetSpeciesNamed = Species(i)
                Exit Function
            End If
        Next i

        'This condition should not occur 
        GetSpeciesNamed = Nothing
        MsgBox("Species named " & Name & " not found.", MsgBoxStyle.OkOnly, "Note/Internal Error")
    End Function


    Sub LoadTankMatlArray()

        TankMatlArray(0) = "Imaginary material of infinite strength."
        TankMatlArray(1) = "ASTM A 515-70, Gr. 55 Min. Tensile Strength 55 Kpsi"
        TankMatlArray(2) = "ASTM A 515-70, Gr. 60 Min. Tensile Strength 60 Kpsi"
        TankMatlArray(3) = "ASTM A 515-70, Gr. 65 Min. Tensile Strength 65 Kpsi"
        TankMatlArray(4) = "ASTM A 515-70, Gr. 70 Min. Tensile Strength 70 Kpsi"
        TankMatlArray(5) = "ASTM A 285-70a, Gr. A Min. Tensile Strength 45 Kpsi"
        TankMatlArray(6) = "ASTM A 285-70a, Gr. B Min. Tensile Strength 50 Kpsi"
        TankMatlArray(7) = "ASTM A 286-70a, Gr. C Min. Tensile Strength 55 Kpsi"
        TankMatlArray(8) = "ASTM A 516-70a, Gr. 55 Min. Tensile Strength 55 Kpsi"
        TankMatlArray(9) = "ASTM A 516-70a, Gr. 60 Min. Tensile Strength 55 Kpsi"
        TankMatlArray(10) = "ASTM A 516-70a, Gr. 65 Min. Tensile Strength 55 Kpsi"
        TankMatlArray(11) = "ASTM A 516-70a, Gr. 70 Min. Tensile Strength 55 Kpsi"
        TankMatlArray(12) = "AAR TC128-70, Grs. A & B Min. Tensile Strength 81 Kpsi"
        TankMatlArray(13) = "ASTM A 537-80, Class 1 Min. Tensile Strength 70 Kpsi"
        TankMatlArray(14) = "ASTM A 302-69a, Gr. B Min. Tensile Strength 80 Kpsi"
        TankMatlArray(15) = "ASTM A 302-70a, Gr. B Min. Tensile Strength 80 Kpsi"
        TankMatlArray(16) = "ASTM A 240-70, Type 304 Min. Tensile Strength 75 Kpsi"
        TankMatlArray(17) = "ASTM A 240-70, Type 304L Min. Tensile Strength 70 Kpsi"
        TankMatlArray(18) = "ASTM A 240-70, Type 316 Min. Tensile Strength 75 Kpsi"
        TankMatlArray(19) = "ASTM A 240-70, Type 316L Min. Tensile Strength 70 Kpsi"
        TankMatlArray(20) = "ASTM B 209-70, Alloy 5052 Min. Tensile Strength 25 Kpsi"
        TankMatlArray(21) = "ASTM B 209-70, Alloy 5083 Min. Tensile Strength 38 Kpsi"
        TankMatlArray(22) = "ASTM B 209-70, Alloy 5086 Min. Tensile Strength 35 Kpsi"
        TankMatlArray(23) = "ASTM B 209-70, Alloy 5154 Min. Tensile Strength 30 Kpsi"
        TankMatlArray(24) = "ASTM B 209-70, Alloy 5254 Min. Tensile Strength 30 Kpsi"
        TankMatlArray(25) = "ASTM B 209-70, Alloy 5454 Min. Tensile Strength 31 Kpsi"
        TankMatlArray(26) = "ASTM B 209-70, Alloy 5652 Min. Tensile Strength 25 Kpsi"
        TankMatlArray(27) = "ASTM B 209-70, Alloy 6061 Min. Tensile Strength 24 Kpsi"

    End Sub

    Sub CopyFilesToMyDocuments(ByVal UserDir As String, ByVal filename As String)
        Dim ExistsAlready As Boolean
        ' The copy dialog appears only when the file is absent, so an existing copy in UserDir is
        ' never overwritten.
        ExistsAlready = My.Computer.FileSystem.FileExists(UserDir & "\" & filename)
        If Not ExistsAlready Then
            Dim copyfiles As New CopyNeededFiles()
            copyfiles.SetVars(UserDir, filename)
            copyfiles.ShowDialog()
        End If
    End Sub

    Sub AddNewLading()
        'This program adds a new lading that you then have to edit properties to set it up.
        NumLading = NumLading + 1
        ReDim Preserve Lading(NumLading)
        ' The new entry is blank and has to be edited before it is used.
        Lading(NumLading) = New LadingData()

    End Sub

    Function VaryButtonColor(ByRef timerCount As Integer, ByRef numberTimerCycles As Integer, ByRef KeepTimerEnabled As Boolean) As Color
        'This function alters the background of the button at a regular rate

        Dim numColors As Integer = 20
        Dim red As Single, blue, T As Single
        Dim newStep As Single
        ' Twenty ticks make one colour cycle. After 3 cycles (60 ticks) a fixed colour is returned
        ' and KeepTimerEnabled turns off. The counters are kept by the caller between ticks, and
        ' numberTimerCycles must start below 3 for this to end.
        timerCount = timerCount + 1
        If timerCount = numColors Then
            timerCount = 0
            numberTimerCycles = numberTimerCycles + 1
            If numberTimerCycles = 3 Then
                KeepTimerEnabled = False
                Return Color.FromArgb(20, 20, 140)
            End If
        End If
        KeepTimerEnabled = True
        T = timerCount / numColors
        ' At T = 0.25 newStep is 1, giving red 200 and blue 0; at T = 0.75 it is 0, giving red 0
        ' and blue 200. Both stay between 0 and 200, within a byte.
        newStep = (1 + Math.Sin(T * 2 * 3.1415)) / 2  'measures the fraction 
        red = 200 * newStep
        blue = 200 * (1 - newStep)
        Return Color.FromArgb(CByte(red), 50, CByte(blue))
    End Function

End Module
