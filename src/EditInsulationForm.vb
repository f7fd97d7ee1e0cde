Public Class EditInsulationForm
    ''' <summary>
    ''' The caller's insulation, edited in place: only OK writes to it, so Cancel leaves it as it
    ''' was.
    ''' </summary>
    Private MyInsulation As InsulationClass

    ''' <summary>
    ''' Must be called before the form is shown, because Load reads MyInsulation.
    ''' </summary>
    Public Sub AppointInsulation(ByVal InsulationToEdit As InsulationClass)
        MyInsulation = InsulationToEdit
    End Sub

    Private Sub EditInsulationForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = Main.Location

        With MyInsulation
            ' The name at load time is kept so OK can detect a rename.
            IncomingInsName = .Name
            NameTextBox.Text = .Name
            InsCombo.SelectedIndex = .Ins - 1
            KindxCheckBox.Checked = (.Kindx = 1)
            CndiText.Text = .Cndi
            CnddText.Text = .Cndd
            CintvText.Text = .Cintv
            ThicText.Text = .Thic
            A1Text.Text = .a1
            A2Text.Text = .a2
            A3Text.Text = .a3
            LlngCheckBox.Checked = (.Llng = 2)
            ' Iln 0 (no liner chosen) leaves the list with no selection.
            IlnCombo.SelectedIndex = .Iln - 1
            IldCheckBox.Checked = (.Ild = 2)
            LintvText.Text = .Lintv
        End With

        UpdateVisibility()
    End Sub

    ''' <summary>
    ''' Shows the fields the chosen configuration uses: the conductances and their time interval for
    ''' 2, 3, 4 and 6 (the deterioration flag and final conductance for 4 and 6), the thickness and
    ''' conductivity coefficients for 5 and 6, and the liner fields when a liner is used.
    ''' </summary>
    Private Sub UpdateVisibility()
        Dim InsType As Integer = InsCombo.SelectedIndex + 1
        Dim UsesConductance As Boolean = (InsType = 2 Or InsType = 3 Or InsType = 4 Or InsType = 6)
        Dim UsesChange As Boolean = (InsType = 4 Or InsType = 6)
        Dim UsesConductivity As Boolean = (InsType = 5 Or InsType = 6)

        LabelCndi.Visible = UsesConductance
        CndiText.Visible = UsesConductance
        LabelCintv.Visible = UsesConductance
        CintvText.Visible = UsesConductance
        KindxCheckBox.Visible = UsesChange
        LabelCndd.Visible = UsesChange
        CnddText.Visible = UsesChange

        LabelThic.Visible = UsesConductivity
        ThicText.Visible = UsesConductivity
        LabelA1.Visible = UsesConductivity
        A1Text.Visible = UsesConductivity
        LabelA2.Visible = UsesConductivity
        A2Text.Visible = UsesConductivity
        LabelA3.Visible = UsesConductivity
        A3Text.Visible = UsesConductivity

        LabelIln.Visible = LlngCheckBox.Checked
        IlnCombo.Visible = LlngCheckBox.Checked
        IldCheckBox.Visible = LlngCheckBox.Checked
        LabelLintv.Visible = LlngCheckBox.Checked And IldCheckBox.Checked
        LintvText.Visible = LlngCheckBox.Checked And IldCheckBox.Checked
    End Sub

    Private Sub InsCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles InsCombo.SelectedIndexChanged
        UpdateVisibility()
    End Sub

    Private Sub LlngCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles LlngCheckBox.CheckedChanged
        UpdateVisibility()
    End Sub

    Private Sub IldCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles IldCheckBox.CheckedChanged
        UpdateVisibility()
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Dim i As Integer

        ' On a rename, the analyses that still use the old name are listed, and the report is shown
        ' only if at least one matches.
        If IncomingInsName <> NameTextBox.Text Then
            Dim ReportForm As New ChangeInsName
            Dim AnyRunUsesOldName As Boolean = False
            ReportForm.ReceiveNewName(NameTextBox.Text)
            For i = 1 To NumDatabase
                If RunDatabase(i).InsulationName = IncomingInsName Then
                    AnyRunUsesOldName = True
                    ReportForm.AddToList(RunDatabase(i).Name)
                End If
            Next i
            If AnyRunUsesOldName Then
                ReportForm.ShowDialog()
            End If
        End If

        ' Non-numeric entries keep their previous values.
        With MyInsulation
            .Name = NameTextBox.Text
            .Ins = InsCombo.SelectedIndex + 1
            If KindxCheckBox.Checked Then .Kindx = 1 Else .Kindx = 2
            If IsNumeric(CndiText.Text) Then .Cndi = CSng(CndiText.Text)
            If IsNumeric(CnddText.Text) Then .Cndd = CSng(CnddText.Text)
            If IsNumeric(CintvText.Text) Then .Cintv = CSng(CintvText.Text)
            If IsNumeric(ThicText.Text) Then .Thic = CSng(ThicText.Text)
            If IsNumeric(A1Text.Text) Then .a1 = CSng(A1Text.Text)
            If IsNumeric(A2Text.Text) Then .a2 = CSng(A2Text.Text)
            If IsNumeric(A3Text.Text) Then .a3 = CSng(A3Text.Text)
            If LlngCheckBox.Checked Then .Llng = 2 Else .Llng = 1
            .Iln = IlnCombo.SelectedIndex + 1
            If IldCheckBox.Checked Then .Ild = 2 Else .Ild = 1
            If IsNumeric(LintvText.Text) Then .Lintv = CSng(LintvText.Text)
        End With

        Me.Close()
    End Sub

    Private Sub CancelEditButton_Click(sender As Object, e As EventArgs) Handles CancelEditButton.Click
        Me.Close()
    End Sub

    Private Sub BELVANEX_Advisor_Click(sender As Object, e As EventArgs) Handles BELVANEX_Advisor.Click
        Dim AdvisorForm As New BELVANEX_Advisor
        AdvisorForm.currentTopic = "LegacyTPSEditing"
        AdvisorForm.ShowDialog()
    End Sub
End Class
