<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TPS_Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TPS_Main))
        Me.AllRawMat_List = New System.Windows.Forms.ListBox()
        Me.TPS_List = New System.Windows.Forms.ListBox()
        Me.Cur_TPS_Text = New System.Windows.Forms.TextBox()
        Me.TPS_Paste = New System.Windows.Forms.Button()
        Me.TPS_Copy = New System.Windows.Forms.Button()
        Me.TPS_Delete = New System.Windows.Forms.Button()
        Me.TPS_Add = New System.Windows.Forms.Button()
        Me.Write = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button_SetColor = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.RGBbox = New System.Windows.Forms.Label()
        Me.Button_EditMatList = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RB_New = New System.Windows.Forms.RadioButton()
        Me.RB_All = New System.Windows.Forms.RadioButton()
        Me.RB_Test = New System.Windows.Forms.RadioButton()
        Me.BELVANEX_Advisor = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AllRawMat_List
        '
        Me.AllRawMat_List.FormattingEnabled = True
        Me.AllRawMat_List.Location = New System.Drawing.Point(20, 64)
        Me.AllRawMat_List.Name = "AllRawMat_List"
        Me.AllRawMat_List.Size = New System.Drawing.Size(217, 186)
        Me.AllRawMat_List.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.AllRawMat_List, "This is the list of bulk materials from which you can build layers of a TPS.  Eac" &
        "h material here is characterized by its thermal conductivity")
        '
        'TPS_List
        '
        Me.TPS_List.FormattingEnabled = True
        Me.TPS_List.Location = New System.Drawing.Point(252, 60)
        Me.TPS_List.Name = "TPS_List"
        Me.TPS_List.Size = New System.Drawing.Size(228, 238)
        Me.TPS_List.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.TPS_List, "Displays the TPS models available.  Note the ""Choose what is Displayed"" box to th" &
        "e lower left")
        '
        'Cur_TPS_Text
        '
        Me.Cur_TPS_Text.Location = New System.Drawing.Point(252, 304)
        Me.Cur_TPS_Text.Name = "Cur_TPS_Text"
        Me.Cur_TPS_Text.Size = New System.Drawing.Size(228, 20)
        Me.Cur_TPS_Text.TabIndex = 10
        '
        'TPS_Paste
        '
        Me.TPS_Paste.Enabled = False
        Me.TPS_Paste.Location = New System.Drawing.Point(252, 435)
        Me.TPS_Paste.Name = "TPS_Paste"
        Me.TPS_Paste.Size = New System.Drawing.Size(228, 29)
        Me.TPS_Paste.TabIndex = 28
        Me.TPS_Paste.Text = "Paste Copied TPS as a New TPS"
        Me.ToolTip1.SetToolTip(Me.TPS_Paste, "Create a new TPS by pasting the TPS in a buffer populated by the Copy button, abo" &
        "ve")
        Me.TPS_Paste.UseVisualStyleBackColor = True
        '
        'TPS_Copy
        '
        Me.TPS_Copy.Enabled = False
        Me.TPS_Copy.Location = New System.Drawing.Point(252, 400)
        Me.TPS_Copy.Name = "TPS_Copy"
        Me.TPS_Copy.Size = New System.Drawing.Size(228, 29)
        Me.TPS_Copy.TabIndex = 27
        Me.TPS_Copy.Text = "Copy highlighted TPS"
        Me.ToolTip1.SetToolTip(Me.TPS_Copy, "Copy highlighted TPS into a buffer for pasting")
        Me.TPS_Copy.UseVisualStyleBackColor = True
        '
        'TPS_Delete
        '
        Me.TPS_Delete.Location = New System.Drawing.Point(252, 365)
        Me.TPS_Delete.Name = "TPS_Delete"
        Me.TPS_Delete.Size = New System.Drawing.Size(228, 29)
        Me.TPS_Delete.TabIndex = 26
        Me.TPS_Delete.Text = "Delete highlighted TPS"
        Me.ToolTip1.SetToolTip(Me.TPS_Delete, "Delete highlighted TPS")
        Me.TPS_Delete.UseVisualStyleBackColor = True
        '
        'TPS_Add
        '
        Me.TPS_Add.Location = New System.Drawing.Point(252, 330)
        Me.TPS_Add.Name = "TPS_Add"
        Me.TPS_Add.Size = New System.Drawing.Size(228, 29)
        Me.TPS_Add.TabIndex = 25
        Me.TPS_Add.Text = "Add New TPS with Displayed Name"
        Me.ToolTip1.SetToolTip(Me.TPS_Add, "Add a new TPS")
        Me.TPS_Add.UseVisualStyleBackColor = True
        '
        'Write
        '
        Me.Write.Location = New System.Drawing.Point(632, 410)
        Me.Write.Name = "Write"
        Me.Write.Size = New System.Drawing.Size(115, 49)
        Me.Write.TabIndex = 38
        Me.Write.Text = "OK"
        Me.Write.UseVisualStyleBackColor = True
        '
        'Cancel
        '
        Me.Cancel.Location = New System.Drawing.Point(632, 354)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(113, 50)
        Me.Cancel.TabIndex = 40
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Navy
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(17, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(220, 27)
        Me.Label6.TabIndex = 49
        Me.Label6.Text = "Material Name"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Maroon
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(249, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(231, 29)
        Me.Label16.TabIndex = 56
        Me.Label16.Text = "Thermal Protection Systems"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(249, 15)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 13)
        Me.Label17.TabIndex = 57
        Me.Label17.Text = "What's this?"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(17, 15)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 13)
        Me.Label18.TabIndex = 58
        Me.Label18.Text = "What's this?"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.Location = New System.Drawing.Point(486, 58)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(259, 266)
        Me.PictureBox1.TabIndex = 64
        Me.PictureBox1.TabStop = False
        '
        'Button_SetColor
        '
        Me.Button_SetColor.Location = New System.Drawing.Point(65, 256)
        Me.Button_SetColor.Name = "Button_SetColor"
        Me.Button_SetColor.Size = New System.Drawing.Size(172, 26)
        Me.Button_SetColor.TabIndex = 65
        Me.Button_SetColor.Text = "Set Color"
        Me.ToolTip1.SetToolTip(Me.Button_SetColor, "Change the display color for this material, as used in the right-hand graphic")
        Me.Button_SetColor.UseVisualStyleBackColor = True
        '
        'ColorDialog1
        '
        Me.ColorDialog1.FullOpen = True
        '
        'RGBbox
        '
        Me.RGBbox.AutoSize = True
        Me.RGBbox.Location = New System.Drawing.Point(17, 263)
        Me.RGBbox.Name = "RGBbox"
        Me.RGBbox.Size = New System.Drawing.Size(33, 13)
        Me.RGBbox.TabIndex = 66
        Me.RGBbox.Text = " RGB"
        Me.RGBbox.Visible = False
        '
        'Button_EditMatList
        '
        Me.Button_EditMatList.Location = New System.Drawing.Point(20, 288)
        Me.Button_EditMatList.Name = "Button_EditMatList"
        Me.Button_EditMatList.Size = New System.Drawing.Size(217, 36)
        Me.Button_EditMatList.TabIndex = 67
        Me.Button_EditMatList.Text = "Edit List of Materials"
        Me.ToolTip1.SetToolTip(Me.Button_EditMatList, "Add, delete, edit bulk materials with this button")
        Me.Button_EditMatList.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RB_New)
        Me.GroupBox1.Controls.Add(Me.RB_All)
        Me.GroupBox1.Controls.Add(Me.RB_Test)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(20, 338)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(216, 121)
        Me.GroupBox1.TabIndex = 68
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Choose what is Displayed"
        '
        'RB_New
        '
        Me.RB_New.Checked = True
        Me.RB_New.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_New.Location = New System.Drawing.Point(11, 16)
        Me.RB_New.Margin = New System.Windows.Forms.Padding(2)
        Me.RB_New.Name = "RB_New"
        Me.RB_New.Size = New System.Drawing.Size(201, 40)
        Me.RB_New.TabIndex = 70
        Me.RB_New.TabStop = True
        Me.RB_New.Text = "Recommended: Those TPSs used in regular analyses or new/not yet used"
        Me.RB_New.UseVisualStyleBackColor = True
        '
        'RB_All
        '
        Me.RB_All.AutoSize = True
        Me.RB_All.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_All.Location = New System.Drawing.Point(11, 101)
        Me.RB_All.Margin = New System.Windows.Forms.Padding(2)
        Me.RB_All.Name = "RB_All"
        Me.RB_All.Size = New System.Drawing.Size(36, 17)
        Me.RB_All.TabIndex = 69
        Me.RB_All.Text = "All"
        Me.RB_All.UseVisualStyleBackColor = True
        '
        'RB_Test
        '
        Me.RB_Test.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Test.Location = New System.Drawing.Point(11, 54)
        Me.RB_Test.Margin = New System.Windows.Forms.Padding(2)
        Me.RB_Test.Name = "RB_Test"
        Me.RB_Test.Size = New System.Drawing.Size(201, 37)
        Me.RB_Test.TabIndex = 0
        Me.RB_Test.Text = "Useful for Examples: Those TPSs only used in BELVANEX regression tests"
        Me.RB_Test.UseVisualStyleBackColor = True
        '
        'BELVANEX_Advisor
        '
        Me.BELVANEX_Advisor.BackColor = System.Drawing.Color.Navy
        Me.BELVANEX_Advisor.ForeColor = System.Drawing.Color.White
        Me.BELVANEX_Advisor.Location = New System.Drawing.Point(511, 354)
        Me.BELVANEX_Advisor.Name = "BELVANEX_Advisor"
        Me.BELVANEX_Advisor.Size = New System.Drawing.Size(102, 34)
        Me.BELVANEX_Advisor.TabIndex = 69
        Me.BELVANEX_Advisor.Text = "Click for Guidance"
        Me.BELVANEX_Advisor.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'TPS_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(753, 476)
        Me.Controls.Add(Me.BELVANEX_Advisor)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button_EditMatList)
        Me.Controls.Add(Me.RGBbox)
        Me.Controls.Add(Me.Button_SetColor)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.Write)
        Me.Controls.Add(Me.TPS_Paste)
        Me.Controls.Add(Me.TPS_Copy)
        Me.Controls.Add(Me.TPS_Delete)
        Me.Controls.Add(Me.TPS_Add)
        Me.Controls.Add(Me.Cur_TPS_Text)
        Me.Controls.Add(Me.TPS_List)
        Me.Controls.Add(Me.AllRawMat_List)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TPS_Main"
        Me.Text = "Advanced TPS Model Setup "
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents AllRawMat_List As ListBox
    Friend WithEvents TPS_List As ListBox
    Friend WithEvents Cur_TPS_Text As TextBox
    Friend WithEvents TPS_Paste As Button
    Friend WithEvents TPS_Copy As Button
    Friend WithEvents TPS_Delete As Button
    Friend WithEvents TPS_Add As Button
    Friend WithEvents Write As Button
    Friend WithEvents Cancel As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Protected WithEvents Button_SetColor As Button
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents RGBbox As Label
    Protected WithEvents Button_EditMatList As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RB_New As RadioButton
    Friend WithEvents RB_All As RadioButton
    Friend WithEvents RB_Test As RadioButton
    Friend WithEvents BELVANEX_Advisor As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
