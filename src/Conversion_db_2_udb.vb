Public Class Conversion_db_2_udb
    Private LF As String 'the line feed used for the RichTixtBox
    Private MessageForUser As String
    Private UTIL As Conversion_db_2_udb_Utilities

    Private Sub Conversion_db_2_udb_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.LF = vbLf 'LF is used only in the rich text box, to make the line feed. For carriage return, use vbCrLf
        Me.UTIL = New Conversion_db_2_udb_Utilities()

        UpdateUser("Setting up default directory and file locations...")
        Me.TextBox_Dir_db.Text = UserDir
        Me.TextBox_Dir_dbBackup.Text = Me.UTIL.AutoGenBackupDir(UserDir)
        Me.TextBox_newUDBfile.Text = Me.UTIL.AutoGen_udb_filename(UserDir)
        UpdateUser("Done.")
    End Sub

    Private Sub Button_Convert_Click(sender As Object, e As EventArgs) Handles Button_Convert.Click
        UpdateUser("")
        UpdateUser("==")
        UpdateUser("|| ")
        UpdateUser("|| BEGINNING DB TO UDB CONVERSION")
        UpdateUser("|| ")
        UpdateUser("==")
        UpdateUser("")

        UpdateUser("Counting db files in specified location...")
        Me.Cursor = Cursors.WaitCursor
        Me.UTIL.Count_db_files(Me.TextBox_Dir_db.Text)
        UpdateUser("Done")
        Me.Cursor = Cursors.Default

        'Do we have any db files to convert?
        If Me.UTIL.numThatExist = 0 Then
            MsgBox("There are no db files in this folder.")
            Exit Sub
        End If

        'Do we have ALL of the db files to convert?
        If Me.UTIL.numThatExist < 8 Then 'numThatExist is set in UTIL.Count_db_files. There should be 8 tps db files in total
            If MsgBox(Me.UTIL.message_NotAll_db_FilesArePresent(Me.TextBox_Dir_dbBackup.Text), MsgBoxStyle.YesNo, "Proceed with incomplete db set?") = MsgBoxResult.No Then Exit Sub
        End If

        ' Clears all loaded data first, so the counts and the new file hold only what comes from
        ' these db files.
        Main.ZeroOutData()
        'Note that we do not use the IO_ClassifyFile_DB_data function to read the db and UDB files, because for db, it reads the TPS
        'data directly, then puts it into general. For UDB file, however, it stores TPS data into a variable, but does not update
        'General's TPS information. This is because data is not supposed to enter General and stay there until a mix histogram
        'has been filled. REad IO_ClassifyFile_DB_data in IOSupervisors for more information

        UpdateUser("Opening db files...")
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The db files are opened from the current directory, so this must succeed before they
            ' are read.
            ChDir(Me.TextBox_Dir_db.Text)
        Catch
            MsgBox("Unable to access folder " & Me.TextBox_Dir_db.Text)
            Exit Sub
        End Try
        Me.UTIL.Open_Each_db_File_Separately()
        UpdateUser("Done.")
        Me.Cursor = Cursors.Default
        UpdateUser("Read " & NumDatabase & " Analyses")
        UpdateUser("Read " & NumTPS & " Advanced TPS Setups")
        UpdateUser("Read " & NumLading & " Ladings")
        UpdateUser("Read " & NumPRVs & " PRVs")
        UpdateUser("Read " & NumInsulation & " Basic TPS Setups")
        UpdateUser("Read " & NumSpecies & " Species")
        UpdateUser("Read " & NumStrength & " Advanced Strength Models")

        UpdateUser("Converting TPS database...")
        Me.Cursor = Cursors.WaitCursor
        Me.UTIL.ConvertTPSdata()
        UpdateUser("Done.")
        Me.Cursor = Cursors.Default

        CurrentUnifiedDBFile = Me.TextBox_newUDBfile.Text
        UpdateUser("Writing new udb file " & CurrentUnifiedDBFile & " ...")
        Me.Cursor = Cursors.WaitCursor
        IO_UnifiedDatabaseFile(CurrentUnifiedDBFile, 2)
        Try
            ' The lock file may not exist, so any failure to delete it is ignored and does not
            ' stop the conversion.
            My.Computer.FileSystem.DeleteFile(CurrentUnifiedDBFile & "_BELVANEX_LOCK") 'output file is usually auto-saved for a few seconds while the user is still using the program.
        Catch
        End Try
        UpdateUser("Done.")
        Me.Cursor = Cursors.Default

        UpdateUser("Moving db files that were just read to " & Me.TextBox_Dir_dbBackup.Text & " ...")
        Me.Cursor = Cursors.WaitCursor
        ' Originals are moved only after the udb file has been written, so they stay in place if
        ' an earlier step fails.
        Me.UTIL.Backup_db_Files(Me.TextBox_Dir_dbBackup.Text)
        UpdateUser("Done.")
        Me.Cursor = Cursors.Default

        UpdateUser("Clearing memory...")
        Me.Cursor = Cursors.WaitCursor
        ' Clears again so the converted data does not stay loaded after the form is done.
        Main.ZeroOutData()
        UpdateUser("Done.")
        Me.Cursor = Cursors.Default

        UpdateUser("")
        UpdateUser("==")
        UpdateUser("|| ")
        UpdateUser("|| FINISHED DB TO UDB CONVERSION")
        UpdateUser("|| ")
        UpdateUser("==")
        UpdateUser("")
    End Sub

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the whole log in MessageForUser and redraws the box from it each time, so old lines
    ''' are never lost.
    ''' </summary>
    Private Sub UpdateUser(newMessage As String) 'shows in the window where the user can see the progress of the program
        'We may have to click the forms button first to show this.

        'If there are 3 dots in the message, do not put a \n after the message
        If newMessage.Contains("...") Then
            Me.MessageForUser += newMessage
        Else
            Me.MessageForUser += newMessage + Me.LF
        End If

        ' The extra LF leaves an empty last line. Moving the caret to the end and scrolling keeps
        ' the newest message in view.
        Me.MessageBox.Text = MessageForUser + Me.LF
        Me.MessageBox.SelectionStart = Me.MessageBox.TextLength
        Me.MessageBox.ScrollToCaret()
    End Sub

    Private Sub Button_BrowseDB_Click(sender As Object, e As EventArgs) Handles Button_BrowseDB.Click
        Dim openDialog As New FolderBrowserDialog

        openDialog.SelectedPath = Me.TextBox_Dir_db.Text
        ' The dialog result is not checked. On Cancel, SelectedPath keeps its preset value, so the
        ' box stays the same.
        openDialog.ShowDialog()
        Me.TextBox_Dir_db.Text = openDialog.SelectedPath
    End Sub

    Private Sub Button_BrowseBackup_Click(sender As Object, e As EventArgs) Handles Button_BrowseBackup.Click
        Dim openDialog As New FolderBrowserDialog

        openDialog.SelectedPath = Me.TextBox_Dir_dbBackup.Text
        openDialog.ShowDialog()
        Me.TextBox_Dir_dbBackup.Text = openDialog.SelectedPath
    End Sub

    Private Sub Button_BrowseUDB_Click(sender As Object, e As EventArgs) Handles Button_BrowseUDB.Click
        Dim SaveDialog As New SaveFileDialog

        SaveDialog.FileName = Me.TextBox_newUDBfile.Text
        SaveDialog.ShowDialog()
        Me.TextBox_newUDBfile.Text = SaveDialog.FileName
    End Sub

End Class
