''' <summary>
''' Edits the currently selected entry of General.Strength through a separate StrengthModel working
''' instance, which is filled on load and copied back into the shared slot only when OK is pressed.
''' Check boxes store 1 or 0 in the working instance's flags, and UpdateVisibility then re-syncs the
''' check states and edit buttons from those flags. The edit buttons open
''' ProductProperties_ThermalAdvanced dialogs on the working instance's property tables.
''' </summary>
Public Class StrengthModel_Edit
    Dim MyStrength As StrengthModel

    Private Sub StrengthModel_Edit_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Location = Main.Location

        MyStrength = New StrengthModel
        ' Edits go to this separate instance; the shared entry is written only in OKButton_Click.
        MyStrength.Copy(General.Strength(General.CurStrength))

        NameTextBox.Text = MyStrength.Name

        UpdateVisibility()

    End Sub

    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click

        Me.Close()

    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click

        MyStrength.Name = NameTextBox.Text

        ' CurStrength must still point at the entry loaded in StrengthModel_Edit_Load, or the
        ' edits land on a different strength model.
        General.Strength(General.CurStrength).Copy(MyStrength)

        Me.Close()

    End Sub

    Private Sub EditLMP_Click(sender As Object, e As EventArgs) Handles EditLMP.Click

        Dim LMPForm As New ProductProperties_ThermalAdvanced
        Dim LMP As PropVsTempClass = MyStrength.LMP_vs_Stress

        LMPForm.ReceiveProp(LMP)
        LMPForm.ShowDialog()

    End Sub
    Private Sub UpdateVisibility()

        ' Setting Checked raises CheckedChanged, which calls back into this method; the loop stops
        ' because the value no longer changes.
        LarsonMillerCheckBox.Checked = MyStrength.UseLarsonMiller = 1

        EditLMP.Visible = MyStrength.UseLarsonMiller = 1

        UTSCheckBox.Checked = MyStrength.UseUTS = 1

        EditUTS.Visible = MyStrength.UseUTS = 1

        ' Creep strain is offered only with Larson-Miller; hiding it leaves UseCreepStrain as it
        ' was.
        EpsCheckBox.Visible = MyStrength.UseLarsonMiller = 1
        EditEps.Visible = MyStrength.UseLarsonMiller = 1
        EpsCheckBox.Checked = MyStrength.UseCreepStrain = 1

    End Sub

    Private Sub LarsonMillerCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles LarsonMillerCheckBox.CheckedChanged

        If LarsonMillerCheckBox.Checked Then
            MyStrength.UseLarsonMiller = 1
        Else
            MyStrength.UseLarsonMiller = 0
        End If

        UpdateVisibility()

    End Sub

    Private Sub UTSCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles UTSCheckBox.CheckedChanged

        If UTSCheckBox.Checked Then
            MyStrength.UseUTS = 1
        Else
            MyStrength.UseUTS = 0
        End If

        UpdateVisibility()

    End Sub

    Private Sub EditUTS_Click(sender As Object, e As EventArgs) Handles EditUTS.Click

        Dim UTSForm As New ProductProperties_ThermalAdvanced
        Dim UTS As PropVsTempClass = MyStrength.UTS_vs_Temp

        UTSForm.ReceiveProp(UTS)
        UTSForm.ShowDialog()

    End Sub

    Private Sub EditEps_Click(sender As Object, e As EventArgs) Handles EditEps.Click

        Dim EpsForm As New ProductProperties_ThermalAdvanced
        Dim Eps As PropVsTempClass = MyStrength.Eps_vs_Temp

        EpsForm.ReceiveProp(Eps)
        EpsForm.ShowDialog()

    End Sub

    Private Sub EpsCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles EpsCheckBox.CheckedChanged

        ' No UpdateVisibility call is needed, since this flag changes no control's visibility.
        If EpsCheckBox.Checked Then
            MyStrength.UseCreepStrain = 1
        Else
            MyStrength.UseCreepStrain = 0
        End If

    End Sub

    Private Sub BELVANEX_Advisor_Click(sender As Object, e As EventArgs) Handles BELVANEX_Advisor.Click

        Dim AdvisorForm As New BELVANEX_Advisor

        AdvisorForm.currentTopic = "StrengthEditing"
        AdvisorForm.ShowDialog()

    End Sub

End Class
