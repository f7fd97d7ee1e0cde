' Reads and writes the program's resource databases and analysis lists as line-based text files,
' where each record follows a line holding a $-prefixed marker. Each file-level wrapper opens a
' numbered unit through GlobalErrors and hands it to a _CommandDriven routine. With ioval 1 that
' routine scans lines for its markers and rebuilds the in-memory records. With ioval 2 it writes a
' commented header and every record. The wrapper then closes the unit and reports any errors
' gathered in GlobalErrors. Records live in shared 1-based arrays with separate count variables,
' which the readers reset before filling, and IO_UnifiedDatabaseFile chains every section on one
' unit.
Imports System
Imports System.IO
Module IOSupervisors

    ''' <summary>
    ''' Writes a framed title block around message. On reads it returns at once, so banners exist
    ''' only in written files; the section readers later pass over them as ordinary text because
    ''' they act only on lines equal to their markers.
    ''' </summary>
    Sub UnifiedBanner(ByVal ioval As Integer, ByVal  UnitID As Integer, ByVal message As String)
        If ioval = 1 Then Exit Sub

        Dim Banner As String = ">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>> o <<<<<<<<<<<<<<<<<<<<<<<<<<<<<<"
        Dim length As Integer = Banner.Length
        Dim left As String = ">>>>"
        Dim right As String = "<<<<"
        ' The two 4-character ends take 8 columns of the Banner width, and the message is centered
        ' in what remains.
        Dim fill As Integer = left.Length + right.Length
        ' A message wider than the space makes this negative. Both padding loops then run zero
        ' times, and the centered line comes out wider than the frame lines.
        Dim extraSpace As Integer = length - fill - message.Length
        ' The / operator yields a Double, which is rounded half-to-even when assigned to an
        ' Integer. An extraSpace of 45 gives 22.5, rounded to 22, so left is 22 and right is 23.
        ' An extraSpace of 43 gives 21.5, also rounded to 22, so left is 22 and right is 21.
        Dim leftSpace As Integer = extraSpace / 2
        ' Taking the right side as the remainder keeps left plus right equal to extraSpace
        ' whichever way the rounding went.
        Dim rightSpace As Integer = extraSpace - leftSpace
        Dim leftSpaceString As String = ""
        Dim rightSpaceString As String
        For i As Integer = 1 To leftSpace
            leftSpaceString = leftSpaceString & " "
        Next
        rightSpaceString = ""
        For i As Integer = 1 To rightSpace
            rightSpaceString = rightSpaceString & " "
        Next
        Dim CenteredMessage As String
        CenteredMessage = left & leftSpaceString & message & rightSpaceString & right


        ' The block is a blank line, two rule lines, a bordered empty line, the centered message,
        ' then the mirror of the top and two blank lines.
        GlobalErrors.IOT(2, UnitID, " ")
        GlobalErrors.IOT(2, UnitID, ">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>> o <<<<<<<<<<<<<<<<<<<<<<<<<<<<<< ")
        GlobalErrors.IOT(2, UnitID, ">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>> o <<<<<<<<<<<<<<<<<<<<<<<<<<<<<< ")
        GlobalErrors.IOT(2, UnitID, ">>>>                                                         <<<< ")
        GlobalErrors.IOT(2, UnitID, CenteredMessage)
        GlobalErrors.IOT(2, UnitID, ">>>>                                                         <<<< ")
        GlobalErrors.IOT(2, UnitID, ">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>> o <<<<<<<<<<<<<<<<<<<<<<<<<<<<<< ")
        GlobalErrors.IOT(2, UnitID, ">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>> o <<<<<<<<<<<<<<<<<<<<<<<<<<<<<< ")
        GlobalErrors.IOT(2, UnitID, " ")
        GlobalErrors.IOT(2, UnitID, " ")
    End Sub

    ''' <summary>
    ''' Loads or saves every resource section plus both analysis lists in one file, on one unit, in
    ''' a fixed order.
    ''' </summary>
    Sub IO_UnifiedDatabaseFile(ByVal fileName As String, ByVal ioval As Integer)


        Dim UnitID As Integer

        ' A returned unit of 0 means the open failed, and the routine then stops before any
        ' section is touched.
        UnitID = GlobalErrors.Open_File_GetUnitID( _
            fileName, _
            ioval, _
            "IO_UnifiedDatabaseFile", _
            "Cannot open " & fileName & "  in directory " & CurDir(), _
            "The file may be in use by another user.  Make sure the file is persent, " & _
            "that you have permission to access it, and that another user is not using it at this time.")

        If UnitID = 0 Then
            Exit Sub
        End If


        ' Reading and writing must visit the sections in the same order: Ladings, Insulations,
        ' TPS, Strength, PRV, Species, Analyses, Regression. The readers consume the shared unit
        ' one after another, and each one stops right after its own end line.
        UnifiedBanner(ioval, UnitID, "Unified DBX File for BELVANEX")

        UnifiedBanner(ioval, UnitID, "Ladings.db")
        IO_LadingDataFile_CommandDriven(ioval, UnitID)


        UnifiedBanner(ioval, UnitID, "Insulations.db")
        IO_InsulationDataFile_CommandDriven(ioval, UnitID)

        UnifiedBanner(ioval, UnitID, "TPS.db")
        ' The TPS reader stops at a bare $End, the same marker the analysis reader stops at.
        ' Because TPS comes earlier, its $End is consumed before the analysis section starts;
        ' reordering sections could make one reader stop on another section's marker.
        IO_TPSDatabaseFile_CommandDriven(ioval, UnitID)

        UnifiedBanner(ioval, UnitID, "Strength.db")
        IO_StrengthDatabaseFile_CommandDriven(ioval, UnitID)

        UnifiedBanner(ioval, UnitID, "PRV.db")
        IO_PRVDatabaseFile_CommandDriven(ioval, UnitID)

        UnifiedBanner(ioval, UnitID, "Species.db")
        IO_SpeciesDataFile_CommandDriven(ioval, UnitID)

        'Moving the regression database into the unified database, so that we only have 2 files to manage
        UnifiedBanner(ioval, UnitID, "Analyses.db")
        ' Only ioval 1 and 2 transfer analyses, so any other value skips both lists. Each
        ' ReadAllAnalyses call returns at the first $End after its records, leaving the unit
        ' positioned for the Regression section.
        If ioval = 1 Then
            ReadAllAnalyses(UnitID, False)
        End If
        If ioval = 2 Then
            WriteAllAnalyses(UnitID, False)
        End If

        UnifiedBanner(ioval, UnitID, "Regression.db")
        If ioval = 1 Then
            ReadAllAnalyses(UnitID, True)
        End If
        If ioval = 2 Then
            WriteAllAnalyses(UnitID, True)
        End If

        ' The unit is closed but left locked, unlike the single-file routines. No HasError report
        ' is made here, so errors recorded by the sections stay in GlobalErrors for the caller.
        GlobalErrors.CloseButKeepLocked_File_WithUnitID(UnitID)

    End Sub


    'This is the Regression.db file wihch contains specifications for many analyses.
    Sub IO_RegressionDatabaseFile(ByVal ioval As Integer)

        ' The regression list is read and written on its own file here, in the same format as the
        ' Regression section of the unified file.
        Dim UnitID As Integer
        Dim filename As String
        filename = "Regression.db"

        UnitID = GlobalErrors.Open_File_GetUnitID( _
            filename, _
            ioval, _
            "IO_RegressionDatabaseFile", _
            "Unable to open Regression.db file.", _
            "Ensure Regression.db is present in the directory " & _
            "and that you have access permission.")
        If UnitID = 0 Then
            Exit Sub
        End If

        ' RegressionTest True selects RegressionDatabase and NumRegression in both directions.
        If ioval = 1 Then
            ReadAllAnalyses(UnitID, True)
        End If
        If ioval = 2 Then
            WriteAllAnalyses(UnitID, True)
        End If

        GlobalErrors.Close_File_WithUnitID(UnitID)

    End Sub

    'This is the Analyses.db file wihch contains specifications for many analysis problems.
    Sub IO_RunDatabaseFile(ByVal ioval As Integer)

        ' With Resume Next, a runtime error raised in this routine itself is passed over and the
        ' next statement runs, so the final close is still attempted.
        On Error Resume Next

        Dim UnitID As Integer
        Dim filename As String
        filename = "Analyses.db"

        UnitID = GlobalErrors.Open_File_GetUnitID( _
            filename, _
            ioval, _
            "IO_RunDatabaseFile", _
            "Unable to open Analyses.db file.", _
            "Ensure the file is present in the directory " & _
            "and that you have access permission.")
        If UnitID = 0 Then
            Exit Sub
        End If

        ' Plain analyses use RegressionTest False, meaning RunDatabase and NumDatabase.
        If ioval = 1 Then
            ReadAllAnalyses(UnitID, False)
        End If

        If ioval = 2 Then
            WriteAllAnalyses(UnitID, False)
        End If

        GlobalErrors.Close_File_WithUnitID(UnitID)

    End Sub

    ''' <summary>
    ''' Writes a text header, the $CommandDriven line that ReadAllAnalyses turns into
    ''' CommandDrivenAnalyses, then one $Analysis marker per record followed by that record's own
    ''' output, and a closing $End. A count of 0 writes only the header and $End.
    ''' </summary>
    Sub WriteAllAnalyses(ByVal Unit As Integer, ByVal RegressionTest As Boolean)
        Dim k As Integer
        On Error GoTo ErrHand
        GlobalErrors.IOT(2, Unit, "")
        GlobalErrors.IOT(2, Unit, "")
        GlobalErrors.IOT(2, Unit, "")
        GlobalErrors.IOT(2, Unit, "This is the analysis database file, written by the BELVANEX GUI.")
        GlobalErrors.IOT(2, Unit, "Versions of BELVANEX prior to September 2006 used a different ")
        GlobalErrors.IOT(2, Unit, "format.  This format is command driven (with the $-signs).")
        GlobalErrors.IOT(2, Unit, "")
        GlobalErrors.IOT(2, Unit, "$CommandDriven")
        GlobalErrors.IOT(2, Unit, "")
        GlobalErrors.IOT(2, Unit, "")
        GlobalErrors.IOT(2, Unit, "Begin analyses:")
        GlobalErrors.IOT(2, Unit, "")
        ' RegressionTest picks the list. Indices run from 1 to the count, matching the 1-based
        ' filling done by ReadAllAnalyses.
        If RegressionTest Then
            For k = 1 To NumRegression
                GlobalErrors.IOT(2, Unit, "")
                GlobalErrors.IOT(2, Unit, "$Analysis")
                GlobalErrors.IOT(2, Unit, "")
                RegressionDatabase(k).Analysis_output(Unit)
            Next
        Else
            For k = 1 To NumDatabase
                GlobalErrors.IOT(2, Unit, "")
                GlobalErrors.IOT(2, Unit, "$Analysis")
                GlobalErrors.IOT(2, Unit, "")
                RunDatabase(k).Analysis_output(Unit)
            Next
        End If
        ' This $End is the line that stops ReadAllAnalyses. Without it a reader would run on into
        ' whatever follows in a unified file.
        GlobalErrors.IOT(2, Unit, "")
        GlobalErrors.IOT(2, Unit, "$End")
        GlobalErrors.IOT(2, Unit, "")
        Exit Sub

