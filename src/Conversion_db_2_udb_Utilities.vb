' BackupdbFiles.vb contains:
'      Public Class Conversion_db_2_udb_Utilities


Public Class Conversion_db_2_udb_Utilities

    ''' <summary>
    ''' Number of names from dbFiles found by the last Count_db_files call, from 0 to 8.
    ''' </summary>
    Public numThatExist As Integer
    ''' <summary>
    ''' Both arrays run from 0 to 8, but only indices 1 to 8 are used. The same index pairs a file
    ''' name with its found flag.
    ''' </summary>
    Public dbFiles(8) As String
    Public dbExist(8) As Boolean
    ''' <summary>
    ''' Set once in the constructor, so AutoGenBackupDir and AutoGen_udb_filename share one time
    ''' stamp for the life of this object.
    ''' </summary>
    Public DateTimeEntered As String
    Public LF As String
    Public MessageForUser As String

    Public Sub New()

        LF = vbLf
        MessageForUser = ""

        DateTimeEntered = DateTimeString()

        dbFiles(1) = "Ladings.db"
        dbFiles(2) = "Insulations.db"
        dbFiles(3) = "TPS.db"
        dbFiles(4) = "StrengthModel.db"
        dbFiles(5) = "PRV.db"
        dbFiles(6) = "Species.db"
        dbFiles(7) = "Analyses.db"
        dbFiles(8) = "Regression.db"

    End Sub
    ''' <summary>
    ''' Joins the current date and time with "_". It then turns the first three "/" and ":" into "-"
    ''' and the first space into "_", so the text can go in a file or directory name.
    ''' </summary>
    Public Function DateTimeString() As String

        DateTimeString = Today() + "_" + TimeOfDay()

        DateTimeString = Replace(DateTimeString, "/", "-", 1, 3)
        DateTimeString = Replace(DateTimeString, " ", "_", 1, 1)
        DateTimeString = Replace(DateTimeString, ":", "-", 1, 3)


    End Function
    ''' <summary>
    ''' Gives DefaultParent\dbBackup_&lt;stamp&gt;\ with a trailing backslash. The argument is
    ''' passed ByRef but is not changed.
    ''' </summary>
    Public Function AutoGenBackupDir(ByRef defaultParentDir As String) As String
        AutoGenBackupDir = defaultParentDir + "\dbBackup_" + DateTimeEntered + "\"

    End Function
    Public Function AutoGen_udb_filename(ByRef defaultParentDir As String) As String
        AutoGen_udb_filename = defaultParentDir + "\Created_" + DateTimeEntered + ".udb"

    End Function
    ''' <summary>
    ''' Clears every flag and the count before checking, so a second call does not keep results from
    ''' an earlier directory. Open_Each_db_File_Separately, message_NotAll_db_FilesArePresent and
    ''' Backup_db_Files all read dbExist, so this must run first.
    ''' </summary>
    Public Sub Count_db_files(ByVal DirName As String) ' Does not start at 0 as index, it starts at 1

        dbExist(1) = False ' ladings
        dbExist(2) = False ' insulation
        dbExist(3) = False 'tps
        dbExist(4) = False 'strengthmodel
        dbExist(5) = False 'prv
        dbExist(6) = False 'species
        dbExist(7) = False 'analyses ' run
        dbExist(8) = False 'regression

        numThatExist = 0
        Dim i As Integer

        For i = 1 To 8
            If My.Computer.FileSystem.FileExists(DirName + "\" + dbFiles(i)) Then
                numThatExist += 1
                dbExist(i) = True
            End If
        Next i
    End Sub
    Public Sub Open_Each_db_File_Separately() ' Not a problem if one is not opened, as its associated data type is not necessary

        ' Any error raised by one of the IO calls below is ignored, and the next line runs.
        On Error Resume Next
        If dbExist(1) Then IO_LadingDataFile(1)
        If dbExist(2) Then IO_InsulationDataFile(1)
        If dbExist(3) Then IO_TPSDataFile(1, False)
        If dbExist(4) Then IO_StrengthDatabaseFile(1, False)
        If dbExist(5) Then IO_PRVDatabaseFile(1, False)
        If dbExist(6) Then IO_SpeciesDataFile(1)

        If dbExist(8) Then IO_RegressionDatabaseFile(1)

        ' CurrentDBID is set to 1 just before the run file (index 7) is read. The run file is
        ' loaded last, after the regression file.
        CurrentDBID = 1
        If dbExist(7) Then IO_RunDatabaseFile(1)

    End Sub
    ''' <summary>
    ''' Calls Convert_LIBRARY_to_LIST on TPS entries 1 through NumTPS. It then empties the component
    ''' list: the count becomes zero and the array keeps only element 0.
    ''' </summary>
    Public Sub ConvertTPSdata()
        Dim i As Integer

        For i = 1 To NumTPS
            TPS(i).Convert_LIBRARY_to_LIST()
        Next i

        'These are the ones not yet converted:
        NumTPS_Component = 0
        ReDim TPS_Component(0)


    End Sub
    Public Function message_NotAll_db_FilesArePresent(ByVal DirectoryToPut_db_Files As String) As String
        Dim i As Integer
        Dim NumMissingdb_Files As Integer
        Dim NamesdbFiles As String

        NumMissingdb_Files = 0
        NamesdbFiles = ""
        Dim message As String

        ' Numbers only the missing files, in dbFiles order. For example, if only Species.db and
        ' Regression.db are absent, the list reads "1. Species.db" then "2. Regression.db".
        For i = 1 To 8
            If dbExist(i) = False Then
                NumMissingdb_Files += 1
                NamesdbFiles += "   " & NumMissingdb_Files & ".  " & dbFiles(i) & vbLf
            End If

        Next i

        message = ""
        message = message & "Before continuing with converting your *.db files, note that you are " _
                  & "missing one Or more.  This may Not be a problem, And it may be simply " _
                  & "because you are transitioning from a version of BELVANEX that did Not " _
                  & "yet use that/those file(s).  For example, BELVANEX 4.0 did Not use the " _
                  & "Species.db file.  Also, it is okay if Regression.db is missing." & vbLf
        message = message & vbLf
        message = message & "You are missing the following:   " & vbLf & vbLf
        message = message & NamesdbFiles
        message = message & vbLf
        message = message & "Would you Like to proceed with BELVANEX attempting to convert the db " _
                  & "files that you do have? " & vbLf
        message = message & vbLf
        message = message & "Remember, your *.db files will be copied to " & vbLf
        message = message & vbLf
        message = message & DirectoryToPut_db_Files & vbLf
        message = message & vbLf
        message = message & " if you choose to proceed." & vbLf
        message = message & vbLf
        message = message & "(Recommended response:  Yes)" & vbLf

        ' Only returns the text. Showing it and reading the user's answer are left to the caller.
        message_NotAll_db_FilesArePresent = message

    End Function
    ''' <summary>
    ''' Files are moved, not copied, and only those flagged in dbExist. The source is the bare file
    ''' name, so it is found in the current working directory.
    ''' </summary>
    Public Sub Backup_db_Files(ByVal DirName As String)
        Dim i As Integer

        If My.Computer.FileSystem.DirectoryExists(DirName) = False Then
            MkDir(DirName)
        End If

        For i = 1 To 8
            If dbExist(i) = True Then
                If My.Computer.FileSystem.FileExists(DirName + "\" + dbFiles(i)) Then
                    ' If the user answers No, the existing backup is kept and the source file
                    ' stays where it is.
                    If MsgBox("File " + dbFiles(i) + " already exists in " + DirName + "\.  Overwrite?", vbYesNo, "Query") = MsgBoxResult.Yes Then
                        My.Computer.FileSystem.DeleteFile(DirName + "\" + dbFiles(i))
                        My.Computer.FileSystem.MoveFile(dbFiles(i), DirName + "\" + dbFiles(i))
                    End If
                Else
                    My.Computer.FileSystem.MoveFile(dbFiles(i), DirName + "\" + dbFiles(i))
                End If
            End If
        Next i


    End Sub


End Class
