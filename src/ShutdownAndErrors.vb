' On shutdown, saves preferences, refreshes the run grid, offers to save the unified database if
' it differs from the file on disk, releases that file's lock, deletes this session's backup
' copies and ends the process. SaveChangesPrompt finds changes by writing the in-memory database
' to a temporary file and comparing it line by line with the saved file. ReadCompErrorMessages
' reads through the current error log, capped at 300 lines.
Option Strict Off
Option Explicit On
Imports System.IO
Module ShutdownAndErrors
    Public Sub ShutDown()
        TheUser.IO_Prefs(2)

        DisplayRunDatabase(Main.Grid1)
        SaveChangesPrompt()
        GlobalErrors.Unlock_File_WithName(CurrentUnifiedDBFile)

        ' Backup names end with this session's timestamp, so only this session's copies are
        ' removed; all except the Ladings backup are resolved against the current directory.
        SafeDelete("Insulations_backup.db" & ThisSessionDateTime)
        SafeDelete("TPS_backup.db" & ThisSessionDateTime)
        SafeDelete(UserDir & "\Ladings_backup.db" & ThisSessionDateTime)
        SafeDelete("Species_backup.db" & ThisSessionDateTime)
        SafeDelete("Strength_backup.db" & ThisSessionDateTime)
        SafeDelete("PRD_backup.db" & ThisSessionDateTime)
        End
    End Sub
    Public Sub SafeDelete(FileName As String)
        ' Checking first means a missing file is skipped instead of raising an exception.
        If My.Computer.FileSystem.FileExists(FileName) Then
            My.Computer.FileSystem.DeleteFile(FileName)
        End If
    End Sub
    Public Sub SaveChangesPrompt()
        Dim tmpfn = UserDir & "\tmp" & ThisSessionDateTime
        IO_UnifiedDatabaseFile(tmpfn, 2)
        GlobalErrors.Unlock_File_WithName(tmpfn)
        Dim IsDifferent As Boolean = False
        ' If no saved file exists there is nothing to compare, so no prompt appears and the
        ' temporary file is simply deleted.
        If (My.Computer.FileSystem.FileExists(CurrentUnifiedDBFile)) Then
            Dim tmpReader As StreamReader = New StreamReader(tmpfn)
            Dim savedReader As StreamReader = New StreamReader(CurrentUnifiedDBFile)
            Dim tmpfnTXT As String = tmpReader.ReadToEnd
            Dim tmpkTXT As String = savedReader.ReadToEnd

            tmpReader.Close()
            savedReader.Close()

            Dim tmpfnLines() As String = tmpfnTXT.Split(vbLf)
            ' The temporary text is split on LF and the saved text on CR, and then the other
            ' character is stripped from each piece, so CRLF text lines up: "a\r\nb" splits into
            ' "a\r","b" and "a","\nb", and both clean to "a","b".
            Dim tmpkLines() As String = tmpkTXT.Split(vbCr)

            If tmpfnLines.Length <> tmpkLines.Length Then
                IsDifferent = True
            End If
            If Not IsDifferent Then
                For i = 0 To tmpfnLines.Length - 1
                    Dim Line1 As String = tmpfnLines(i).Replace(vbCr, "")
                    Dim Line2 As String = tmpkLines(i).Replace(vbLf, "")
                    If Line1 <> Line2 Then
                        IsDifferent = True
                    End If
                Next
            End If

            If IsDifferent Then
                If MsgBoxResult.Yes = MsgBox("Save the current udb file?", MsgBoxStyle.YesNo) Then
                    IO_UnifiedDatabaseFile(CurrentUnifiedDBFile, 2)
                End If
            End If
        End If
        SafeDelete(tmpfn)
    End Sub

    Public Function ReadCompErrorMessages() As Boolean
        Dim ErrLogStream As Object
        Dim tmp3 As String = ""
        If Not OpenTextStream(1, CurrentErrorLog, ErrLogStream) Then
            ReadCompErrorMessages = False
        Else
            Dim ReturnText As String = "" 'should inlude all higher error messages
            Dim count As Integer = 0
            Do Until ErrLogStream.AtEndOfStream
                count += 1
                ' Stops after 300 lines with a warning, but the function still returns True.
                If count > 300 Then
                    MsgBox("Over 300 lines in ErrorLog file.  Something is wrong.", vbOKOnly, "Internal Error")
                    Exit Do
                End If
                GlobalErrors.IOT(1, ErrLogStream, tmp3)
                ReturnText = ReturnText & tmp3 & vbLf
            Loop
            ReadCompErrorMessages = True
            ErrLogStream.Close()
        End If
    End Function
End Module