' Any runtime error during writing lands here. A notice is shown and the routine ends, so the
' output stops wherever the error struck and may lack $End.
ErrHand:
        MsgBox("Error reading analysis database has occurred (Read_All_Analysis)", vbOKCancel, "Notice")

    End Sub

    ''' <summary>
    ''' Scans lines and builds one UserInput per $Analysis marker until $End. The list and its count
    ''' start again from empty, so the records read are numbered from 1.
    ''' </summary>
    Sub ReadAllAnalyses(ByVal Unit As Integer, ByVal RegressionTest As Boolean)
        Dim line As String
        Dim k As Integer
        line = ""
        k = 0

        On Error GoTo ErrHand

        ' The count is zeroed and the array cut to one slot with Preserve. A file with no
        ' $Analysis lines therefore leaves the count at 0, while slot 1 may still hold an earlier
        ' object.
        If RegressionTest Then
            NumRegression = 0
            ReDim Preserve RegressionDatabase(1)
        Else
            NumDatabase = 0
            ReDim Preserve RunDatabase(1)

        End If

        ' There is no end-of-file test. If $End is missing, LineInput fails past the end and jumps
        ' to ErrHand; the records read before that stay in the array with their count.
        Do
            line = LineInput(Unit)
            ' The flag is only set True here, never cleared, so it stays set once any file read
            ' contains the marker.
            If line = "$CommandDriven" Then
                CommandDrivenAnalyses = True
            End If
            If line = "$Analysis" Then
                If RegressionTest Then
                    NumRegression = NumRegression + 1
                    ' The array grows by one per marker, so the index always equals the running
                    ' count. The next LineInput continues from wherever Analysis_input left the
                    ' unit.
                    ReDim Preserve RegressionDatabase(NumRegression)
                    RegressionDatabase(NumRegression) = New UserInput
                    RegressionDatabase(NumRegression).Analysis_input(Unit)
                Else
                    NumDatabase = NumDatabase + 1
                    ReDim Preserve RunDatabase(NumDatabase)
                    RunDatabase(NumDatabase) = New UserInput
                    RunDatabase(NumDatabase).Analysis_input(Unit)
                End If

            End If
            If line = "$End" Then
                Exit Sub
            End If

        Loop

        Exit Sub

