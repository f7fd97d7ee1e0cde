Public Class TPS_MatList_Edit
    Dim CB_Raw As New TPS_RawMatClass 'variables to store the current TPS_RawMatClass
    Dim Cur_Raw As Integer
    Dim RawBackup() As TPS_RawMatClass 'For backed up bulk materials
    Dim numRawBackup As Integer 'Number of Raw materials backed up

    Private Sub TPS_MatList_Edit_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Raw_Copy.Enabled = False
        Raw_Paste.Enabled = False
        Raw_Add.Enabled = False
        Raw_Delete.Enabled = False

        'Refreshes the combo_Raw box with all the new materials
        Refresh_AllRawMat()

        'Backs up the current list in case we cancel these edits
        Call BackupOrRestore(1)

        Me.Location = Main.Location
    End Sub

    Private Sub Button_Cancel_Click(sender As Object, e As EventArgs) Handles Button_Cancel.Click
        ' Restore must run before Close, while the backup is still held.
        Call BackupOrRestore(2)
        Me.Close()
    End Sub
    Private Sub BackupOrRestore(ByVal Backup1_Restore2 As Integer)
        '***************************************************************************************************************************************************
        'PURPOSE: To make a copy of the properties of all the defined TPS_RawMatClass objects so that we can capture them (1) or to restore them from a
        '   previously-recorded status (2).
        'INPUT VARIABLES
        '   Backup1_ Restore2: If 1 then we will make a copy of the defined bulk materials.  If 2 then we will restore the previously-saved copy.
        '***************************************************************************************************************************************************
        Dim i As Integer
        If Backup1_Restore2 = 1 Then
            numRawBackup = NumTPS_RawMat
            ' Backup slots run 1 to N, like TPS_RawMat, so slot 0 is left unused. Each slot is a
            ' separate instance from the live entry.
            ReDim RawBackup(NumTPS_RawMat)
            For i = 1 To NumTPS_RawMat
                RawBackup(i) = New TPS_RawMatClass
                Call RawBackup(i).Copy(TPS_RawMat(i))
            Next
        Else
            ' The count returns to its value at load, so materials added since then are dropped by
            ' the ReDim below.
            NumTPS_RawMat = numRawBackup
            ReDim Preserve TPS_RawMat(NumTPS_RawMat)
            For i = 1 To NumTPS_RawMat
                ' Restore puts fresh instances in every slot, so any reference taken to an entry
                ' before Cancel points to an object that is no longer in the list.
                TPS_RawMat(i) = New TPS_RawMatClass
                Call TPS_RawMat(i).Copy(RawBackup(i))
            Next
        End If
    End Sub

    Private Sub Raw_Add_Click(sender As Object, e As EventArgs) Handles Raw_Add.Click
        'Adds a TPS material to the list
        Dim i As Integer

        'Check to be sure we don't already have that name
        For i = 1 To NumTPS_RawMat
            If Cur_Raw_Text.Text = TPS_RawMat(i).Name Then
                MsgBox("That name is taken.  Choose a different one.")
                Exit Sub
            End If
        Next
        'Select and clear the text

        Call Add_TPS_RawMat() '**Use the editor to populate the new TPS_Raw

        'Assign the name
        TPS_RawMat(Cur_Raw).Name = Cur_Raw_Text.Text
        Cur_Raw_Text.Text = ""

        'Enable the copy button in case they want to
        Raw_Copy.Enabled = True
        Raw_Copy.Enabled = True
        ' Clearing the text above raises TextChanged, which enables Add, so Add must be disabled
        ' after the clear and not before.
        Raw_Add.Enabled = False

        'Refresh the combo_Raw
        Call Refresh_AllRawMat()

    End Sub

    Private Sub Raw_Copy_Click(sender As Object, e As EventArgs) Handles Raw_Copy.Click
        'Copy the current material into the clipboard for pasting
        CB_Raw.Copy(TPS_RawMat(Cur_Raw))
        Raw_Paste.Enabled = True
    End Sub

    Private Sub Raw_Delete_Click(sender As Object, e As EventArgs) Handles Raw_Delete.Click
        Call DeleteRawMat() 'Delete the active material
        If NumTPS_RawMat > 0 Then TPS_RawMat(NumTPS_RawMat).Changed = True
        'Disable the copy button in case they want to
        If NumTPS_RawMat = 0 Then
            Raw_Copy.Enabled = False
            Raw_Paste.Enabled = False
        End If

    End Sub

    Private Sub Raw_Paste_Click(sender As Object, e As EventArgs) Handles Raw_Paste.Click
        'Copy the material in the clipboard into a new material and add it to the list
        Call Add_TPS_RawMat() '*Adds a new blank material
        ' The suffix is added after Copy so that Copy cannot overwrite it.
        TPS_RawMat(Cur_Raw).Copy(CB_Raw) '*Copies the material to the clipboard into the newly-created blank one
        TPS_RawMat(Cur_Raw).Name = TPS_RawMat(Cur_Raw).Name + "_Copy" 'Keeps them from having the same name
        Do While GetTPS_RawMatID(TPS_RawMat(Cur_Raw).Name) <> Cur_Raw
            TPS_RawMat(Cur_Raw).Name = TPS_RawMat(Cur_Raw).Name + "_Copy"
        Loop
        Cur_Raw_Text.Text = ""
        Refresh_AllRawMat() 'Adds the node to the TVC list
        If NumTPS_RawMat > 0 Then TPS_RawMat(NumTPS_RawMat).Changed = True
    End Sub

    Private Sub Add_TPS_RawMat()
        'Adds a new TPS_RawMat
        NumTPS_RawMat = NumTPS_RawMat + 1 'Increment the number of TPS Bulk Materials
        ' The new slot is Nothing until the next line fills it.
        ReDim Preserve TPS_RawMat(NumTPS_RawMat) 'Increase the size of the holding array

        TPS_RawMat(NumTPS_RawMat) = New TPS_RawMatClass

        ' Callers rely on Cur_Raw pointing at the new entry to fill it in.
        Cur_Raw = NumTPS_RawMat 'Current TPS_RawMat gets the index of the new one.

    End Sub

    Private Sub Refresh_AllRawMat()
        'Refresh the list of all TPS_RawMats
        Dim i As Integer
        AllRawMat_List.Items.Clear()
        For i = 1 To NumTPS_RawMat
            AllRawMat_List.Items.Add(TPS_RawMat(i).Name)
        Next
        ' The list box is 0-based and materials are 1-based, so Cur_Raw 3 selects row 2. When
        ' Cur_Raw is 0, nothing is selected.
        If Cur_Raw > 0 Then AllRawMat_List.SelectedIndex = Cur_Raw - 1

        If NumTPS_RawMat = 0 Then
            Raw_Delete.Visible = False
        Else
            Raw_Delete.Visible = True
        End If
    End Sub
    Private Sub AllRawMat_List_Click(sender As Object, e As EventArgs) Handles AllRawMat_List.Click
        'When you click on a TPS_RawMat in the list, then refresh the properties of that TPS_RawMat
        Cur_Raw = AllRawMat_List.SelectedIndex + 1

        If Cur_Raw < 1 Then Exit Sub
        Raw_Copy.Enabled = True
        Raw_Delete.Enabled = True

    End Sub
    Private Sub AllRawMat_List_DoubleClick(sender As Object, e As EventArgs) Handles AllRawMat_List.DoubleClick
        'They want to edit the properties of the highlighted bulk material
        Cur_Raw = AllRawMat_List.SelectedIndex + 1
        If Cur_Raw < 1 Then Exit Sub

        Dim EditRaw As New TPS_RawMat_Edit

        'Send it to the layer editor and activate the form
        Call EditRaw.Receive(TPS_RawMat(Cur_Raw))
        ' ShowDialog blocks, so the refresh below shows the name after the edit.
        EditRaw.ShowDialog()
        EditRaw.Dispose()

        'Refresh the combo_layer
        Call Refresh_AllRawMat()
    End Sub

    Private Sub DeleteRawMat()
        'Deletes the current bulk material
        Dim i As Integer

        'Descrease the number of materials
        For i = Cur_Raw To NumTPS_RawMat - 1 'Move all the other layers below it up one
            ' Entries are shifted by copying values into the existing objects. For example, with 4
            ' materials, deleting 2 copies 3 into 2 and 4 into 3, then trims the array to 3.
            TPS_RawMat(i).Copy(TPS_RawMat(i + 1))
        Next

        NumTPS_RawMat = NumTPS_RawMat - 1 'Reduce the number of layers by 1
        ReDim Preserve TPS_RawMat(NumTPS_RawMat)

        ' Deleting the last entry moves the selection to the new last entry. An empty list leaves
        ' Cur_Raw at 0.
        If Cur_Raw > NumTPS_RawMat Then Cur_Raw = NumTPS_RawMat 'Reset the current layer value
        If NumTPS_RawMat = 0 Then Cur_Raw = 0

        Call Refresh_AllRawMat()

    End Sub

    Private Sub Label18_Click(sender As Object, e As EventArgs) Handles Label18.Click
        Dim msg As String = ""
        msg = msg + "This is a list of the bulk materials that are available for defining a TPS.  Bulk materials are characterized only by their thermal conductivity, "
        msg = msg + "which is defined as a function of temperature.  You can modify any of the materials in this list, add new materials, or delete materials."

        MsgBox(msg, , "Note")
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

    Private Sub Cur_Raw_Text_TextChanged(sender As Object, e As EventArgs) Handles Cur_Raw_Text.TextChanged

        Raw_Add.Enabled = True
    End Sub
End Class
