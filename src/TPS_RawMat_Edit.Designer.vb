<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TPS_RawMat_Edit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TPS_RawMat_Edit))
        Me.Text_Name = New System.Windows.Forms.TextBox()
        Me.Label_Name = New System.Windows.Forms.Label()
        Me.AcceptNewTSwitch = New System.Windows.Forms.Button()
        Me.WhatsThis_01 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.OK = New System.Windows.Forms.Button()
        Me.TS_PAste = New System.Windows.Forms.Button()
        Me.TS_Copy = New System.Windows.Forms.Button()
        Me.TS_Delete = New System.Windows.Forms.Button()
        Me.TS_Add = New System.Windows.Forms.Button()
        Me.Cur_TS_Text = New System.Windows.Forms.TextBox()
        Me.TSwitch_List = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BELVANEX_Advisor = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Text_Name
        '
        Me.Text_Name.Location = New System.Drawing.Point(64, 21)
        Me.Text_Name.Name = "Text_Name"
        Me.Text_Name.Size = New System.Drawing.Size(152, 20)
        Me.Text_Name.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.Text_Name, "Name of this bulk material")
        '
        'Label_Name
        '
        Me.Label_Name.AutoSize = True
        Me.Label_Name.Location = New System.Drawing.Point(19, 21)
        Me.Label_Name.Name = "Label_Name"
        Me.Label_Name.Size = New System.Drawing.Size(38, 13)
        Me.Label_Name.TabIndex = 7
        Me.Label_Name.Text = "Name:"
        '
        'AcceptNewTSwitch
        '
        Me.AcceptNewTSwitch.Enabled = False
        Me.AcceptNewTSwitch.Location = New System.Drawing.Point(274, 100)
        Me.AcceptNewTSwitch.Name = "AcceptNewTSwitch"
        Me.AcceptNewTSwitch.Size = New System.Drawing.Size(166, 62)
        Me.AcceptNewTSwitch.TabIndex = 86
        Me.AcceptNewTSwitch.Text = "Accept this as the revised activition temperature"
        Me.ToolTip1.SetToolTip(Me.AcceptNewTSwitch, "Click to modify the highlighted table's activation temperature")
        Me.AcceptNewTSwitch.UseVisualStyleBackColor = True
        '
        'WhatsThis_01
        '
        Me.WhatsThis_01.AutoSize = True
        Me.WhatsThis_01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WhatsThis_01.ForeColor = System.Drawing.Color.Navy
        Me.WhatsThis_01.Location = New System.Drawing.Point(236, 16)
        Me.WhatsThis_01.Name = "WhatsThis_01"
        Me.WhatsThis_01.Size = New System.Drawing.Size(65, 13)
        Me.WhatsThis_01.TabIndex = 84
        Me.WhatsThis_01.Text = "What's this?"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Navy
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(13, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(204, 27)
        Me.Label7.TabIndex = 83
        Me.Label7.Text = "Thermal Conductivity Tables"
        '
        'Cancel
        '
        Me.Cancel.Location = New System.Drawing.Point(358, 268)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(82, 32)
        Me.Cancel.TabIndex = 80
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(270, 266)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(82, 34)
        Me.OK.TabIndex = 79
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'TS_PAste
        '
        Me.TS_PAste.Enabled = False
        Me.TS_PAste.Location = New System.Drawing.Point(81, 266)
        Me.TS_PAste.Name = "TS_PAste"
        Me.TS_PAste.Size = New System.Drawing.Size(69, 34)
        Me.TS_PAste.TabIndex = 78
        Me.TS_PAste.Text = "Paste"
        Me.ToolTip1.SetToolTip(Me.TS_PAste, "Create a new thermal conductivity table by pasting the one in a buffer populated " &
        "by the ""Copy""  button")
        Me.TS_PAste.UseVisualStyleBackColor = True
        '
        'TS_Copy
        '
        Me.TS_Copy.Enabled = False
        Me.TS_Copy.Location = New System.Drawing.Point(14, 266)
        Me.TS_Copy.Name = "TS_Copy"
        Me.TS_Copy.Size = New System.Drawing.Size(69, 34)
        Me.TS_Copy.TabIndex = 77
        Me.TS_Copy.Text = "Copy"
        Me.ToolTip1.SetToolTip(Me.TS_Copy, "Copy the highlighted thermal conductivity table into a buffer for pasting")
        Me.TS_Copy.UseVisualStyleBackColor = True
        '
        'TS_Delete
        '
        Me.TS_Delete.Enabled = False
        Me.TS_Delete.Location = New System.Drawing.Point(148, 266)
        Me.TS_Delete.Name = "TS_Delete"
        Me.TS_Delete.Size = New System.Drawing.Size(69, 34)
        Me.TS_Delete.TabIndex = 76
        Me.TS_Delete.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.TS_Delete, "Delete the highlighted thermal conductivity table")
        Me.TS_Delete.UseVisualStyleBackColor = True
        '
        'TS_Add
        '
        Me.TS_Add.Enabled = False
        Me.TS_Add.Location = New System.Drawing.Point(274, 184)
        Me.TS_Add.Name = "TS_Add"
        Me.TS_Add.Size = New System.Drawing.Size(166, 60)
        Me.TS_Add.TabIndex = 75
        Me.TS_Add.Text = "Add New Table Activated at this Temp"
        Me.ToolTip1.SetToolTip(Me.TS_Add, "Click to add a new thermal conductivity table that becomes activated at the displa" &
        "yed activation temperature")
        Me.TS_Add.UseVisualStyleBackColor = True
        '
        'Cur_TS_Text
        '
        Me.Cur_TS_Text.Location = New System.Drawing.Point(223, 163)
        Me.Cur_TS_Text.Name = "Cur_TS_Text"
        Me.Cur_TS_Text.Size = New System.Drawing.Size(50, 20)
        Me.Cur_TS_Text.TabIndex = 70
        Me.ToolTip1.SetToolTip(Me.Cur_TS_Text, "The temperature at which the highlighted thermal conductivity becomes activated")
        '
        'TSwitch_List
        '
        Me.TSwitch_List.FormattingEnabled = True
        Me.TSwitch_List.Location = New System.Drawing.Point(16, 100)
        Me.TSwitch_List.Name = "TSwitch_List"
        Me.TSwitch_List.Size = New System.Drawing.Size(201, 160)
        Me.TSwitch_List.TabIndex = 68
        Me.ToolTip1.SetToolTip(Me.TSwitch_List, "This is the list of thermal conductivity tables for this material, each activated " &
        "a different termperature")
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Navy
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(236, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(204, 27)
        Me.Label1.TabIndex = 90
        Me.Label1.Text = "Adjust Activation Temperature -or- Add New Table"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(341, 166)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 13)
        Me.Label2.TabIndex = 91
        Me.Label2.Text = "-or-"
        '
        'BELVANEX_Advisor
        '
        Me.BELVANEX_Advisor.BackColor = System.Drawing.Color.Navy
        Me.BELVANEX_Advisor.ForeColor = System.Drawing.Color.White
        Me.BELVANEX_Advisor.Location = New System.Drawing.Point(270, 306)
        Me.BELVANEX_Advisor.Name = "BELVANEX_Advisor"
        Me.BELVANEX_Advisor.Size = New System.Drawing.Size(102, 34)
        Me.BELVANEX_Advisor.TabIndex = 92
        Me.BELVANEX_Advisor.Text = "Click for Guidance"
        Me.BELVANEX_Advisor.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'TPS_RawMat_Edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 357)
        Me.Controls.Add(Me.BELVANEX_Advisor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.AcceptNewTSwitch)
        Me.Controls.Add(Me.WhatsThis_01)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.TS_PAste)
        Me.Controls.Add(Me.TS_Copy)
        Me.Controls.Add(Me.TS_Delete)
        Me.Controls.Add(Me.TS_Add)
        Me.Controls.Add(Me.Cur_TS_Text)
        Me.Controls.Add(Me.TSwitch_List)
        Me.Controls.Add(Me.Text_Name)
        Me.Controls.Add(Me.Label_Name)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TPS_RawMat_Edit"
        Me.Text = "Edit TPS Bulk Material Name"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Text_Name As TextBox
    Friend WithEvents Label_Name As Label
    Friend WithEvents AcceptNewTSwitch As Button
    Friend WithEvents WhatsThis_01 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Cancel As Button
    Friend WithEvents OK As Button
    Friend WithEvents TS_PAste As Button
    Friend WithEvents TS_Copy As Button
    Friend WithEvents TS_Delete As Button
    Friend WithEvents TS_Add As Button
    Friend WithEvents Cur_TS_Text As TextBox
    Friend WithEvents TSwitch_List As ListBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents Label2 As Label
    Friend WithEvents BELVANEX_Advisor As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
