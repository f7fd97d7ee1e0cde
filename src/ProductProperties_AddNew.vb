''' <summary>
''' Edits one lading record in a form that works on a private copy and writes it back to the caller
''' only when OK passes validation. ReceiveLading must run before the form loads, because Load fills
''' the controls from that copy through DisplayInputs and then lets LadingData.PrepareForm adjust
''' them. The constructor builds nine rows of per-property controls, indexed 1 to 9, each with a
''' checkbox for a constant entry, constant and concentration text boxes, table-edit buttons and a
''' label. On OK, StoreInputs moves the control values into the copy, then concentration ranges and
''' table point counts are checked, and only then is the caller's lading overwritten.
''' </summary>
Public Class ProductProperties_AddNew
    Inherits Form
    ''' <summary>
    ''' Working copy that the controls are filled from and stored into; ReceiveLading fills it
    ''' through CopyFrom.
    ''' </summary>
    Private MyLading As LadingData = New LadingData
    ''' <summary>
    ''' The caller's lading object, kept only so Command1_Click can copy the accepted edits back
    ''' into it.
    ''' </summary>
    Private CallersLading As LadingData
    Private Command3Array As ButtonArray
    Private Command4Array As ButtonArray
    Private Text2Array As TextBoxArray
    Private Text4Array As TextBoxArray
    Private Text8Array As TextBoxArray
    Private Text7Array As TextBoxArray
    Private Check1Array As CheckBoxArray
    Private Label2Array As LabelArray
    ''' <summary>
    ''' Sized 0 to 10, but the constructor fills only elements 1 to 9, so elements 0 and 10 stay
    ''' Nothing; the same holds for the other control arrays below.
    ''' </summary>
    Public Check1(10) As CheckBox
    Public Command3(10) As Button
    Public Command4(10) As Button
    Public Text2(10) As TextBox
    Public Text4(10) As TextBox
    Public Text8(10) As TextBox
    Public Text7(10) As TextBox
    Public Label2_(10) As Label
    Public Pos_Top As Integer
    Public Pos_VertSpacing As Integer
    Public Pos_CheckBox As Integer
    Public Pos_EntriesCol1 As Integer
    Public Pos_EntriesCol2 As Integer
    Public Pos_EntriesCol3 As Integer
    Public Pos_EntriesCol4 As Integer
    Public Pos_EntriesCol5 As Integer
    Public Pos_Width As Integer
    Public Pos_LabelWidth As Integer

    '=====================================================================================================================
    Private Sub Check1_idx_08_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Records the form position in TheUser each time the form loses focus.
    ''' </summary>
    Private Sub ProductProperties_AddNew_Deactivate(sender As Object, e As EventArgs) Handles MyBase.Deactivate
        TheUser.TopPosition = Me.Top
        TheUser.LeftPosition = Me.Left
    End Sub

    ''' <summary>
    ''' Order matters: the inputs are filled first, then PrepareForm adjusts the form for the
    ''' lading's current state.
    ''' </summary>
    Private Sub ProductProperties_AddNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DisplayInputs()

        MyLading.PrepareForm(Me)
    End Sub

    Private Sub DisplayInputs()
        Text1.Text = MyLading.Name

        With MyLading
            ' Option1 marks a single substance and Option2 a mixture; both are set from the one
            ' Substance flag, so exactly one is selected.
            Option2.Checked = Not (.Substance)
            Option1.Checked = .Substance

            Dim i As Integer
            For i = 1 To 9
                Check1(i).Checked = True

                ' A row's box stays ticked only while its property is a constant: it is cleared
                ' when the low-concentration table has more than one point, or, for a mixture
                ' only, when the high one does. Example: a substance with a 1-point low table and
                ' a 5-point high table stays ticked, since its high table is ignored.
                If (.LoCPropertyNPoints(i) > 1) Or (.HiCPropertyNPoints(i) > 1 And Not (.Substance)) Then
                    Check1(i).Checked = False
                End If

                .PrepareFormForProp(i, Me)
            Next


            ' Kept so StoreInputs can tell whether the user renamed the lading.
            IncomingLadName = .Name
            Text3.Visible = .HasCriticalTemperature
            Label3.Visible = .HasCriticalTemperature
            If .HasCriticalTemperature Then
                Check2.Checked = True
            Else
                Check2.Checked = False
            End If
            ' Filled even when the box is hidden, so the value is still there if Check2 is ticked
            ' later.
            Text3.Text = .CriticalTemperature
            Text5.Text = .MolecularWeight_1
            Text6.Text = .MolecularWeight_2
            TextBox_BulkModulus.Text = .BulkModulus
        End With

    End Sub

    ''' <summary>
    ''' Layout: row i sits at top 200 + (i-1)*25, so row 1 is at 200 and row 9 at 400; columns step
    ''' by 120 from the checkbox at 40, giving 160, 280, 400, 520 and 640.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Pos_Top = 200
        Pos_VertSpacing = 25
        Pos_CheckBox = 40
        Pos_EntriesCol1 = Pos_CheckBox + 120
        Pos_EntriesCol2 = Pos_EntriesCol1 + 120
        Pos_EntriesCol3 = Pos_EntriesCol2 + 120
        Pos_EntriesCol4 = Pos_EntriesCol3 + 120
        Pos_EntriesCol5 = Pos_EntriesCol4 + 120
        Pos_Width = 75
        Pos_LabelWidth = 400

        Heading1.Left = Pos_EntriesCol1
        Heading2.Left = Pos_EntriesCol2
        Heading3.Left = Pos_EntriesCol3
        Heading4.Left = Pos_EntriesCol4


        Check1Array = New CheckBoxArray(Me)
        Dim i As Integer
        For i = 1 To 9
            Check1Array.AddNewCheckBox()
            ' The control arrays are zero-based while the form's arrays are one-based, hence i -
            ' 1.
            Check1(i) = Check1Array(i - 1)

            With Check1(i)
                .Text = ""
                .Top = Pos_Top + (i - 1) * 25
                .Left = Pos_CheckBox
                .Width = 15
                .Checked = False
            End With
        Next i

        Command3Array = New ButtonArray(Me)
        For i = 1 To 9
            ' These buttons share column 1 with the Text2 boxes, and the Command4 buttons share
            ' column 3 with Text8; the argument 3 here and 4 below is passed to ButtonArray to
            ' separate the two button sets.
            Command3Array.AddNewButton(3)
            Command3(i) = Command3Array(i - 1)

            With Command3(i)
                .Text = "Edit Table"
                .Top = Pos_Top + (i - 1) * 25
                .Left = Pos_EntriesCol1
                .Width = Pos_Width
            End With
        Next i

        Command4Array = New ButtonArray(Me)
        For i = 1 To 9
            Command4Array.AddNewButton(4)
            Command4(i) = Command4Array(i - 1)

            With Command4(i)
                .Text = "Edit Table"
                .Top = Pos_Top + (i - 1) * 25
                .Left = Pos_EntriesCol3
                .Width = Pos_Width
            End With
        Next i

        Text2Array = New TextBoxArray(Me)
        For i = 1 To 9
            Text2Array.AddNewTextBox()
            Text2(i) = Text2Array(i - 1)

            With Text2(i)
                .Text = ""
                .Top = Pos_Top + (i - 1) * 25
                .Left = Pos_EntriesCol1
                .Width = Pos_Width
            End With
        Next i

        Text4Array = New TextBoxArray(Me)
        For i = 1 To 9
            Text4Array.AddNewTextBox()
            Text4(i) = Text4Array(i - 1)

            With Text4(i)
                .Text = ""
                .Top = Pos_Top + (i - 1) * 25
                .Left = Pos_EntriesCol2
                .Width = Pos_Width
            End With
        Next i


        Text8Array = New TextBoxArray(Me)
        For i = 1 To 9
            Text8Array.AddNewTextBox()
            Text8(i) = Text8Array(i - 1)

            With Text8(i)
                .Text = ""
                .Top = Pos_Top + (i - 1) * 25
                .Left = Pos_EntriesCol3
                .Width = Pos_Width
            End With
        Next i

        Text7Array = New TextBoxArray(Me)
        For i = 1 To 9
            Text7Array.AddNewTextBox()
            Text7(i) = Text7Array(i - 1)

            With Text7(i)
                .Text = ""
                .Top = Pos_Top + (i - 1) * 25
                .Left = Pos_EntriesCol4
                .Width = Pos_Width
            End With
        Next i

        Label2Array = New LabelArray(Me)
        For i = 1 To 9
            Label2Array.AddNewLabel()
            Label2_(i) = Label2Array(i - 1)

            With Label2_(i)
                .Text = ""
                .Top = Pos_Top + (i - 1) * 25
                .Left = Pos_EntriesCol5
                .Width = Pos_LabelWidth
            End With
        Next i


    End Sub

    ''' <summary>
    ''' Tag holds the row number; the matching low-concentration table opens in the modal editor.
    ''' </summary>
    Public Sub Button3ClickHandler(sender As Object, e As EventArgs)
        Dim Index As Integer

        Index = CType(sender, Button).Tag
        EditPropVsTemp(MyLading.GetLoCProperty(Index))
    End Sub

    ''' <summary>
    ''' Same as Button3ClickHandler, but opens the row's high-concentration table.
    ''' </summary>
    Public Sub Button4ClickHandler(sender As Object, e As EventArgs)
        Dim Index As Integer

        Index = CType(sender, Button).Tag
        EditPropVsTemp(MyLading.GetHiCProperty(Index))
    End Sub

    Public Sub LabelClickHandler(sender As Object, e As EventArgs)
        Dim Index As Integer

        Index = CType(sender, Label).Tag
    End Sub

    Public Sub CheckBoxClickHandler(sender As Object, e As EventArgs)
        Dim Index As Integer

        ' Tag indexes Check1, Text2 and Text8 directly, so it must be 1 to 9.
        Index = CType(sender, CheckBox).Tag

        ' Unticking a row turns it into a table entry, so the constant box is refilled with the
        ' text of the existing low table; the high box is refilled only while Option2 (mixture) is
        ' selected.
        If Not (Check1(Index).Checked) Then
            Text2(Index).Text = MyLading.GetLoCProperty(Index).MyText()
        End If

        If (Option2.Checked) Then
            Text8(Index).Text = MyLading.GetHiCProperty(Index).MyText()
        End If

        EditButtonVisibility(Index)
    End Sub

    Private Sub EditButtonVisibility(ByVal Index As Integer)
        MyLading.PrepareFormForProp(Index, Me)
    End Sub

    ''' <summary>
    ''' Opens ProductProperties_ThermalAdvanced modally on the property object handed over by
    ''' GetLoCProperty or GetHiCProperty, and disposes the editor once it closes.
    ''' </summary>
    Private Sub EditPropVsTemp(ByVal Prop As PropVsTempClass)
        Dim Form2 As New ProductProperties_ThermalAdvanced

        Form2.ReceiveProp(Prop)

        Form2.ShowDialog()
        Form2.Dispose()
    End Sub
    '=====================================================================================================================
    Public Sub ReceiveLading(Incoming As LadingData)
        ' Edits go to MyLading; Incoming is written again only by the CopyFrom in Command1_Click,
        ' so Cancel leaves it as received.
        MyLading.CopyFrom(Incoming)
        CallersLading = Incoming
    End Sub

    ''' <summary>
    ''' Moves every control value into MyLading; a field whose text is not numeric leaves the stored
    ''' value as it was.
    ''' </summary>
    Private Sub StoreInputs()
        Dim i As Integer
        Dim warningoutput As Boolean
        Dim WarningText As String

        ' On a rename, every run in RunDatabase whose LadingName matches the old name is listed,
        ' and the report dialog is shown only if at least one run matches. The run records
        ' themselves are not changed here.
        If IncomingLadName <> Text1.Text Then
            Dim ReportForm As ChangeLadName
            Dim AnyRunUsesOldName As Boolean
            ReportForm = New ChangeLadName
            ReportForm.ReceiveNewName(Text1.Text)
            AnyRunUsesOldName = False
            For i = 1 To NumDatabase
                If RunDatabase(i).LadingName = IncomingLadName Then
                    AnyRunUsesOldName = True
                    ReportForm.AddToList(RunDatabase(i).Name)
                End If
            Next i
            If AnyRunUsesOldName Then
                ReportForm.ShowDialog()
            End If
            ReportForm.Dispose()
        End If

        ' warningoutput limits the explanation below to one message box per save, however many
        ' rows are ticked.
        warningoutput = False

        WarningText = ""
        WarningText = WarningText + "Each property for which you entered a constant, a table," + vbLf
        WarningText = WarningText + "with two rows has been created, both rows containing the value" + vbLf
        WarningText = WarningText + "you entered.  You may later edit that value as a table." + vbLf

        With MyLading
            .Name = Text1.Text

            For i = 1 To 9
                ' A ticked row becomes a two-point table at temperatures 0 and 2000 with the same
                ' value in both. Example: typing 1.5 in Text2 gives the low points (0, 1.5) and
                ' (2000, 1.5). Both tables are resized even for a substance, and a non-numeric
                ' entry leaves the resized table unfilled.
                If (Check1(i).Checked = True) Then
                    .SetLoCPropertyNPoints(i, 2)
                    .SetHiCPropertyNPoints(i, 2)
                    .GetLoCProperty(i).PrepareArrays(2)
                    .GetHiCProperty(i).PrepareArrays(2)

                    If IsNumeric(Text2(i).Text) Then
                        .GetLoCProperty(i).SetValue(0.0!, CSng(Text2(i).Text), 1)
                        .GetLoCProperty(i).SetValue(2000.0!, CSng(Text2(i).Text), 2)
                    End If

                    If IsNumeric(Text8(i).Text) Then
                        .GetHiCProperty(i).SetValue(0.0!, CSng(Text8(i).Text), 1)
                        .GetHiCProperty(i).SetValue(2000.0!, CSng(Text8(i).Text), 2)
                    End If

                    If warningoutput = False Then
                        MsgBox(WarningText)
                        warningoutput = True

                    End If

                End If

                ' Concentrations are stored whether or not the row is ticked; index 1 is the low
                ' value from Text4 and index 2 the high value from Text7.
                If IsNumeric(Text4(i).Text) Then
                    .SetConcentration(1, i, CSng(Text4(i).Text))
                End If

                If IsNumeric(Text7(i).Text) Then
                    .SetConcentration(2, i, CSng(Text7(i).Text))
                End If
            Next i

            .Substance = (Option1.Checked = True)
            If IsNumeric(EmissivityText.Text) Then .Emissivity = CSng(EmissivityText.Text)

            If Check2.Checked = True Then
                .HasCriticalTemperature = True
            Else
                .HasCriticalTemperature = False
            End If

            If IsNumeric(Text3.Text) Then .CriticalTemperature = CSng(Text3.Text)

            If IsNumeric(Text5.Text) Then .MolecularWeight_1 = CSng(Text5.Text)
            If IsNumeric(Text6.Text) Then .MolecularWeight_2 = CSng(Text6.Text)

            If IsNumeric(TextBox_BulkModulus.Text) Then .BulkModulus = CSng(TextBox_BulkModulus.Text)
        End With

    End Sub

    ''' <summary>
    ''' OK button. StoreInputs runs before the checks, so MyLading already holds the entries when a
    ''' check fails and the form stays open; the caller's lading changes only after every check
    ''' passes.
    ''' </summary>
    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Dim i As Integer

        ' A default lading is never saved; the form closes with the caller's lading unchanged.
        If MyLading.IsADefault Then
            MsgBox("No changes were made since this is a default lading.  Use 'Cancel' next time.")
            Close()
            Exit Sub
        End If

        StoreInputs()

        With MyLading
            Dim ConcChk As Boolean
            Dim j As Integer
            Dim msg As String
            Dim PointCheckVariable() As Integer
            Dim NumToCheck As Integer

            ConcChk = False

            ' Only rows 1 to 5 are checked, and only for a mixture. A row fails when its high
            ' value is not above its low value, or when either value lies outside 0 to 1. Example:
            ' low 0.2 and high 0.2 fails; low 0.1 and high 0.9 passes.
            If (.Substance = False) Then
                For i = 1 To 5
                    'This routine isn't needed for substances
                    If (.GetConcentration(2, i) <= .GetConcentration(1, i)) Then ConcChk = True

                    For j = 1 To 2
                        If ((.GetConcentration(j, i) < 0.0!) Or (.GetConcentration(j, i) > 1.0!)) Then
                            ConcChk = True
                        End If
                    Next j
                Next i
                If ConcChk Then
                    msg = ("Low and High Concentrations You Entered are Listed Below" + vbLf + "==============================" + vbLf)
                    For i = 1 To 5
                        msg = msg & (.GetConcentration(1, i) & "   and   " & .GetConcentration(2, i) & vbLf)
                    Next i
                    MsgBox("Bad concentration range.  Be sure the low entry is lower than the high entry, and that they both are between zero and 1.  " + vbLf + vbLf + msg)
                    ' Leaves the form open so the user can correct the values.
                    Exit Sub
                End If
            End If

            ' PointCheckVariable lists which property rows to test; its element 0 is not used.
            ReDim PointCheckVariable(9)

            ' For a substance only properties 1, 2, 3, 4, 6 and 8 are tested; for a mixture all
            ' nine are.
            If MyLading.Substance Then
                PointCheckVariable(1) = 1
                PointCheckVariable(2) = 2
                PointCheckVariable(3) = 3
                PointCheckVariable(4) = 4
                PointCheckVariable(5) = 6
                PointCheckVariable(6) = 8
                NumToCheck = 6
            Else
                NumToCheck = 9
                For i = 1 To NumToCheck
                    PointCheckVariable(i) = i
                Next i
            End If

            ' The first table whose NumPointsOK is false ends the save here with no message from
            ' this form, leaving it open; in each row the high table is tested before the low one.
            For i = 1 To NumToCheck
                If Not (.GetHiCProperty(PointCheckVariable(i)).NumPointsOK) Then
                    Exit Sub
                End If
                If Not (.GetLoCProperty(PointCheckVariable(i)).NumPointsOK) Then
                    Exit Sub
                End If
            Next i


        End With

        ' Reached only after all checks pass; flags the lading database as changed and writes the
        ' edits back to the caller.
        LadingsDatabaseChanged = True
        CallersLading.CopyFrom(MyLading)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel closes without touching the caller's lading.
    ''' </summary>
    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Switching between substance and mixture re-runs PrepareForm so the form follows the new
    ''' choice; Option2 below does the same.
    ''' </summary>
    Private Sub Option1_CheckedChanged(sender As Object, e As EventArgs) Handles Option1.CheckedChanged
        MyLading.PrepareForm(Me)
    End Sub

    Private Sub Option2_CheckedChanged(sender As Object, e As EventArgs) Handles Option2.CheckedChanged
        MyLading.PrepareForm(Me)
    End Sub

    ''' <summary>
    ''' The critical temperature box and its label are shown only while Check2 is ticked;
    ''' DisplayInputs sets the same visibility on load.
    ''' </summary>
    Private Sub Check2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckedChanged
        If Check2.Checked Then
            Text3.Visible = True
            Label3.Visible = True
        Else
            Text3.Visible = False
            Label3.Visible = False
        End If
    End Sub

    '7/1/16
    Private Sub BELVANEX_Advisor_Click(sender As Object, e As EventArgs) Handles BELVANEX_Advisor.Click
        ' Opens the advisor modally on the lading-editing topic and disposes it when it closes.
        Dim Advisor As New BELVANEX_Advisor
        Advisor.currentTopic = "LadingEditing"
        Advisor.ShowDialog()
        Advisor.Dispose()
    End Sub
End Class
