Public Class SelectTPS
    ' Window 3 of the editing sequence (see EditCurrentInputs): the basic TPS model (an insulation)
    ' or an advanced one (a TPS), and the spray-on coverage.

    Private Sub SelectTPS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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
            ComboInsulation.Items.Clear()
            For I = 1 To NumInsulation
                ComboInsulation.Items.Add(Insulation(I).Name)
            Next I
            ComboInsulation.SelectedIndex = ComboInsulation.Items.IndexOf(If(Inputs.InsulationName, ""))

            ComboTPS.Items.Clear()
            For I = 1 To NumTPS
                ComboTPS.Items.Add(TPS(I).Name)
            Next I
            ComboTPS.SelectedIndex = ComboTPS.Items.IndexOf(If(Inputs.TPSName, ""))

            OptionAdvanced.Checked = Inputs.UseTPS
            OptionBasic.Checked = Not Inputs.UseTPS
            TextSprayon.Text = Inputs.SprayonCoverage
        ElseIf To1_or_From2 = 2 Then
            ' ---- Copy from GUI to Inputs
            If ComboInsulation.SelectedIndex >= 0 Then Inputs.InsulationName = ComboInsulation.Text
            If ComboTPS.SelectedIndex >= 0 Then Inputs.TPSName = ComboTPS.Text
            Inputs.UseTPS = OptionAdvanced.Checked
            If IsNumeric(TextSprayon.Text) Then Inputs.SprayonCoverage = TextSprayon.Text
        End If

        Inputs = Nothing
    End Sub

    Private Sub SelectTPS_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        TheUser.TopPosition = Top
        TheUser.LeftPosition = Left
    End Sub

    Private Sub BackButton_Click(sender As Object, e As EventArgs) Handles BackButton.Click
        DisplayInputs(2) ' Copy from GUI to inputs.
        CurrentForm = 2 ' Previous form to display
        Close()
    End Sub

    Private Sub NextButton_Click(sender As Object, e As EventArgs) Handles NextButton.Click
        DisplayInputs(2) ' Copy from GUI to inputs.
        CurrentForm = 4 ' Next form to display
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
        AdvisorForm.currentTopic = "FourEditingWindows_Step3"
        AdvisorForm.ShowDialog()
    End Sub

End Class
