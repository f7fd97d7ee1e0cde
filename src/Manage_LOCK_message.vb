''' <summary>
''' A dialog that reports a lock conflict and asks how to resolve it. The caller sets FileLockedBy,
''' FileName and Situation before the form loads. Load picks a text builder by Situation: 1 for
''' opening a file, 2 for running a simulation. Each builder picks "own session" or "other user"
''' wording by comparing FileLockedBy with TheUser.Name, and Load then copies the strings onto the
''' label, group box and radios. The close button turns the checked radio into UserResponse
''' ("TakeOver", "DoNothing" or "Manage"). Take-over deletes the lock file first, and "Manage" shows
''' Manage_LOCK_files modally before this form closes.
''' </summary>
Public Class Manage_LOCK_message
    Public FileLockedBy As String
    Public FileName As String
    ''' <summary>
    ''' Only 1 and 2 are handled; any other value runs no builder, so the message, question and
    ''' option strings stay Nothing and the controls show no text.
    ''' </summary>
    Public Situation As Integer
    Dim MainMessage As String
    Dim Question As String
    Dim Option1 As String
    Dim Option2 As String
    Dim Option3 As String
    ''' <summary>
    ''' Filled in Load before either builder runs, because every builder line ends with it; unset,
    ''' it would add nothing and the message lines would run together.
    ''' </summary>
    Dim LF As String
    ''' <summary>
    ''' Set only by Button_Close; it stays Nothing if the form is closed another way.
    ''' </summary>
    Public UserResponse As String

    Private Sub Manage_LOCK_message_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Puts this dialog at the same top-left corner as the Main form.
        Me.Location = Main.Location
        LF = Chr(10)

        If Situation = 1 Then
            SetMainMessage_Opening_a_File()
        End If

        If Situation = 2 Then
            SetMainMessage_Running_a_Simulation()

        End If

        ' Runs after both Situation checks, so it shows whichever strings the chosen builder set.
        Label_MainMessage.Text = MainMessage
        GroupBox1.Text = Question
        Radio1.Text = Option1
        Radio2.Text = Option2
        Radio3.Text = Option3

    End Sub


    Private Sub SetMainMessage_Opening_a_File()
        If FileLockedBy = TheUser.Name Then
            ' Cleared before appending so a second call starts from empty text.
            MainMessage = ""
            MainMessage = MainMessage & "Another one of your BELVANEX sessions is using the file " & LF
            MainMessage = MainMessage & FileName & "." & LF
            MainMessage = MainMessage & "It could be a defunct session (that was terminated abruptly)" & LF
            MainMessage = MainMessage & "or an actual session that is still running."

            Question = "What would you like to do?"

            Option1 = "Let this session take over.  I will repeat what I was doing before this window appeared."
            Option2 = "Stop here and go find and/or terminate the other BELVANEX session."
            Option3 = "See the entire 'Lock File' situation (where I can delete all lock-outs, if necessary)."
        Else

            MainMessage = ""
            ' With FileLockedBy "u1" and FileName "D:\run\a", the first two lines read "…belonging
            ' to user u1 is using the file" and "D:\run\a.".
            MainMessage = MainMessage & "Another BELVANEX session, belonging to user " & FileLockedBy & " is using the file " & LF
            MainMessage = MainMessage & FileName & "." & LF
            MainMessage = MainMessage & "It could be a defunct session (that was terminated abruptly)" & LF
            MainMessage = MainMessage & "or an actual session that they are still running."

            Question = "What would you like to do?"

            Option1 = "I know this is not a problem.  My BELVANEX session can take over.  I will repeat what I was doing before this window appeared."
            Option2 = "Stop here.  I will contact the other user and ask them to terminate their BELVANEX session."
            Option3 = "See the entire 'Lock File' situation (where I can delete all lock-outs, if necessary)."
        End If


    End Sub

    Private Sub SetMainMessage_Running_a_Simulation()
        ' Unlike the file case, this text names only the directory; FileName is not inserted.
        If FileLockedBy = TheUser.Name Then
            MainMessage = ""
            MainMessage = MainMessage & "It appears you have another BELVANEX session open in this same directory. " & LF
            MainMessage = MainMessage & "Only one BELVANEX session should be accessing any given directory." & LF

            MainMessage = MainMessage & "It could be a defunct session (that was terminated abruptly)" & LF
            MainMessage = MainMessage & "or an actual session that you are still running."

            Question = "What would you like to do?"

            Option1 = "Let this session take over (proceed)."
            Option2 = "Stop here and go find and/or terminate the other BELVANEX session."
            Option3 = "See the entire 'Lock File' situation (where I can delete all lock-outs, if necessary)."
        Else

            MainMessage = ""
            MainMessage = MainMessage & "It appears that another BELVANEX session, belonging to user " & FileLockedBy & LF
            MainMessage = MainMessage & "is running in this same directory" & LF
            MainMessage = MainMessage & "Only one BELVANEX session should be accessing any given directory." & LF

            MainMessage = MainMessage & "It could be a defunct session (that was terminated abruptly)" & LF
            MainMessage = MainMessage & "or an actual session that they are still running."

            Question = "What would you like to do?"

            Option1 = "I know this is not a problem.  My BELVANEX session can take over.  I will repeat what I was doing before this window appeared."
            Option2 = "Stop here.  Contact the other user and ask them to terminate their BELVANEX session."
            Option3 = "See the entire 'Lock File' situation (where I can delete all lock-outs, if necessary)."
        End If


    End Sub

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        ' With no radio checked, no branch runs, UserResponse is unchanged and the form stays
        ' open.
        If Radio1.Checked Then
            ' DELETE EXSITING LOCK FILE
            Dim DoomedLockFile As String = FileName & "_BELVANEX_LOCK"
            ' The lock file sits beside the data file as FileName & "_BELVANEX_LOCK". The existence
            ' check lets take-over go ahead when the lock is already gone. If DeleteFile throws,
            ' UserResponse stays unset and the form stays open.
            If My.Computer.FileSystem.FileExists(DoomedLockFile) Then
                My.Computer.FileSystem.DeleteFile(DoomedLockFile)
            End If
            UserResponse = "TakeOver"
            Me.Close()
        ElseIf Radio2.Checked Then
            UserResponse = "DoNothing"
            Me.Close()
        ElseIf Radio3.Checked Then
            ' Set before the lock manager opens, so it stays "Manage" whatever is done in that
            ' dialog.
            UserResponse = "Manage"
            Dim LocksFolder As New Manage_LOCK_files
            LocksFolder.ShowDialog()
            ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is
            ' released here.
            LocksFolder.Dispose()
            Me.Close()

        End If
    End Sub


End Class
