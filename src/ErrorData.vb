''' <summary>
''' File modes passed to ErrorData.Open_File_GetUnitID and ErrorData.IOT.
''' </summary>
Public Enum Keyword
    READ_v1 = 1
    WRITE_v1 = 2
End Enum

Public Enum numIO_Files
    write_sequential_file = 2
End Enum

''' <summary>
''' Collects errors for the user (GlobalErrors) and does the program's file I/O on VB file
''' numbers. A .udb file in use is marked by a lock file, its full name plus "_BELVANEX_LOCK",
''' holding the owner's name. Locks this session made never block it.
''' </summary>
Public Class ErrorData
    Public RecommendedAction As String = ""
    ' Set by AddError; readers of it reset it themselves.
    Public HasNewError As Boolean = False

    Public Standard_LoadBackup_Error As String = "Unable to write a backup of the current setups, so Cancel will not be able to restore them."
    Public Standard_LoadBackup_Action As String = "Ensure you have access to the BELVANEX_Net_UserFiles directory.  If this problem persists, contact the developer."
    Public Standard_CancelButton_Error As String = "Unable to read the backup of the setups, so Cancel could not restore them."
    Public Standard_CancelButton_Action As String = "Your changes were not undone.  Ensure you have access to the BELVANEX_Net_UserFiles directory.  If this problem persists, contact the developer."

    Private Errors As New List(Of String)
    ' Lock files made by this session, and the lock of each open unit that has one.
    Private OwnLocks As New List(Of String)
    Private UnitLocks As New Dictionary(Of Integer, String)

    ''' <summary>
    ''' Mode 1 opens an existing file for reading, mode 2 creates or overwrites it. Returns the VB
    ''' file number, or 0 after reporting the failure (nothing is shown when ErrText is empty).
    ''' </summary>
    Public Function Open_File_GetUnitID(ByVal FileName As String, ByVal Mode As Integer, ByVal Caller As String, ByVal ErrText As String, ByVal ActionText As String) As Integer
        Dim LockFile As String = ""
        Dim Unit As Integer
        Try
            If LCase(System.IO.Path.GetExtension(FileName)) = ".udb" Then
                LockFile = System.IO.Path.GetFullPath(FileName) & "_BELVANEX_LOCK"
                If System.IO.File.Exists(LockFile) And Not OwnLocks.Contains(LockFile) Then
                    ' Another session holds the file: the lock message is the report.
                    If ErrText <> "" Then
                        Dim MLMsg As New Manage_LOCK_message
                        MLMsg.FileName = System.IO.Path.GetFullPath(FileName)
                        MLMsg.FileLockedBy = ReadLockFileContents(LockFile)
                        MLMsg.Situation = 1
                        MLMsg.ShowDialog()
                    End If
                    Return 0
                End If
            End If

            Unit = FreeFile()
            If Mode = 1 Then
                FileOpen(Unit, FileName, OpenMode.Input)
            Else
                FileOpen(Unit, FileName, OpenMode.Output)
            End If
        Catch
            If ErrText <> "" Then
                AddError(Caller, ErrText)
                RecommendedAction = ActionText
                Show()
                Clear()
            End If
            Return 0
        End Try

        If LockFile <> "" Then
            System.IO.File.WriteAllText(LockFile, TheUser.Name)
            If Not OwnLocks.Contains(LockFile) Then OwnLocks.Add(LockFile)
            UnitLocks(Unit) = LockFile
        End If
        Clear()
        Return Unit
    End Function

    ''' <summary>
    ''' Mode 1 reads one line into value; at the end of the file it records an error and leaves
    ''' value as it was. Mode 2 writes value as one line.
    ''' </summary>
    Public Sub IOT(ByVal Mode As Integer, ByVal Unit As Integer, Optional ByRef value As Object = "")
        If Mode = 1 Then
            If EOF(Unit) Then
                AddError("IOT", "Unexpected end-of-file reached on file number " & Unit & ".")
            Else
                value = LineInput(Unit)
            End If
        Else
            Print(Unit, CStr(value) & vbCrLf)
        End If
    End Sub

    ''' <summary>
    ''' Closes the unit and removes the lock it holds, if any.
    ''' </summary>
    Public Sub Close_File_WithUnitID(ByVal Unit As Integer)
        Dim LockFile As String = Nothing
        UnitLocks.TryGetValue(Unit, LockFile)
        CloseButKeepLocked_File_WithUnitID(Unit)
        If LockFile IsNot Nothing Then RemoveLock(LockFile)
    End Sub

    ''' <summary>
    ''' Closes the unit; a lock it holds stays until Unlock_File_WithName.
    ''' </summary>
    Public Sub CloseButKeepLocked_File_WithUnitID(ByVal Unit As Integer)
        UnitLocks.Remove(Unit)
        ' FileClose(0) would close every open file, e.g. Run All's AllAnalysesRun.txt.
        If Unit <> 0 Then FileClose(Unit)
    End Sub

    ''' <summary>
    ''' Removes this session's lock on FileName. Does nothing for "" or for a lock of another
    ''' session.
    ''' </summary>
    Public Sub Unlock_File_WithName(ByVal FileName As String)
        If FileName = "" Then Exit Sub
        RemoveLock(System.IO.Path.GetFullPath(FileName) & "_BELVANEX_LOCK")
    End Sub

    Private Sub RemoveLock(ByVal LockFile As String)
        If OwnLocks.Contains(LockFile) Then
            OwnLocks.Remove(LockFile)
            If System.IO.File.Exists(LockFile) Then System.IO.File.Delete(LockFile)
        End If
    End Sub

    ''' <summary>
    ''' Returns the owner's name written in a lock file, or "" when the file is gone.
    ''' </summary>
    Public Function ReadLockFileContents(ByVal LockFilePath As String) As String
        If Not System.IO.File.Exists(LockFilePath) Then Return ""
        Return System.IO.File.ReadAllText(LockFilePath)
    End Function

    Public Sub AddError(ByVal Caller As String, ByVal Msg As String)
        Errors.Add(Caller & ": " & Msg)
        HasNewError = True
    End Sub

    Public Function HasError() As Boolean
        Return Errors.Count > 0
    End Function

    ''' <summary>
    ''' Shows the recorded errors, most recent last, with the recommended action.
    ''' </summary>
    Public Sub Show()
        Dim Msg As String = "The following error(s) occurred:" & vbLf & vbLf
        For Each e As String In Errors
            Msg = Msg & e & vbLf
        Next
        If RecommendedAction <> "" Then
            Msg = Msg & vbLf & "Recommended action: " & RecommendedAction
        End If
        MsgBox(Msg, MsgBoxStyle.Exclamation, "Error")
    End Sub

    Public Sub Clear()
        Errors.Clear()
        RecommendedAction = ""
        HasNewError = False
    End Sub
End Class
