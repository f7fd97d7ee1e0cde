' The File menu (Open, Save, Save As, Close, Exit), the start behind the licence check, Options >
' User Information and the lock files. The dialogs (file dialogs, messages) are never shown: the
' tests run the code the handlers run after them.
Public Class FileMenuTests
    Private Const LockSuffix As String = "_BELVANEX_LOCK"

    ''' <summary>
    ''' BELVANEX.ini lives in the user files folder under Documents, which under Mono is the real
    ''' $HOME (read once per process). Runs body there with a fresh TheUser and puts back the ini,
    ''' TheUser and UserDir that were there before.
    ''' </summary>
    Private Shared Sub InUserFilesFolder(body As Action(Of String))
        Dim folder As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "/BELVANEX_Net_UserFiles"
        Dim ini As String = folder & "/BELVANEX.ini"
        Dim madeFolder As Boolean = Not System.IO.Directory.Exists(folder)
        Dim oldIni As Byte() = If(System.IO.File.Exists(ini), System.IO.File.ReadAllBytes(ini), Nothing)
        Dim oldUser As UserPreferences = TheUser, oldUserDir As String = UserDir
        System.IO.Directory.CreateDirectory(folder)
        TheUser = New UserPreferences
        Try
            body(folder)
        Finally
            TheUser = oldUser
            UserDir = oldUserDir
            If oldIni IsNot Nothing Then
                System.IO.File.WriteAllBytes(ini, oldIni)
            ElseIf System.IO.File.Exists(ini) Then
                System.IO.File.Delete(ini)
            End If
            If madeFolder Then System.IO.Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>The calls the Open handler makes after its file dialog.</summary>
    Private Shared Sub OpenAsTheMenuDoes(fileName As String)
        Dim main = MainWindow()
        CurrentUnifiedDBFile = fileName
        Dim unit As Integer = GlobalErrors.Open_File_GetUnitID(CurrentUnifiedDBFile, 1, "Main Window", "Input file is locked by another user.", "Use Options-Manage LOCK Files.")
        Assert.NotEqual(0, unit)
        GlobalErrors.Close_File_WithUnitID(unit)
        main.Text = "Main Window " & CurrentUnifiedDBFile
        IO_UnifiedDatabaseFile(CurrentUnifiedDBFile, 1)
        ChDir(My.Computer.FileSystem.GetParentPath(CurrentUnifiedDBFile))
        DisplayRunDatabase(main.Grid1)
        Raise(main, "ShowUserWhatToDo")
    End Sub

    Private Shared Function CopyOfShippedDatabase() As String
        Dim file As String = CurDir() & "/BELVANEX_Default.udb"
        System.IO.File.Copy(InstallDir & "/BELVANEX_Default.udb", file)
        Return file
    End Function

    ' At start, the shipped BELVANEX.ini is offered for copy into the user files folder
    ' (Yes copies it from the install folder) and is read into TheUser; it holds no licence key.
    <Fact>
    Public Sub StartCopiesTheShippedIniAndReadsIt()
        StartBehindLicenceCheck()
        ChDir(InstallDir)
        InUserFilesFolder(
            Sub(folder)
                If System.IO.File.Exists(folder & "/BELVANEX.ini") Then System.IO.File.Delete(folder & "/BELVANEX.ini")
                Dim offer As New CopyNeededFiles
                offer.SetVars(folder, "BELVANEX.ini")
                Raise(offer, "Yes_Click")
                Assert.Equal(System.IO.File.ReadAllText(InstallDir & "/BELVANEX.ini"), System.IO.File.ReadAllText(folder & "/BELVANEX.ini"))

                TheUser = New UserPreferences With {.FontName = "", .UserPassword = "typed"}
                TheUser.IO_Prefs(1)
                Assert.Equal("Courier", TheUser.FontName)
                Assert.Equal("", TheUser.UserPassword)
                Assert.False(GlobalErrors.HasError)
            End Sub)
    End Sub

    ' File > Open lists the file's analyses in the grid, loads its resources, names the
    ' file in the title, moves to its folder and locks it for this session.
    <Fact>
    Public Sub OpenShowsTheAnalysesAndLocksTheFile()
        StartBehindLicenceCheck()
        Dim file As String = CopyOfShippedDatabase()
        ChDir(System.IO.Path.GetTempPath())
        OpenAsTheMenuDoes(file)
        Dim main = MainWindow()
        Assert.Equal(1, NumDatabase)
        Assert.Equal(NumDatabase + 1, main.Grid1.RowCount)
        Assert.Equal(RunDatabase(1).Name, main.Grid1.Item(0, 0).Value)
        Assert.Contains(RunDatabase(1).Name, main.InputSummaryRichTextBox.Text)
        Assert.True(FindLading("Butane") > 0)
        Assert.True(FindInsulation("Example 1") > 0)
        Assert.Equal("Main Window " & file, main.Text)
        Assert.Equal(System.IO.Path.GetDirectoryName(file), CurDir())
        Assert.True(System.IO.File.Exists(file & LockSuffix))
    End Sub

    ' File > Save writes the open file although this session locked it, and reopening it
    ' gives back the changed analysis and the same resources.
    <Fact>
    Public Sub SaveWritesTheOpenFileAndReopensTheSame()
        OpenShippedDatabase()
        Dim ladings As Integer = NumLading, insulations As Integer = NumInsulation
        RunDatabase(1).Name = "Saved job"
        Raise(MainWindow(), "SaveToolStripMenuItem_Click")
        MainWindow().ZeroOutData()
        IO_UnifiedDatabaseFile(CurrentUnifiedDBFile, 1)
        Assert.Equal(1, NumDatabase)
        Assert.Equal("Saved job", RunDatabase(1).Name)
        Assert.Equal(ladings, NumLading)
        Assert.Equal(insulations, NumInsulation)
        Assert.False(GlobalErrors.HasError)
        IO_UnifiedDatabaseFile(CurrentUnifiedDBFile, 1) ' read again with the counts still set
        Assert.Equal(1, NumDatabase)
    End Sub

    ' Rule behind Save and the save prompt: writing an unchanged database gives back the text it
    ' was read from, so Close and Exit do not ask to save an unchanged file.
    <Fact>
    Public Sub SavingAnUnchangedDatabaseKeepsItsText()
        OpenShippedDatabase()
        Raise(MainWindow(), "SaveToolStripMenuItem_Click")
        Assert.Equal(System.IO.File.ReadAllText(InstallDir & "/BELVANEX_Default.udb"), System.IO.File.ReadAllText(CurrentUnifiedDBFile))
    End Sub

    ' File > Save As writes the new file, moves the title, the current file, the working
    ' folder and the lock to it, and unlocks the old one.
    <Fact>
    Public Sub SaveAsWritesTheNewFileAndMovesTheLock()
        OpenShippedDatabase()
        Dim main = MainWindow()
        Dim oldFile As String = CurrentUnifiedDBFile
        Dim newFolder As String = CurDir() & "/elsewhere"
        System.IO.Directory.CreateDirectory(newFolder)
        Dim newFile As String = newFolder & "/Copy.udb"

        GlobalErrors.Unlock_File_WithName(CurrentUnifiedDBFile)
        CurrentUnifiedDBFile = newFile
        ChDir(My.Computer.FileSystem.GetParentPath(CurrentUnifiedDBFile))
        IO_UnifiedDatabaseFile(CurrentUnifiedDBFile, 2)
        main.Text = "Main Window " & CurrentUnifiedDBFile

        Assert.Equal(System.IO.File.ReadAllText(oldFile), System.IO.File.ReadAllText(newFile))
        Assert.False(System.IO.File.Exists(oldFile & LockSuffix))
        Assert.True(System.IO.File.Exists(newFile & LockSuffix))
        Assert.Equal(newFolder, CurDir())
    End Sub

    ' File > Close (no prompt for a saved file) empties the analyses and resources and the
    ' grid, unlocks the file, clears the title and the old summaries and switches the menus.
    <Fact>
    Public Sub CloseEmptiesTheGridAndUnlocks()
        OpenShippedDatabase()
        Dim main = MainWindow()
        Dim file As String = CurrentUnifiedDBFile
        DisplayRunDatabase(main.Grid1)
        Raise(main, "ShowUserWhatToDo")
        Raise(main, "ToolStripMenuItem1_Click")
        Assert.Equal(0, NumDatabase)
        Assert.Equal(0, NumLading)
        Assert.Equal(1, main.Grid1.RowCount)
        Assert.False(System.IO.File.Exists(file & LockSuffix))
        Assert.Equal("", CurrentUnifiedDBFile)
        Assert.Equal("Main Window ", main.Text)
        Assert.Equal("", main.InputSummaryRichTextBox.Text)
        Assert.False(main.SaveToolStripMenuItem.Enabled)
        Assert.False(main.CloseToolStripMenuItem.Enabled)
        Assert.True(main.OpenToolStripMenuItem.Enabled)
    End Sub

    ' File > Exit and closing the window run ShutDown, which ends the process; this covers
    ' its steps before End: no prompt for an unchanged file, no temporary copy left behind, unlock.
    <Fact>
    Public Sub ExitStepsLeaveNoTemporaryFileAndUnlock()
        OpenShippedDatabase()
        SaveChangesPrompt()
        GlobalErrors.Unlock_File_WithName(CurrentUnifiedDBFile)
        Assert.Equal({"BELVANEX_Default.udb"}, System.IO.Directory.GetFiles(CurDir()).Select(Function(f) System.IO.Path.GetFileName(f)).ToArray())
    End Sub

    ' Options > User Information: OK keeps the name, company and licence key entry in
    ' TheUser and in BELVANEX.ini, where the next start reads them.
    <Fact>
    Public Sub UserInformationIsWrittenToTheIni()
        StartBehindLicenceCheck()
        InUserFilesFolder(
            Sub(folder)
                System.IO.File.WriteAllText(folder & "/BELVANEX.ini", "")
                Dim prefs As New SetupUsersPrefs
                prefs.UserNameText.Text = "Ann Smith"
                prefs.CompanyNameText.Text = "Smith Rail"
                prefs.LicenseKeyText.Text = "not a key"
                Raise(prefs, "OK_Click")
                Assert.Equal("Ann Smith", TheUser.Name)

                TheUser = New UserPreferences
                TheUser.IO_Prefs(1)
                Assert.Equal("Ann Smith", TheUser.Name)
                Assert.Equal("Smith Rail", TheUser.CompanyName)
                Assert.Equal("not a key", TheUser.UserPassword)
            End Sub)
    End Sub

    ' Options > Manage LOCK Files lists the lock files of the working folder with their
    ' owners and deletes the checked ones.
    <Fact>
    Public Sub ManageLockFilesListsAndDeletesTheChecked()
        StartBehindLicenceCheck()
        System.IO.File.WriteAllText(CurDir() & "/a.udb" & LockSuffix, "Alice")
        System.IO.File.WriteAllText(CurDir() & "/b.udb" & LockSuffix, "Bob")
        System.IO.File.WriteAllText(CurDir() & "/c.udb", "")
        Dim form As New Manage_LOCK_files
        Raise(form, "Manage_LOCK_files_Load")
        Dim items = form.ListView_Locks.Items.Cast(Of System.Windows.Forms.ListViewItem)().OrderBy(Function(i) i.Text).ToList()
        Assert.Equal({"Alice", "Bob"}, items.Select(Function(i) i.SubItems(1).Text).ToArray())
        Assert.Equal(CurDir() & "/a.udb", items(0).Text)
        items(0).Checked = True
        Raise(form, "Button_Delete_Click")
        Assert.False(System.IO.File.Exists(CurDir() & "/a.udb" & LockSuffix))
        Assert.True(System.IO.File.Exists(CurDir() & "/b.udb" & LockSuffix))
        Assert.Equal(1, form.ListView_Locks.Items.Count)
    End Sub

    ' Locks: another owner's lock refuses the open (Situation 1 message); taking over deletes it so
    ' the repeated open succeeds. Stopping (Situation 2, a run meeting a lock) keeps the lock.
    <Fact>
    Public Sub LockMessageTakesOverOrStops()
        StartBehindLicenceCheck()
        Dim file As String = CopyOfShippedDatabase()
        System.IO.File.WriteAllText(file & LockSuffix, "Someone Else")
        Assert.Equal(0, GlobalErrors.Open_File_GetUnitID(file, 1, "Main Window", "", ""))

        Dim stop2 As New Manage_LOCK_message With {.FileName = file, .FileLockedBy = "Someone Else", .Situation = 2}
        Raise(stop2, "Manage_LOCK_message_Load")
        Assert.Contains("belonging to user Someone Else", stop2.Label_MainMessage.Text)
        stop2.Radio2.Checked = True
        Raise(stop2, "Button_Close_Click")
        Assert.Equal("DoNothing", stop2.UserResponse)
        Assert.True(System.IO.File.Exists(file & LockSuffix))

        Dim takeOver As New Manage_LOCK_message With {.FileName = file, .FileLockedBy = "Someone Else", .Situation = 1}
        Raise(takeOver, "Manage_LOCK_message_Load")
        Assert.Contains(file, takeOver.Label_MainMessage.Text)
        takeOver.Radio1.Checked = True
        Raise(takeOver, "Button_Close_Click")
        Assert.Equal("TakeOver", takeOver.UserResponse)
        OpenAsTheMenuDoes(file)
        Assert.Equal(1, NumDatabase)
    End Sub
End Class
