<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TPS_Component_Edit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TPS_Component_Edit))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text_Name = New System.Windows.Forms.TextBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Text_Eps_Inner = New System.Windows.Forms.TextBox()
        Me.Label_Eps_Inner = New System.Windows.Forms.Label()
        Me.Label_Eps_Exterior = New System.Windows.Forms.Label()
        Me.Text_Eps_Exterior = New System.Windows.Forms.TextBox()
        Me.List_AvailableMats = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Text_Coverage = New System.Windows.Forms.TextBox()
        Me.Label_PctCoverage = New System.Windows.Forms.Label()
        Me.Label_Theta = New System.Windows.Forms.Label()
        Me.Label_Segment = New System.Windows.Forms.Label()
        Me.Dbug = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label_A = New System.Windows.Forms.Label()
        Me.List_Coverage = New System.Windows.Forms.ListBox()
        Me.Label_B = New System.Windows.Forms.Label()
        Me.LabelC = New System.Windows.Forms.Label()
        Me.Header1 = New System.Windows.Forms.Label()
        Me.Header2 = New System.Windows.Forms.Label()
        Me.Header3 = New System.Windows.Forms.Label()
        Me.Button_EditMaterials = New System.Windows.Forms.Button()
        Me.BELVANEX_Advisor = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Text_Thickness = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label_inches = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(67, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Name"
        '
        'Text_Name
        '
        Me.Text_Name.Location = New System.Drawing.Point(111, 21)
        Me.Text_Name.Name = "Text_Name"
        Me.Text_Name.Size = New System.Drawing.Size(201, 20)
        Me.Text_Name.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Text_Name, "Name of this layer (or ""component"") in the TPS")
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(635, 267)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(75, 32)
        Me.Command1.TabIndex = 4
        Me.Command1.Text = "OK"
        Me.Command1.UseVisualStyleBackColor = True
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(716, 267)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(75, 32)
        Me.Command2.TabIndex = 5
        Me.Command2.Text = "Cancel"
        Me.Command2.UseVisualStyleBackColor = True
        '
        'Text_Eps_Inner
        '
        Me.Text_Eps_Inner.Location = New System.Drawing.Point(111, 70)
        Me.Text_Eps_Inner.Name = "Text_Eps_Inner"
        Me.Text_Eps_Inner.Size = New System.Drawing.Size(54, 20)
        Me.Text_Eps_Inner.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.Text_Eps_Inner, "Scales the radiative heat exchange on exposed inner surface")
        '
        'Label_Eps_Inner
        '
        Me.Label_Eps_Inner.AutoSize = True
        Me.Label_Eps_Inner.Location = New System.Drawing.Point(15, 67)
        Me.Label_Eps_Inner.Name = "Label_Eps_Inner"
        Me.Label_Eps_Inner.Size = New System.Drawing.Size(87, 13)
        Me.Label_Eps_Inner.TabIndex = 7
        Me.Label_Eps_Inner.Text = "Interior Emissivity"
        '
        'Label_Eps_Exterior
        '
        Me.Label_Eps_Exterior.AutoSize = True
        Me.Label_Eps_Exterior.Location = New System.Drawing.Point(12, 92)
        Me.Label_Eps_Exterior.Name = "Label_Eps_Exterior"
        Me.Label_Eps_Exterior.Size = New System.Drawing.Size(90, 13)
        Me.Label_Eps_Exterior.TabIndex = 8
        Me.Label_Eps_Exterior.Text = "Exterior Emissivity"
        '
        'Text_Eps_Exterior
        '
        Me.Text_Eps_Exterior.Location = New System.Drawing.Point(111, 92)
        Me.Text_Eps_Exterior.Name = "Text_Eps_Exterior"
        Me.Text_Eps_Exterior.Size = New System.Drawing.Size(54, 20)
        Me.Text_Eps_Exterior.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.Text_Eps_Exterior, "Scales the radiative heat exchange on exposed outer surface")
        '
        'List_AvailableMats
        '
        Me.List_AvailableMats.FormattingEnabled = True
        Me.List_AvailableMats.Location = New System.Drawing.Point(14, 152)
        Me.List_AvailableMats.Name = "List_AvailableMats"
        Me.List_AvailableMats.Size = New System.Drawing.Size(212, 147)
        Me.List_AvailableMats.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.List_AvailableMats, "Select the material of which the current layer is comprised (you can add to this " &
        "list, too)")
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(15, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(297, 29)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "Select the Bulk Material for this Component"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.Location = New System.Drawing.Point(329, 39)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(260, 260)
        Me.PictureBox1.TabIndex = 65
        Me.PictureBox1.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Text_Coverage
        '
        Me.Text_Coverage.Enabled = False
        Me.Text_Coverage.Location = New System.Drawing.Point(442, 39)
        Me.Text_Coverage.Name = "Text_Coverage"
        Me.Text_Coverage.Size = New System.Drawing.Size(45, 20)
        Me.Text_Coverage.TabIndex = 70
        '
        'Label_PctCoverage
        '
        Me.Label_PctCoverage.AutoSize = True
        Me.Label_PctCoverage.BackColor = System.Drawing.Color.White
        Me.Label_PctCoverage.Location = New System.Drawing.Point(343, 42)
        Me.Label_PctCoverage.Name = "Label_PctCoverage"
        Me.Label_PctCoverage.Size = New System.Drawing.Size(93, 13)
        Me.Label_PctCoverage.TabIndex = 71
        Me.Label_PctCoverage.Text = "Percent Coverage"
        '
        'Label_Theta
        '
        Me.Label_Theta.AutoSize = True
        Me.Label_Theta.BackColor = System.Drawing.Color.White
        Me.Label_Theta.Location = New System.Drawing.Point(343, 152)
        Me.Label_Theta.Name = "Label_Theta"
        Me.Label_Theta.Size = New System.Drawing.Size(71, 13)
        Me.Label_Theta.TabIndex = 72
        Me.Label_Theta.Text = "Current Angle"
        '
        'Label_Segment
        '
        Me.Label_Segment.AutoSize = True
        Me.Label_Segment.BackColor = System.Drawing.Color.White
        Me.Label_Segment.Location = New System.Drawing.Point(439, 62)
        Me.Label_Segment.Name = "Label_Segment"
        Me.Label_Segment.Size = New System.Drawing.Size(86, 13)
        Me.Label_Segment.TabIndex = 73
        Me.Label_Segment.Text = "Current Segment"
        '
        'Dbug
        '
        Me.Dbug.AutoSize = True
        Me.Dbug.Location = New System.Drawing.Point(419, 380)
        Me.Dbug.Name = "Dbug"
        Me.Dbug.Size = New System.Drawing.Size(34, 13)
        Me.Dbug.TabIndex = 74
        Me.Dbug.Text = "DBug"
        Me.Dbug.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(327, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(483, 29)
        Me.Label4.TabIndex = 75
        Me.Label4.Text = "Define this Layer's Coverage as a Function of Angle"
        '
        'Label_A
        '
        Me.Label_A.BackColor = System.Drawing.SystemColors.Control
        Me.Label_A.Location = New System.Drawing.Point(621, 62)
        Me.Label_A.Name = "Label_A"
        Me.Label_A.Size = New System.Drawing.Size(189, 19)
        Me.Label_A.TabIndex = 76
        Me.Label_A.Text = "Click and drag on white space."
        '
        'List_Coverage
        '
        Me.List_Coverage.FormattingEnabled = True
        Me.List_Coverage.Location = New System.Drawing.Point(486, 363)
        Me.List_Coverage.Name = "List_Coverage"
        Me.List_Coverage.Size = New System.Drawing.Size(206, 30)
        Me.List_Coverage.TabIndex = 68
        Me.List_Coverage.Visible = False
        '
        'Label_B
        '
        Me.Label_B.BackColor = System.Drawing.SystemColors.Control
        Me.Label_B.Location = New System.Drawing.Point(621, 120)
        Me.Label_B.Name = "Label_B"
        Me.Label_B.Size = New System.Drawing.Size(189, 22)
        Me.Label_B.TabIndex = 77
        Me.Label_B.Text = "Click and drag a blue circle"
        '
        'LabelC
        '
        Me.LabelC.BackColor = System.Drawing.SystemColors.Control
        Me.LabelC.Location = New System.Drawing.Point(621, 174)
        Me.LabelC.Name = "LabelC"
        Me.LabelC.Size = New System.Drawing.Size(215, 20)
        Me.LabelC.TabIndex = 78
        Me.LabelC.Text = "Right click "
        '
        'Header1
        '
        Me.Header1.BackColor = System.Drawing.SystemColors.Control
        Me.Header1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Header1.Location = New System.Drawing.Point(592, 42)
        Me.Header1.Name = "Header1"
        Me.Header1.Size = New System.Drawing.Size(215, 17)
        Me.Header1.TabIndex = 79
        Me.Header1.Text = "To add a new coverage region"
        '
        'Header2
        '
        Me.Header2.BackColor = System.Drawing.SystemColors.Control
        Me.Header2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Header2.Location = New System.Drawing.Point(592, 94)
        Me.Header2.Name = "Header2"
        Me.Header2.Size = New System.Drawing.Size(215, 17)
        Me.Header2.TabIndex = 80
        Me.Header2.Text = "To adjust an angle"
        '
        'Header3
        '
        Me.Header3.BackColor = System.Drawing.SystemColors.Control
        Me.Header3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Header3.Location = New System.Drawing.Point(592, 152)
        Me.Header3.Name = "Header3"
        Me.Header3.Size = New System.Drawing.Size(215, 13)
        Me.Header3.TabIndex = 81
        Me.Header3.Text = "To adjust or delete coverage"
        '
        'Button_EditMaterials
        '
        Me.Button_EditMaterials.Location = New System.Drawing.Point(232, 152)
        Me.Button_EditMaterials.Name = "Button_EditMaterials"
        Me.Button_EditMaterials.Size = New System.Drawing.Size(75, 42)
        Me.Button_EditMaterials.TabIndex = 82
        Me.Button_EditMaterials.Text = "Edit Materials"
        Me.ToolTip1.SetToolTip(Me.Button_EditMaterials, "Add, delete, or edit materials from which layers or ""TPS Components"" can be compr" &
        "ised")
        Me.Button_EditMaterials.UseVisualStyleBackColor = True
        '
        'BELVANEX_Advisor
        '
        Me.BELVANEX_Advisor.BackColor = System.Drawing.Color.Navy
        Me.BELVANEX_Advisor.ForeColor = System.Drawing.Color.White
        Me.BELVANEX_Advisor.Location = New System.Drawing.Point(635, 227)
        Me.BELVANEX_Advisor.Name = "BELVANEX_Advisor"
        Me.BELVANEX_Advisor.Size = New System.Drawing.Size(102, 34)
        Me.BELVANEX_Advisor.TabIndex = 83
        Me.BELVANEX_Advisor.Text = "Click for Guidance"
        Me.BELVANEX_Advisor.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Text_Thickness
        '
        Me.Text_Thickness.Location = New System.Drawing.Point(111, 46)
        Me.Text_Thickness.Name = "Text_Thickness"
        Me.Text_Thickness.Size = New System.Drawing.Size(54, 20)
        Me.Text_Thickness.TabIndex = 84
        Me.ToolTip1.SetToolTip(Me.Text_Thickness, "Scales the radiative heat exchange on exposed inner surface")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(47, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 85
        Me.Label3.Text = "Thickness"
        '
        'Label_inches
        '
        Me.Label_inches.AutoSize = True
        Me.Label_inches.Location = New System.Drawing.Point(169, 46)
        Me.Label_inches.Name = "Label_inches"
        Me.Label_inches.Size = New System.Drawing.Size(38, 13)
        Me.Label_inches.TabIndex = 86
        Me.Label_inches.Text = "inches"
        '
        'TPS_Component_Edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(827, 310)
        Me.Controls.Add(Me.Label_inches)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Text_Thickness)
        Me.Controls.Add(Me.BELVANEX_Advisor)
        Me.Controls.Add(Me.Button_EditMaterials)
        Me.Controls.Add(Me.Header3)
        Me.Controls.Add(Me.Header2)
        Me.Controls.Add(Me.Header1)
        Me.Controls.Add(Me.LabelC)
        Me.Controls.Add(Me.Label_B)
        Me.Controls.Add(Me.Label_A)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Dbug)
        Me.Controls.Add(Me.Label_Segment)
        Me.Controls.Add(Me.Label_Theta)
        Me.Controls.Add(Me.Label_PctCoverage)
        Me.Controls.Add(Me.Text_Coverage)
        Me.Controls.Add(Me.List_Coverage)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.List_AvailableMats)
        Me.Controls.Add(Me.Text_Eps_Exterior)
        Me.Controls.Add(Me.Label_Eps_Exterior)
        Me.Controls.Add(Me.Label_Eps_Inner)
        Me.Controls.Add(Me.Text_Eps_Inner)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Text_Name)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TPS_Component_Edit"
        Me.Text = "Edit TPS Component Name"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Text_Name As System.Windows.Forms.TextBox
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents Text_Eps_Inner As System.Windows.Forms.TextBox
    Friend WithEvents Label_Eps_Inner As System.Windows.Forms.Label
    Friend WithEvents Label_Eps_Exterior As System.Windows.Forms.Label
    Friend WithEvents Text_Eps_Exterior As System.Windows.Forms.TextBox
    Friend WithEvents List_AvailableMats As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Text_Coverage As System.Windows.Forms.TextBox
    Friend WithEvents Label_PctCoverage As System.Windows.Forms.Label
    Friend WithEvents Label_Theta As System.Windows.Forms.Label
    Friend WithEvents Label_Segment As System.Windows.Forms.Label
    Friend WithEvents Dbug As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label_A As System.Windows.Forms.Label
    Friend WithEvents List_Coverage As System.Windows.Forms.ListBox
    Friend WithEvents Label_B As System.Windows.Forms.Label
    Friend WithEvents LabelC As System.Windows.Forms.Label
    Friend WithEvents Header1 As System.Windows.Forms.Label
    Friend WithEvents Header2 As System.Windows.Forms.Label
    Friend WithEvents Header3 As System.Windows.Forms.Label
    Friend WithEvents Button_EditMaterials As System.Windows.Forms.Button
    Friend WithEvents BELVANEX_Advisor As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Text_Thickness As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label_inches As System.Windows.Forms.Label
End Class
