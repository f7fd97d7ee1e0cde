' Manages the in-memory, 1-based array of strength models General.Strength, whose count is
' General.NumStrength and whose selected entry is General.CurStrength, set from clicks in the list
' box. On load it writes the current models to a per-session backup file. Button1 reads that file
' back to undo the session's changes, while DoneAndWriteButton just closes and keeps them. New,
' Paste and Delete resize the array, Copy fills MyStrength for a later Paste, and every change
' ends with UpdateList rebuilding the list from the array.
Option Strict On

Public Class StrengthModel_ManageDB
    Dim MyStrength As StrengthModel
    Dim tmpFile As String

    Private Sub StrengthModel_Edit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim unitID As Integer

        ' Button1 reads back this same path, so the backup is tied to this form's load in the
        ' current session.
        tmpFile = General.UserDir + "\Strength_backup.db" + General.ThisSessionDateTime
        unitID = General.GlobalErrors.Open_File_GetUnitID(tmpFile, 2, "Strength Model Manager", General.GlobalErrors.Standard_LoadBackup_Error, General.GlobalErrors.Standard_LoadBackup_Action)
        ' A unit ID of 0 means the file could not be opened, and no backup is then written.
        If unitID <> 0 Then
            IO_StrengthDatabaseFile_CommandDriven(2, unitID)

            General.GlobalErrors.Close_File_WithUnitID(unitID)
        End If

        Location = Main.Location

        ' MyStrength holds the Copy buffer; a Paste before any Copy appends a freshly constructed
        ' model.
        MyStrength = New StrengthModel

        UpdateList()

    End Sub
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim unitID As Integer

        unitID = General.GlobalErrors.Open_File_GetUnitID(tmpFile, 1, "Strength Management Window", General.GlobalErrors.Standard_CancelButton_Error, General.GlobalErrors.Standard_CancelButton_Action)
        ' If the backup cannot be opened, nothing is restored and the form stays open.
        If unitID = 0 Then GoTo Finish

        IO_StrengthDatabaseFile_CommandDriven(1, unitID)

        General.GlobalErrors.Close_File_WithUnitID(unitID)

        ' A failure while reading the backup is reported here, after the file is closed.
        If General.GlobalErrors.HasError() = True Then
            General.GlobalErrors.AddError("Manage Strength Window", "SERIOUS ERROR - Was not able to recover Strength Model setups upon Cancel.")
            General.GlobalErrors.RecommendedAction = "Exit BELVANEX now, without saving your work.  Create a backup copy of your udb file and try BELVANEX again.  If this problem persists, contact the developer."
            General.GlobalErrors.Show()
            General.GlobalErrors.Clear()
        End If

        Close()
Finish:
    End Sub
    Private Sub NewStrength()

        ' Index 0 is never used, so the count is also the upper bound: with 3 models, NumStrength
        ' becomes 4 and the array is resized to bound 4 before slot 4 gets a new model.
        General.NumStrength += 1 'This is now the Global Variable for NumStrength

        ReDim Preserve General.Strength(General.NumStrength)
        General.Strength(General.NumStrength) = New StrengthModel

    End Sub
    Private Sub UpdateList()
        Dim I As Integer

        List1.Items.Clear()

        ' List row r shows model r+1; List1_Click and List1_DoubleClick rely on this offset.
        For I = 1 To General.NumStrength
            List1.Items.Add(General.Strength(I).Name)
        Next I
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub DoneAndWriteButton_Click(sender As Object, e As EventArgs) Handles DoneAndWriteButton.Click
        ' Edits already made in General.Strength stay in place, and the backup file is left
        ' unread.
        Close() 'Don't write to disk here (no "unitID" to close out either)

    End Sub

    Private Sub NewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewButton.Click

        NewStrength()

        UpdateList()

    End Sub

    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        Dim I As Integer

        If Not StrengthModelChosen() Then Exit Sub

        ' Later models are copied one slot down: with 4 models and model 2 chosen, 3 goes into 2
        ' and 4 into 3, then the count drops to 3 and the resize drops slot 4.
        For I = General.CurStrength To General.NumStrength - 1
            General.Strength(I).Copy(General.Strength(I + 1))
        Next I

        General.NumStrength -= 1

        ReDim Preserve General.Strength(General.NumStrength)
        ' The refreshed list has no selected row, so no model is chosen until the user clicks one.
        General.CurStrength = 0

        UpdateList()

    End Sub

    Private Sub EditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditButton.Click

        If Not StrengthModelChosen() Then Exit Sub
        StrengthModel_Edit.ShowDialog()
        ' The list is rebuilt so that names changed in the edit dialog show up.
        UpdateList()

    End Sub

    Private Sub CopyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyButton.Click
        If Not StrengthModelChosen() Then Exit Sub
        ' The chosen model's content is held in MyStrength, and nothing is added to the list until
        ' Paste.
        MyStrength.Copy(General.Strength(General.CurStrength))

    End Sub

    ''' <summary>
    ''' False, after asking the user to click on one, when CurStrength names no model (0, or past
    ''' the end after a delete).
    ''' </summary>
    Private Function StrengthModelChosen() As Boolean
        If General.CurStrength = 0 OrElse General.CurStrength > General.NumStrength Then
            MsgBox("Click on a strength model first.")
            Return False
        End If
        Return True
    End Function

    Private Sub PasteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteButton.Click

        NewStrength()


        ' A pasted model is always appended at the end of the array.
        General.Strength(General.NumStrength).Copy(MyStrength)

        UpdateList()

    End Sub

    Private Sub List1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List1.Click

        ' With no row selected, SelectedIndex is -1, which gives 0, the value StrengthModelChosen
        ' treats as no model.
        General.CurStrength = List1.SelectedIndex + 1

    End Sub

    Private Sub List1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List1.DoubleClick

        General.CurStrength = List1.SelectedIndex + 1
        ' Double-clicking with no row selected opens no editor.
        If General.CurStrength = 0 Then Exit Sub

        StrengthModel_Edit.ShowDialog()
        UpdateList()

    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged

    End Sub

    Private Sub BELVANEX_Advisor_Click(sender As Object, e As EventArgs) Handles BELVANEX_Advisor.Click
        Dim AdvisorForm As BELVANEX_Advisor

        AdvisorForm = New BELVANEX_Advisor
        AdvisorForm.currentTopic = "StrengthResourceManager"
        AdvisorForm.ShowDialog()

    End Sub
End Class
