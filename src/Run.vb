Module Run
    ''' <summary>
    ''' Returns False without starting the engine when another database holds a lock or when the
    ''' input file or engine is missing. Otherwise the engine runs and the function returns True,
    ''' even if the engine produced no output.
    ''' </summary>
    Public Function RunCurrentInputs(ByVal HideRun As Boolean) As Boolean
        'Used to command the OS to run.
        Dim ProcReturnValue As Integer

        ' Collects the lock files that belong to databases other than the current one.
        Dim fl As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)
        Dim aFileName As String
        ' CurDir is the process working directory. Every relative name in this module resolves
        ' against it: the lock scan, "input", the engine's output files and the UnitTests folder.
        For Each aFileName In My.Computer.FileSystem.GetFiles(
CurDir())
            ' A lock file belonging to any other database in the working directory blocks the run.
            ' The current database's own lock, its file name plus the lock suffix, is skipped.
            If aFileName.Contains("_BELVANEX_LOCK") Then
                If aFileName <> CurrentUnifiedDBFile & "_BELVANEX_LOCK" Then
                    fl.Add(aFileName)
                End If
            End If
        Next aFileName
        If fl.Count > 0 Then
            Dim MLMsg As Manage_LOCK_message = New Manage_LOCK_message
            ' Only the first foreign lock found is reported. The name shown is the lock file's
            ' name with the suffix removed.
            MLMsg.FileName = fl(0).Replace("_BELVANEX_LOCK", "")
            MLMsg.FileLockedBy = GlobalErrors.ReadLockFileContents(fl(0))
            MLMsg.Situation = 2
            MLMsg.ShowDialog()
            RunCurrentInputs = False
            Exit Function
        End If

        ' The run is time-stamped before the input file is written.
        CurrentInputs.DateString = Date.Now

        'Create the computational input file
        MakeComputationalInputFile()

        ' Dir returns an empty string when no file matches. MakeComputationalInputFile deletes
        ' "input" on its abort paths, so a failed write stops the run here.
        If Dir("input") = "" Then
            MsgBox("Aborting analysis because there is no input file.")
            RunCurrentInputs = False
            Exit Function
        End If

        ' The engine path is checked before the old results are deleted, so a missing engine
        ' leaves the previous run's files untouched.
        If Dir(BELVANEX_cpp_exe) = "" Then
            MsgBox("Aborting analysis because the computational module has not been found: " & BELVANEX_cpp_exe)
            RunCurrentInputs = False
            Exit Function
        End If

        'Now we run the module.

        'Enables me to kill files without having to trap for error should 
        'they not exist.
        On Error Resume Next
        ' On Error Resume Next stays in force for the rest of this function. Failures from Kill,
        ' Shell and FileCopy below are passed over, and the function still returns True.
        If Dir("output.dat") <> "" Then Kill("output.dat")
        If Dir("report.dat") <> "" Then Kill("report.dat")
        If Dir("ErrorLog") <> "" Then Kill("ErrorLog")
        If Dir("FinalLog") <> "" Then Kill("FinalLog")

        ' Both the older and the cpp_ result names are cleared so files from an earlier run cannot
        ' be shown as this run's results.
        If Dir("cpp_output.dat") <> "" Then Kill("cpp_output.dat")
        If Dir("cpp_report.dat") <> "" Then Kill("cpp_report.dat")
        If Dir("cpp_ErrorLog") <> "" Then Kill("cpp_ErrorLog")
        If Dir("cpp_FinalLog") <> "" Then Kill("cpp_FinalLog")

        Dim n As Integer
        For n = 1 To 1000
            'This just waits a moment--otherwise, there's a significant 
            'possibility that the kill will occur after the creation of the next
            'file leading to loss of the log file!
        Next

        'These are the names that will be used.
        CurrentFinalLog = "cpp_FinalLog"
        ' The log names are set before the engine starts so the display reads the cpp_ logs from
        ' this run.
        CurrentErrorLog = "cpp_ErrorLog"

        If HideRun = True Then
            ' Wait is True, so this call blocks until the engine exits. The plot copy and the
            ' output names set below therefore refer to this run.
            ProcReturnValue = Shell(BELVANEX_cpp_exe, AppWinStyle.Hide, True)
        Else
            ProcReturnValue = Shell(BELVANEX_cpp_exe, AppWinStyle.NormalFocus, True)
        End If

        ' The plot file is kept under a name built from the input name, for example Name "Car1"
        ' gives "BELVANEX_Car1.plt". Nothing is copied if the engine wrote no plot file.
        If Dir("BELVANEX.plt") <> "" Then FileCopy("BELVANEX.plt", "BELVANEX_" & CurrentInputs.Name & ".plt")
        'Make it show the cpp output files.
        CurrentOutputFile = "cpp_output.dat"
        CurrentReportFile = "cpp_report.dat"
        RunCurrentInputs = True
    End Function


    ''' <summary>
    ''' In unit-test mode this copies prepared input files into the working directory. Otherwise it
    ''' writes "input" from CurrentInputs, with every abort path leaving no input file behind.
    ''' </summary>
    Public Sub MakeComputationalInputFile()
        Dim fd As Integer
        Dim lda As LadingData
        ' The text "NULL" in UnitTest marks a normal run. Any other value names a folder under
        ' UnitTests whose prepared files replace the generated input.
        If CurrentInputs.UnitTest <> "NULL" Then
            ' Delete any current files if run with unit test set.
            For Each stale As String In My.Computer.FileSystem.GetFiles(CurDir(), FileIO.SearchOption.SearchTopLevelOnly, "*.tps", "*.LMP", "*.Eps", "*.UTS", "*.DRV")
                My.Computer.FileSystem.DeleteFile(stale)
            Next
            If My.Computer.FileSystem.FileExists("input") Then My.Computer.FileSystem.DeleteFile("input")
            If My.Computer.FileSystem.FileExists("input_lading") Then My.Computer.FileSystem.DeleteFile("input_lading")

            ' Copy input, *.DRV, *.TPS, *.LMP, *.Eps, and *.UTS files from the UnitTests subdirectory to this directory to enable unit testing.
            Dim init_dir As String = "UnitTests\" + CurrentInputs.UnitTest + "\"
            Dim directory As New System.IO.DirectoryInfo(init_dir)
            Dim files() As System.IO.FileInfo = directory.GetFiles()
            Dim file As System.IO.FileInfo
            Dim use_this_file As Boolean
            For Each file In files
                use_this_file = False
                ' Matching uses Contains, so any name holding one of these pieces is copied, for
                ' example "input_lading" as well as "input". A name containing "~" is never
                ' copied, even if it matches.
                If file.Name.Contains("input") Then use_this_file = True
                If file.Name.Contains(".tps") Then use_this_file = True
                If file.Name.Contains(".LMP") Then use_this_file = True
                If file.Name.Contains(".Eps") Then use_this_file = True
                If file.Name.Contains(".UTS") Then use_this_file = True
                If file.Name.Contains(".DRV") Then use_this_file = True
                If file.Name.Contains("~") Then use_this_file = False
                ' Files are copied from the test folder into the working directory under the same
                ' names, where the engine reads them.
                If use_this_file Then FileCopy(init_dir & file.Name, file.Name)
            Next
        Else
            On Error Resume Next

            ' Usually, if we ever have a problem, we want a hard stop.  But, there are a few
            ' cases it may make sense, to simply print a warning and continue.
            Call GlobalErrors.Close_File_WithUnitID(fd)

            Dim fname As String
            fname = "input"
            'Enables me to kill files without having to trap for error should 
            'they not exist.
            On Error Resume Next
            ' The old input file is removed before opening a new one, so a failed open leaves no
            ' file behind. RunCurrentInputs takes a missing input file to mean the write was
            ' abandoned.
            If System.IO.File.Exists(fname) = True Then Kill(fname)
            On Error GoTo ErrorHandler
            ' A return of 0 means the open failed. Leaving without a file makes the caller abort.
            fd = GlobalErrors.Open_File_GetUnitID(fname, 2, "Run.MakeComputationalInputFile", "Unable to open the input file to be read by the Computational Module.  The run cannot proceed.", "Ensure you have access to " & CurDir() & " and that no one else is accessing that file.  Contact the developer if the problem persists.")
            If fd = 0 Then
                Exit Sub
            End If

            ' From here on, any runtime error jumps to ErrorIOC. That path closes and deletes the
            ' partial file, as ClosefdFile does, so the caller does not run the engine on it.
            On Error GoTo ErrorIOC

            With CurrentInputs

                ' Have to set Icr and Tcrit here since everything depends on historic inputs.
                ' If this lading previously had a critical temperature, it still does.
                If .Iptype = 3 Then
                    lda = LadingWithName(.LadingName)
                    If lda Is Nothing Then
                        MsgBox("Cannot write computational input file because the lading named " & .LadingName & " no longer exists.")
                        ' ClosefdFile closes and deletes the partial input so the run cannot go
                        ' ahead.
                        GoTo ClosefdFile
                    End If
                End If
                ' Default ladings are refused. The user must copy one into a new lading before
                ' running.
                If lda.IsADefault Then
                    MsgBox("You cannot run an analysis With a Default lading." _
                            & vbLf & "In the Ladings database, use the Copy-Paste" _
                            & vbLf & "buttons To create a New lading from the Default " _
                            & vbLf & "lading And run the simulation With the New lading.", MsgBoxStyle.OkOnly, "Error")
                    GoTo ClosefdFile
                End If
                Dim InsClass As InsulationClass
                InsClass = InsulationWithName(.InsulationName)
                ' A missing insulation is an error only for the legacy model. With UseTPS set, the
                ' run continues and the legacy TPS block further down is left out.
                If InsClass Is Nothing Then
                    If .UseTPS = False Then
                        MsgBox("Cannot write computational input file because the insulation named " & .InsulationName & " no longer exists.")
                        GoTo ClosefdFile
                    End If
                End If

                ' Icr and Tcrit are stored back into CurrentInputs, not only written to the file,
                ' so the saved inputs change too. 2 means a critical temperature exists, and 1
                ' means none. In the "none" case Tcrit holds 1, a value the file text marks as
                ' unused.
                If lda.HasCriticalTemperature Then
                    .Icr = 2
                    .Tcrit = lda.CriticalTemperature
                Else
                    .Icr = 1
                    .Tcrit = 1
                End If

                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "============================================================")
                GlobalErrors.IOT(2, fd)

                GlobalErrors.IOT(2, fd, "Auto-Generated Input File For the BELVANEX Computationl Module")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "This file Is written by the BELVANEX GUI.  It Is read")
                GlobalErrors.IOT(2, fd, "by the computational Module.  It Is valuable To review")
                GlobalErrors.IOT(2, fd, "these inputs To make sure they are correct.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "    I M P O R T A N T    N O T I C E")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "The Computational Module Is part Of BELVANEX_Net, which Is the ")
                GlobalErrors.IOT(2, fd, "Property Of the NORTALIA/MIBENIA Tank Car Safety And Research Project.")
                GlobalErrors.IOT(2, fd, "By choosing To run BELVANEX you are confirming that you agree  ")
                GlobalErrors.IOT(2, fd, "To the terms In the License Agreement found In the User's    ")
                GlobalErrors.IOT(2, fd, "Manual available at tankcarsim.example/BELVANEX_Download.htm")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "============================================================")

                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "This next input confirms that this run is authorized by the BELVANEX license agreement.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$License")
                'If you change the text below (the license string), change it in the computational module also.
                'It will cause a fatal error at the moment it encounters the license in the input file being read.
                GlobalErrors.IOT(2, fd, "I agree to the terms in the BELVANEX License Agreement and am an authorized user.")
                GlobalErrors.IOT(2, fd)

                GlobalErrors.IOT(2, fd, "This next input is the tank volume in cubic feet.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$TankVolume")
                ' Each value is written on the line after its $ keyword, and the other lines are
                ' free text for a person reviewing the file. The format pattern fixes the
                ' decimals, so 30000 becomes "0030000.0" before Strip0s. Strings.Format takes its
                ' decimal separator from the current culture.
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(.Size, "0000000.0")))
                GlobalErrors.IOT(2, fd)

                'This next input is the diameter of the tank.
                'Numeric
                GlobalErrors.IOT(2, fd, "This next input is the tank diameter in inches.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$TankDiameter")
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Diai, "00000.00")))
                GlobalErrors.IOT(2, fd)

                'This next input is the wall thickness of the tank.
                GlobalErrors.IOT(2, fd, "This next input is the tank wall thickness in inches.  Note that if you use the generalized")
                GlobalErrors.IOT(2, fd, "TPS model, you will have to re-enter this value in it, as well, since the tank wall is considered")
                GlobalErrors.IOT(2, fd, "a layer in that model.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$TankWallThickness")
                ' Four decimal places are kept, for example 0.5 formats as "000.5000". Digits
                ' beyond the pattern are rounded.
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Wtki, "000.0000")))
                GlobalErrors.IOT(2, fd)

                'This next input is the nominal burst pressure.
                GlobalErrors.IOT(2, fd, "The next input is the nominal burst pressure.  It is not")
                GlobalErrors.IOT(2, fd, "used in computations except for comparison to the computed")
                GlobalErrors.IOT(2, fd, "burst pressure.  If the computed value is less than the")
                GlobalErrors.IOT(2, fd, "nominal value that you input, a warning will be printed")
                GlobalErrors.IOT(2, fd, "(that is all).")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$BurstPressure_Nominal")

                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Pnbrs, "000000.0")))
                GlobalErrors.IOT(2, fd)

                'This next input indicates if the lading is a substance

                'or a solution composed of many substances.
                'Integer
                GlobalErrors.IOT(2, fd, "This next input is an integer flag with the following meaning:")
                GlobalErrors.IOT(2, fd, "1 -> the lading is a pure substance")
                GlobalErrors.IOT(2, fd, "2 -> the lading is a binary solution")
                GlobalErrors.IOT(2, fd, "However, this flag may be overwritten by the IsMultiSpecies flag, which is a flag")
                GlobalErrors.IOT(2, fd, "Set inside the lading class.  See the file input_lading for more lading information.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$SubstanceOrSolution")

                ' Integer flags use an all-zero pattern with no decimals, so a fractional value
                ' would be rounded here.
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Isbsl, "00000000")))
                GlobalErrors.IOT(2, fd)

                'These next set of inputs are used to determine when a computation will be stopped
                'If the lading moves beyond certain bounds (generally used by those using BELVANEX to
                'investigate creep, stress corossion, corrosion, or some other special materials issue,
                'or in cases where the lading property tables do not extend to the highest temperature
                'experienced by the lading.

                'This next input indicates if the code stops if a certain temperature has been
                'exceeded.  After the flag, the value of that temperature is listed.
                'Integer, integer then a real.
                GlobalErrors.IOT(2, fd, "These next two inputs are used to stop the simulation if")
                GlobalErrors.IOT(2, fd, "a certain temperature is exceeded.  The idea is that if")
                GlobalErrors.IOT(2, fd, "you are uncertain about the lading properties beyond")
                GlobalErrors.IOT(2, fd, "a certain temperture, you can instruct BELVANEX to cease the")
                GlobalErrors.IOT(2, fd, "simulation if that temperature is reached.  The first")
                GlobalErrors.IOT(2, fd, "value is the flag indicating whether or not the simulation")
                GlobalErrors.IOT(2, fd, "is to have a critical temperture, where")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "1 -> no and")
                GlobalErrors.IOT(2, fd, "2 -> yes,")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "and the second value is the critical temperature in")
                GlobalErrors.IOT(2, fd, "deg-F.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$HasCriticalTemp")
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Icr, "00000000")))
                GlobalErrors.IOT(2, fd, "$CriticalTemp")
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Tcrit, "00000.00")))
                GlobalErrors.IOT(2, fd)

                'This next input is the fraction of the tank that is
                'initially filled with liquid.
                GlobalErrors.IOT(2, fd, "This next input is the fraction of the tank that is")
                GlobalErrors.IOT(2, fd, "initially filled with liquid lading.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$FractionFilled")
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Frat, "0000.000")))
                GlobalErrors.IOT(2, fd)

                'This next input is the initial lading temperature.
                'Numeric
                GlobalErrors.IOT(2, fd, "Next is the initial lading temperature in deg-F.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$LadingInitTemp")
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Temc, "00000.00")))
                GlobalErrors.IOT(2, fd)

                'This next input is the concentration of solute for a 
                'solution.
                'Numeric
                GlobalErrors.IOT(2, fd, "This next input has relevance for solutions, only.")
                GlobalErrors.IOT(2, fd, "It is the concentration of the solute in the")
                GlobalErrors.IOT(2, fd, "solvent.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$Concentration")
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Conc, "0000.000")))
                GlobalErrors.IOT(2, fd)

                'This next input is a flag to tell the computational module 
                'if padding gas is to be included.
                'Integer
                GlobalErrors.IOT(2, fd, "This next input is an integer flag indicating whether")
                GlobalErrors.IOT(2, fd, "or not padding gas is used:")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "2 -> No padding gas is used.  ")
                GlobalErrors.IOT(2, fd, "1 -> Padding gas is used and its initial pressure is set such that")
                GlobalErrors.IOT(2, fd, "     the vapor pressure of the lading, together with the padding gas")
                GlobalErrors.IOT(2, fd, "     pressure is equal to atmospheric pressure.")
                GlobalErrors.IOT(2, fd, "3 -> Padding gas is used and its initial pressure is set such that")
                GlobalErrors.IOT(2, fd, "     the sum of the pressures of the lading and the padding gas")
                GlobalErrors.IOT(2, fd, "     are equal to the user-specific pressure, also specified below.")

                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$PaddingGasFlag")
                ' The padding flag is read as 1, 2 or 3, as the text above lists.
                ' $TankPressureWithPadGas is written in every case, but by that text it applies
                ' only to option 3.
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Ipad, "00000000")))
                GlobalErrors.IOT(2, fd, "$TankPressureWithPadGas")
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Ppid, "0000.000")))

                ' A UsePRVDB of 1 writes the selected database entry. Any other value writes the
                ' legacy valve and vent inputs instead.
                If CurrentInputs.UsePRVDB = 1 Then
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "------------------------------------------------------")
                    GlobalErrors.IOT(2, fd, "Begin PRD Database Entries")
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "The values below are written when you choose to use the")
                    GlobalErrors.IOT(2, fd, "PRD database.")
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "------------------------------------------------------")
                    GlobalErrors.IOT(2, fd)
                    Dim pmid As Integer
                    'Pressure Relief Device Model ID index to GUI information
                    pmid = GetPRVModelID(CurrentInputs.PRVModelName)
                    ' Indices run from 1 to NumPRVs. Anything outside that range means no database
                    ' entry was selected, and the write is abandoned through ClosefdFile.
                    If pmid < 1 Or pmid > NumPRVs Then
                        MsgBox("You chose to use the PRV database but did not select an entry.  Now aborting the process of writing the computational module input file.")
                        GoTo ClosefdFile
                    End If

                    'Write the details of the PRD Database.
                    PRVs(GetPRVModelID(CurrentInputs.PRVModelName)).WriteCompFile(fd)
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "------------------------------------------------------")
                    GlobalErrors.IOT(2, fd, "End PRD Database Entries")
                    GlobalErrors.IOT(2, fd, "------------------------------------------------------")
                    GlobalErrors.IOT(2, fd)
                Else
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "------------------------------------------------------")
                    GlobalErrors.IOT(2, fd, "Begin Legacy Method of PRD Value Specifications")
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "The values below are written when you choose to use the")
                    GlobalErrors.IOT(2, fd, "Legacy method of inputting pressure releif devices.")
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "------------------------------------------------------")
                    GlobalErrors.IOT(2, fd)
                    'This next input is an int that controls the type of tank
                    'is written by the GUI.
                    'Integer
                    GlobalErrors.IOT(2, fd, "This next flag tells the computational module what type of")
                    GlobalErrors.IOT(2, fd, "pressure relief device is present:")
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "0 -> No device present")
                    GlobalErrors.IOT(2, fd, "1 -> Valve")
                    GlobalErrors.IOT(2, fd, "2 -> Vent with frangible disk")

                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "$ValveID")
                    GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Ivltype, "00000000")))
                    GlobalErrors.IOT(2, fd)

                    'This numeric input is the area of the frangible
                    'disk vent and the pressure at which it begins to
                    'release lading.
                    'Numeric
                    GlobalErrors.IOT(2, fd, "The next two inputs are for vents.  The first is the vent's")
                    GlobalErrors.IOT(2, fd, "flow area in square inches and the second is the vent's")
                    GlobalErrors.IOT(2, fd, "rupture pressure, i.e., the pressure at which it starts")
                    GlobalErrors.IOT(2, fd, "releasing lading.")
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "$VentArea")

                    GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Avent, "00000.00")))

                    GlobalErrors.IOT(2, fd, "$DiskRupturePressure")
                    GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Vgtd, "00000.00")))
                    GlobalErrors.IOT(2, fd)

                    'Capacity and pressure at which it exerts the capacity
                    'and gauge pressure at which it begins to release.
                    'Numeric
                    GlobalErrors.IOT(2, fd, "The next three inputs are for valves.  The first is the ")
                    GlobalErrors.IOT(2, fd, "flow rating capacity in CFM while the second is the pressure")
                    GlobalErrors.IOT(2, fd, "at which that rating was made.  The third is the pressure")
                    GlobalErrors.IOT(2, fd, "at which the valve begins to open.")
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "$ValveFlowCapacity")

                    GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Scfm, "0000000.0")))

                    GlobalErrors.IOT(2, fd, "$ValveFlowRatingPressure")
                    GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Pgsd, "00000.00")))

                    GlobalErrors.IOT(2, fd, "$StartToDischargePressure")
                    GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Pgtd, "00000.00")))
                    GlobalErrors.IOT(2, fd)

                    'These two numbers denote the coefficient 
                    'of discharge for a valve and vent.
                    'Numeric
                    GlobalErrors.IOT(2, fd, "The next two inputs are the coefficients of vapor and")
                    GlobalErrors.IOT(2, fd, "liquid discharge, which applies to vents or valves.")
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "$DischargeCoef_Vap")
                    GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Cvad, "00000.00")))
                    GlobalErrors.IOT(2, fd, "$DischargeCoef_Liq")
                    GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Cvlq, "00000.00")))
                    GlobalErrors.IOT(2, fd)

                    'This next flag tells the computational module that it needs
                    'to back out the effective area of the relief device using
                    'a flow model based on user-input flow capicities.
                    'Integer
                    GlobalErrors.IOT(2, fd, "The next input excercises the option for BELVANEX to")
                    GlobalErrors.IOT(2, fd, "back out the effective area of the relief device using")
                    GlobalErrors.IOT(2, fd, "a flow model, as described in the manual.")
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "1 -> Use the flow model to compute the area")
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "2 -> Use the user-provided input for area")
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "$ComputeOrInputArea")
                    ' The flag is derived from the legacy valve type, not chosen directly. For
                    ' example, Ivltype 1 (valve) writes 1 so the flow model computes the area,
                    ' while 0 (no device) or 2 (vent) writes 2.
                    If (CurrentInputs.Ivltype = 1) Then
                        GlobalErrors.IOT(2, fd, "1")
                    Else
                        GlobalErrors.IOT(2, fd, "2")
                    End If
                End If

                'Need to form the tank tilt input from the angle of the tank.
                'Added 10/5/2004.
                'This next input is an angle.
                'Numeric
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "The next input is the tilt from vertical of the tank car, in degrees.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$tilt")
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Tilt, "00000.00")))
                ''''''''''''''''''''''End of adding capability of the GUI to specify a tilt.

                If Not InsClass Is Nothing Then
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "----------------------------------------------------------")
                    GlobalErrors.IOT(2, fd, "Begin Legacy TPS Inputs ")
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "Note: These might be written even if the generalized TPS")
                    GlobalErrors.IOT(2, fd, "      model is chosen by the user.  In that case, none of")
                    GlobalErrors.IOT(2, fd, "      the inputs below are used.")
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "----------------------------------------------------------")
                    GlobalErrors.IOT(2, fd)
                    InsClass.MakeComputationalInputFile(fd)
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "----------------------------------------------------------")
                    GlobalErrors.IOT(2, fd, "End Legacy TPS Inputs ")
                    GlobalErrors.IOT(2, fd, "----------------------------------------------------------")
                    GlobalErrors.IOT(2, fd)
                End If


                'This next input indicates the type of fire that the user
                'desires to subject the car to.
                'Integer
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "Next is the type of fire that is simulated:")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "1 -> Standard pool fire")
                GlobalErrors.IOT(2, fd, "2 -> Torch fire")
                GlobalErrors.IOT(2, fd, "3 -> Special fire conditions where you specify the tank area engulfed, below.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$TypeOfFire")
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Ifrtyp, "00000000")))
                GlobalErrors.IOT(2, fd)

                'This next input is the flame temperature.
                'Numeric
                GlobalErrors.IOT(2, fd, "This is the flame temperature in deg-F:")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$FlameTemp")
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Temf, "000000.0")))

                'This next input is the fraction or area of the tank that is
                'engulfed by the fire: for the torch fire, it's the area in 
                'square feet for the standard pool fire, it's the fraction
                'of the car's surface affected.
                'Numeric
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "This only has impact for the TypeOfFire = 1 and 3, above.  It is the fraction of the tank area engulfed")
                GlobalErrors.IOT(2, fd, "by the fire.  It scales the overall heat exchange with the fire. For a pool fire this value should")
                GlobalErrors.IOT(2, fd, "equal 1 while for the special conditions option, it should be the value you specified.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$TankEngulfed")
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Cfra, "00000.00")))
                GlobalErrors.IOT(2, fd)

                GlobalErrors.IOT(2, fd, "For the torch fire, this value in square feet is used instead of the fractional value, above,")
                GlobalErrors.IOT(2, fd, "for determining the amount of tank area used for exchanging heat with the flame.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$TankAreaEngulfed")
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Catr, "00000.00")))
                GlobalErrors.IOT(2, fd)

                'Thsi next numeric input is the emissivity of the flame.
                GlobalErrors.IOT(2, fd, "This value scales the heat output by the flame.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$Fire_Emissivity")
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Erad, "00000.00")))
                GlobalErrors.IOT(2, fd)

                'This next input is an integer flag indicating whether the
                'Usum factor will be used in the Usum, Nusselt, or Sherwood
                GlobalErrors.IOT(2, fd, "This input indicates whether the Usum discontinuities")
                GlobalErrors.IOT(2, fd, "factor is to be considered.  These are extra ways of")
                GlobalErrors.IOT(2, fd, "transferring heat, i.e., other structures connected")
                GlobalErrors.IOT(2, fd, "to the tank car.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "1 -> Do not include it")
                GlobalErrors.IOT(2, fd, "2 -> Include it.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$ConsiderDiscontinuities")
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Idsc, "00000000")))
                GlobalErrors.IOT(2, fd)

                'If you do include the Usum factor, you have to enter in
                'a value for it.
                GlobalErrors.IOT(2, fd, "This value represents the net conductance of other structures")
                GlobalErrors.IOT(2, fd, "on the tank car.  It is only used if you select the ConsiderDiscontinuities")
                GlobalErrors.IOT(2, fd, "option described above.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$usum")
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Usum, "00000.00")))
                GlobalErrors.IOT(2, fd)

                'This next input is the final time for the simulation.
                GlobalErrors.IOT(2, fd, "This value is the final time of the simulation (minutes).")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$tlimit")
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Tlimit, "00000.00")))
                GlobalErrors.IOT(2, fd)

                'This next input is the time step for the simulation.
                GlobalErrors.IOT(2, fd, "This is the time step you have selected for the simulation")
                GlobalErrors.IOT(2, fd, "in minutes. For critical simulations, try reducing it to ")
                GlobalErrors.IOT(2, fd, "ensure your results do not change.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$delt")
                ' Seven decimals preserve small time steps, for example 0.01 formats as
                ' "00000.0100000".
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Delt, "00000.0000000")))
                GlobalErrors.IOT(2, fd)

                'This next input is the data output step.
                GlobalErrors.IOT(2, fd, "This value tells the computational module how often to write its output (minutes).")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$TimeBetweenOutput")
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.TimeBetweenOutput, "00000.0000")))
                GlobalErrors.IOT(2, fd)

                'The next two inputs are the emissivities of the liquid
                'surface and of the tank surfaces.
                GlobalErrors.IOT(2, fd, "This value is the radiation emissivity of the liquid surface.")
                GlobalErrors.IOT(2, fd, "Note that the liquid is treated as an opaque object.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$Liquid_Emissivity")
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(lda.Emissivity, "00.00000000000")))
                GlobalErrors.IOT(2, fd)

                GlobalErrors.IOT(2, fd, "This is the emissivity of the tank's inner and outer")
                GlobalErrors.IOT(2, fd, "surfaces unless the generalized TPS model is used, in")
                GlobalErrors.IOT(2, fd, "which case these values are superceded by the ones you")
                GlobalErrors.IOT(2, fd, "provide in the generalized model.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$Tank_Emissivity")
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Emissivity_InnerSurface, "00000.0000")))
                GlobalErrors.IOT(2, fd)

                'Three inputs to perform sensitivity anaylises.
                GlobalErrors.IOT(2, fd, "These are for sensitivity studies and are not part of your input.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$StrengthSensFac")
                ' These three sensitivity factors are fixed at 1.0 and are not taken from the
                ' user's inputs.
                GlobalErrors.IOT(2, fd, "1.0")
                GlobalErrors.IOT(2, fd, "$TempStrengthEffectSensFac")
                GlobalErrors.IOT(2, fd, "1.0")
                GlobalErrors.IOT(2, fd, "$HtTransSensFac")
                GlobalErrors.IOT(2, fd, "1.0")

                'Calibrate Valve
                GlobalErrors.IOT(2, fd, "")
                GlobalErrors.IOT(2, fd, "These are only in effect when you are using BELVANEX to calibrate its two-phase flow")
                GlobalErrors.IOT(2, fd, "model to experimental data.")
                GlobalErrors.IOT(2, fd, "")
                GlobalErrors.IOT(2, fd, "$CalibrateValve")
                GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.CalibrateValve, "00")))
                ' When calibration is on, three unlabelled values follow the flag with no $
                ' keywords of their own, in the order pressure, temperature, area. The engine must
                ' read them by position, so this order must not change.
                If CurrentInputs.CalibrateValve > 0 Then
                    GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.CalibrationPressure, "00000.0000")))
                    GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.CalibrationTemperature, "00000.0000")))
                    GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.CalibrationArea, "00000.0000")))
                End If

                'The following information is only required if the lading
                'name is specified instead of its constituent properties.

                If .Iptype = 3 Then
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "This is the lading name.")
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "$LadingName")
                    GlobalErrors.IOT(2, fd, .LadingName)
                    ' The lading writes its own property data here. $LadingFileName below is
                    ' written whether or not Iptype is 3.
                    lda.MakeComputationalInputFile()
                End If

                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "This is the name of the file that the GUI automatically writes")
                GlobalErrors.IOT(2, fd, "containing the lading's property data.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$LadingFileName")
                GlobalErrors.IOT(2, fd, LadingDataComputationalFile)

                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "This next input is only relevant for the legacy TPS")
                GlobalErrors.IOT(2, fd, "model.  It represents the fraction of coverage of spray-on")
                GlobalErrors.IOT(2, fd, "insulation and is used to scale the effects of insulation")
                GlobalErrors.IOT(2, fd, "as specified in the Legacy TPS model setup.")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "$SprayOnCoverage")
                ' This value is written without a format pattern, using its default string form
                ' rather than the fixed-decimal layout of the numeric inputs.
                GlobalErrors.IOT(2, fd, .SprayonCoverage)

                If .UseStrengthDB = 1 Then

                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "----------------------------------------------------------")
                    GlobalErrors.IOT(2, fd, "Begin Strength Database Inputs")
                    GlobalErrors.IOT(2, fd, "----------------------------------------------------------")
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "This input tells the computational module that the")
                    GlobalErrors.IOT(2, fd, "Strength Database will be used for strength and failure modeling.")
                    GlobalErrors.IOT(2, fd, "As a result, the tank material ID is set to 15, which tells")
                    GlobalErrors.IOT(2, fd, "the computational module which default values to use for")
                    GlobalErrors.IOT(2, fd, "other properties such as thermal expansion and conductivity.")
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "$TankMatID")
                    ' The database branch always writes material ID 15 and
                    ' $UseOriginalFailureModel 0. The legacy branch writes the user's Imt and 1
                    ' instead.
                    GlobalErrors.IOT(2, fd, "15")
                    GlobalErrors.IOT(2, fd, "$UseOriginalFailureModel")
                    GlobalErrors.IOT(2, fd, "0")
                    Dim sysid As Integer
                    'Strength Model ID index to GUI information
                    sysid = GetStrengthModelID(CurrentInputs.StrengthModelName)
                    ' Indices run from 1 to NumStrength. Anything outside that range means no
                    ' strength model was selected, and the write is abandoned through ClosefdFile.
                    If sysid < 1 Or sysid > NumStrength Then
                        MsgBox("You chose to use the materials database but did not select an entry.  Now aborting the process of writing the computational module input file.")
                        GoTo ClosefdFile
                    End If

                    ' The index is looked up again from the same name that passed the range check
                    ' above.
                    Strength(GetStrengthModelID(CurrentInputs.StrengthModelName)).WriteCompFile(fd)

                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "----------------------------------------------------------")
                    GlobalErrors.IOT(2, fd, "End Strength Database Inputs")
                    GlobalErrors.IOT(2, fd, "----------------------------------------------------------")
                    GlobalErrors.IOT(2, fd)
                Else
                    'This next set of inputs if for usage when one is modeling with the Legacy TPS model.
                    'This enables one to discriminate between modeling using the Strength and Failure Models
                    'Database and the Legacy Strength and Failure Model.
                    GlobalErrors.IOT(2, fd)
                    GlobalErrors.IOT(2, fd, "The input below tells the computational module that you")
                    GlobalErrors.IOT(2, fd, "are not using the Strength Database but are, instead, ")
                    GlobalErrors.IOT(2, fd, "using the legacy strength and failure model.  In this case,")
                    GlobalErrors.IOT(2, fd, "the TankMatID determines which hard coded values for thermal")
                    GlobalErrors.IOT(2, fd, "expansion, conductivity, and burst strength as a funnction of ")
                    GlobalErrors.IOT(2, fd, "temperature are used during the simulation.  The value of this integer")
                    GlobalErrors.IOT(2, fd, "corresponds to the entry on the pull-down menu for material selection")
                    GlobalErrors.IOT(2, fd, "in the GUI.")
                    GlobalErrors.IOT(2, fd)
                    'Tank material ID number.  Translated to use in Computational Module
                    GlobalErrors.IOT(2, fd, "$TankMatID")
                    GlobalErrors.IOT(2, fd, Strip0s(Strings.Format(CurrentInputs.Imt, "00000000")))
                    GlobalErrors.IOT(2, fd)


                    'Indicates the material model.
                    GlobalErrors.IOT(2, fd, "$UseOriginalFailureModel")
                    GlobalErrors.IOT(2, fd, "1")
                    GlobalErrors.IOT(2, fd, "$UseUTSFailureModel")
                    GlobalErrors.IOT(2, fd, "0")
                    GlobalErrors.IOT(2, fd, "$UseLarsonMillerFailureModel")
                    GlobalErrors.IOT(2, fd, "0")
                End If

                GlobalErrors.IOT(2, fd, "$UseDynamicShellFull")
                ' This value is also written in its default string form.
                GlobalErrors.IOT(2, fd, CurrentInputs.UseDynamicShellFull)

                '
                'This next set of inputs is for the generalized TPS model.
                '
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "----------------------------------------------------------")
                GlobalErrors.IOT(2, fd, "Begin Generalized TPS Inputs")
                GlobalErrors.IOT(2, fd, "----------------------------------------------------------")
                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "These inputs are written if you have selected to use the")
                GlobalErrors.IOT(2, fd, "generalized TPS model and, if so, they override nearly all of the")
                GlobalErrors.IOT(2, fd, "legacy TPS model inputs, above (but not all, .e.g, usum).")
                GlobalErrors.IOT(2, fd)
                ' The begin and end banners are always written. Layer data is written only when
                ' the generalized model is selected.
                If CurrentInputs.UseTPS = True Then
                    'Order is inner to outer.  So, the last one is the outermost layer.
                    'In the GUI, list them in the order of increasing index.  The last is the last index.
                    'The simulation then starts at 1 and goes to NumTPS, inner layer to outer layer.
                    Dim ip As Integer
                    ' NumPies is read only after ComputeNumPies has run for the chosen TPS entry.
                    ' Keep this call before the $NumTPS line and before the loop.
                    TPS(GetTPSID(CurrentInputs.TPSName)).ComputeNumPies()
                    GlobalErrors.IOT(2, fd, "$NumTPS")
                    GlobalErrors.IOT(2, fd, NumPies)

                    For ip = 1 To NumPies
                        TPS(GetTPSID(CurrentInputs.TPSName)).WriteCompFile(fd, ip)
                    Next
                End If

                GlobalErrors.IOT(2, fd)
                GlobalErrors.IOT(2, fd, "----------------------------------------------------------")
                GlobalErrors.IOT(2, fd, "End Generalized TPS Inputs")
                GlobalErrors.IOT(2, fd, "----------------------------------------------------------")
                GlobalErrors.IOT(2, fd)

            End With
            Call GlobalErrors.Close_File_WithUnitID(fd)
            Exit Sub
' Every abort taken after the file is open comes here. The partial input is deleted, so the
' caller's Dir("input") check stops the run instead of passing a truncated file to the engine.
ClosefdFile:
            Call GlobalErrors.Close_File_WithUnitID(fd)
            Kill("input")
            Exit Sub
ErrorHandler:
            ' The open itself failed, so there is no file to close here.
            MsgBox("Cannot open the computational module input file. There may be a file permissions problem.", MsgBoxStyle.OkOnly, "File Access Error")
            Exit Sub
ErrorIOC:
            MsgBox("Error writing to computational module input file.", MsgBoxStyle.OkOnly, "File Access Error")
            Call GlobalErrors.Close_File_WithUnitID(fd)
            Kill("input")
        End If
    End Sub
End Module
