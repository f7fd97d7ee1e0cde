<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PRV_Edit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PRV_Edit))
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Vent = New System.Windows.Forms.RadioButton()
        Me.Valve = New System.Windows.Forms.RadioButton()
        Me.DischargePressure = New System.Windows.Forms.TextBox()
        Me.PstartLabel = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CDL_Label = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.AreaLabel = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LiquidDischargeCoef = New System.Windows.Forms.TextBox()
        Me.VaporDischargeCoef = New System.Windows.Forms.TextBox()
        Me.Area = New System.Windows.Forms.TextBox()
        Me.RatingPressure = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RatedFlowCapacity = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CDwithA = New System.Windows.Forms.RadioButton()
        Me.CDonly = New System.Windows.Forms.RadioButton()
        Me.Picture = New System.Windows.Forms.PictureBox()
        Me.FullyOpen = New System.Windows.Forms.TextBox()
        Me.FullyClosed = New System.Windows.Forms.TextBox()
        Me.Elbow_Frac = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.AreaManual = New System.Windows.Forms.RadioButton()
        Me.AreaAuto = New System.Windows.Forms.RadioButton()
        Me.Elbow = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.D1 = New System.Windows.Forms.Label()
        Me.D2 = New System.Windows.Forms.Label()
        Me.Debug_1 = New System.Windows.Forms.TextBox()
        Me.Debug_2 = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.radioModel02 = New System.Windows.Forms.RadioButton()
        Me.radioModel01 = New System.Windows.Forms.RadioButton()
        Me.buttonEditGenPRV = New System.Windows.Forms.Button()
        Me.BELVANEX_Advisor = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(47, 5)
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Size = New System.Drawing.Size(370, 20)
        Me.NameTextBox.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.NameTextBox, "Name of the advanced pressure relief device")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Name"
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(670, 375)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(79, 29)
        Me.CancelButton.TabIndex = 5
        Me.CancelButton.Text = "Cancel"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(585, 375)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(79, 29)
        Me.OKButton.TabIndex = 4
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Vent)
        Me.GroupBox1.Controls.Add(Me.Valve)
        Me.GroupBox1.Controls.Add(Me.DischargePressure)
        Me.GroupBox1.Controls.Add(Me.PstartLabel)
        Me.GroupBox1.Location = New System.Drawing.Point(44, 325)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(373, 79)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select type of Safety Relief Device"
        '
        'Vent
        '
        Me.Vent.AutoSize = True
        Me.Vent.Location = New System.Drawing.Point(92, 19)
        Me.Vent.Name = "Vent"
        Me.Vent.Size = New System.Drawing.Size(134, 17)
        Me.Vent.TabIndex = 1
        Me.Vent.TabStop = True
        Me.Vent.Text = "Vent with Rupture Disk"
        Me.ToolTip1.SetToolTip(Me.Vent, "Select if you are modeling a rupture disk (vent)")
        Me.Vent.UseVisualStyleBackColor = True
        '
        'Valve
        '
        Me.Valve.AutoSize = True
        Me.Valve.Location = New System.Drawing.Point(6, 19)
        Me.Valve.Name = "Valve"
        Me.Valve.Size = New System.Drawing.Size(52, 17)
        Me.Valve.TabIndex = 0
        Me.Valve.TabStop = True
        Me.Valve.Text = "Valve"
        Me.ToolTip1.SetToolTip(Me.Valve, "Select if you are modeling a pressure relieve valve")
        Me.Valve.UseVisualStyleBackColor = True
        '
        'DischargePressure
        '
        Me.DischargePressure.Location = New System.Drawing.Point(16, 53)
        Me.DischargePressure.Name = "DischargePressure"
        Me.DischargePressure.Size = New System.Drawing.Size(82, 20)
        Me.DischargePressure.TabIndex = 37
        Me.DischargePressure.Text = "0"
        Me.ToolTip1.SetToolTip(Me.DischargePressure, "The pressure at which the safety relief valve begins to open")
        '
        'PstartLabel
        '
        Me.PstartLabel.AutoSize = True
        Me.PstartLabel.Location = New System.Drawing.Point(104, 56)
        Me.PstartLabel.Name = "PstartLabel"
        Me.PstartLabel.Size = New System.Drawing.Size(234, 13)
        Me.PstartLabel.TabIndex = 43
        Me.PstartLabel.Text = "Start-to-Discharge Pressure/Burst Pressure(psig)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(136, 34)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(169, 13)
        Me.Label8.TabIndex = 48
        Me.Label8.Text = "Rated Flow Capacity (SCFM of air)"
        '
        'CDL_Label
        '
        Me.CDL_Label.AutoSize = True
        Me.CDL_Label.Location = New System.Drawing.Point(101, 51)
        Me.CDL_Label.Name = "CDL_Label"
        Me.CDL_Label.Size = New System.Drawing.Size(222, 13)
        Me.CDL_Label.TabIndex = 47
        Me.CDL_Label.Text = "Liquid Discharge Coefficient (decimal fraction)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(136, 86)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(222, 13)
        Me.Label13.TabIndex = 46
        Me.Label13.Text = "Vapor Discharge Coefficient (decimal fraction)"
        '
        'AreaLabel
        '
        Me.AreaLabel.AutoSize = True
        Me.AreaLabel.Location = New System.Drawing.Point(104, 43)
        Me.AreaLabel.Name = "AreaLabel"
        Me.AreaLabel.Size = New System.Drawing.Size(123, 13)
        Me.AreaLabel.TabIndex = 44
        Me.AreaLabel.Text = "Vent/Valve Area (sq. in.)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(136, 60)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(110, 13)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Rating Pressure (psig)"
        '
        'LiquidDischargeCoef
        '
        Me.LiquidDischargeCoef.Location = New System.Drawing.Point(6, 51)
        Me.LiquidDischargeCoef.Name = "LiquidDischargeCoef"
        Me.LiquidDischargeCoef.Size = New System.Drawing.Size(82, 20)
        Me.LiquidDischargeCoef.TabIndex = 41
        Me.LiquidDischargeCoef.Text = "0"
        '
        'VaporDischargeCoef
        '
        Me.VaporDischargeCoef.Location = New System.Drawing.Point(47, 83)
        Me.VaporDischargeCoef.Name = "VaporDischargeCoef"
        Me.VaporDischargeCoef.Size = New System.Drawing.Size(82, 20)
        Me.VaporDischargeCoef.TabIndex = 40
        Me.VaporDischargeCoef.Text = "0"
        Me.ToolTip1.SetToolTip(Me.VaporDischargeCoef, "Scales BELVANEX's model to match experimental data for vapor discharge")
        '
        'Area
        '
        Me.Area.Location = New System.Drawing.Point(16, 43)
        Me.Area.Name = "Area"
        Me.Area.Size = New System.Drawing.Size(82, 20)
        Me.Area.TabIndex = 38
        Me.Area.Text = "0"
        '
        'RatingPressure
        '
        Me.RatingPressure.Location = New System.Drawing.Point(47, 57)
        Me.RatingPressure.Name = "RatingPressure"
        Me.RatingPressure.Size = New System.Drawing.Size(82, 20)
        Me.RatingPressure.TabIndex = 36
        Me.RatingPressure.Text = "0"
        Me.ToolTip1.SetToolTip(Me.RatingPressure, "The pressure at which the above measurement was taken")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(136, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(169, 13)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "Rated Flow Capacity (SCFM of air)"
        '
        'RatedFlowCapacity
        '
        Me.RatedFlowCapacity.Location = New System.Drawing.Point(47, 31)
        Me.RatedFlowCapacity.Name = "RatedFlowCapacity"
        Me.RatedFlowCapacity.Size = New System.Drawing.Size(82, 20)
        Me.RatedFlowCapacity.TabIndex = 34
        Me.RatedFlowCapacity.Text = "0"
        Me.ToolTip1.SetToolTip(Me.RatedFlowCapacity, "Flow capacity of the pressure relief device, measured at the pressure, below")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CDwithA)
        Me.GroupBox2.Controls.Add(Me.CDonly)
        Me.GroupBox2.Controls.Add(Me.LiquidDischargeCoef)
        Me.GroupBox2.Controls.Add(Me.CDL_Label)
        Me.GroupBox2.Location = New System.Drawing.Point(47, 125)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(370, 77)
        Me.GroupBox2.TabIndex = 50
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Options for Liquid Discharge Coefficient"
        '
        'CDwithA
        '
        Me.CDwithA.AutoSize = True
        Me.CDwithA.Location = New System.Drawing.Point(169, 19)
        Me.CDwithA.Name = "CDwithA"
        Me.CDwithA.Size = New System.Drawing.Size(192, 17)
        Me.CDwithA.TabIndex = 1
        Me.CDwithA.TabStop = True
        Me.CDwithA.Text = "Liquid Discharge Coefficient X Area"
        Me.ToolTip1.SetToolTip(Me.CDwithA, "Select if the entry below is the liquid discharge coefficient multiplied by the " &
        "relief devices area")
        Me.CDwithA.UseVisualStyleBackColor = True
        '
        'CDonly
        '
        Me.CDonly.AutoSize = True
        Me.CDonly.Location = New System.Drawing.Point(6, 19)
        Me.CDonly.Name = "CDonly"
        Me.CDonly.Size = New System.Drawing.Size(157, 17)
        Me.CDonly.TabIndex = 0
        Me.CDonly.TabStop = True
        Me.CDonly.Text = "Liquid Discharge Coefficient"
        Me.ToolTip1.SetToolTip(Me.CDonly, "Select if the entry below is analogous to the Vapor Discharge Coefficient, above," &
        " but for liquid.")
        Me.CDonly.UseVisualStyleBackColor = True
        '
        'Picture
        '
        Me.Picture.BackgroundImage = CType(resources.GetObject("Picture.BackgroundImage"), System.Drawing.Image)
        Me.Picture.Image = CType(resources.GetObject("Picture.Image"), System.Drawing.Image)
        Me.Picture.InitialImage = CType(resources.GetObject("Picture.InitialImage"), System.Drawing.Image)
        Me.Picture.Location = New System.Drawing.Point(423, 34)
        Me.Picture.Name = "Picture"
        Me.Picture.Size = New System.Drawing.Size(384, 288)
        Me.Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture.TabIndex = 51
        Me.Picture.TabStop = False
        '
        'FullyOpen
        '
        Me.FullyOpen.Location = New System.Drawing.Point(689, 248)
        Me.FullyOpen.Name = "FullyOpen"
        Me.FullyOpen.Size = New System.Drawing.Size(38, 20)
        Me.FullyOpen.TabIndex = 52
        Me.FullyOpen.Text = "0"
        '
        'FullyClosed
        '
        Me.FullyClosed.Location = New System.Drawing.Point(494, 283)
        Me.FullyClosed.Name = "FullyClosed"
        Me.FullyClosed.Size = New System.Drawing.Size(39, 20)
        Me.FullyClosed.TabIndex = 53
        Me.FullyClosed.Text = "0"
        '
        'Elbow_Frac
        '
        Me.Elbow_Frac.Location = New System.Drawing.Point(448, 108)
        Me.Elbow_Frac.Name = "Elbow_Frac"
        Me.Elbow_Frac.Size = New System.Drawing.Size(38, 20)
        Me.Elbow_Frac.TabIndex = 53
        Me.Elbow_Frac.Text = "0"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.AreaManual)
        Me.GroupBox3.Controls.Add(Me.AreaAuto)
        Me.GroupBox3.Controls.Add(Me.Area)
        Me.GroupBox3.Controls.Add(Me.AreaLabel)
        Me.GroupBox3.Location = New System.Drawing.Point(44, 218)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(373, 82)
        Me.GroupBox3.TabIndex = 54
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Options for Area Value"
        '
        'AreaManual
        '
        Me.AreaManual.AutoSize = True
        Me.AreaManual.Location = New System.Drawing.Point(194, 20)
        Me.AreaManual.Name = "AreaManual"
        Me.AreaManual.Size = New System.Drawing.Size(117, 17)
        Me.AreaManual.TabIndex = 1
        Me.AreaManual.TabStop = True
        Me.AreaManual.Text = "Input area manually"
        Me.ToolTip1.SetToolTip(Me.AreaManual, "Select if you want to enter the valve/vent area manually")
        Me.AreaManual.UseVisualStyleBackColor = True
        '
        'AreaAuto
        '
        Me.AreaAuto.AutoSize = True
        Me.AreaAuto.Location = New System.Drawing.Point(16, 20)
        Me.AreaAuto.Name = "AreaAuto"
        Me.AreaAuto.Size = New System.Drawing.Size(149, 17)
        Me.AreaAuto.TabIndex = 0
        Me.AreaAuto.TabStop = True
        Me.AreaAuto.Text = "Let BELVANEX estimate area"
        Me.ToolTip1.SetToolTip(Me.AreaAuto, "Select if you want BELVANEX to estimate the valve/vent area")
        Me.AreaAuto.UseVisualStyleBackColor = True
        '
        'Elbow
        '
        Me.Elbow.Location = New System.Drawing.Point(561, 251)
        Me.Elbow.Name = "Elbow"
        Me.Elbow.Size = New System.Drawing.Size(34, 20)
        Me.Elbow.TabIndex = 55
        Me.Elbow.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(426, 430)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 13)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "For Debugging Only"
        '
        'D1
        '
        Me.D1.AutoSize = True
        Me.D1.Location = New System.Drawing.Point(431, 454)
        Me.D1.Name = "D1"
        Me.D1.Size = New System.Drawing.Size(103, 13)
        Me.D1.TabIndex = 57
        Me.D1.Text = "Allow Release (1/0):"
        '
        'D2
        '
        Me.D2.AutoSize = True
        Me.D2.Location = New System.Drawing.Point(430, 479)
        Me.D2.Name = "D2"
        Me.D2.Size = New System.Drawing.Size(102, 13)
        Me.D2.TabIndex = 58
        Me.D2.Text = "Fixed Fraction Open"
        '
        'Debug_1
        '
        Me.Debug_1.Location = New System.Drawing.Point(541, 452)
        Me.Debug_1.Name = "Debug_1"
        Me.Debug_1.Size = New System.Drawing.Size(30, 20)
        Me.Debug_1.TabIndex = 59
        '
        'Debug_2
        '
        Me.Debug_2.Location = New System.Drawing.Point(541, 479)
        Me.Debug_2.Name = "Debug_2"
        Me.Debug_2.Size = New System.Drawing.Size(30, 20)
        Me.Debug_2.TabIndex = 60
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.radioModel02)
        Me.GroupBox4.Controls.Add(Me.radioModel01)
        Me.GroupBox4.Location = New System.Drawing.Point(423, 325)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(1)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(1)
        Me.GroupBox4.Size = New System.Drawing.Size(125, 79)
        Me.GroupBox4.TabIndex = 61
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Path Model"
        '
        'radioModel02
        '
        Me.radioModel02.AutoSize = True
        Me.radioModel02.Location = New System.Drawing.Point(10, 53)
        Me.radioModel02.Margin = New System.Windows.Forms.Padding(1)
        Me.radioModel02.Name = "radioModel02"
        Me.radioModel02.Size = New System.Drawing.Size(81, 17)
        Me.radioModel02.TabIndex = 1
        Me.radioModel02.TabStop = True
        Me.radioModel02.Text = "Generalized"
        Me.ToolTip1.SetToolTip(Me.radioModel02, "Select to develop a customized valve open-close path")
        Me.radioModel02.UseVisualStyleBackColor = True
        '
        'radioModel01
        '
        Me.radioModel01.AutoSize = True
        Me.radioModel01.Location = New System.Drawing.Point(10, 26)
        Me.radioModel01.Margin = New System.Windows.Forms.Padding(1)
        Me.radioModel01.Name = "radioModel01"
        Me.radioModel01.Size = New System.Drawing.Size(74, 17)
        Me.radioModel01.TabIndex = 0
        Me.radioModel01.TabStop = True
        Me.radioModel01.Text = "Structured"
        Me.ToolTip1.SetToolTip(Me.radioModel01, "Select if PRV follows the structured open-close path shown in the figure above (v" &
        "isible when this option is selected)")
        Me.radioModel01.UseVisualStyleBackColor = True
        '
        'buttonEditGenPRV
        '
        Me.buttonEditGenPRV.Location = New System.Drawing.Point(423, 266)
        Me.buttonEditGenPRV.Margin = New System.Windows.Forms.Padding(1)
        Me.buttonEditGenPRV.Name = "buttonEditGenPRV"
        Me.buttonEditGenPRV.Size = New System.Drawing.Size(119, 34)
        Me.buttonEditGenPRV.TabIndex = 62
        Me.buttonEditGenPRV.Text = "Edit Generalized Path"
        Me.buttonEditGenPRV.UseVisualStyleBackColor = True
        '
        'BELVANEX_Advisor
        '
        Me.BELVANEX_Advisor.BackColor = System.Drawing.Color.Navy
        Me.BELVANEX_Advisor.ForeColor = System.Drawing.Color.White
        Me.BELVANEX_Advisor.Location = New System.Drawing.Point(647, 335)
        Me.BELVANEX_Advisor.Name = "BELVANEX_Advisor"
        Me.BELVANEX_Advisor.Size = New System.Drawing.Size(102, 34)
        Me.BELVANEX_Advisor.TabIndex = 63
        Me.BELVANEX_Advisor.Text = "Click for Guidance"
        Me.BELVANEX_Advisor.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'PRV_Edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(830, 418)
        Me.Controls.Add(Me.BELVANEX_Advisor)
        Me.Controls.Add(Me.buttonEditGenPRV)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Debug_2)
        Me.Controls.Add(Me.Debug_1)
        Me.Controls.Add(Me.D2)
        Me.Controls.Add(Me.D1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Elbow)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Elbow_Frac)
        Me.Controls.Add(Me.FullyClosed)
        Me.Controls.Add(Me.FullyOpen)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.VaporDischargeCoef)
        Me.Controls.Add(Me.RatingPressure)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.RatedFlowCapacity)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.NameTextBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Picture)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PRV_Edit"
        Me.Text = "Setup PRD"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Vent As System.Windows.Forms.RadioButton
    Friend WithEvents Valve As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CDL_Label As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents AreaLabel As System.Windows.Forms.Label
    Friend WithEvents PstartLabel As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LiquidDischargeCoef As System.Windows.Forms.TextBox
    Friend WithEvents VaporDischargeCoef As System.Windows.Forms.TextBox
    Friend WithEvents Area As System.Windows.Forms.TextBox
    Friend WithEvents DischargePressure As System.Windows.Forms.TextBox
    Friend WithEvents RatingPressure As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RatedFlowCapacity As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CDwithA As System.Windows.Forms.RadioButton
    Friend WithEvents CDonly As System.Windows.Forms.RadioButton
    Friend WithEvents Picture As System.Windows.Forms.PictureBox
    Friend WithEvents FullyOpen As System.Windows.Forms.TextBox
    Friend WithEvents FullyClosed As System.Windows.Forms.TextBox
    Friend WithEvents Elbow_Frac As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents AreaManual As System.Windows.Forms.RadioButton
    Friend WithEvents AreaAuto As System.Windows.Forms.RadioButton
    Friend WithEvents Elbow As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents D1 As Label
    Friend WithEvents D2 As Label
    Friend WithEvents Debug_1 As TextBox
    Friend WithEvents Debug_2 As TextBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents radioModel02 As RadioButton
    Friend WithEvents radioModel01 As RadioButton
    Friend WithEvents buttonEditGenPRV As Button
    Friend WithEvents BELVANEX_Advisor As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
