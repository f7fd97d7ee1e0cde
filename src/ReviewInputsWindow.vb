''' <summary>
''' Window that opens at the main form's location, shows the "input" file in RTB, and closes on its
''' button.
''' </summary>
Public Class ReviewInputsWindow

    Private Sub ReviewInputsWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = My.Forms.Main.Location
        DisplayFileInGrid("input", RTB)
    End Sub

    Private Sub Close_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub
End Class
