Public Class EditTankCarProperties
    ' Window 2 of the editing sequence (see EditCurrentInputs). General creates this form during
    ' module start-up, so values are loaded in Load, never in the constructor.

    Private Sub EditTankCarProperties_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Location = Main.Location
        CurrentForm = 0 ' Closing with the X shows no further form

        DisplayInputs(1)
        Label1.Text = "Editing " + Chr(34) + CurrentInputs.Name + Chr(34)

        SaveRequested = False
    End Sub

    Private Sub DisplayInputs(To1_or_From2 As Integer)
        Dim Inputs As UserInput
        Dim I As Integer

        Inputs = CurrentInputs ' Copy pointer to more convenient name

        If To1_or_From2 = 1 Then
            ' ---- Copy from Inputs to GUI
            TextSize.Text = Inputs.Size
            TextDiai.Text = Inputs.Diai
            TextWtki.Text = Inputs.Wtki
            TextTnsrth.Text = Inputs.Tnsrth
            TextPnbrs.Text = Inputs.Pnbrs
            TextPcbrs.Text = Inputs.Pcbrs
            TextAvent.Text = Inputs.Avent
            TextVgtd.Text = Inputs.Vgtd
            TextScfm.Text = Inputs.Scfm
            TextPgsd.Text = Inputs.Pgsd
            TextPgtd.Text = Inputs.Pgtd
            TextCvad.Text = Inputs.Cvad
            TextCvlq.Text = Inputs.Cvlq

            ' The list position is the material index Imt.
            ComboImt.Items.Clear()
            For I = 0 To UBound(TankMatlArray)
                If TankMatlArray(I) <> "" Then ComboImt.Items.Add(TankMatlArray(I))
            Next I
            ComboImt.SelectedIndex = -1
            If Inputs.Imt >= 0 And Inputs.Imt < ComboImt.Items.Count Then ComboImt.SelectedIndex = Inputs.Imt

            ' The list position is the device type Ivltype.
            ComboIvltype.Items.Clear()
            ComboIvltype.Items.Add("No device")
            ComboIvltype.Items.Add("Valve")
            ComboIvltype.Items.Add("Vent with frangible disc")
            ComboIvltype.SelectedIndex = -1
            If Inputs.Ivltype >= 0 And Inputs.Ivltype <= 2 Then ComboIvltype.SelectedIndex = Inputs.Ivltype

            ComboStrength.Items.Clear()
            For I = 1 To NumStrength
                ComboStrength.Items.Add(Strength(I).Name)
            Next I
            ComboStrength.SelectedIndex = ComboStrength.Items.IndexOf(If(Inputs.StrengthModelName, ""))
            CheckStrength.Checked = (Inputs.UseStrengthDB = 1)

            ComboPRV.Items.Clear()
            For I = 1 To NumPRVs
                ComboPRV.Items.Add(PRVs(I).Name)
            Next I
            ComboPRV.SelectedIndex = ComboPRV.Items.IndexOf(If(Inputs.PRVModelName, ""))
            CheckPRV.Checked = (Inputs.UsePRVDB = 1)
        ElseIf To1_or_From2 = 2 Then
            ' ---- Copy from GUI to Inputs
            If IsNumeric(TextSize.Text) Then Inputs.Size = TextSize.Text
            If IsNumeric(TextDiai.Text) Then Inputs.Diai = TextDiai.Text
            If IsNumeric(TextWtki.Text) Then Inputs.Wtki = TextWtki.Text
            If IsNumeric(TextTnsrth.Text) Then Inputs.Tnsrth = TextTnsrth.Text
            If IsNumeric(TextPnbrs.Text) Then Inputs.Pnbrs = TextPnbrs.Text
            If IsNumeric(TextPcbrs.Text) Then Inputs.Pcbrs = TextPcbrs.Text
            If IsNumeric(TextAvent.Text) Then Inputs.Avent = TextAvent.Text
            If IsNumeric(TextVgtd.Text) Then Inputs.Vgtd = TextVgtd.Text
            If IsNumeric(TextScfm.Text) Then Inputs.Scfm = TextScfm.Text
            If IsNumeric(TextPgsd.Text) Then Inputs.Pgsd = TextPgsd.Text
            If IsNumeric(TextPgtd.Text) Then Inputs.Pgtd = TextPgtd.Text
            If IsNumeric(TextCvad.Text) Then Inputs.Cvad = TextCvad.Text
            If IsNumeric(TextCvlq.Text) Then Inputs.Cvlq = TextCvlq.Text

            If ComboImt.SelectedIndex >= 0 Then Inputs.Imt = ComboImt.SelectedIndex
            If ComboIvltype.SelectedIndex >= 0 Then Inputs.Ivltype = ComboIvltype.SelectedIndex

            ' The model flags are 1 for the advanced model and 0 for the basic inputs above.
            If ComboStrength.SelectedIndex >= 0 Then Inputs.StrengthModelName = ComboStrength.Text
            Inputs.UseStrengthDB = If(CheckStrength.Checked, 1, 0)
            If ComboPRV.SelectedIndex >= 0 Then Inputs.PRVModelName = ComboPRV.Text
            Inputs.UsePRVDB = If(CheckPRV.Checked, 1, 0)
        End If

        Inputs = Nothing
    End Sub

    Private Sub EditTankCarProperties_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        TheUser.TopPosition = Top
        TheUser.LeftPosition = Left
    End Sub

    Private Sub BackButton_Click(sender As Object, e As EventArgs) Handles BackButton.Click
        DisplayInputs(2) ' Copy from GUI to inputs.
        CurrentForm = 1 ' Previous form to display
        Close()
    End Sub

    Private Sub NextButton_Click(sender As Object, e As EventArgs) Handles NextButton.Click
        DisplayInputs(2) ' Copy from GUI to inputs.
        CurrentForm = 3 ' Next form to display
        Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        CurrentForm = 0 ' Stop.  Do not display another form
        Close()
    End Sub

    Private Sub RunNowButton_Click(sender As Object, e As EventArgs) Handles RunNowButton.Click
        CurrentForm = 0 ' Stop showing forms
        DisplayInputs(2) ' Copy from GUI to inputs.
        RunRequested = True
        Close()
    End Sub

    Private Sub SaveAndClose_Click(sender As Object, e As EventArgs) Handles SaveAndClose.Click
        CurrentForm = 0 ' Stop at this form (don't process another)
        DisplayInputs(2) ' Copy from GUI to Inputs
        RunRequested = False
        SaveRequested = True
        Close()
    End Sub

    Private Sub AdvisorButton_Click(sender As Object, e As EventArgs) Handles AdvisorButton.Click
        Dim AdvisorForm As BELVANEX_Advisor
        AdvisorForm = New BELVANEX_Advisor
        AdvisorForm.currentTopic = "FourEditingWindows_Step2"
        AdvisorForm.ShowDialog()
    End Sub

End Class
