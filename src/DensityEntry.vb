Public Class DensityEntry
    Private MyLading As LadingData

    ''' <summary>
    ''' Must be called before the form is shown. The lading is converted in place on OK, and its
    ''' name is set to "ABORT" on Cancel.
    ''' </summary>
    Public Sub ReceiveLading(ByVal Incoming As LadingData)
        MyLading = Incoming
    End Sub

    Private Sub DensityEntry_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = Main.Location
        Label1.Text = "The lading " & MyLading.Name & " is a copy of a default lading, whose table holds the " &
                      "change in specific volume rather than the specific volume.  Enter the liquid density " &
                      "of this lading to turn that table into specific volumes."
    End Sub

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Dim Rho As Single
        Dim i As Integer

        If Not IsNumeric(Text1.Text) Then
            MsgBox("Enter the liquid density as a number, in lb/ft^3.")
            Exit Sub
        End If
        Rho = CSng(Text1.Text)
        If Rho <= 0.0! Then
            MsgBox("The liquid density must be greater than zero.")
            Exit Sub
        End If

        ' The default's table holds the relative change in specific volume, Delta = (v - v0)/v0,
        ' where v0 = 1/rho. Each value becomes v = (1 + Delta)/rho, in ft^3/lb.
        With MyLading.GetLoCProperty(2)
            For i = 1 To .NPoints
                .SetValue(.GetT(i), (1.0! + .GetVal(i)) / Rho, i)
            Next i
        End With

        Me.Close()
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        ' The caller tests for this name.
        MyLading.Name = "ABORT"
        Me.Close()
    End Sub
End Class
