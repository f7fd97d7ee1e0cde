Public Class EditLading
    ' Window 4, the last of the editing sequence (see EditCurrentInputs). General creates this form
    ' during module start-up, so values are loaded in Load, never in the constructor.

    Private Sub EditLading_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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
            ComboLading.Items.Clear()
            For I = 1 To NumLading
                ComboLading.Items.Add(Lading(I).Name)
            Next I
            ComboLading.SelectedIndex = ComboLading.Items.IndexOf(If(Inputs.LadingName, ""))

            TextFrat.Text = Inputs.Frat
            TextTemc.Text = Inputs.Temc
            TextConc.Text = Inputs.Conc
            TextPpid.Text = Inputs.Ppid

            ' The list position plus one is the padding flag Ipad (1 to 3).
            ComboIpad.Items.Clear()
            ComboIpad.Items.Add("Padding gas used: tank pressure starts at atmospheric")
            ComboIpad.Items.Add("No padding gas")
            ComboIpad.Items.Add("Padding gas used: tank pressure as entered below")
            ComboIpad.SelectedIndex = -1
            If Inputs.Ipad >= 1 And Inputs.Ipad <= 3 Then ComboIpad.SelectedIndex = Inputs.Ipad - 1
        ElseIf To1_or_From2 = 2 Then
            ' ---- Copy from GUI to Inputs
            If ComboLading.SelectedIndex >= 0 Then Inputs.LadingName = ComboLading.Text
            If IsNumeric(TextFrat.Text) Then Inputs.Frat = TextFrat.Text
            If IsNumeric(TextTemc.Text) Then Inputs.Temc = TextTemc.Text
            If IsNumeric(TextConc.Text) Then Inputs.Conc = TextConc.Text
            If IsNumeric(TextPpid.Text) Then Inputs.Ppid = TextPpid.Text
            If ComboIpad.SelectedIndex >= 0 Then Inputs.Ipad = ComboIpad.SelectedIndex + 1
        End If

        Inputs = Nothing
    End Sub

    Private Sub EditLading_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        TheUser.TopPosition = Top
        TheUser.LeftPosition = Left
    End Sub

    Private Sub BackButton_Click(sender As Object, e As EventArgs) Handles BackButton.Click
        DisplayInputs(2) ' Copy from GUI to inputs.
        CurrentForm = 3 ' Previous form to display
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
        AdvisorForm.currentTopic = "FourEditingWindows_Step4"
        AdvisorForm.ShowDialog()
    End Sub

End Class
