Public Class TimeIncrementOptions
    ' Opened by the Timing Details button of EditAnalysisConditions. OK writes straight into
    ' CurrentInputs; Cancel leaves it as it was.

    Private Sub TimeIncrementOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextDelt.Text = CurrentInputs.Delt
        TextTimeBetweenOutput.Text = CurrentInputs.TimeBetweenOutput
        TextIntv.Text = CurrentInputs.Intv
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        If IsNumeric(TextDelt.Text) Then CurrentInputs.Delt = TextDelt.Text
        If IsNumeric(TextTimeBetweenOutput.Text) Then CurrentInputs.TimeBetweenOutput = TextTimeBetweenOutput.Text
        If IsNumeric(TextIntv.Text) Then CurrentInputs.Intv = TextIntv.Text
        Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Close()
    End Sub

End Class
