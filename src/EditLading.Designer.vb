<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditLading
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
        Me.LabelLading = New System.Windows.Forms.Label()
        Me.ComboLading = New System.Windows.Forms.ComboBox()
        Me.TextFrat = New System.Windows.Forms.TextBox()
        Me.LabelFrat = New System.Windows.Forms.Label()
        Me.TextTemc = New System.Windows.Forms.TextBox()
        Me.LabelTemc = New System.Windows.Forms.Label()
        Me.TextConc = New System.Windows.Forms.TextBox()
        Me.LabelConc = New System.Windows.Forms.Label()
        Me.LabelIpad = New System.Windows.Forms.Label()
        Me.ComboIpad = New System.Windows.Forms.ComboBox()
        Me.TextPpid = New System.Windows.Forms.TextBox()
        Me.LabelPpid = New System.Windows.Forms.Label()
        Me.BackButton = New System.Windows.Forms.Button()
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
        'LabelLading
        '
        Me.LabelLading.AutoSize = True
        Me.LabelLading.Location = New System.Drawing.Point(36, 38)
        Me.LabelLading.Name = "LabelLading"
        Me.LabelLading.Size = New System.Drawing.Size(42, 13)
        Me.LabelLading.TabIndex = 1
        Me.LabelLading.Text = "Lading"
        '
        'ComboLading
        '
        Me.ComboLading.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLading.FormattingEnabled = True
        Me.ComboLading.Location = New System.Drawing.Point(39, 54)
        Me.ComboLading.Name = "ComboLading"
        Me.ComboLading.Size = New System.Drawing.Size(301, 21)
        Me.ComboLading.TabIndex = 2
        '
        'TextFrat
        '
        Me.TextFrat.Location = New System.Drawing.Point(39, 88)
        Me.TextFrat.Name = "TextFrat"
        Me.TextFrat.Size = New System.Drawing.Size(73, 20)
        Me.TextFrat.TabIndex = 3
        '
        'LabelFrat
        '
        Me.LabelFrat.AutoSize = True
        Me.LabelFrat.Location = New System.Drawing.Point(117, 91)
        Me.LabelFrat.Name = "LabelFrat"
        Me.LabelFrat.Size = New System.Drawing.Size(144, 13)
        Me.LabelFrat.TabIndex = 4
        Me.LabelFrat.Text = "Fraction Filled (0 to 1)"
        '
        'TextTemc
        '
        Me.TextTemc.Location = New System.Drawing.Point(39, 114)
        Me.TextTemc.Name = "TextTemc"
        Me.TextTemc.Size = New System.Drawing.Size(73, 20)
        Me.TextTemc.TabIndex = 5
        '
        'LabelTemc
        '
        Me.LabelTemc.AutoSize = True
        Me.LabelTemc.Location = New System.Drawing.Point(117, 117)
        Me.LabelTemc.Name = "LabelTemc"
        Me.LabelTemc.Size = New System.Drawing.Size(162, 13)
        Me.LabelTemc.TabIndex = 6
        Me.LabelTemc.Text = "Initial Temperature (deg-F)"
        '
        'TextConc
        '
        Me.TextConc.Location = New System.Drawing.Point(39, 140)
        Me.TextConc.Name = "TextConc"
        Me.TextConc.Size = New System.Drawing.Size(73, 20)
        Me.TextConc.TabIndex = 7
        '
        'LabelConc
        '
        Me.LabelConc.AutoSize = True
        Me.LabelConc.Location = New System.Drawing.Point(117, 143)
        Me.LabelConc.Name = "LabelConc"
        Me.LabelConc.Size = New System.Drawing.Size(240, 13)
        Me.LabelConc.TabIndex = 8
        Me.LabelConc.Text = "Concentration of Solute (solutions only)"
        '
        'LabelIpad
        '
        Me.LabelIpad.AutoSize = True
        Me.LabelIpad.Location = New System.Drawing.Point(36, 168)
        Me.LabelIpad.Name = "LabelIpad"
        Me.LabelIpad.Size = New System.Drawing.Size(66, 13)
        Me.LabelIpad.TabIndex = 9
        Me.LabelIpad.Text = "Padding Gas"
        '
        'ComboIpad
        '
        Me.ComboIpad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboIpad.FormattingEnabled = True
        Me.ComboIpad.Location = New System.Drawing.Point(39, 184)
        Me.ComboIpad.Name = "ComboIpad"
        Me.ComboIpad.Size = New System.Drawing.Size(452, 21)
        Me.ComboIpad.TabIndex = 10
        '
        'TextPpid
        '
        Me.TextPpid.Location = New System.Drawing.Point(39, 216)
        Me.TextPpid.Name = "TextPpid"
        Me.TextPpid.Size = New System.Drawing.Size(73, 20)
        Me.TextPpid.TabIndex = 11
        '
        'LabelPpid
        '
        Me.LabelPpid.AutoSize = True
        Me.LabelPpid.Location = New System.Drawing.Point(117, 219)
        Me.LabelPpid.Name = "LabelPpid"
        Me.LabelPpid.Size = New System.Drawing.Size(228, 13)
        Me.LabelPpid.TabIndex = 12
        Me.LabelPpid.Text = "Tank Pressure with Padding Gas (psi-g)"
        '
        'BackButton
        '
        Me.BackButton.Location = New System.Drawing.Point(12, 567)
        Me.BackButton.Name = "BackButton"
        Me.BackButton.Size = New System.Drawing.Size(75, 23)
        Me.BackButton.TabIndex = 13
        Me.BackButton.Text = "Back"
        Me.BackButton.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(174, 567)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 14
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'RunNowButton
        '
        Me.RunNowButton.Location = New System.Drawing.Point(255, 567)
        Me.RunNowButton.Name = "RunNowButton"
        Me.RunNowButton.Size = New System.Drawing.Size(75, 23)
        Me.RunNowButton.TabIndex = 15
        Me.RunNowButton.Text = "Run Now"
        Me.RunNowButton.UseVisualStyleBackColor = True
        '
        'SaveAndClose
        '
        Me.SaveAndClose.Location = New System.Drawing.Point(389, 567)
        Me.SaveAndClose.Name = "SaveAndClose"
        Me.SaveAndClose.Size = New System.Drawing.Size(102, 23)
        Me.SaveAndClose.TabIndex = 16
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
        Me.AdvisorButton.TabIndex = 17
        Me.AdvisorButton.Text = "Click for Guidance"
        Me.AdvisorButton.UseVisualStyleBackColor = False
        '
        'EditLading
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(513, 602)
        Me.Controls.Add(Me.AdvisorButton)
        Me.Controls.Add(Me.SaveAndClose)
        Me.Controls.Add(Me.RunNowButton)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.BackButton)
        Me.Controls.Add(Me.LabelPpid)
        Me.Controls.Add(Me.TextPpid)
        Me.Controls.Add(Me.ComboIpad)
        Me.Controls.Add(Me.LabelIpad)
        Me.Controls.Add(Me.LabelConc)
        Me.Controls.Add(Me.TextConc)
        Me.Controls.Add(Me.LabelTemc)
        Me.Controls.Add(Me.TextTemc)
        Me.Controls.Add(Me.LabelFrat)
        Me.Controls.Add(Me.TextFrat)
        Me.Controls.Add(Me.ComboLading)
        Me.Controls.Add(Me.LabelLading)
        Me.Controls.Add(Me.Label1)
        Me.Name = "EditLading"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Setup Lading"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents LabelLading As Label
    Friend WithEvents ComboLading As ComboBox
    Friend WithEvents TextFrat As TextBox
    Friend WithEvents LabelFrat As Label
    Friend WithEvents TextTemc As TextBox
    Friend WithEvents LabelTemc As Label
    Friend WithEvents TextConc As TextBox
    Friend WithEvents LabelConc As Label
    Friend WithEvents LabelIpad As Label
    Friend WithEvents ComboIpad As ComboBox
    Friend WithEvents TextPpid As TextBox
    Friend WithEvents LabelPpid As Label
    Friend WithEvents BackButton As Button
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents RunNowButton As Button
    Friend WithEvents SaveAndClose As Button
    Friend WithEvents AdvisorButton As Button
End Class
