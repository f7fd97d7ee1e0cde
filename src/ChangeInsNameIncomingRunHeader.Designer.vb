<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChangeInsName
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChangeInsName))
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'List1
        '
        Me.List1.FormattingEnabled = True
        Me.List1.Location = New System.Drawing.Point(46, 41)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(202, 186)
        Me.List1.TabIndex = 0
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(46, 248)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(202, 23)
        Me.Command1.TabIndex = 1
        Me.Command1.Text = "Yes, change them (recommended)."
        Me.Command1.UseVisualStyleBackColor = True
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(46, 277)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(202, 23)
        Me.Command2.TabIndex = 2
        Me.Command2.Text = "No, I'll chang ethem manually."
        Me.Command2.UseVisualStyleBackColor = True
        '
        'ChangeInsName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 341)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.List1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ChangeInsName"
        Me.Text = "Change Insulation Name"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents List1 As ListBox
    Friend WithEvents Command1 As Button
    Friend WithEvents Command2 As Button
End Class
