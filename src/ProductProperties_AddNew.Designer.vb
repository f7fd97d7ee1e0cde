<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProductProperties_AddNew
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProductProperties_AddNew))
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Heading1 = New System.Windows.Forms.Label()
        Me.Heading3 = New System.Windows.Forms.Label()
        Me.Heading2 = New System.Windows.Forms.Label()
        Me.Heading4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.EmissivityText = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_BulkModulus = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.BELVANEX_Advisor = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Text5
        '
        Me.Text5.Location = New System.Drawing.Point(470, 63)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(100, 20)
        Me.Text5.TabIndex = 0
        Me.Text5.Text = "Text5"
        Me.ToolTip1.SetToolTip(Me.Text5, "Molecular weight of the pure substance or, in a binary mixture, the solute")
        '
        'Text6
        '
        Me.Text6.Location = New System.Drawing.Point(470, 89)
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(100, 20)
        Me.Text6.TabIndex = 1
        Me.Text6.Text = "Text6"
        Me.ToolTip1.SetToolTip(Me.Text6, "Molecular weight of the solvent in a binary solution")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(577, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Solute"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(577, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Solvent"
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(687, 58)
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(100, 20)
        Me.Text3.TabIndex = 6
        Me.Text3.Text = "Text3"
        Me.ToolTip1.SetToolTip(Me.Text3, "Enter the temperature that is the upper limit of validity for this lading's ther" &
        "modynamic properties")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Option1)
        Me.GroupBox1.Controls.Add(Me.Option2)
        Me.GroupBox1.Location = New System.Drawing.Point(208, 35)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(202, 96)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Type of Lading"
        '
        'Option1
        '
        Me.Option1.AutoSize = True
        Me.Option1.Location = New System.Drawing.Point(28, 66)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(101, 17)
        Me.Option1.TabIndex = 1
        Me.Option1.TabStop = True
        Me.Option1.Text = "Pure Substance"
        Me.ToolTip1.SetToolTip(Me.Option1, "Choose this option if the lading is a pure substance")
        Me.Option1.UseVisualStyleBackColor = True
        '
        'Option2
        '
        Me.Option2.AutoSize = True
        Me.Option2.Location = New System.Drawing.Point(28, 31)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(63, 17)
        Me.Option2.TabIndex = 0
        Me.Option2.TabStop = True
        Me.Option2.Text = "Solution"
        Me.ToolTip1.SetToolTip(Me.Option2, "Choose this if the lading is a binary solution (n-Species solutions are not handl" &
        "ed in this window)")
        Me.Option2.UseVisualStyleBackColor = True
        '
        'Check2
        '
        Me.Check2.AutoSize = True
        Me.Check2.Location = New System.Drawing.Point(687, 35)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(179, 17)
        Me.Check2.TabIndex = 8
        Me.Check2.Text = "Lading has a critical temperature"
        Me.ToolTip1.SetToolTip(Me.Check2, "Select if the data in this window is invalid past a known termperature")
        Me.Check2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(793, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Value (deg-F)"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(89, 35)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(100, 20)
        Me.Text1.TabIndex = 71
        Me.Text1.Text = "Text1"
        Me.ToolTip1.SetToolTip(Me.Text1, "Name of the lading")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(47, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "Name"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(23, 160)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 35)
        Me.Label8.TabIndex = 75
        Me.Label8.Text = "Enter as a Constant"
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(23, 444)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(75, 23)
        Me.Command1.TabIndex = 78
        Me.Command1.Text = "OK"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(114, 444)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(75, 23)
        Me.Command2.TabIndex = 79
        Me.Command2.Text = "Cancel"
        Me.Command2.UseVisualStyleBackColor = True
        '
        'Heading1
        '
        Me.Heading1.Location = New System.Drawing.Point(141, 160)
        Me.Heading1.Name = "Heading1"
        Me.Heading1.Size = New System.Drawing.Size(74, 35)
        Me.Heading1.TabIndex = 80
        Me.Heading1.Text = "Value at Low Concentration"
        '
        'Heading3
        '
        Me.Heading3.Location = New System.Drawing.Point(400, 160)
        Me.Heading3.Name = "Heading3"
        Me.Heading3.Size = New System.Drawing.Size(74, 35)
        Me.Heading3.TabIndex = 81
        Me.Heading3.Text = "Value at High Concentration"
        '
        'Heading2
        '
        Me.Heading2.Location = New System.Drawing.Point(265, 160)
        Me.Heading2.Name = "Heading2"
        Me.Heading2.Size = New System.Drawing.Size(74, 35)
        Me.Heading2.TabIndex = 82
        Me.Heading2.Text = "Low Concentration"
        '
        'Heading4
        '
        Me.Heading4.Location = New System.Drawing.Point(547, 160)
        Me.Heading4.Name = "Heading4"
        Me.Heading4.Size = New System.Drawing.Size(74, 35)
        Me.Heading4.TabIndex = 83
        Me.Heading4.Text = "High Concentration"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(477, 39)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 13)
        Me.Label7.TabIndex = 84
        Me.Label7.Text = "Molecular Weight"
        '
        'EmissivityText
        '
        Me.EmissivityText.Location = New System.Drawing.Point(687, 89)
        Me.EmissivityText.Name = "EmissivityText"
        Me.EmissivityText.Size = New System.Drawing.Size(100, 20)
        Me.EmissivityText.TabIndex = 85
        Me.ToolTip1.SetToolTip(Me.EmissivityText, "Scales the radiative exchange at the liquid lading surface")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(793, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "Emissivity"
        '
        'TextBox_BulkModulus
        '
        Me.TextBox_BulkModulus.Location = New System.Drawing.Point(687, 119)
        Me.TextBox_BulkModulus.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_BulkModulus.Name = "TextBox_BulkModulus"
        Me.TextBox_BulkModulus.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_BulkModulus.TabIndex = 87
        Me.ToolTip1.SetToolTip(Me.TextBox_BulkModulus, "Only needed if the Dynamic Shell Full model is run, the bulk modulus of the liqu" &
        "id lading")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(793, 120)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(93, 13)
        Me.Label9.TabIndex = 88
        Me.Label9.Text = "Bulk Modulus (psi)"
        '
        'BELVANEX_Advisor
        '
        Me.BELVANEX_Advisor.BackColor = System.Drawing.Color.Navy
        Me.BELVANEX_Advisor.ForeColor = System.Drawing.Color.White
        Me.BELVANEX_Advisor.Location = New System.Drawing.Point(195, 441)
        Me.BELVANEX_Advisor.Name = "BELVANEX_Advisor"
        Me.BELVANEX_Advisor.Size = New System.Drawing.Size(102, 34)
        Me.BELVANEX_Advisor.TabIndex = 89
        Me.BELVANEX_Advisor.Text = "Click for Guidance"
        Me.BELVANEX_Advisor.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'ProductProperties_AddNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(902, 487)
        Me.Controls.Add(Me.BELVANEX_Advisor)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TextBox_BulkModulus)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.EmissivityText)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Heading4)
        Me.Controls.Add(Me.Heading2)
        Me.Controls.Add(Me.Heading3)
        Me.Controls.Add(Me.Heading1)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Check2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Text6)
        Me.Controls.Add(Me.Text5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ProductProperties_AddNew"
        Me.Text = "Edit Lading Properties"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Text5 As TextBox
    Friend WithEvents Text6 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Text3 As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Option1 As RadioButton
    Friend WithEvents Option2 As RadioButton
    Friend WithEvents Check2 As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Text1 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Command1 As Button
    Friend WithEvents Command2 As Button
    Friend WithEvents Heading1 As Label
    Friend WithEvents Heading3 As Label
    Friend WithEvents Heading2 As Label
    Friend WithEvents Heading4 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents EmissivityText As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBox_BulkModulus As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents BELVANEX_Advisor As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
