<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectTPS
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
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.OptionBasic = New System.Windows.Forms.RadioButton()
        Me.OptionAdvanced = New System.Windows.Forms.RadioButton()
        Me.LabelInsulation = New System.Windows.Forms.Label()
        Me.ComboInsulation = New System.Windows.Forms.ComboBox()
        Me.LabelTPS = New System.Windows.Forms.Label()
        Me.ComboTPS = New System.Windows.Forms.ComboBox()
        Me.TextSprayon = New System.Windows.Forms.TextBox()
        Me.LabelSprayon = New System.Windows.Forms.Label()
        Me.BackButton = New System.Windows.Forms.Button()
        Me.NextButton = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.RunNowButton = New System.Windows.Forms.Button()
        Me.SaveAndClose = New System.Windows.Forms.Button()
        Me.AdvisorButton = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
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
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.OptionBasic)
        Me.Frame1.Controls.Add(Me.OptionAdvanced)
        Me.Frame1.Location = New System.Drawing.Point(33, 37)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(307, 90)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "TPS Model"
        '
        'OptionBasic
        '
        Me.OptionBasic.AutoSize = True
        Me.OptionBasic.Location = New System.Drawing.Point(6, 30)
        Me.OptionBasic.Name = "OptionBasic"
        Me.OptionBasic.Size = New System.Drawing.Size(190, 17)
        Me.OptionBasic.TabIndex = 0
        Me.OptionBasic.TabStop = True
        Me.OptionBasic.Text = "Basic TPS model (insulation list)"
        Me.OptionBasic.UseVisualStyleBackColor = True
        '
        'OptionAdvanced
        '
        Me.OptionAdvanced.AutoSize = True
        Me.OptionAdvanced.Location = New System.Drawing.Point(6, 57)
        Me.OptionAdvanced.Name = "OptionAdvanced"
        Me.OptionAdvanced.Size = New System.Drawing.Size(124, 17)
        Me.OptionAdvanced.TabIndex = 1
        Me.OptionAdvanced.TabStop = True
        Me.OptionAdvanced.Text = "Advanced TPS model"
        Me.OptionAdvanced.UseVisualStyleBackColor = True
        '
        'LabelInsulation
        '
        Me.LabelInsulation.AutoSize = True
        Me.LabelInsulation.Location = New System.Drawing.Point(36, 140)
        Me.LabelInsulation.Name = "LabelInsulation"
        Me.LabelInsulation.Size = New System.Drawing.Size(168, 13)
        Me.LabelInsulation.TabIndex = 2
        Me.LabelInsulation.Text = "Basic TPS model (insulation)"
        '
        'ComboInsulation
        '
        Me.ComboInsulation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboInsulation.FormattingEnabled = True
        Me.ComboInsulation.Location = New System.Drawing.Point(39, 156)
        Me.ComboInsulation.Name = "ComboInsulation"
        Me.ComboInsulation.Size = New System.Drawing.Size(301, 21)
        Me.ComboInsulation.TabIndex = 3
        '
        'LabelTPS
        '
        Me.LabelTPS.AutoSize = True
        Me.LabelTPS.Location = New System.Drawing.Point(36, 190)
        Me.LabelTPS.Name = "LabelTPS"
        Me.LabelTPS.Size = New System.Drawing.Size(126, 13)
        Me.LabelTPS.TabIndex = 4
        Me.LabelTPS.Text = "Advanced TPS model"
        '
        'ComboTPS
        '
        Me.ComboTPS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTPS.FormattingEnabled = True
        Me.ComboTPS.Location = New System.Drawing.Point(39, 206)
        Me.ComboTPS.Name = "ComboTPS"
        Me.ComboTPS.Size = New System.Drawing.Size(301, 21)
        Me.ComboTPS.TabIndex = 5
        '
        'TextSprayon
        '
        Me.TextSprayon.Location = New System.Drawing.Point(39, 245)
        Me.TextSprayon.Name = "TextSprayon"
        Me.TextSprayon.Size = New System.Drawing.Size(73, 20)
        Me.TextSprayon.TabIndex = 6
        '
        'LabelSprayon
        '
        Me.LabelSprayon.AutoSize = True
        Me.LabelSprayon.Location = New System.Drawing.Point(117, 248)
        Me.LabelSprayon.Name = "LabelSprayon"
        Me.LabelSprayon.Size = New System.Drawing.Size(234, 13)
        Me.LabelSprayon.TabIndex = 7
        Me.LabelSprayon.Text = "Spray-on Insulation Coverage (fraction)"
        '
        'BackButton
        '
        Me.BackButton.Location = New System.Drawing.Point(12, 567)
        Me.BackButton.Name = "BackButton"
        Me.BackButton.Size = New System.Drawing.Size(75, 23)
        Me.BackButton.TabIndex = 8
        Me.BackButton.Text = "Back"
        Me.BackButton.UseVisualStyleBackColor = True
        '
        'NextButton
        '
        Me.NextButton.Location = New System.Drawing.Point(93, 567)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(75, 23)
        Me.NextButton.TabIndex = 9
        Me.NextButton.Text = "Next"
        Me.NextButton.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(174, 567)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 10
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'RunNowButton
        '
        Me.RunNowButton.Location = New System.Drawing.Point(255, 567)
        Me.RunNowButton.Name = "RunNowButton"
        Me.RunNowButton.Size = New System.Drawing.Size(75, 23)
        Me.RunNowButton.TabIndex = 11
        Me.RunNowButton.Text = "Run Now"
        Me.RunNowButton.UseVisualStyleBackColor = True
        '
        'SaveAndClose
        '
        Me.SaveAndClose.Location = New System.Drawing.Point(389, 567)
        Me.SaveAndClose.Name = "SaveAndClose"
        Me.SaveAndClose.Size = New System.Drawing.Size(102, 23)
        Me.SaveAndClose.TabIndex = 12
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
        Me.AdvisorButton.TabIndex = 13
        Me.AdvisorButton.Text = "Click for Guidance"
        Me.AdvisorButton.UseVisualStyleBackColor = False
        '
        'SelectTPS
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
        Me.Controls.Add(Me.LabelSprayon)
        Me.Controls.Add(Me.TextSprayon)
        Me.Controls.Add(Me.ComboTPS)
        Me.Controls.Add(Me.LabelTPS)
        Me.Controls.Add(Me.ComboInsulation)
        Me.Controls.Add(Me.LabelInsulation)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "SelectTPS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select TPS"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Frame1 As GroupBox
    Friend WithEvents OptionBasic As RadioButton
    Friend WithEvents OptionAdvanced As RadioButton
    Friend WithEvents LabelInsulation As Label
    Friend WithEvents ComboInsulation As ComboBox
    Friend WithEvents LabelTPS As Label
    Friend WithEvents ComboTPS As ComboBox
    Friend WithEvents TextSprayon As TextBox
    Friend WithEvents LabelSprayon As Label
    Friend WithEvents BackButton As Button
    Friend WithEvents NextButton As Button
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents RunNowButton As Button
    Friend WithEvents SaveAndClose As Button
    Friend WithEvents AdvisorButton As Button
End Class