ErrHand:
        MsgBox("Error reading file.")

    End Sub

    ''' <summary>
    ''' Loads or saves only the strength models, using the regression copy of the file when
    ''' Regression is True.
    ''' </summary>
    Sub IO_StrengthDatabaseFile(ByVal ioval As Integer, ByVal Regression As Boolean)
        Dim filename As String
        Dim UnitID As Integer
        ' Clearing first means the report after the close covers only problems from this transfer.
        GlobalErrors.Clear()

        If Regression Then
            filename = "StrengthModel_regress.db"

        Else
            filename = "StrengthModel.db"

        End If

        UnitID = GlobalErrors.Open_File_GetUnitID( _
            filename, _
            ioval, _
            "IO_StrengthDatabaseFile", _
            "Unable to open Strength.db file.", _
            "Ensure the file is present in the directory " & _
            "and that you have access permission.")

        If UnitID = 0 Then
            Exit Sub
        End If
        ' The command-driven routine records problems in GlobalErrors rather than showing them,
        ' and this wrapper reports them after closing.
        IO_StrengthDatabaseFile_CommandDriven(ioval, UnitID)

        GlobalErrors.Close_File_WithUnitID(UnitID)

        ' Errors are reported after the file is closed. Context and a recommended action naming
        ' the file and current directory are added, the report is shown, then cleared.
        If GlobalErrors.HasError Then
            GlobalErrors.AddError( _
                "IO_StrengthDatabaseFile", _
                "Error encountered when performing I/O with the " & _
                "Strength Resource data")
            GlobalErrors.RecommendedAction = "Check the file " & filename & _
                " in directory " & CurDir() & _
                " to ensure it is not corrupted."
            GlobalErrors.Show()
            GlobalErrors.Clear()
        End If

    End Sub

    ''' <summary>
    ''' For ioval 1, scans until $EndStrengthModels and creates a StrengthModel for each
    ''' $StrengthModel line. Every exit from the read loop leaves the routine, so the write code
    ''' below runs for any ioval other than 1.
    ''' </summary>
    Sub IO_StrengthDatabaseFile_CommandDriven(ByVal ioval As Integer, ByVal UnitID As Integer)
        Dim K As Integer
        Dim line As String


        If ioval = 1 Then
            NumStrength = 0
            ReDim Strength(0)
            Do
                ' Running out of lines before the end marker is recorded as an error rather than
                ' raised, which lets the wrapper report it with the file name.
                If EOF(UnitID) Then
                    GlobalErrors.AddError( _
                        "IO_StrengthDatabaseFile_CommandDriven", _
                        "Unexpected end-of-file reached when searching for next command.")
                    Exit Sub
                End If
                line = LineInput(UnitID)
                ' HasError reflects all of GlobalErrors, so an error recorded earlier by any code
                ' also stops the scan here.
                If GlobalErrors.HasError Then
                    GlobalErrors.AddError( _
                        "IO_StrengthDatabaseFile_CommandDriven", _
                        "Error encountered when reading control data from Strength Database")
                    Exit Sub
                End If

                If line = "$StrengthModel" Then
                    NumStrength = NumStrength + 1
                    ' Slot 0 stays unused. A failure in the third record is reported with Str(3),
                    ' which puts a leading space before positive numbers.
                    ReDim Preserve Strength(NumStrength)
                    Strength(NumStrength) = New StrengthModel
                    Strength(NumStrength).StrengthModel_input(UnitID)
                    If GlobalErrors.HasError Then
                        GlobalErrors.AddError( _
                            "IO_StrengthDatabaseFile_CommandDriven", _
                            "Error encountered when reading Strength Resource number " & Str(NumStrength))
                        Exit Sub
                    End If
                End If

                If line = "$EndStrengthModels" Then
                    Exit Sub
                End If
            Loop

        End If

        ' The trap is set only here, so runtime errors in the read branch above are not caught by
        ' this routine.
        On Error GoTo ErrHand
        ' Each model is written after banner text, which the reader skips, and its own
        ' $StrengthModel line; a count of 0 writes only $EndStrengthModels.
        For K = 1 To NumStrength
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "**************************************************** ")
            GlobalErrors.IOT(2, UnitID, "               StrengthModel                        ")
            GlobalErrors.IOT(2, UnitID, "**************************************************** ")
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "")
            GlobalErrors.IOT(2, UnitID, "$StrengthModel")
            GlobalErrors.IOT(2, UnitID, "")
            Strength(K).StrengthModel_output(UnitID)
        Next
        GlobalErrors.IOT(2, UnitID, "$EndStrengthModels")

        Exit Sub

ErrHand:
        MsgBox("WARNING: Error writing StrengthModel data")

    End Sub

    ''' <summary>
    ''' Follows the same choose-file, clear, open, transfer, close and report sequence as the
    ''' strength wrapper, for the PRV list.
    ''' </summary>
    Sub IO_PRVDatabaseFile(ByVal ioval As Integer, ByVal Regression As Boolean)
        Dim filename As String
        Dim UnitID As Integer
        If Regression Then
            filename = "PRV_regress.db"

        Else
            filename = "PRV.db"

        End If
        GlobalErrors.Clear()

        UnitID = GlobalErrors.Open_File_GetUnitID( _
            filename, _
            ioval, _
            "IO_PRVDatabaseFile", _
           "Unable to open " & filename & " file.", _
            "Ensure the file is present in the directory " & _
            "and that you have access permission.")
        If UnitID = 0 Then
            Exit Sub
        End If

        IO_PRVDatabaseFile_CommandDriven(ioval, UnitID)

        GlobalErrors.Close_File_WithUnitID(UnitID)

        If GlobalErrors.HasError Then
            GlobalErrors.AddError( _
                "IO_PRVDatabaseFile", _
                "Error encountered when performing I/O with the PRV Resource data")
            GlobalErrors.RecommendedAction = "Check the file " & filename & _
                " in directory " & CurDir() & _
                " to ensure it is not corrupted."
            GlobalErrors.Show()
            GlobalErrors.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Reads PRV records between $PRV markers until $EndPRVs when ioval is 1; otherwise writes the
    ''' whole list.
    ''' </summary>
    Sub IO_PRVDatabaseFile_CommandDriven(ByVal ioval As Integer, ByVal UnitID As Integer)
        Dim K As Integer
        Dim line As String
        If ioval = 1 Then
            NumPRVs = 0
            ' The count and array are reset before scanning, so the list holds only what this file
            ' contains.
            ReDim PRVs(0)
            On Error GoTo ErrHandRead
            Do
                If EOF(UnitID) Then
                    GlobalErrors.AddError( _
                        "IO_PRVDatabaseile_CommandDriven", _
                        "Unexpected end-of-file reached when searching for next command.")
                    Exit Sub
                End If
                line = LineInput(UnitID)
                If line = "$PRV" Then
                    NumPRVs = NumPRVs + 1
                    ReDim Preserve PRVs(NumPRVs)
                    PRVs(NumPRVs) = New PRV
                    PRVs(NumPRVs).PRV_input(UnitID)
                End If
                ' Unlike the strength reader, this check runs after every line, marker or not. An
                ' error present from before therefore stops the scan at the first line, reported
                ' with the current count.
                If GlobalErrors.HasError Then
                    GlobalErrors.AddError( _
                        "IO_PRVDatabaseFile_CommandDriven", _
                        "Error reading PRV Resource number " & NumPRVs)
                    Exit Sub
                End If
                If line = "$EndPRVs" Then
                    Exit Sub
                End If

            Loop
' Reached only through the trap, because every normal exit from the loop is an Exit Sub. After the
' message the routine ends; NumPRVs still counts a record whose read failed.
ErrHandRead:
            MsgBox("WARNING: Error readig PRV data")

        Else
            On Error GoTo ErrHandWrite
            ' Records are written in index order, each after its own $PRV line, which is the line
            ' the reader matches.
            For K = 1 To NumPRVs
                GlobalErrors.IOT(2, UnitID, " ")
                GlobalErrors.IOT(2, UnitID, "**************************************************** ")
                GlobalErrors.IOT(2, UnitID, "               PRV                                   ")
                GlobalErrors.IOT(2, UnitID, "**************************************************** ")
                GlobalErrors.IOT(2, UnitID, " ")
                GlobalErrors.IOT(2, UnitID, "")
                GlobalErrors.IOT(2, UnitID, "$PRV")
                GlobalErrors.IOT(2, UnitID, "")
                PRVs(K).PRV_output(UnitID)
            Next
            GlobalErrors.IOT(2, UnitID, "$EndPRVs")

            Exit Sub
ErrHandWrite:
            MsgBox("WARNING: Error writing PRV data")
        End If
    End Sub

    ''' <summary>
    ''' Same open, transfer, close and report steps as the other wrappers. GlobalErrors is not
    ''' cleared beforehand, so any error still recorded from earlier work also triggers the report
    ''' below.
    ''' </summary>
    Sub IO_TPSDataFile(ByVal ioval As Integer, ByVal Regression As Boolean)
        Dim filename As String
        Dim UnitID As Integer
        If Regression Then
            filename = "TPS_regress.db"

        Else
            filename = "TPS.db"
        End If

        UnitID = GlobalErrors.Open_File_GetUnitID( _
            filename, _
            ioval, _
            "IO_TPSDataFile", _
            "Unable to open " & filename & " file.", _
            "Ensure the file is present in the directory " & _
            "and that you have access permission.")
        If UnitID = 0 Then
            Exit Sub
        End If

        IO_TPSDatabaseFile_CommandDriven(ioval, UnitID)

        GlobalErrors.Close_File_WithUnitID(UnitID)

        If GlobalErrors.HasError Then
            GlobalErrors.AddError( _
                "IO_TPSDataFile", _
                "Error encountered when performing I/O with the " & _
                "Advanced TPS Resource data")
            GlobalErrors.RecommendedAction = "Check the file " & filename & _
                " in directory " & CurDir() & _
                " to ensure it is not corrupted."
            GlobalErrors.Show()
            GlobalErrors.Clear()
        End If


    End Sub


    ''' <summary>
    ''' One section holds three lists. $TPS, $Component and $RawMat each add a record to their own
    ''' array, and a bare $End ends the read.
    ''' </summary>
    Sub IO_TPSDatabaseFile_CommandDriven(ByVal ioval As Integer, ByVal UnitID As Integer)
        Dim K As Integer
        Dim line As String
        If ioval = 1 Then
            ' All three counts and arrays are reset together, so a reload never mixes old and new
            ' records.
            NumTPS = 0
            NumTPS_Component = 0
            NumTPS_RawMat = 0
            ReDim TPS(0)
            ReDim TPS_Component(0)
            ReDim TPS_RawMat(0)

            On Error GoTo ErrHandRead
            Do
                If EOF(UnitID) Then
                    GlobalErrors.AddError( _
                        "IO_TPSDatabaseFile_CommandDriven", _
                        "Unexpected end-of-file reached when searching for next command.")
                    Exit Sub
                End If
                line = LineInput(UnitID)
                If line = "$TPS" Then
                    NumTPS = NumTPS + 1
                    ReDim Preserve TPS(NumTPS)
                    TPS(NumTPS) = New TPSClass
                    TPS(NumTPS).TPS_input(UnitID)
                End If
                ' The error state is checked after each marker test. A failure is therefore
                ' reported against the list just read; an error in the second $Component record
                ' gives Component Resource number 2.
                If GlobalErrors.HasError Then
                    GlobalErrors.AddError( _
                        "IO_TPSDatabaseFile_CommandDriven", _
                        "Error reading TPS Resource number " & NumTPS)
                    Exit Sub
                End If

                If line = "$Component" Then
                    NumTPS_Component = NumTPS_Component + 1
                    ReDim Preserve TPS_Component(NumTPS_Component)
                    TPS_Component(NumTPS_Component) = New TPS_ComponentClass
                    TPS_Component(NumTPS_Component).TPS_Component_input(UnitID)

                End If
                If GlobalErrors.HasError Then
                    GlobalErrors.AddError( _
                        "IO_TPSDatabaseFile_CommandDriven", _
                        "Error reading Component Resource number " & NumTPS_Component)
                    Exit Sub
                End If

                If line = "$RawMat" Then
                    NumTPS_RawMat = NumTPS_RawMat + 1
                    ReDim Preserve TPS_RawMat(NumTPS_RawMat)
                    TPS_RawMat(NumTPS_RawMat) = New TPS_RawMatClass
                    TPS_RawMat(NumTPS_RawMat).TPS_RawMat_input(UnitID)
                End If
                If GlobalErrors.HasError Then
                    GlobalErrors.AddError( _
                        "IO_TPSDatabaseFile_CommandDriven", _
                        "Error reading Bulk Material Resource number " & NumTPS_RawMat)
                    Exit Sub
                End If

                If line = "$End" Then
                    Exit Sub
                End If
            Loop
