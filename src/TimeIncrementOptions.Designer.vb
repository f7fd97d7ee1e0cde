<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimeIncrementOptions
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
        Me.TextDelt = New System.Windows.Forms.TextBox()
        Me.LabelDelt = New System.Windows.Forms.Label()
        Me.TextTimeBetweenOutput = New System.Windows.Forms.TextBox()
        Me.LabelTimeBetweenOutput = New System.Windows.Forms.Label()
        Me.TextIntv = New System.Windows.Forms.TextBox()
        Me.LabelIntv = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextDelt
        '
        Me.TextDelt.Location = New System.Drawing.Point(39, 20)
        Me.TextDelt.Name = "TextDelt"
        Me.TextDelt.Size = New System.Drawing.Size(73, 20)
        Me.TextDelt.TabIndex = 0
        '
        'LabelDelt
        '
        Me.LabelDelt.AutoSize = True
        Me.LabelDelt.Location = New System.Drawing.Point(117, 23)
        Me.LabelDelt.Name = "LabelDelt"
        Me.LabelDelt.Size = New System.Drawing.Size(114, 13)
        Me.LabelDelt.TabIndex = 1
        Me.LabelDelt.Text = "Time Step (minutes)"
        '
        'TextTimeBetweenOutput
        '
        Me.TextTimeBetweenOutput.Location = New System.Drawing.Point(39, 46)
        Me.TextTimeBetweenOutput.Name = "TextTimeBetweenOutput"
        Me.TextTimeBetweenOutput.Size = New System.Drawing.Size(73, 20)
        Me.TextTimeBetweenOutput.TabIndex = 2
        '
        'LabelTimeBetweenOutput
        '
        Me.LabelTimeBetweenOutput.AutoSize = True
        Me.LabelTimeBetweenOutput.Location = New System.Drawing.Point(117, 49)
        Me.LabelTimeBetweenOutput.Name = "LabelTimeBetweenOutput"
        Me.LabelTimeBetweenOutput.Size = New System.Drawing.Size(174, 13)
        Me.LabelTimeBetweenOutput.TabIndex = 3
        Me.LabelTimeBetweenOutput.Text = "Time Between Output (minutes)"
        '
        'TextIntv
        '
        Me.TextIntv.Location = New System.Drawing.Point(39, 72)
        Me.TextIntv.Name = "TextIntv"
        Me.TextIntv.Size = New System.Drawing.Size(73, 20)
        Me.TextIntv.TabIndex = 4
        '
        'LabelIntv
        '
        Me.LabelIntv.AutoSize = True
        Me.LabelIntv.Location = New System.Drawing.Point(117, 75)
        Me.LabelIntv.Name = "LabelIntv"
        Me.LabelIntv.Size = New System.Drawing.Size(150, 13)
        Me.LabelIntv.TabIndex = 5
        Me.LabelIntv.Text = "Time Steps Between Output"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(93, 112)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 6
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(174, 112)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 7
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'TimeIncrementOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(332, 150)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.LabelIntv)
        Me.Controls.Add(Me.TextIntv)
        Me.Controls.Add(Me.LabelTimeBetweenOutput)
        Me.Controls.Add(Me.TextTimeBetweenOutput)
        Me.Controls.Add(Me.LabelDelt)
        Me.Controls.Add(Me.TextDelt)
        Me.Name = "TimeIncrementOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Timing Details"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextDelt As TextBox
    Friend WithEvents LabelDelt As Label
    Friend WithEvents TextTimeBetweenOutput As TextBox
    Friend WithEvents LabelTimeBetweenOutput As Label
    Friend WithEvents TextIntv As TextBox
    Friend WithEvents LabelIntv As Label
    Friend WithEvents OKButton As Button
    Friend WithEvents Cancel_Button As Button
End Class
