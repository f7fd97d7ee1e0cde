<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditAnalysisConditions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditAnalysisConditions))
        Me.NextButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.RunNowButton = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Option3 = New System.Windows.Forms.RadioButton()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.Text9 = New System.Windows.Forms.TextBox()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FireEmissivity = New System.Windows.Forms.TextBox()
        Me.LabelEmissivity = New System.Windows.Forms.Label()
        Me.SaveAndClose = New System.Windows.Forms.Button()
        Me.BELVANEX_Advisor = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'NextButton
        '
        Me.NextButton.Location = New System.Drawing.Point(93, 567)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(75, 23)
        Me.NextButton.TabIndex = 1
        Me.NextButton.Text = "Next"
        Me.NextButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(174, 567)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton.TabIndex = 2
        Me.CancelButton.Text = "Cancel"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'RunNowButton
        '
        Me.RunNowButton.Location = New System.Drawing.Point(255, 567)
        Me.RunNowButton.Name = "RunNowButton"
        Me.RunNowButton.Size = New System.Drawing.Size(75, 23)
        Me.RunNowButton.TabIndex = 3
        Me.RunNowButton.Text = "Run Now"
        Me.RunNowButton.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Option3)
        Me.Frame1.Controls.Add(Me.Option2)
        Me.Frame1.Controls.Add(Me.Option1)
        Me.Frame1.Location = New System.Drawing.Point(33, 37)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(307, 119)
        Me.Frame1.TabIndex = 4
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Fire Conditions"
        '
        'Option3
        '
        Me.Option3.AutoSize = True
        Me.Option3.Location = New System.Drawing.Point(6, 80)
        Me.Option3.Name = "Option3"
        Me.Option3.Size = New System.Drawing.Size(112, 17)
        Me.Option3.TabIndex = 2
        Me.Option3.TabStop = True
        Me.Option3.Text = "Special Conditions"
        Me.ToolTip1.SetToolTip(Me.Option3, "This option allows you to set fire temperature and engulfement manually.")
        Me.Option3.UseVisualStyleBackColor = True
        '
        'Option2
        '
        Me.Option2.AutoSize = True
        Me.Option2.Location = New System.Drawing.Point(6, 57)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(273, 17)
        Me.Option2.TabIndex = 1
        Me.Option2.TabStop = True
        Me.Option2.Text = "Torch Fire (For ""Standard"", set flame to 2,200 deg-F)"
        Me.ToolTip1.SetToolTip(Me.Option2, "Click here for a torch fire, which has lower engulfement. You can adjust the fla" &
        "me temperature; ""Standard"" conditions set it at 2,200 deg-F.")
        Me.Option2.UseVisualStyleBackColor = True
        '
        'Option1
        '
        Me.Option1.AutoSize = True
        Me.Option1.Location = New System.Drawing.Point(6, 34)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(112, 17)
        Me.Option1.TabIndex = 0
        Me.Option1.TabStop = True
        Me.Option1.Text = "Standard Pool Fire"
        Me.ToolTip1.SetToolTip(Me.Option1, "Select this for a standard, all-engulfing fire at 1,500 deg-F")
        Me.Option1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(117, 252)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(148, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Length of Simulation (minutes)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(117, 282)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(135, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Angle of Rollover (degrees)"
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(285, 272)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(118, 23)
        Me.Command1.TabIndex = 7
        Me.Command1.Text = "Timing Details ..."
        Me.ToolTip1.SetToolTip(Me.Command1, "Click here to decrease the discrete times step size used in the simulation.")
        Me.Command1.UseVisualStyleBackColor = True
        '
        'Text5
        '
        Me.Text5.Location = New System.Drawing.Point(39, 245)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(73, 20)
        Me.Text5.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.Text5, "Enter how long you want the simulation to run, in minutes.")
        '
        'Text9
        '
        Me.Text9.Location = New System.Drawing.Point(39, 275)
        Me.Text9.Name = "Text9"
        Me.Text9.Size = New System.Drawing.Size(73, 20)
        Me.Text9.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.Text9, "Zero degrees is upgright, 180 degrees is the PRV touching the ground.")
        '
        'Text7
        '
        Me.Text7.Location = New System.Drawing.Point(39, 207)
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(73, 20)
        Me.Text7.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.Text7, "Fraction of the tank engulfed in the fire (zero to one)")
        '
        'Text6
        '
        Me.Text6.Location = New System.Drawing.Point(39, 177)
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(73, 20)
        Me.Text6.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.Text6, "Temperature of the flame in deg-F")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(117, 214)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(121, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Fraction Exposed to Fire"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(117, 184)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(134, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Flame Temperature (deg-F)"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(285, 311)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(206, 59)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Label1"
        '
        'FireEmissivity
        '
        Me.FireEmissivity.Location = New System.Drawing.Point(285, 181)
        Me.FireEmissivity.Name = "FireEmissivity"
        Me.FireEmissivity.Size = New System.Drawing.Size(73, 20)
        Me.FireEmissivity.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.FireEmissivity, "Scales the radiative output of the flame (0 to 1, typically 0.8)")
        '
        'LabelEmissivity
        '
        Me.LabelEmissivity.AutoSize = True
        Me.LabelEmissivity.Location = New System.Drawing.Point(364, 184)
        Me.LabelEmissivity.Name = "LabelEmissivity"
        Me.LabelEmissivity.Size = New System.Drawing.Size(72, 13)
        Me.LabelEmissivity.TabIndex = 16
        Me.LabelEmissivity.Text = "Fire Emissivity"
        '
        'SaveAndClose
        '
        Me.SaveAndClose.Location = New System.Drawing.Point(389, 567)
        Me.SaveAndClose.Name = "SaveAndClose"
        Me.SaveAndClose.Size = New System.Drawing.Size(102, 23)
        Me.SaveAndClose.TabIndex = 17
        Me.SaveAndClose.Text = "Save and Close"
        Me.SaveAndClose.UseVisualStyleBackColor = True
        '
        'BELVANEX_Advisor
        '
        Me.BELVANEX_Advisor.BackColor = System.Drawing.Color.Navy
        Me.BELVANEX_Advisor.ForeColor = System.Drawing.Color.White
        Me.BELVANEX_Advisor.Location = New System.Drawing.Point(389, 527)
        Me.BELVANEX_Advisor.Name = "BELVANEX_Advisor"
        Me.BELVANEX_Advisor.Size = New System.Drawing.Size(102, 34)
        Me.BELVANEX_Advisor.TabIndex = 18
        Me.BELVANEX_Advisor.Text = "Click for Guidance"
        Me.BELVANEX_Advisor.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'EditAnalysisConditions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(513, 602)
        Me.Controls.Add(Me.BELVANEX_Advisor)
        Me.Controls.Add(Me.SaveAndClose)
        Me.Controls.Add(Me.LabelEmissivity)
        Me.Controls.Add(Me.FireEmissivity)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Text7)
        Me.Controls.Add(Me.Text6)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Text9)
        Me.Controls.Add(Me.Text5)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.RunNowButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.NextButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "EditAnalysisConditions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Analysis Conditions"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents NextButton As Button
    Friend WithEvents CancelButton As Button
    Friend WithEvents RunNowButton As Button
    Friend WithEvents Frame1 As GroupBox
    Friend WithEvents Option3 As RadioButton
    Friend WithEvents Option2 As RadioButton
    Friend WithEvents Option1 As RadioButton
    Friend WithEvents Label5 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Command1 As Button
    Friend WithEvents Text5 As TextBox
    Friend WithEvents Text9 As TextBox
    Friend WithEvents Text7 As TextBox
    Friend WithEvents Text6 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents FireEmissivity As TextBox
    Friend WithEvents LabelEmissivity As Label
    Friend WithEvents SaveAndClose As Button
    Friend WithEvents BELVANEX_Advisor As Button
    Friend WithEvents Timer1 As Timer
    Friend WithEvents ToolTip1 As ToolTip
End Class
