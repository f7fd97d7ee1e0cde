<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DensityEntry
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(360, 60)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Enter the liquid density of this lading."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(147, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Liquid density (lb/ft^3)"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(222, 82)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(150, 20)
        Me.Text1.TabIndex = 2
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(12, 120)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(79, 29)
        Me.Command1.TabIndex = 3
        Me.Command1.Text = "OK"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(97, 120)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(79, 29)
        Me.Command2.TabIndex = 4
        Me.Command2.Text = "Cancel"
        Me.Command2.UseVisualStyleBackColor = True
        '
        'DensityEntry
        '
        Me.AcceptButton = Me.Command1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Command2
        Me.ClientSize = New System.Drawing.Size(384, 161)
        Me.ControlBox = False
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "DensityEntry"
        Me.Text = "Liquid Density"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Text1 As TextBox
    Friend WithEvents Command1 As Button
    Friend WithEvents Command2 As Button
End Class
