' Lets the user edit one raw material in place: its name and its list of thermal conductivity
' tables, each tied to the temperature at which it becomes active. Receive must run before the
' form loads, because Load and the handlers use the material reference, backup and clipboard it
' sets up. Table edits go straight into the received material, and Cancel copies the backup back
' over it. OK only handles renaming, including references from components across General.TPS.
' Cur_TS holds the 1-based table number that matches the list's 0-based selection, and the copy
' and paste handlers share the clipboard fields.
Imports System.Linq.Expressions

Public Class TPS_RawMat_Edit

    ''' <summary>
    ''' The same object the caller passed, so every table edit here changes it directly.
    ''' </summary>
    Dim myRaw As TPS_RawMatClass
    ''' <summary>
    ''' Snapshot taken in Receive and copied back over myRaw by Cancel.
    ''' </summary>
    Dim backupRaw As TPS_RawMatClass

    ''' <summary>
    ''' Clipboard for copy and paste: one table plus its activation temperature in CB_TSwitch.
    ''' </summary>
    Dim CB_TS As PropVsTempClass
    ''' <summary>
    ''' 1-based table number. 0 means no selection, and -1 is set after the last table is deleted.
    ''' </summary>
    Dim Cur_TS As Integer
    Dim CB_TSwitch As Single

    Sub Receive(ByRef incoming_Cur_Raw As TPS_RawMatClass)

        myRaw = incoming_Cur_Raw
        backupRaw = New TPS_RawMatClass
        backupRaw.Copy(myRaw)
        CB_TS = New PropVsTempClass

    End Sub

    Private Sub TPS_RawMat_Edit_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Text_Name.Text = myRaw.Name
        Refresh_TSwitch()
        Me.Location = Main.Location

        ' The name box is locked for this exact name, which the message says is used internally.
        If myRaw.Name = "Default material" Then

            Text_Name.Enabled = False

            MsgBox("Note: You cannot edit this particual material name.  " &
                   "It is used internally.")

        End If

    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click

        myRaw.Copy(backupRaw)
        Me.Close()

    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click

        Dim i As Integer, j As Integer, numT As Integer
        Dim DidOne As Boolean = False
        Dim anyInUse As Boolean, used As Boolean


        ' Only a rename needs work here, because table changes were already applied in place.
        If myRaw.Name <> Text_Name.Text Then

            ' myRaw itself cannot match, since its name differs from the text being tested.
            For i = 1 To General.NumTPS_RawMat

                If General.TPS_RawMat(i).Name = Text_Name.Text Then

                    MsgBox("That name is already taken.  Please choose a different one.", , "Note")

                    Exit Sub

                End If

            Next

            anyInUse = False

            ' Components is 0-based, so i runs from 1 to Count and indexes with i - 1.
            For j = 1 To General.NumTPS

                numT = General.TPS(j).Components.Count

                For i = 1 To numT

                    If General.TPS(j).Components(i - 1).TPS_RawMat_Name = myRaw.Name Then anyInUse = True

                Next i

            Next j

            Dim Answer As MsgBoxResult

            If anyInUse Then

                Answer = MsgBox("The old name is used elsewhere.  Should those " &
                                "references be adjusted to use this new name?", MsgBoxStyle.YesNo, "Query")

                If Answer = MsgBoxResult.Yes Then

                    used = True

                Else

                    used = False

                End If

            End If

            ' Reached only when the user declined to adjust references. Answering Yes here
            ' abandons the rename.
            If (anyInUse And (used = False)) Then

                Answer = MsgBox("Those other TPS setups will not run without " &
                                "doing so.  Cancel this operation?", MsgBoxStyle.YesNo)

                If (Answer = MsgBoxResult.Yes) Then Exit Sub

            End If

            ' Must run before myRaw.Name changes, because each comparison uses the old name.
            For j = 1 To General.NumTPS

                numT = General.TPS(j).Components.Count

                For i = 1 To numT

                    If General.TPS(j).Components(i - 1).TPS_RawMat_Name = myRaw.Name Then General.TPS(j).Components(i - 1).TPS_RawMat_Name = Text_Name.Text


                Next i

            Next j

            myRaw.Name = Text_Name.Text

        End If

        Me.Close()

    End Sub

    Private Sub TS_Add_Click(sender As Object, e As EventArgs) Handles TS_Add.Click

        ' Nonnumeric temperature text is ignored without a message.
        If Not IsNumeric(Cur_TS_Text.Text) Then Exit Sub

        myRaw.Add_Table(Cur_TS_Text.Text)

        Refresh_TSwitch()
        ' Add_Table appends, so the new table is number num. Selecting it fires
        ' SelectedIndexChanged, which fills the text box and enables buttons.
        Cur_TS = myRaw.num
        TSwitch_List.SelectedIndex = Cur_TS - 1

        ' Clearing the text fires TextChanged, which re-enables TS_Add and AcceptNewTSwitch, so
        ' they are disabled after this line.
        Cur_TS_Text.Text = ""
        TS_Add.Enabled = False
        TS_Copy.Enabled = True
        TS_PAste.Enabled = False
        AcceptNewTSwitch.Enabled = False

    End Sub

    Private Sub TS_Copy_Click(sender As Object, e As EventArgs) Handles TS_Copy.Click

        Dim Dummy As Single

        With myRaw

            CB_TS.CopyFrom(.ACCESS_k_vs_T(Cur_TS))

            ' With 2, the call's return is taken as the table's activation temperature; Dummy only
            ' fills the argument.
            CB_TSwitch = .ACCESS_TSwitch(2, Dummy, Cur_TS)

        End With

        TS_PAste.Enabled = True

    End Sub

    Private Sub TS_PAste_Click(sender As Object, e As EventArgs) Handles TS_PAste.Click

        With myRaw

            ' Pasting always appends. For example, with 3 tables the pasted copy becomes number 4,
            ' which .num then addresses.
            .Add_Table(CB_TSwitch)

            .ACCESS_k_vs_T(.num).CopyFrom(CB_TS)

            ' With 1, the copied temperature is written to the new table.
            .ACCESS_TSwitch(1, CB_TSwitch, .num)

        End With

        Refresh_TSwitch()

        ' Flags the last entry of General.TPS_RawMat as changed, when that list is nonempty.
        If General.NumTPS_RawMat > 0 Then General.TPS_RawMat(General.NumTPS_RawMat).Changed = True

    End Sub

    Private Sub AcceptNewTSwitch_Click(sender As Object, e As EventArgs) Handles AcceptNewTSwitch.Click

        ' A SelectedIndex of -1 (no selection) gives 0 and exits.
        Cur_TS = TSwitch_List.SelectedIndex + 1

        If Cur_TS < 1 Then Exit Sub

        If Not IsNumeric(Cur_TS_Text.Text) Then Exit Sub

        myRaw.ACCESS_TSwitch(1, Cur_TS_Text.Text, Cur_TS)

        Refresh_TSwitch()

        Cur_TS_Text.Text = ""
        TSwitch_List.SelectedIndex = Cur_TS - 1
        AcceptNewTSwitch.Enabled = False
        TS_Add.Enabled = False
        TS_PAste.Enabled = False


    End Sub

    Private Sub TS_Delete_Click(sender As Object, e As EventArgs) Handles TS_Delete.Click
        If TSwitch_List.SelectedIndex < 0 Then Exit Sub

        ' Refresh clears the list and nothing is reselected, so buttons that need a selection are
        ' disabled below.
        myRaw.Delete_Table(Cur_TS)

        Refresh_TSwitch()

        ' For example, deleting table 1 of 3 leaves Cur_TS at 0, and deleting the only table sets
        ' it to -1.
        Cur_TS = Cur_TS - 1

        If Cur_TS < 0 Then Cur_TS = 1

        If myRaw.num = 0 Then Cur_TS = -1

        TS_Copy.Enabled = False
        TS_Delete.Enabled = False
        TS_PAste.Enabled = False

        If (General.NumTPS_RawMat > 0) Then

            General.TPS_RawMat(General.NumTPS_RawMat).Changed = True

        End If

    End Sub

    Private Sub TSwitch_List_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TSwitch_List.SelectedIndexChanged

        Cur_TS = TSwitch_List.SelectedIndex + 1

        If Cur_TS < 1 Then Exit Sub

        Dim Dummy As Single

        ' Filling the box also fires TextChanged, which updates both button captions.
        Cur_TS_Text.Text = myRaw.ACCESS_TSwitch(2, Dummy, Cur_TS)

        TS_Copy.Enabled = True
        TS_Delete.Enabled = True

        If Cur_TS_Text.Text <> "" Then AcceptNewTSwitch.Enabled = True

    End Sub

    Private Sub TSwitch_List_Click(sender As Object, e As EventArgs) Handles TSwitch_List.Click

    End Sub

    Private Sub TSwitch_List_DoubleClick(sender As Object, e As EventArgs) Handles TSwitch_List.DoubleClick

        Cur_TS = TSwitch_List.SelectedIndex + 1

        If Cur_TS < 1 Then Exit Sub

        ' Opens the property editor modally on the selected table's
        ' conductivity-versus-temperature data.
        Dim PropForm As New ProductProperties_ThermalAdvanced
        Dim dummy As PropVsTempClass
        dummy = myRaw.ACCESS_k_vs_T(Cur_TS)
        PropForm.ReceiveProp(dummy)
        PropForm.ShowDialog()

    End Sub

    Private Sub Cur_TS_Text_TextChanged(sender As Object, e As EventArgs) Handles Cur_TS_Text.TextChanged

        ' Accepting needs a selected table, and its caption changes only for numeric text.
        If TSwitch_List.SelectedIndex + 1 > 0 Then

            AcceptNewTSwitch.Enabled = True

            If IsNumeric(Cur_TS_Text.Text) = True Then AcceptNewTSwitch.Text = "Make " + Cur_TS_Text.Text &
                                                                              " deg-F the activation temperature for the selected table."
        End If

        ' Adding needs no selection, so this is enabled for any edit, even empty text.
        ' TS_Add_Click then rejects nonnumeric input.
        TS_Add.Enabled = True
        TS_Add.Text = "Add a new table, activated at " & Cur_TS_Text.Text & " deg-F"

    End Sub

    Private Sub WhatsThis_01_Click(sender As Object, e As EventArgs) Handles WhatsThis_01.Click

        Dim Text As String = ""

        ' Explains the switching rule: once a table activates, it stays in use until the next
        ' activation temperature is reached, even if T falls back.
        Text = Text + "In defining a material, you must assign to it values " &
            "of thermal conductivity as a function of temperature.  " & vbLf & vbLf &
            "Here, you are allowed to define multiple tables, where " &
            "each one has a defining temperature at which it " &
            "becomes active.  For example, the first table could " &
            "have a starting temperature of, say, -200 deg-F.  You " &
            "could then define k = k(T) for a wide variety of " &
            "temperatures using that table.  "

        Text = Text + "But suppose the material chars at, say, " &
            "500 deg-F.  The " &
            "next table could become active at 500 deg-F to " &
            "represent that change.  Then, even if the " &
            "temperature drops below the 500 deg-F activation " &
            "temperature, once using the 500 deg-F table " &
            "BELVANEX would continue to use it until the next " &
            "activation temperature (for the next table) is " &
            "reached.  In this way permanent changes in materials" &
            " can be modeled."

        MsgBox(Text, , "Note")

    End Sub

    Sub Refresh_TSwitch()

        '     Updates the list of thermal conductivity tables and the
        '     temperatures at which they become active

        Dim i As Integer, j As Integer
        Dim Dummy_Single As Single

        i = TSwitch_List.SelectedIndex + 1

        ' Clearing drops the selection, so TS_Add and AcceptNewTSwitch reselect afterwards.
        TSwitch_List.Items.Clear()

        With myRaw

            Dim numTC = .num

            For j = 1 To numTC

                ' Entries follow table order, so list index k shows table k + 1.
                TSwitch_List.Items.Add("Activated when T = " & .ACCESS_TSwitch(2, Dummy_Single, j))

            Next j

        End With

    End Sub

    Private Sub BELVANEX_Advisor_Click(sender As Object, e As EventArgs) Handles BELVANEX_Advisor.Click

        Dim display As New BELVANEX_Advisor

        display.currentTopic = "GeneralTPSEditing_RawMat"
        display.ShowDialog()


    End Sub

End Class
