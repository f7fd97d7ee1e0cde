Public Class EditAnalysisConditions
    Private timerCount As Integer
    Private numberTimerCycles As Integer

    Private Sub EditAnalysisConditions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        timerCount = 0
        numberTimerCycles = 0

        Location = Main.Location
        CurrentForm = 0 ' Remember current form for "Back" button

        DisplayInputs(1)
        Label1.Text = "Editing " + Chr(34) + CurrentInputs.Name + Chr(34)

        ' Saves are normally via a button not the OK/Cancel conventions,
        ' The OK and Cancel buttons are generally unavailable so
        ' we can flag saves by closing via the X.  Clear this
        ' request locally and then set it later if needed (see "Close button" below)

        SaveRequested = False
    End Sub

    Private Sub DisplayInputs(To1_or_From2 As Integer)
        Dim Inputs As UserInput

        Inputs = CurrentInputs ' Copy pointer to more convenient name

        If To1_or_From2 = 1 Then
            ' ---- Copy from Inputs to GUI
            Text5.Text = Inputs.Tlimit
            Text6.Text = Inputs.Temf
            Text7.Text = Inputs.Cfra
            Text9.Text = Inputs.Tilt
            FireEmissivity.Text = Inputs.Erad
            ' If Ifrtyp is outside 1 to 3, no option is checked, and copying back leaves Ifrtyp
            ' unchanged.
            If Inputs.Ifrtyp = 1 Then
                Option1.Checked = True
            ElseIf Inputs.Ifrtyp = 2 Then
                Option2.Checked = True
            ElseIf Inputs.Ifrtyp = 3 Then
                Option3.Checked = True
            End If

            ' The engulfed fraction is editable only for special conditions; the other fire types
            ' do not take it from this box.
            Text7.Visible = Option3.Checked
            Label8.Visible = Option3.Checked
        ElseIf To1_or_From2 = 2 Then
            ' ---- Copy from GUI to Inputs
            If IsNumeric(Text5.Text) Then Inputs.Tlimit = Text5.Text
            If IsNumeric(Text6.Text) Then Inputs.Temf = Text6.Text
            If IsNumeric(Text7.Text) Then Inputs.Cfra = Text7.Text
            If IsNumeric(Text9.Text) Then Inputs.Tilt = Text9.Text
            If IsNumeric(FireEmissivity.Text) Then Inputs.Erad = FireEmissivity.Text
            ' These overrides run after the text copies, so a standard pool fire always replaces
            ' any typed flame temperature and fraction with 1500 and 1.0.
            If Option1.Checked Then
                Inputs.Ifrtyp = 1
                Inputs.Temf = 1500.0
                Inputs.Cfra = 1.0
            ElseIf Option2.Checked Then
                Inputs.Ifrtyp = 2
                ' The torch fire keeps the typed flame temperature and fraction; only Ifrtyp and
                ' Catr are forced.
                Inputs.Catr = 16.0
            ElseIf Option3.Checked Then
                Inputs.Ifrtyp = 3
                If IsNumeric(Text7.Text) Then Inputs.Cfra = Text7.Text
            End If
        End If

        Inputs = Nothing
    End Sub

    Private Sub Command1_Click()
        ' Stub: Timing Increments
    End Sub

    Private Sub Option1_Click()
        Text7.Visible = Option3.Checked
        Label8.Visible = Option3.Checked
    End Sub
    Private Sub Option2_Click()
        Text7.Visible = Option3.Checked
        Label8.Visible = Option3.Checked
    End Sub
    Private Sub Option3_Click()
        Text7.Visible = Option3.Checked
        Label8.Visible = Option3.Checked
    End Sub

    Private Sub EditAnalysisConditions_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' This stores ViewForm's position, not this dialog's.
        TheUser.TopPosition = ViewForm.Top
        TheUser.LeftPosition = ViewForm.Left
    End Sub


    Private Sub NextButton_Click(sender As Object, e As EventArgs) Handles NextButton.Click
        DisplayInputs(2) ' Copy from GUI to inputs.
        ' The caller reads CurrentForm after this form closes to decide what to show next; 0 means
        ' stop.
        CurrentForm = 2 ' Next form to display
        Close() ' Close Edit Analysis form
    End Sub

    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        CurrentForm = 0 ' Stop.  Do not display another form
        Close() ' Close Edit Analysis form
    End Sub

    Private Sub RunNowButton_Click(sender As Object, e As EventArgs) Handles RunNowButton.Click
        CurrentForm = 0 ' Stop showing forms
        ' Inputs are copied before Close so the text boxes are read while the form is still open.
        DisplayInputs(2) ' Copy from GUI to inputs.
        RunRequested = True
        Close() ' Close Edit Analysis form
    End Sub

    Private Sub Text5_GotFocus1(sender As Object, e As EventArgs) Handles Text5.GotFocus
        Highlight(Text5)
    End Sub

    Private Sub Text6_GotFocus1(sender As Object, e As EventArgs) Handles Text6.GotFocus
        Highlight(Text6)
    End Sub

    Private Sub Text7_GotFocus1(sender As Object, e As EventArgs) Handles Text7.GotFocus
        Highlight(Text7)
    End Sub

    Private Sub Text9_GotFocus1(sender As Object, e As EventArgs) Handles Text9.GotFocus
        Highlight(Text9)
    End Sub

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        ' Define the time increment options for the simulation
        TimeIncrementOptions.ShowDialog()
    End Sub

    Private Sub Option1_CheckedChanged(sender As Object, e As EventArgs) Handles Option1.CheckedChanged
        Text7.Visible = Option3.Checked
        Label8.Visible = Option3.Checked
    End Sub

    Private Sub Option2_CheckedChanged(sender As Object, e As EventArgs) Handles Option2.CheckedChanged
        Text7.Visible = Option3.Checked
        Label8.Visible = Option3.Checked
    End Sub

    Private Sub Option3_CheckedChanged(sender As Object, e As EventArgs) Handles Option3.CheckedChanged
        Text7.Visible = Option3.Checked
        Label8.Visible = Option3.Checked
    End Sub

    Private Sub SaveAndClose_Click(sender As Object, e As EventArgs) Handles SaveAndClose.Click
        CurrentForm = 0 ' Stop at this form (don't process another)
        DisplayInputs(2) ' Copy from GUI to Inputs
        ' Cleared so that saving does not also start a run left requested earlier.
        RunRequested = False
        SaveRequested = True
        Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles BELVANEX_Advisor.Click
        Dim AdvisorForm As BELVANEX_Advisor
        AdvisorForm = New BELVANEX_Advisor
        AdvisorForm.currentTopic = "FourEditingWindows_Step1"
        AdvisorForm.ShowDialog()
    End Sub


    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim KeepTimerEnabled As Boolean
        BELVANEX_Advisor.BackColor = VaryButtonColor(timerCount, numberTimerCycles, KeepTimerEnabled)
        ' The timer keeps ticking only while VaryButtonColor returns KeepTimerEnabled as True.
        Timer1.Enabled = KeepTimerEnabled
    End Sub

End Class
