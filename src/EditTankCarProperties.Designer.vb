<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditTankCarProperties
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextSize = New System.Windows.Forms.TextBox()
        Me.LabelSize = New System.Windows.Forms.Label()
        Me.TextDiai = New System.Windows.Forms.TextBox()
        Me.LabelDiai = New System.Windows.Forms.Label()
        Me.TextWtki = New System.Windows.Forms.TextBox()
        Me.LabelWtki = New System.Windows.Forms.Label()
        Me.LabelImt = New System.Windows.Forms.Label()
        Me.ComboImt = New System.Windows.Forms.ComboBox()
        Me.TextTnsrth = New System.Windows.Forms.TextBox()
        Me.LabelTnsrth = New System.Windows.Forms.Label()
        Me.TextPnbrs = New System.Windows.Forms.TextBox()
        Me.LabelPnbrs = New System.Windows.Forms.Label()
        Me.TextPcbrs = New System.Windows.Forms.TextBox()
        Me.LabelPcbrs = New System.Windows.Forms.Label()
        Me.CheckStrength = New System.Windows.Forms.CheckBox()
        Me.ComboStrength = New System.Windows.Forms.ComboBox()
        Me.ComboIvltype = New System.Windows.Forms.ComboBox()
        Me.LabelIvltype = New System.Windows.Forms.Label()
        Me.TextAvent = New System.Windows.Forms.TextBox()
        Me.LabelAvent = New System.Windows.Forms.Label()
        Me.TextVgtd = New System.Windows.Forms.TextBox()
        Me.LabelVgtd = New System.Windows.Forms.Label()
        Me.TextScfm = New System.Windows.Forms.TextBox()
        Me.LabelScfm = New System.Windows.Forms.Label()
        Me.TextPgsd = New System.Windows.Forms.TextBox()
        Me.LabelPgsd = New System.Windows.Forms.Label()
        Me.TextPgtd = New System.Windows.Forms.TextBox()
        Me.LabelPgtd = New System.Windows.Forms.Label()
        Me.TextCvad = New System.Windows.Forms.TextBox()
        Me.LabelCvad = New System.Windows.Forms.Label()
        Me.TextCvlq = New System.Windows.Forms.TextBox()
        Me.LabelCvlq = New System.Windows.Forms.Label()
        Me.CheckPRV = New System.Windows.Forms.CheckBox()
        Me.ComboPRV = New System.Windows.Forms.ComboBox()
        Me.BackButton = New System.Windows.Forms.Button()
        Me.NextButton = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.RunNowButton = New System.Windows.Forms.Button()
        Me.SaveAndClose = New System.Windows.Forms.Button()
        Me.AdvisorButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(479, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Label1"
        '
        'TextSize
        '
        Me.TextSize.Location = New System.Drawing.Point(39, 38)
        Me.TextSize.Name = "TextSize"
        Me.TextSize.Size = New System.Drawing.Size(73, 20)
        Me.TextSize.TabIndex = 1
        '
        'LabelSize
        '
        Me.LabelSize.AutoSize = True
        Me.LabelSize.Location = New System.Drawing.Point(117, 41)
        Me.LabelSize.Name = "LabelSize"
        Me.LabelSize.Size = New System.Drawing.Size(138, 13)
        Me.LabelSize.TabIndex = 2
        Me.LabelSize.Text = "Tank Capacity (gallons)"
        '
        'TextDiai
        '
        Me.TextDiai.Location = New System.Drawing.Point(39, 64)
        Me.TextDiai.Name = "TextDiai"
        Me.TextDiai.Size = New System.Drawing.Size(73, 20)
        Me.TextDiai.TabIndex = 3
        '
        'LabelDiai
        '
        Me.LabelDiai.AutoSize = True
        Me.LabelDiai.Location = New System.Drawing.Point(117, 67)
        Me.LabelDiai.Name = "LabelDiai"
        Me.LabelDiai.Size = New System.Drawing.Size(144, 13)
        Me.LabelDiai.TabIndex = 4
        Me.LabelDiai.Text = "Inside Diameter (inches)"
        '
        'TextWtki
        '
        Me.TextWtki.Location = New System.Drawing.Point(39, 90)
        Me.TextWtki.Name = "TextWtki"
        Me.TextWtki.Size = New System.Drawing.Size(73, 20)
        Me.TextWtki.TabIndex = 5
        '
        'LabelWtki
        '
        Me.LabelWtki.AutoSize = True
        Me.LabelWtki.Location = New System.Drawing.Point(117, 93)
        Me.LabelWtki.Name = "LabelWtki"
        Me.LabelWtki.Size = New System.Drawing.Size(138, 13)
        Me.LabelWtki.TabIndex = 6
        Me.LabelWtki.Text = "Wall Thickness (inches)"
        '
        'LabelImt
        '
        Me.LabelImt.AutoSize = True
        Me.LabelImt.Location = New System.Drawing.Point(36, 118)
        Me.LabelImt.Name = "LabelImt"
        Me.LabelImt.Size = New System.Drawing.Size(246, 13)
        Me.LabelImt.TabIndex = 7
        Me.LabelImt.Text = "Tank Material (used without an advanced strength model)"
        '
        'ComboImt
        '
        Me.ComboImt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboImt.FormattingEnabled = True
        Me.ComboImt.Location = New System.Drawing.Point(39, 134)
        Me.ComboImt.Name = "ComboImt"
        Me.ComboImt.Size = New System.Drawing.Size(452, 21)
        Me.ComboImt.TabIndex = 8
        '
        'TextTnsrth
        '
        Me.TextTnsrth.Location = New System.Drawing.Point(39, 162)
        Me.TextTnsrth.Name = "TextTnsrth"
        Me.TextTnsrth.Size = New System.Drawing.Size(73, 20)
        Me.TextTnsrth.TabIndex = 9
        '
        'LabelTnsrth
        '
        Me.LabelTnsrth.AutoSize = True
        Me.LabelTnsrth.Location = New System.Drawing.Point(117, 165)
        Me.LabelTnsrth.Name = "LabelTnsrth"
        Me.LabelTnsrth.Size = New System.Drawing.Size(132, 13)
        Me.LabelTnsrth.TabIndex = 10
        Me.LabelTnsrth.Text = "Tensile Strength (psi)"
        '
        'TextPnbrs
        '
        Me.TextPnbrs.Location = New System.Drawing.Point(39, 188)
        Me.TextPnbrs.Name = "TextPnbrs"
        Me.TextPnbrs.Size = New System.Drawing.Size(73, 20)
        Me.TextPnbrs.TabIndex = 11
        '
        'LabelPnbrs
        '
        Me.LabelPnbrs.AutoSize = True
        Me.LabelPnbrs.Location = New System.Drawing.Point(117, 191)
        Me.LabelPnbrs.Name = "LabelPnbrs"
        Me.LabelPnbrs.Size = New System.Drawing.Size(180, 13)
        Me.LabelPnbrs.TabIndex = 12
        Me.LabelPnbrs.Text = "Nominal Burst Pressure (psi-g)"
        '
        'TextPcbrs
        '
        Me.TextPcbrs.Location = New System.Drawing.Point(39, 214)
        Me.TextPcbrs.Name = "TextPcbrs"
        Me.TextPcbrs.Size = New System.Drawing.Size(73, 20)
        Me.TextPcbrs.TabIndex = 13
        '
        'LabelPcbrs
        '
        Me.LabelPcbrs.AutoSize = True
        Me.LabelPcbrs.Location = New System.Drawing.Point(117, 217)
        Me.LabelPcbrs.Name = "LabelPcbrs"
        Me.LabelPcbrs.Size = New System.Drawing.Size(198, 13)
        Me.LabelPcbrs.TabIndex = 14
        Me.LabelPcbrs.Text = "Calculated Burst Pressure (psi-g)"
        '
        'CheckStrength
        '
        Me.CheckStrength.AutoSize = True
        Me.CheckStrength.Location = New System.Drawing.Point(39, 242)
        Me.CheckStrength.Name = "CheckStrength"
        Me.CheckStrength.Size = New System.Drawing.Size(174, 17)
        Me.CheckStrength.TabIndex = 15
        Me.CheckStrength.Text = "Use advanced strength model:"
        Me.CheckStrength.UseVisualStyleBackColor = True
        '
        'ComboStrength
        '
        Me.ComboStrength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStrength.FormattingEnabled = True
        Me.ComboStrength.Location = New System.Drawing.Point(239, 240)
        Me.ComboStrength.Name = "ComboStrength"
        Me.ComboStrength.Size = New System.Drawing.Size(252, 21)
        Me.ComboStrength.TabIndex = 16
        '
        'ComboIvltype
        '
        Me.ComboIvltype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboIvltype.FormattingEnabled = True
        Me.ComboIvltype.Location = New System.Drawing.Point(39, 274)
        Me.ComboIvltype.Name = "ComboIvltype"
        Me.ComboIvltype.Size = New System.Drawing.Size(174, 21)
        Me.ComboIvltype.TabIndex = 17
        '
        'LabelIvltype
        '
        Me.LabelIvltype.AutoSize = True
        Me.LabelIvltype.Location = New System.Drawing.Point(219, 277)
        Me.LabelIvltype.Name = "LabelIvltype"
        Me.LabelIvltype.Size = New System.Drawing.Size(126, 13)
        Me.LabelIvltype.TabIndex = 18
        Me.LabelIvltype.Text = "Pressure Relief Device Type"
        '
        'TextAvent
        '
        Me.TextAvent.Location = New System.Drawing.Point(39, 302)
        Me.TextAvent.Name = "TextAvent"
        Me.TextAvent.Size = New System.Drawing.Size(73, 20)
        Me.TextAvent.TabIndex = 19
        '
        'LabelAvent
        '
        Me.LabelAvent.AutoSize = True
        Me.LabelAvent.Location = New System.Drawing.Point(117, 305)
        Me.LabelAvent.Name = "LabelAvent"
        Me.LabelAvent.Size = New System.Drawing.Size(84, 13)
        Me.LabelAvent.TabIndex = 20
        Me.LabelAvent.Text = "Vent Flow Area"
        '
        'TextVgtd
        '
        Me.TextVgtd.Location = New System.Drawing.Point(39, 328)
        Me.TextVgtd.Name = "TextVgtd"
        Me.TextVgtd.Size = New System.Drawing.Size(73, 20)
        Me.TextVgtd.TabIndex = 21
        '
        'LabelVgtd
        '
        Me.LabelVgtd.AutoSize = True
        Me.LabelVgtd.Location = New System.Drawing.Point(117, 331)
        Me.LabelVgtd.Name = "LabelVgtd"
        Me.LabelVgtd.Size = New System.Drawing.Size(174, 13)
        Me.LabelVgtd.TabIndex = 22
        Me.LabelVgtd.Text = "Disc Rupture Pressure (psi-g)"
        '
        'TextScfm
        '
        Me.TextScfm.Location = New System.Drawing.Point(39, 354)
        Me.TextScfm.Name = "TextScfm"
        Me.TextScfm.Size = New System.Drawing.Size(73, 20)
        Me.TextScfm.TabIndex = 23
        '
        'LabelScfm
        '
        Me.LabelScfm.AutoSize = True
        Me.LabelScfm.Location = New System.Drawing.Point(117, 357)
        Me.LabelScfm.Name = "LabelScfm"
        Me.LabelScfm.Size = New System.Drawing.Size(198, 13)
        Me.LabelScfm.TabIndex = 24
        Me.LabelScfm.Text = "Rated Flow Capacity (cu. ft./min)"
        '
        'TextPgsd
        '
        Me.TextPgsd.Location = New System.Drawing.Point(39, 380)
        Me.TextPgsd.Name = "TextPgsd"
        Me.TextPgsd.Size = New System.Drawing.Size(73, 20)
        Me.TextPgsd.TabIndex = 25
        '
        'LabelPgsd
        '
        Me.LabelPgsd.AutoSize = True
        Me.LabelPgsd.Location = New System.Drawing.Point(117, 383)
        Me.LabelPgsd.Name = "LabelPgsd"
        Me.LabelPgsd.Size = New System.Drawing.Size(168, 13)
        Me.LabelPgsd.TabIndex = 26
        Me.LabelPgsd.Text = "Flow Rating Pressure (psi-g)"
        '
        'TextPgtd
        '
        Me.TextPgtd.Location = New System.Drawing.Point(39, 406)
        Me.TextPgtd.Name = "TextPgtd"
        Me.TextPgtd.Size = New System.Drawing.Size(73, 20)
        Me.TextPgtd.TabIndex = 27
        '
        'LabelPgtd
        '
        Me.LabelPgtd.AutoSize = True
        Me.LabelPgtd.Location = New System.Drawing.Point(117, 409)
        Me.LabelPgtd.Name = "LabelPgtd"
        Me.LabelPgtd.Size = New System.Drawing.Size(210, 13)
        Me.LabelPgtd.TabIndex = 28
        Me.LabelPgtd.Text = "Start-to-Discharge Pressure (psi-g)"
        '
        'TextCvad
        '
        Me.TextCvad.Location = New System.Drawing.Point(39, 432)
        Me.TextCvad.Name = "TextCvad"
        Me.TextCvad.Size = New System.Drawing.Size(73, 20)
        Me.TextCvad.TabIndex = 29
        '
        'LabelCvad
        '
        Me.LabelCvad.AutoSize = True
        Me.LabelCvad.Location = New System.Drawing.Point(117, 435)
        Me.LabelCvad.Name = "LabelCvad"
        Me.LabelCvad.Size = New System.Drawing.Size(162, 13)
        Me.LabelCvad.TabIndex = 30
        Me.LabelCvad.Text = "Vapor Discharge Coefficient"
        '
        'TextCvlq
        '
        Me.TextCvlq.Location = New System.Drawing.Point(39, 458)
        Me.TextCvlq.Name = "TextCvlq"
        Me.TextCvlq.Size = New System.Drawing.Size(73, 20)
        Me.TextCvlq.TabIndex = 31
        '
        'LabelCvlq
        '
        Me.LabelCvlq.AutoSize = True
        Me.LabelCvlq.Location = New System.Drawing.Point(117, 461)
        Me.LabelCvlq.Name = "LabelCvlq"
        Me.LabelCvlq.Size = New System.Drawing.Size(168, 13)
        Me.LabelCvlq.TabIndex = 32
        Me.LabelCvlq.Text = "Liquid Discharge Coefficient"
        '
        'CheckPRV
        '
        Me.CheckPRV.AutoSize = True
        Me.CheckPRV.Location = New System.Drawing.Point(39, 486)
        Me.CheckPRV.Name = "CheckPRV"
        Me.CheckPRV.Size = New System.Drawing.Size(150, 17)
        Me.CheckPRV.TabIndex = 33
        Me.CheckPRV.Text = "Use advanced PRD model:"
        Me.CheckPRV.UseVisualStyleBackColor = True
        '
        'ComboPRV
        '
        Me.ComboPRV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPRV.FormattingEnabled = True
        Me.ComboPRV.Location = New System.Drawing.Point(239, 484)
        Me.ComboPRV.Name = "ComboPRV"
        Me.ComboPRV.Size = New System.Drawing.Size(252, 21)
        Me.ComboPRV.TabIndex = 34
        '
        'BackButton
        '
        Me.BackButton.Location = New System.Drawing.Point(12, 567)
        Me.BackButton.Name = "BackButton"
        Me.BackButton.Size = New System.Drawing.Size(75, 23)
        Me.BackButton.TabIndex = 35
        Me.BackButton.Text = "Back"
        Me.BackButton.UseVisualStyleBackColor = True
        '
        'NextButton
        '
        Me.NextButton.Location = New System.Drawing.Point(93, 567)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(75, 23)
        Me.NextButton.TabIndex = 36
        Me.NextButton.Text = "Next"
        Me.NextButton.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(174, 567)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 37
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'RunNowButton
        '
        Me.RunNowButton.Location = New System.Drawing.Point(255, 567)
        Me.RunNowButton.Name = "RunNowButton"
        Me.RunNowButton.Size = New System.Drawing.Size(75, 23)
        Me.RunNowButton.TabIndex = 38
        Me.RunNowButton.Text = "Run Now"
        Me.RunNowButton.UseVisualStyleBackColor = True
        '
        'SaveAndClose
        '
        Me.SaveAndClose.Location = New System.Drawing.Point(389, 567)
        Me.SaveAndClose.Name = "SaveAndClose"
        Me.SaveAndClose.Size = New System.Drawing.Size(102, 23)
        Me.SaveAndClose.TabIndex = 39
        Me.SaveAndClose.Text = "Save and Close"
        Me.SaveAndClose.UseVisualStyleBackColor = True
        '
        'AdvisorButton
        '
        Me.AdvisorButton.BackColor = System.Drawing.Color.Navy
        Me.AdvisorButton.ForeColor = System.Drawing.Color.White
        Me.AdvisorButton.Location = New System.Drawing.Point(389, 527)
        Me.AdvisorButton.Name = "AdvisorButton"
        Me.AdvisorButton.Size = New System.Drawing.Size(102, 34)
        Me.AdvisorButton.TabIndex = 40
        Me.AdvisorButton.Text = "Click for Guidance"
        Me.AdvisorButton.UseVisualStyleBackColor = False
        '
        'EditTankCarProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(513, 602)
        Me.Controls.Add(Me.AdvisorButton)
        Me.Controls.Add(Me.SaveAndClose)
        Me.Controls.Add(Me.RunNowButton)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.NextButton)
        Me.Controls.Add(Me.BackButton)
        Me.Controls.Add(Me.ComboPRV)
        Me.Controls.Add(Me.CheckPRV)
        Me.Controls.Add(Me.LabelCvlq)
        Me.Controls.Add(Me.TextCvlq)
        Me.Controls.Add(Me.LabelCvad)
        Me.Controls.Add(Me.TextCvad)
        Me.Controls.Add(Me.LabelPgtd)
        Me.Controls.Add(Me.TextPgtd)
        Me.Controls.Add(Me.LabelPgsd)
        Me.Controls.Add(Me.TextPgsd)
        Me.Controls.Add(Me.LabelScfm)
        Me.Controls.Add(Me.TextScfm)
        Me.Controls.Add(Me.LabelVgtd)
        Me.Controls.Add(Me.TextVgtd)
        Me.Controls.Add(Me.LabelAvent)
        Me.Controls.Add(Me.TextAvent)
        Me.Controls.Add(Me.LabelIvltype)
        Me.Controls.Add(Me.ComboIvltype)
        Me.Controls.Add(Me.ComboStrength)
        Me.Controls.Add(Me.CheckStrength)
        Me.Controls.Add(Me.LabelPcbrs)
        Me.Controls.Add(Me.TextPcbrs)
        Me.Controls.Add(Me.LabelPnbrs)
        Me.Controls.Add(Me.TextPnbrs)
        Me.Controls.Add(Me.LabelTnsrth)
        Me.Controls.Add(Me.TextTnsrth)
        Me.Controls.Add(Me.ComboImt)
        Me.Controls.Add(Me.LabelImt)
        Me.Controls.Add(Me.LabelWtki)
        Me.Controls.Add(Me.TextWtki)
        Me.Controls.Add(Me.LabelDiai)
        Me.Controls.Add(Me.TextDiai)
        Me.Controls.Add(Me.LabelSize)
        Me.Controls.Add(Me.TextSize)
        Me.Controls.Add(Me.Label1)
        Me.Name = "EditTankCarProperties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Tank Car Properties"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents TextSize As TextBox
    Friend WithEvents LabelSize As Label
    Friend WithEvents TextDiai As TextBox
    Friend WithEvents LabelDiai As Label
    Friend WithEvents TextWtki As TextBox
    Friend WithEvents LabelWtki As Label
    Friend WithEvents LabelImt As Label
    Friend WithEvents ComboImt As ComboBox
    Friend WithEvents TextTnsrth As TextBox
    Friend WithEvents LabelTnsrth As Label
    Friend WithEvents TextPnbrs As TextBox
    Friend WithEvents LabelPnbrs As Label
    Friend WithEvents TextPcbrs As TextBox
    Friend WithEvents LabelPcbrs As Label
    Friend WithEvents CheckStrength As CheckBox
    Friend WithEvents ComboStrength As ComboBox
    Friend WithEvents ComboIvltype As ComboBox
    Friend WithEvents LabelIvltype As Label
    Friend WithEvents TextAvent As TextBox
    Friend WithEvents LabelAvent As Label
    Friend WithEvents TextVgtd As TextBox
    Friend WithEvents LabelVgtd As Label
    Friend WithEvents TextScfm As TextBox
    Friend WithEvents LabelScfm As Label
    Friend WithEvents TextPgsd As TextBox
    Friend WithEvents LabelPgsd As Label
    Friend WithEvents TextPgtd As TextBox
    Friend WithEvents LabelPgtd As Label
    Friend WithEvents TextCvad As TextBox
    Friend WithEvents LabelCvad As Label
    Friend WithEvents TextCvlq As TextBox
    Friend WithEvents LabelCvlq As Label
    Friend WithEvents CheckPRV As CheckBox
    Friend WithEvents ComboPRV As ComboBox
    Friend WithEvents BackButton As Button
    Friend WithEvents NextButton As Button
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents RunNowButton As Button
    Friend WithEvents SaveAndClose As Button
    Friend WithEvents AdvisorButton As Button
End Class
