''' <summary>
''' Lets the user add, copy, paste, edit and delete insulation models held in the shared 1-based
''' Insulation array, listing their names in List1 in array order. On load it writes a snapshot of
''' the models to a per-session backup file. Cancel (Button1) reads that snapshot back, while OK
''' simply closes and keeps the edits. Every list position maps to array index position + 1, so
''' handlers rebuild the list after any change that shifts or renames entries. Edits set
''' InsulationDatabaseChanged, and a form-level buffer carries one copied model from Copy to Paste.
''' </summary>
Public Class ManageInsulations
    Dim Cell(50) As String
    Dim CellSize As Integer
    ''' <summary>
    ''' Holds the copied model between a Copy click and any number of later Paste clicks.
    ''' </summary>
    Dim TmpInsulation As New InsulationClass
    ' tmpFile as Form Global variable
    Dim tmpFile As String

    'This form allows the user amange the insulation database
    'It contains the big list of all the insulations in the database showing
    'the thickness and material of each one.
    Private Sub ManageInsulations_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The session date/time suffix ties the backup to this run, so Cancel restores this
        ' session's snapshot.
        tmpFile = UserDir + "\Insulations_backup.db" + ThisSessionDateTime
        Dim InUnitID As Integer = GlobalErrors.Open_File_GetUnitID(tmpFile, 2, "Manage Insulations Window",
                                                                   GlobalErrors.Standard_LoadBackup_Error,
                                                                   GlobalErrors.Standard_LoadBackup_Action)
        ' Snapshot the current models before any edit so Cancel can restore them. If the file
        ' could not be opened, no snapshot is written.
        If InUnitID <> 0 Then
            IO_InsulationDataFile_CommandDriven(2, InUnitID) 'The user saved the insulations. Get them from the save file
            GlobalErrors.Close_File_WithUnitID(InUnitID)
        End If

        ' Opens over the main window, so it shares that window's position.
        Me.Location = Main.Location
        PopulateList()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        GlobalErrors.Clear()
        ' Mode 1 reads the snapshot taken on load back into the models. If the file can't be
        ' opened, the method returns and the form stays open.
        Dim InUnitID As Integer = GlobalErrors.Open_File_GetUnitID(tmpFile, 1, "Basic TPS Mangement Window",
                                                                   GlobalErrors.Standard_CancelButton_Error,
                                                                   GlobalErrors.Standard_CancelButton_Action)
        If InUnitID = 0 Then Return
        IO_InsulationDataFile_CommandDriven(1, InUnitID) 'The user cancelled this window
        GlobalErrors.Close_File_WithUnitID(InUnitID)

        ' A failed restore keeps the window open, so the user is not led to think the cancel
        ' succeeded.
        If GlobalErrors.HasError Then
            GlobalErrors.AddError("ManageInsulations Window", "SERIOUS ERROR - Was not able to recover Basic TPS setups upon Cancel.")
            GlobalErrors.RecommendedAction = "Exit BELVANEX now, without saving your work.  Create a backup copy of your udb file and try BELVANEX again.  If this problem persists, contact the developer."
            GlobalErrors.Show()
            GlobalErrors.Clear()
            Return
        End If

        Me.Close()
    End Sub

    Private Sub NewInsulation()
        NumInsulation += 1

        ' Grows the array by one slot and keeps existing entries, so the new model lands at index
        ' NumInsulation.
        ReDim Preserve Insulation(NumInsulation)
        Insulation(NumInsulation) = New InsulationClass
        ' The running count, raised past any name already taken, makes default names differ,
        ' e.g. the fifth model gets " 5" appended.
        Dim Suffix As Integer = NumInsulation
        Do While InsulationWithName(Insulation(NumInsulation).Name & " " & Suffix) IsNot Nothing
            Suffix += 1
        Loop
        Insulation(NumInsulation).Name = Insulation(NumInsulation).Name & " " & Suffix

    End Sub

    Private Sub Form_Terminate()

    End Sub

    Private Sub List1_Click()
        If List1.Items.Count > 0 Then
            DeleteButton.Enabled = True
            CopyButton.Enabled = True
            EditButton.Enabled = True
        End If
    End Sub

    Private Sub List1_DblClick()

    End Sub

    Private Sub NewButton_Click(sender As Object, e As EventArgs) Handles NewButton.Click
        InsulationDatabaseChanged = True
        NewInsulation()
        PopulateList()

    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub DeleteButton_Click(sender As Object, e As EventArgs) Handles DeleteButton.Click
        If List1.SelectedIndex < 0 Then Return
        Dim tmpStr As String = List1.SelectedItem

        ' A model referenced by name from any analysis is refused before anything is removed.
        For r As Integer = 1 To NumDatabase
            If RunDatabase(r).InsulationName = tmpStr Then
                MsgBox("You cannot delete this insulation because one of your analyses uses it.")
                Exit Sub
            End If
        Next

        InsulationDatabaseChanged = True
        ' The list is 0-based and the array 1-based, so the selected row maps to index + 1.
        DeleteInsulationEntry(List1.SelectedIndex + 1)

        ' Later entries shift down after deletion, so the whole list is rebuilt from the array.
        List1.Items.Clear()
        For i As Integer = 1 To NumInsulation
            List1.Items.Add(Insulation(i).Name)
        Next
    End Sub

    Private Sub CopyButton_Click(sender As Object, e As EventArgs) Handles CopyButton.Click
        If List1.SelectedIndex < 0 Then Return
        TmpInsulation.CopyFrom(Insulation(List1.SelectedIndex + 1))
        PasteButton.Enabled = True

    End Sub

    Private Sub PasteButton_Click(sender As Object, e As EventArgs) Handles PasteButton.Click
        InsulationDatabaseChanged = True
        ' NewInsulation's unique default name is overwritten by CopyFrom, which is why uniqueness
        ' is re-established below.
        NewInsulation()
        Insulation(NumInsulation).CopyFrom(TmpInsulation)
        Insulation(NumInsulation).Name &= "_Copy"
        ' Appends "_Copy" until the name lookup resolves to this new entry itself. For example,
        ' copying "Foam" gives "Foam_Copy", or "Foam_Copy_Copy" if "Foam_Copy" already exists.
        Do While InsulationWithName(Insulation(NumInsulation).Name) IsNot Insulation(NumInsulation)
            Insulation(NumInsulation).Name &= "_Copy"
        Loop
        List1.Items.Add(Insulation(NumInsulation).Name)
    End Sub

    Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles EditButton.Click
        If List1.SelectedIndex < 0 Then Return
        Edit()
    End Sub

    Private Sub Edit()
        ' The flag is set before the dialog opens, so it is raised even if nothing is changed.
        InsulationDatabaseChanged = True
        EditInsulation(Insulation(List1.SelectedIndex + 1))
        ' Refreshes the list in case the editor renamed the model.
        PopulateList()
    End Sub

    Private Sub EditInsulation(ByVal InsulationToEdit As InsulationClass)
        Dim EditInsulationForm As New EditInsulationForm
        EditInsulationForm.AppointInsulation(InsulationToEdit)
        ' ShowDialog blocks, so the list refresh in Edit runs only after the editor closes.
        EditInsulationForm.ShowDialog()
    End Sub

    Private Sub ManageInsulations_Deactivate(sender As Object, e As EventArgs) Handles MyBase.Deactivate
        ' Saves the window position in the user settings whenever the form loses focus.
        TheUser.TopPosition = Me.Top
        TheUser.LeftPosition = Me.Left
    End Sub

    Private Sub PopulateList()
        List1.Items.Clear()
        For i As Integer = 1 To NumInsulation
            List1.Items.Add(Insulation(i).Name)
        Next
    End Sub

    Private Sub List1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles List1.SelectedIndexChanged
        If List1.Items.Count > 0 Then
            EditButton.Enabled = True
            CopyButton.Enabled = True
        End If
    End Sub

    Private Sub BELVANEX_Advisor_Click(sender As Object, e As EventArgs) Handles BELVANEX_Advisor.Click
        Dim HelpBELVANEX As New BELVANEX_Advisor
        HelpBELVANEX.currentTopic = "LegacyTPSResourceManager"
        HelpBELVANEX.ShowDialog()
    End Sub

    ''' <summary>
    ''' Double-clicking a row opens the editor directly, as long as a row is selected.
    ''' </summary>
    Private Sub List1_DoubleClick(sender As Object, e As EventArgs) Handles List1.DoubleClick
        If List1.Items.Count > 0 AndAlso List1.SelectedIndex >= 0 Then
            EditButton.Enabled = True
            CopyButton.Enabled = True
            Edit()
        End If
    End Sub
End Class
