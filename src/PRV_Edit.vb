''' <summary>
''' Edits one entry of the shared PRVs collection through a working copy: on load the entry at
''' CurPRV is copied into MyPRV, shown in the controls, and the layout is set from it. Radio-button
''' handlers write their choice straight into MyPRV and call UpdateVisibility so the form reacts at
''' once. Text fields are read back only when OK runs CollectData, after which MyPRV is copied into
''' PRVs(CurPRV). Cancel closes without copying back.
''' </summary>
Public Class PRV_Edit
    Dim MyPRV As PRV
    Private Sub PRV_Edit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = Main.Location
        Me.Width = 830
        Me.Height = 450
        ' When CurPRV is 0 the form keeps its designer defaults and no working copy is made.
        If CurPRV = 0 Then Exit Sub
        MyPRV = New PRV
        ' Edits go to this copy, and they reach PRVs only through OKButton_Click.
        MyPRV.Copy(PRVs(CurPRV))
        DisplayData()
        UpdateVisibility()
    End Sub

    Private Sub DisplayData()
        With MyPRV
            NameTextBox.Text = .Name
            RatingPressure.Text = .ValveFlowRatingPressure
            RatedFlowCapacity.Text = .ValveFlowCapacity
            VaporDischargeCoef.Text = .DischargeCoef_Vap
            LiquidDischargeCoef.Text = .DischargeCoef_Liq
            Area.Text = .PRVarea_input
            DischargePressure.Text = .StartToDischargePressure

            ' Value 1 checks Auto and 2 checks Manual; any other value, such as 0, leaves both
            ' unchecked.
            AreaAuto.Checked = (.ComputeOrInputArea = 1)
            AreaManual.Checked = (.ComputeOrInputArea = 2)

            Valve.Checked = (.ValveID = 1)
            ' Any ValveID other than 1 is shown as a vent.
            Vent.Checked = (.ValveID <> 1)

            CDwithA.Checked = (.Cd_Liq_IsWithArea = 1)
            CDonly.Checked = (.Cd_Liq_IsWithArea = 0)

            Elbow.Text = .PRVfactor_Elbow
            Elbow_Frac.Text = .PRVfactor_ElbowFrac
            FullyClosed.Text = .PRVfactor_FullClose
            FullyOpen.Text = .PRVfactor_FullOpen

            Debug_1.Text = .AllowRelease
            Debug_2.Text = .FixedOpenFraction

            ' Any positive useGenPRV selects model 2, and the next line keeps the pair exclusive.
            radioModel02.Checked = (.useGenPRV > 0)
            radioModel01.Checked = Not radioModel02.Checked
        End With
    End Sub
    ''' <summary>
    ''' Reads only MyPRV, not the controls, so callers must update MyPRV first, as each
    ''' CheckedChanged handler does.
    ''' </summary>
    Private Sub UpdateVisibility()

        'bool in the following. TRUE means visible
        Dim PaintCurveEntries As Boolean = False
        Dim GenPRV As Boolean = False

        With MyPRV
            GroupBox4.Visible = False
            radioModel01.Visible = False
            radioModel02.Visible = False
            ' Curve fields show only for a valve on model 1, and the edit button only for a valve
            ' on model 2. For a vent both flags stay False, so both are hidden.
            If .ValveID = 1 Then
                GroupBox4.Visible = True
                radioModel01.Visible = True
                radioModel02.Visible = True
                ' A nonzero useGenPRV counts as True here.
                If .useGenPRV Then GenPRV = True Else GenPRV = False
                PaintCurveEntries = Not GenPRV
                PstartLabel.Text = "Start-to-Discharge Pressure, Pstart below (psi)"
                AreaLabel.Text = "Valve Area (sq. inches)"
            Else
                PstartLabel.Text = "Rupture Pressure (psi)"
                AreaLabel.Text = "Vent Area (sq. inches)"
                ' Forcing manual area can fire AreaManual_CheckedChanged, which sets
                ' ComputeOrInputArea to 0 and calls this method again. In that nested call the
                ' vent branch finds the box already checked, so the chain stops there.
                AreaManual.Checked = True
            End If
            Picture.Visible = PaintCurveEntries
            Elbow_Frac.Visible = PaintCurveEntries
            Elbow.Visible = PaintCurveEntries
            FullyClosed.Visible = PaintCurveEntries
            FullyOpen.Visible = PaintCurveEntries
            buttonEditGenPRV.Visible = GenPRV
        End With

        'conditional text for CDL_Label
        With MyPRV
            If (.Cd_Liq_IsWithArea = 1) Then
                CDL_Label.Text = "Discharge Coef. X Area (sq. inches)"
            Else
                CDL_Label.Text = "Discharge Coefficient (decimal fraction)"
            End If
        End With

        'conditional for enable/disable of Area
        With MyPRV
            ' Only value 1 (computed area) disables entry. A 0 from the handlers or a 2 from
            ' loaded data enables it.
            If (.ComputeOrInputArea = 1) Then
                Area.Enabled = False
                AreaLabel.Enabled = False
            Else
                Area.Enabled = True
                AreaLabel.Enabled = True
            End If
        End With

    End Sub

    ''' <summary>
    ''' Reads every text field into MyPRV, and implicit conversion turns text into the numeric
    ''' properties.
    ''' </summary>
    Private Sub CollectData()
        With MyPRV
            .Name = NameTextBox.Text
            .ValveFlowRatingPressure = RatingPressure.Text
            .ValveFlowCapacity = RatedFlowCapacity.Text

            .DischargeCoef_Vap = VaporDischargeCoef.Text
            .DischargeCoef_Liq = LiquidDischargeCoef.Text

            .PRVarea_input = Area.Text
            .StartToDischargePressure = DischargePressure.Text
            ' One field fills both pressures, because its label switches between
            ' start-to-discharge and rupture by type.
            .DiskRupturePressure = DischargePressure.Text
            ' The handlers store 0 for manual area, but on OK this overwrites it with 2.
            If AreaAuto.Checked = True Then .ComputeOrInputArea = 1 Else .ComputeOrInputArea = 2
            ' If neither box is checked, ValveID keeps the value the handlers last wrote.
            If Valve.Checked = True Then .ValveID = 1
            If Vent.Checked = True Then .ValveID = 2
            If CDwithA.Checked = True Then .Cd_Liq_IsWithArea = 1
            If CDonly.Checked = True Then .Cd_Liq_IsWithArea = 0

            .PRVfactor_ElbowFrac = Elbow_Frac.Text
            .PRVfactor_FullClose = FullyClosed.Text
            .PRVfactor_FullOpen = FullyOpen.Text
            .PRVfactor_Elbow = Elbow.Text

            ' CInt throws on text that is not an integer, so the OK click then stops before the
            ' copy-back.
            .AllowRelease = CInt(Debug_1.Text)
            .FixedOpenFraction = Debug_2.Text

            If (radioModel02.Checked = True) Then .useGenPRV = 1 Else .useGenPRV = 0

        End With
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Call CollectData()
        With MyPRV
            .Name = NameTextBox.Text
        End With
        ' This is the only place where edits reach the shared collection.
        PRVs(CurPRV).Copy(MyPRV)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Switching a radio pair fires both handlers, one for unchecking and one for checking. Both
    ''' write the same value, so their order does not matter.
    ''' </summary>
    Private Sub CDonly_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CDonly.CheckedChanged
        If CDonly.Checked Then MyPRV.Cd_Liq_IsWithArea = 0 Else MyPRV.Cd_Liq_IsWithArea = 1
        UpdateVisibility()
    End Sub
    Private Sub CDwithA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CDwithA.CheckedChanged
        If CDwithA.Checked Then MyPRV.Cd_Liq_IsWithArea = 1 Else MyPRV.Cd_Liq_IsWithArea = 0
        UpdateVisibility()
    End Sub
    Private Sub Valve_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Valve.CheckedChanged
        If Valve.Checked Then MyPRV.ValveID = 1 Else MyPRV.ValveID = 2
        UpdateVisibility()
    End Sub
    Private Sub Vent_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Vent.CheckedChanged
        If Vent.Checked Then MyPRV.ValveID = 2 Else MyPRV.ValveID = 1
        UpdateVisibility()
    End Sub

    Private Sub AreaAuto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AreaAuto.CheckedChanged
        If AreaAuto.Checked Then MyPRV.ComputeOrInputArea = 1 Else MyPRV.ComputeOrInputArea = 0
        UpdateVisibility()
    End Sub
    Private Sub AreaManual_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AreaManual.CheckedChanged
        If AreaManual.Checked Then MyPRV.ComputeOrInputArea = 0 Else MyPRV.ComputeOrInputArea = 1
        UpdateVisibility()
    End Sub

    Private Sub radioModel01_CheckedChanged(sender As Object, e As EventArgs) Handles radioModel01.CheckedChanged
        ' Stores the negation of model 1, matching what radioModel02's handler stores.
        MyPRV.useGenPRV = radioModel01.Checked = False
        UpdateVisibility()
    End Sub
    Private Sub radioModel02_CheckedChanged(sender As Object, e As EventArgs) Handles radioModel02.CheckedChanged
        MyPRV.useGenPRV = radioModel02.Checked
        UpdateVisibility()
    End Sub

    ''' <summary>
    ''' The curve editor receives the working copy, not the shared PRVs entry.
    ''' </summary>
    Private Sub buttonEditGenPRV_Click(sender As Object, e As EventArgs) Handles buttonEditGenPRV.Click
        Dim pathPainter As New genPRVpaint
        pathPainter.ReceivePaths(MyPRV)
        pathPainter.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the help form modally, set to the "PRVEditing" topic.
    ''' </summary>
    Private Sub BELVANEX_Advisor_Click(sender As Object, e As EventArgs) Handles BELVANEX_Advisor.Click
        Dim HelpForm = New BELVANEX_Advisor
        HelpForm.currentTopic = "PRVEditing"
        HelpForm.ShowDialog()
    End Sub
End Class
