<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManagePropertyData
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ManagePropertyData))
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command8 = New System.Windows.Forms.Button()
        Me.Command7 = New System.Windows.Forms.Button()
        Me.Command6 = New System.Windows.Forms.Button()
        Me.Command5 = New System.Windows.Forms.Button()
        Me.BELVANEX_Advisor = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(29, 338)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(123, 33)
        Me.Command1.TabIndex = 13
        Me.Command1.Text = "OK"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(29, 116)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(123, 23)
        Me.Command3.TabIndex = 12
        Me.Command3.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me.Command3, "Edit the highlighted lading")
        Me.Command3.UseVisualStyleBackColor = True
        '
        'Command8
        '
        Me.Command8.Location = New System.Drawing.Point(95, 58)
        Me.Command8.Name = "Command8"
        Me.Command8.Size = New System.Drawing.Size(57, 23)
        Me.Command8.TabIndex = 11
        Me.Command8.Text = "Paste"
        Me.ToolTip1.SetToolTip(Me.Command8, "Create a new lading as a copy of one you have copied using the ""Copy"" button")
        Me.Command8.UseVisualStyleBackColor = True
        '
        'Command7
        '
        Me.Command7.Location = New System.Drawing.Point(29, 58)
        Me.Command7.Name = "Command7"
        Me.Command7.Size = New System.Drawing.Size(60, 23)
        Me.Command7.TabIndex = 10
        Me.Command7.Text = "Copy"
        Me.ToolTip1.SetToolTip(Me.Command7, "Copy the highlighted lading (you can then ""Paste"" and ""Edit"" it to create a new " &
        "lading)")
        Me.Command7.UseVisualStyleBackColor = True
        '
        'Command6
        '
        Me.Command6.Location = New System.Drawing.Point(29, 87)
        Me.Command6.Name = "Command6"
        Me.Command6.Size = New System.Drawing.Size(123, 23)
        Me.Command6.TabIndex = 9
        Me.Command6.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.Command6, "Delete the highlighted lading")
        Me.Command6.UseVisualStyleBackColor = True
        '
        'Command5
        '
        Me.Command5.Location = New System.Drawing.Point(29, 29)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(123, 23)
        Me.Command5.TabIndex = 8
        Me.Command5.Text = "New"
        Me.ToolTip1.SetToolTip(Me.Command5, "Create a new lading")
        Me.Command5.UseVisualStyleBackColor = True
        '
        'BELVANEX_Advisor
        '
        Me.BELVANEX_Advisor.BackColor = System.Drawing.Color.Navy
        Me.BELVANEX_Advisor.ForeColor = System.Drawing.Color.White
        Me.BELVANEX_Advisor.Location = New System.Drawing.Point(40, 187)
        Me.BELVANEX_Advisor.Name = "BELVANEX_Advisor"
        Me.BELVANEX_Advisor.Size = New System.Drawing.Size(102, 34)
        Me.BELVANEX_Advisor.TabIndex = 54
        Me.BELVANEX_Advisor.Text = "Click for Guidance"
        Me.BELVANEX_Advisor.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(29, 296)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(123, 36)
        Me.Button1.TabIndex = 55
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(158, 29)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(240, 342)
        Me.ListBox1.TabIndex = 56
        '
        'ManagePropertyData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 389)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.BELVANEX_Advisor)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command8)
        Me.Controls.Add(Me.Command7)
        Me.Controls.Add(Me.Command6)
        Me.Controls.Add(Me.Command5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ManagePropertyData"
        Me.Text = "Ladings Resource Manager"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Command1 As Button
    Friend WithEvents Command3 As Button
    Friend WithEvents Command8 As Button
    Friend WithEvents Command7 As Button
    Friend WithEvents Command6 As Button
    Friend WithEvents Command5 As Button
    Friend WithEvents BELVANEX_Advisor As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ListBox1 As ListBox
End Class