' Reached only through the trap. After the message, the routine ends with whatever records were
' read.
ErrHandRead:
            MsgBox("WARNING: Error reading TPS data")
        Else
            On Error GoTo ErrHandWrite
            ' Writes TPS records, then components, then raw materials, each group under a banner
            ' the reader ignores. No per-record marker is written here, while the reader needs
            ' $TPS, $Component and $RawMat lines to rebuild records.
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "**************************************************** ")
            GlobalErrors.IOT(2, UnitID, "                  TPSs                               ")
            GlobalErrors.IOT(2, UnitID, "**************************************************** ")
            GlobalErrors.IOT(2, UnitID, " ")
            For K = 1 To NumTPS
                TPS(K).TPS_output(UnitID)
            Next
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "**************************************************** ")
            GlobalErrors.IOT(2, UnitID, "               Components                            ")
            GlobalErrors.IOT(2, UnitID, "**************************************************** ")
            GlobalErrors.IOT(2, UnitID, " ")
            For K = 1 To NumTPS_Component
                TPS_Component(K).TPS_Component_output(UnitID)
            Next
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "**************************************************** ")
            GlobalErrors.IOT(2, UnitID, "               Raw Materials                         ")
            GlobalErrors.IOT(2, UnitID, "**************************************************** ")
            GlobalErrors.IOT(2, UnitID, " ")
            For K = 1 To NumTPS_RawMat
                ' Raw materials named exactly "Default material" are left out of the file. After a
                ' reload the count is lower by the number skipped.
                If TPS_RawMat(K).Name <> "Default material" Then
                    TPS_RawMat(K).TPS_RawMat_output(UnitID)
                End If
            Next
            ' This bare $End is what stops the reader; in the unified file it comes before the
            ' analysis sections.
            GlobalErrors.IOT(2, UnitID, "$End")
            Exit Sub
