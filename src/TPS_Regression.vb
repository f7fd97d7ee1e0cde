' Handles its base class's Load event with an empty handler and imports the NPlot library.
Imports NPlot
Public Class TPS_Regression

    Private Sub Close_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub TPS_Regression_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