ErrHandWrite:
            MsgBox("WARNING: Error writing TPS data")
        End If

    End Sub


    ''' <summary>
    ''' Reads or writes Insulations.db in the versioned layout: a version label, a count, then one
    ''' $NewEntry per record. Only one label is accepted, and only for reading, since a write stops
    ''' with a message after the open.
    ''' </summary>
    Sub IO_InsulationDataFile(ByVal ioval As Integer)
        Dim filename As String
        Dim UnitID As Integer
        Dim K As Integer
        filename = "Insulations.db"

        UnitID = GlobalErrors.Open_File_GetUnitID( _
            filename, _
            ioval, _
            "IO_InsulationDataFile", _
            "Unable to open " & filename & " file.", _
            "Ensure the file is present in the directory " & _
            "and that you have access permission.")
        If UnitID = 0 Then
            Exit Sub
        End If

        Dim IOVersion As String
        ' The label is read or written first, so the count and records follow it in the file.
        IOVersion = IO_Version(ioval, UnitID)

        If ioval = 2 Then
            ' For writes, the label compared below comes from the global Version rather than from
            ' the file.
            IOVersion = Version
        End If

        If IOVersion = "2004_002" Then
            If ioval = 2 Then
                MsgBox("BELVANEX no longer supports this format (2004_002) of Insulations.db.  Contact the developer.")
                Exit Sub
            Else
                ' The count is transferred before the loop so the loop bound is known. The array
                ' is then sized one past the count with Preserve.
                GlobalErrors.IOT(ioval, UnitID, NumInsulation)
                ReDim Preserve Insulation(NumInsulation + 1)
                For K = 1 To NumInsulation
                    ' On read each slot is given a new object before its data is transferred into
                    ' it; on write the existing objects are used.
                    If ioval = 1 Then
                        Insulation(K) = New InsulationClass
                    End If
                    GlobalErrors.IOT(ioval, UnitID, "$NewEntry")
                    Insulation(K).Insulation_IO_withVersionNumber(ioval, UnitID)
                    ' A failed record is reported at once with its index and the current
                    ' directory, then the routine returns.
                    If GlobalErrors.HasError Then
                        GlobalErrors.AddError( _
                            "IO_InsulationDataFile", _
                            "Error reading insulation number " & Str(K) & " in Insulations.db, directory " & _
                            CurDir)
                        GlobalErrors.RecommendedAction = "Check the file " & filename & _
                            " in directory " & CurDir() & _
                            " to ensure it is not corrupted."
                        GlobalErrors.Show()
                        GlobalErrors.Clear()
                        Exit Sub
                    End If
                Next
            End If
        Else
            ' Any other label is shown in a message, and the file is closed before returning.
            MsgBox("Bad database version number for Insulation Data File: " & IOVersion)
            GlobalErrors.Close_File_WithUnitID(UnitID)
            Exit Sub
        End If

        GlobalErrors.Close_File_WithUnitID(UnitID)

        If GlobalErrors.HasError Then
            GlobalErrors.AddError( _
                "IO_InsulationDataFile", _
                "Error encountered when performing I/O with the " & _
                "Basic TPS Resource data")
            GlobalErrors.RecommendedAction = "Check the file " & filename & _
                " in directory " & CurDir() & _
                " to ensure it is not corrupted."
            GlobalErrors.Show()
            GlobalErrors.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Reads InsulationClass records between $NewInsulation markers until $EndInsulations, or
    ''' writes a documentation header and all records.
    ''' </summary>
    Sub IO_InsulationDataFile_CommandDriven(ByVal ioval As Integer, ByVal UnitID As Integer)
       Dim K As Integer
       Dim line As String
       
        ' The trap covers both directions. Any runtime error, including LineInput past the end of
        ' the file, shows a message and empties the list to a count of 0.
        On Error GoTo ErrorTrap
        If ioval = 1 Then
            NumInsulation = 0
            Do
                line = LineInput(UnitID)
                ' End of file is not tested before the read. This check sees only errors already
                ' recorded in GlobalErrors.
                If GlobalErrors.HasError Then
                        GlobalErrors.AddError( _
                                "IO_InsulationDataFile_CommandDriven", "Unexpected end-Of-file reached When searching for next command.")
                    Exit Sub
                End If

                If line = "$NewInsulation" Then
                    NumInsulation = NumInsulation + 1
                    ReDim Preserve Insulation(NumInsulation)
                    Insulation(NumInsulation) = New InsulationClass
                    ' Insulation_IO reads or writes according to ioval, so the write branch below
                    ' calls the same routine.
                    Insulation(NumInsulation).Insulation_IO(ioval, UnitID)

                    If GlobalErrors.HasError Then
                        GlobalErrors.AddError( _
                            "IO_InsulationDataFile_CommandDriven", _
                            "Error reading insulation number " & Str(NumInsulation))
                        Exit Sub
                    End If
                End If
                If line = "$EndInsulations" Then
                    Exit Sub
                End If
            Loop
        Else
            ' Only ioval 2 writes; any value other than 1 or 2 does nothing.
            If ioval = 2 Then
                ' The header is free text. The reader acts only on exact marker lines, so the
                ' header can change as long as no line equals a marker.
                GlobalErrors.IOT(2, UnitID, " ")
                GlobalErrors.IOT(2, UnitID, "============================================================================ ")
                GlobalErrors.IOT(2, UnitID, " ")
                GlobalErrors.IOT(2, UnitID, "(Legacy) Insulation Data File for GUI ")
                GlobalErrors.IOT(2, UnitID, " ")
                GlobalErrors.IOT(2, UnitID, "This file is written and read by the GUI.  It consists of a series of legacy Insulation specifications. ")
                GlobalErrors.IOT(2, UnitID, " ")
                GlobalErrors.IOT(2, UnitID, "Rules: (1) All data is preceded by a $<command>. ")
                GlobalErrors.IOT(2, UnitID, "       (2) All other text is ignored by the input parser.")
                GlobalErrors.IOT(2, UnitID, "       (3) The GUI reads and writes this file.  Comments entered")
                GlobalErrors.IOT(2, UnitID, "           by hand will not be read (and thus will not be saved) by ")
                GlobalErrors.IOT(2, UnitID, "           the GUI.")
                GlobalErrors.IOT(2, UnitID, " ")
                GlobalErrors.IOT(2, UnitID, "Using the $<command> format, here is the basic order for an insulation:")
                GlobalErrors.IOT(2, UnitID, " ")
                GlobalErrors.IOT(2, UnitID, "1. No longer used")
                GlobalErrors.IOT(2, UnitID, "2. Name")
                GlobalErrors.IOT(2, UnitID, "3. - 18. Integers describing the legacy insulation setup")
                GlobalErrors.IOT(2, UnitID, " ")
                GlobalErrors.IOT(2, UnitID, "============================================================================ ")
                GlobalErrors.IOT(2, UnitID, " ")
                For K = 1 To NumInsulation
                    GlobalErrors.IOT(2, UnitID, " ")
                    GlobalErrors.IOT(2, UnitID, "$NewInsulation")

                    Insulation(K).Insulation_IO(ioval, UnitID)

                Next
                GlobalErrors.IOT(2, UnitID, " ")
                GlobalErrors.IOT(2, UnitID, "========================================= ")
                ' The end marker sits between rule lines, which the reader passes over like any
                ' other unmatched text.
                GlobalErrors.IOT(2, UnitID, "$EndInsulations")
                GlobalErrors.IOT(2, UnitID, "========================================= ")

                GlobalErrors.IOT(2, UnitID, " ")
            End If
        End If

            Exit Sub
ErrorTrap:
            MsgBox("I/O error with Insulations.db in directory " & CurDir)
            NumInsulation = 0
            ReDim Insulation(0)
            Exit Sub

    End Sub

    ''' <summary>
    ''' On read the version label is checked first. Three old labels are rejected with a message and
    ''' the file is closed; any other label goes to the command-driven reader.
    ''' </summary>
    Sub IO_LadingDataFile(ByVal ioval As Integer)
        Dim filename, IOVersion As String
        Dim UnitID As Integer
        filename = "Ladings.db"

        UnitID = GlobalErrors.Open_File_GetUnitID( _
            filename, _
            ioval, _
            "IO_LadingDataFile", _
            "Unable to open " & filename & " file.", _
            "Ensure the file is present in the directory " & _
            "and that you have access permission.")
        If UnitID = 0 Then
            Exit Sub
        End If

        If ioval = 1 Then
            IOVersion = IO_Version(ioval, UnitID)
            If IOVersion = "Beta" Or IOVersion = "2004_001" Or IOVersion = "2004_002" Then
                MsgBox("Your Ladings.db file is an old format that is no longer supported.")
                GlobalErrors.Close_File_WithUnitID(UnitID)
            Else
                IO_LadingDataFile_CommandDriven(ioval, UnitID)
                GlobalErrors.Close_File_WithUnitID(UnitID)
                If GlobalErrors.HasError Then
                    GlobalErrors.AddError( _
                        "IO_LadingDataFile", _
                        "Error encountered when performing I/O with the " & _
                        "Lading Resource data")
                    GlobalErrors.RecommendedAction = "Check the file " & filename & _
                        " in directory " & CurDir() & _
                        " to ensure it is not corrupted."
                    GlobalErrors.Show()
                    GlobalErrors.Clear()
                End If
            End If
         ElseIf ioval = 2 Then
            ' Writes go straight to the command-driven routine with no version label, which is the
            ' format the read branch expects after its label check.
            IO_LadingDataFile_CommandDriven(ioval, UnitID)
            GlobalErrors.Close_File_WithUnitID(UnitID)

      Else
         ' Any ioval other than 1 or 2 shows this message, and the End statement then stops the
         ' whole application.
         MsgBox("Error in IO_LadingDataFile: Bad indicator for ioval state.  " & vbLf & _
            "Contact Alex Sample at 555-0100 or alex@sample-consulting.example.")
         End
         MsgBox("Error opening Ladings.db file", vbOKOnly, "Error")
      End If
    End Sub

    ''' <summary>
    ''' Reads LadingData records between $NextLading markers until $EndLadings, or writes a
    ''' documentation header and every record.
    ''' </summary>
    Sub IO_LadingDataFile_CommandDriven(ByVal ioval As Integer, ByVal UnitID As Integer)
        Dim K As Integer
        Dim line As String
        If ioval = 1 Then
            ' Only the count is reset. The array keeps its old size until the first ReDim
            ' Preserve, so an empty file leaves old objects beyond a count of 0.
            NumLading = 0
            Do
                ' Running out of lines before $EndLadings is recorded as an error for the wrapper
                ' to report.
                If EOF(UnitID) Then
                    GlobalErrors.AddError( _
                        "IO_LadingDataFile_CommandDriven", _
                        "Unexpected end-of-file reached.")
                    Exit Sub
                End If
                line = LineInput(UnitID)
                If line = "$NextLading" Then
                    NumLading = NumLading + 1
                    ReDim Preserve Lading(NumLading)
                    Lading(NumLading) = New LadingData
                    ' IO_to_TS_CommandDriven reads or writes according to ioval, so the write loop
                    ' below calls it too.
                    Lading(NumLading).IO_to_TS_CommandDriven(ioval, UnitID)
                    If GlobalErrors.HasError Then
                        GlobalErrors.AddError( _
                            "IO_LadingDataFile_CommandDriven", _
                            "Error reading $NextLading.")
                        Exit Sub
                    End If
                End If
                If line = "$EndLadings" Then
                    Exit Sub
                End If

            Loop
        ElseIf ioval = 2 Then
            ' The lines up to the rule are documentation only; the reader skips them because none
            ' equals a marker.
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "============================================================================ ")
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "Lading Data File for GUI ")
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "This file is written and read by the GUI.  It consists of a series of ladings ")
            GlobalErrors.IOT(2, UnitID, "specifications. ")
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "Rules: (1) All data is preceded by a $<command>. ")
            GlobalErrors.IOT(2, UnitID, "       (2) All other text is ignored by the input parser.")
            GlobalErrors.IOT(2, UnitID, "       (3) The GUI reads and writes this file.  Comments entered")
            GlobalErrors.IOT(2, UnitID, "           by hand will not be read (and thus will not be saved) by ")
            GlobalErrors.IOT(2, UnitID, "           the GUI.")
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "Using the $<command> format, here is the basic order for a lading:")
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "1. Name ")
            GlobalErrors.IOT(2, UnitID, "2. Molecular Weight for pure substance or solute ")
            GlobalErrors.IOT(2, UnitID, "3. Molecular Weight of the solvent")
            GlobalErrors.IOT(2, UnitID, "4. TypeCode ")
            GlobalErrors.IOT(2, UnitID, "      = 0 ---> Substance = false (It's a solution)")
            GlobalErrors.IOT(2, UnitID, "      = 1 ---> Substance = true")
            GlobalErrors.IOT(2, UnitID, "      = 2 ---> A Default lading, automatically a substance")
      GlobalErrors.IOT(2, UnitID, "      = 3 ---> Is based on a default lading, automatically a substance")
      GlobalErrors.IOT(2, UnitID, "5. The critical temperature information, whether the lading has one and")
            GlobalErrors.IOT(2, UnitID, "   what that value is.")
            GlobalErrors.IOT(2, UnitID, "6. Number of Properties (Will be 9; 9 for each concentration level. ")
            GlobalErrors.IOT(2, UnitID, "7. Concentrations")
            GlobalErrors.IOT(2, UnitID, "     These ten entries are the five low concentration values followed by")
            GlobalErrors.IOT(2, UnitID, "     the five high concentration values for solutions, as displayed in  ")
            GlobalErrors.IOT(2, UnitID, "     the GUI.")
            GlobalErrors.IOT(2, UnitID, "8. Property Values ")
            GlobalErrors.IOT(2, UnitID, "     The property values must be interpreted carefully.  Some of the values")
            GlobalErrors.IOT(2, UnitID, "     are dummies and are ignored.  There are 9 properties listed under the")
            GlobalErrors.IOT(2, UnitID, "     LoCProps (low concentration) heading and 9 more under the HiCProps")
            GlobalErrors.IOT(2, UnitID, "     heading.  But not all 9 under each heading get used by the code.")
            GlobalErrors.IOT(2, UnitID, "     Nevertheless, the GUI expects all 9 to be present and so when editing ")
            GlobalErrors.IOT(2, UnitID, "     this file by hand, be sure that you keep them for each lading.")
            GlobalErrors.IOT(2, UnitID, "   ")
            GlobalErrors.IOT(2, UnitID, "   For pure substances only these are used")
            GlobalErrors.IOT(2, UnitID, "   ")
            GlobalErrors.IOT(2, UnitID, "     LoCProps      HiCProps  ")
            GlobalErrors.IOT(2, UnitID, "     --------      --------  ")
            GlobalErrors.IOT(2, UnitID, "     1st ")
            GlobalErrors.IOT(2, UnitID, "     2nd ")
            GlobalErrors.IOT(2, UnitID, "     3rd ")
            GlobalErrors.IOT(2, UnitID, "     4th ")
            GlobalErrors.IOT(2, UnitID, "      ")
            GlobalErrors.IOT(2, UnitID, "     6th ")
            GlobalErrors.IOT(2, UnitID, "      ")
            GlobalErrors.IOT(2, UnitID, "     8th ")
            GlobalErrors.IOT(2, UnitID, "   ")
            GlobalErrors.IOT(2, UnitID, "   For example, under LoCProp you will see two VaporPressure")
            GlobalErrors.IOT(2, UnitID, "   entries.  One is the 4th property; the other is the 5th.  Ignore the 5th.")
            GlobalErrors.IOT(2, UnitID, "   For a pure substance, all $HiCProp entries are ignored.")
            GlobalErrors.IOT(2, UnitID, "   ")
            GlobalErrors.IOT(2, UnitID, "   For solutions the following are used:")
            GlobalErrors.IOT(2, UnitID, "   ")
            GlobalErrors.IOT(2, UnitID, "     LoCProps      HiCProps  ")
            GlobalErrors.IOT(2, UnitID, "     --------      --------  ")
            GlobalErrors.IOT(2, UnitID, "     1st           1st ")
            GlobalErrors.IOT(2, UnitID, "     2nd           2nd ")
            GlobalErrors.IOT(2, UnitID, "     3rd           3rd ")
            GlobalErrors.IOT(2, UnitID, "     4th           4th ")
            GlobalErrors.IOT(2, UnitID, "     5th           5th ")
            GlobalErrors.IOT(2, UnitID, "     6th               ")
            GlobalErrors.IOT(2, UnitID, "     7th               ")
            GlobalErrors.IOT(2, UnitID, "     8th               ")
            GlobalErrors.IOT(2, UnitID, "     9th               ")
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "   Watching how the GUI behaves for pure substances and solutions can help")
            GlobalErrors.IOT(2, UnitID, "   explain how the data is used.")
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "   For each property inside each lading, the format is as follows: ")
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "      (a) Number of datapoints in the table")
            GlobalErrors.IOT(2, UnitID, "      (b) The points, listed as follows:")
            GlobalErrors.IOT(2, UnitID, "                T1  ")
            GlobalErrors.IOT(2, UnitID, "                Value at T1")
            GlobalErrors.IOT(2, UnitID, "                T2  ")
            GlobalErrors.IOT(2, UnitID, "                Value at T2")
            GlobalErrors.IOT(2, UnitID, "                ...etc...")
            GlobalErrors.IOT(2, UnitID, "      (c) PolyOrTable (2 is tabular data, 1 is polynomial data)")
            GlobalErrors.IOT(2, UnitID, "      (d) Three coefficients of the polynomial (always present)")
            GlobalErrors.IOT(2, UnitID, "      (e) The min-max temperature range over which the polynomial")
            GlobalErrors.IOT(2, UnitID, "          is valid (always present)")
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "============================================================================ ")
            GlobalErrors.IOT(2, UnitID, " ")
      ' Each record follows its own $NextLading line. $EndLadings closes the list, so in the
      ' unified file the next section starts right after it.
      For K = 1 To NumLading
         GlobalErrors.IOT(2, UnitID, " ")
         GlobalErrors.IOT(2, UnitID, " ")
         GlobalErrors.IOT(2, UnitID, " ")
         GlobalErrors.IOT(2, UnitID, "========================================= ")
         GlobalErrors.IOT(2, UnitID, "$NextLading")
         GlobalErrors.IOT(2, UnitID, "========================================= ")
         GlobalErrors.IOT(2, UnitID, " ")
         Lading(K).IO_to_TS_CommandDriven(ioval, UnitID)
      Next
      GlobalErrors.IOT(2, UnitID, " ")
      GlobalErrors.IOT(2, UnitID, "========================================= ")
      GlobalErrors.IOT(2, UnitID, "$EndLadings")
      GlobalErrors.IOT(2, UnitID, "========================================= ")
      GlobalErrors.IOT(2, UnitID, " ")
      Else
      End If
   End Sub

   ''' <summary>
   ''' The Boolean result of the command-driven function is ignored. Success is judged only by
   ''' GlobalErrors after the close.
   ''' </summary>
   Sub IO_SpeciesDataFile(ByVal ioval As Integer)

      Dim filename As String
      Dim UnitID As Integer
      filename = "Species.db"

      UnitID = GlobalErrors.Open_File_GetUnitID( _
          filename, _
          ioval, _
          "IO_SpeciesDataFile", _
          "Unable to open " & filename & " file.", _
          "Ensure the file is present in the directory " & _
          "and that you have access permission.")
      If UnitID = 0 Then
         Exit Sub
      End If

      ' The read and write paths differ only in the error report, which is made for reads alone;
      ' other ioval values leave the file open.
      If ioval = 1 Then
         IO_SpeciesDataFile_CommandDriven(ioval, UnitID)
         GlobalErrors.Close_File_WithUnitID(UnitID)
         If GlobalErrors.HasError Then
            GlobalErrors.AddError( _
                  "IO_SpeciesDataFile", _
                  "Error encountered when performing I/O with the " & _
                  "Species Resource data")
            GlobalErrors.RecommendedAction = "Check the file " & filename & _
                  " in directory " & CurDir() & _
                  " to ensure it is not corrupted."
            GlobalErrors.Show()
            GlobalErrors.Clear()
         End If
      ElseIf ioval = 2 Then
         IO_SpeciesDataFile_CommandDriven(ioval, UnitID)
         GlobalErrors.Close_File_WithUnitID(UnitID)

      Else
      End If
   End Sub

   Function IO_SpeciesDataFile_CommandDriven(ByVal ioval As Integer, ByVal UnitID As Integer) As Boolean
      Dim K As Integer
      Dim line As String
      ' Returns True on success. The error trap applies in both directions. Any runtime error,
      ' whether reading or writing, empties the in-memory species list to a count of zero.
      On Error GoTo ErrorTrap
      If ioval = 1 Then
         ' The count is reset, and the array grows with Preserve from the first record on.
         NumSpecies = 0
         Do
            ' Running out of lines before $EndSpecies records an error and leaves with the default
            ' False result.
            If EOF(UnitID) Then
               GlobalErrors.AddError( _
                  "IO_SpeciesDataFile_CommandDriven", _
                  "Unexpected end-of-file reached when searching for next command.")
               Exit Function
            End If
            line = LineInput(UnitID)
            If line = "$NextSpecies" Then
               NumSpecies = NumSpecies + 1
               ReDim Preserve Species(NumSpecies)
               Species(NumSpecies) = New SpeciesData
               Species(NumSpecies).IO_to_TS_CommandDriven(ioval, UnitID)
            End If

            ' As in the PRV reader, this check runs after every line. The count in the message is
            ' the record in progress, or the last one read.
            If GlobalErrors.HasError Then
               GlobalErrors.AddError( _
                  "IO_SpeciesDataFile_CommandDriven", _
                  "Error reading Species Resource number " & NumSpecies)
               Exit Function
            End If

            ' The only successful exit from the read loop.
            If line = "$EndSpecies" Then
               Return True
            End If

         Loop
      ElseIf ioval = 2 Then
         GlobalErrors.IOT(2, UnitID, " ")
         GlobalErrors.IOT(2, UnitID, "============================================================================ ")
         GlobalErrors.IOT(2, UnitID, " ")
         GlobalErrors.IOT(2, UnitID, "Species Data File for GUI ")
         GlobalErrors.IOT(2, UnitID, " ")
         GlobalErrors.IOT(2, UnitID, "This file is written and read by the GUI.  It consists of a series of species. ")
         GlobalErrors.IOT(2, UnitID, " ")
         GlobalErrors.IOT(2, UnitID, "Rules: (1) All data is preceded by a $<command>. ")
         GlobalErrors.IOT(2, UnitID, "       (2) All other text is ignored by the input parser.")
         GlobalErrors.IOT(2, UnitID, "       (3) The GUI reads and writes this file.  Comments entered")
         GlobalErrors.IOT(2, UnitID, "           by hand will not be read (and thus will not be saved) by ")
         GlobalErrors.IOT(2, UnitID, "           the GUI.")
         GlobalErrors.IOT(2, UnitID, " ")
         GlobalErrors.IOT(2, UnitID, "Using the $<command> format, here is the basic order for a species:")
         GlobalErrors.IOT(2, UnitID, " ")
         GlobalErrors.IOT(2, UnitID, "1. Name ")
         GlobalErrors.IOT(2, UnitID, "2. Molecular Weight")
         GlobalErrors.IOT(2, UnitID, "3. $<property name>  (e.g., VaporPressure)")
         GlobalErrors.IOT(2, UnitID, "   number of points")
         GlobalErrors.IOT(2, UnitID, "   Temperature[1]  ,  <property value>[1]")
         GlobalErrors.IOT(2, UnitID, "   Temperature[2]  ,  <property value>[2]")
         GlobalErrors.IOT(2, UnitID, "   Temperature[3]  ,  <property value>[3]")
         GlobalErrors.IOT(2, UnitID, "          .                   .          ")
         GlobalErrors.IOT(2, UnitID, "          .                   .          ")
         GlobalErrors.IOT(2, UnitID, "          .                   .          ")
         GlobalErrors.IOT(2, UnitID, "   Temperature[N]  ,  <property value>[N] , where N = number of points")
         GlobalErrors.IOT(2, UnitID, " ")
         GlobalErrors.IOT(2, UnitID, "============================================================================ ")
         GlobalErrors.IOT(2, UnitID, " ")
         ' Each record is written after its own $NextSpecies line, which is what the reader
         ' matches.
         For K = 1 To NumSpecies
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "========================================= ")
            GlobalErrors.IOT(2, UnitID, "$NextSpecies")
            GlobalErrors.IOT(2, UnitID, "========================================= ")
            GlobalErrors.IOT(2, UnitID, " ")
            Species(K).IO_to_TS_CommandDriven(ioval, UnitID)
         Next
         GlobalErrors.IOT(2, UnitID, " ")
         GlobalErrors.IOT(2, UnitID, "========================================= ")

         GlobalErrors.IOT(2, UnitID, "$EndSpecies")
         GlobalErrors.IOT(2, UnitID, "========================================= ")
         GlobalErrors.IOT(2, UnitID, " ")
      Else
      End If

      ' Reached after writing, and also for any ioval other than 1 or 2, which do nothing but
      ' still return True.
      Return True
' Reaching Exit Function without setting a value returns False, so a trapped error always reports
' failure.
ErrorTrap:
      MsgBox("I/O error with Species.db in directory " & CurDir)
      NumSpecies = 0
      ReDim Species(0)
      Exit Function
   End Function

   ''' <summary>
   ''' Transfers three fields of a UserInput in a fixed order (idsc, usum, SprayonCoverage) in the
   ''' direction ioval gives. Reading and writing must keep this order for the fields to line up.
   ''' </summary>
   Sub IO_To_TS_Version_2004_002(ByVal ioval As Integer, ByVal unit As Integer, ByVal subject As UserInput)
      GlobalErrors.IOT(ioval, unit, subject.idsc)
      GlobalErrors.IOT(ioval, unit, subject.usum)
      GlobalErrors.IOT(ioval, unit, subject.SprayonCoverage)
   End Sub

End Module
