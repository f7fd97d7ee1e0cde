<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TPS_MatList_Edit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TPS_MatList_Edit))
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Raw_Paste = New System.Windows.Forms.Button()
        Me.Raw_Copy = New System.Windows.Forms.Button()
        Me.Raw_Delete = New System.Windows.Forms.Button()
        Me.Raw_Add = New System.Windows.Forms.Button()
        Me.Cur_Raw_Text = New System.Windows.Forms.TextBox()
        Me.AllRawMat_List = New System.Windows.Forms.ListBox()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(21, 25)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 13)
        Me.Label18.TabIndex = 74
        Me.Label18.Text = "What's this?"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Navy
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(21, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(268, 27)
        Me.Label6.TabIndex = 73
        Me.Label6.Text = "List of Bulk Materials"
        '
        'Raw_Paste
        '
        Me.Raw_Paste.Enabled = False
        Me.Raw_Paste.Location = New System.Drawing.Point(24, 336)
        Me.Raw_Paste.Name = "Raw_Paste"
        Me.Raw_Paste.Size = New System.Drawing.Size(265, 23)
        Me.Raw_Paste.TabIndex = 72
        Me.Raw_Paste.Text = "Paste"
        Me.ToolTip1.SetToolTip(Me.Raw_Paste, "Create a new bulk material by pasting the bulk material in the buffer, which was " &
        "populated by the ""Copy"" button, above.")
        Me.Raw_Paste.UseVisualStyleBackColor = True
        '
        'Raw_Copy
        '
        Me.Raw_Copy.Enabled = False
        Me.Raw_Copy.Location = New System.Drawing.Point(24, 307)
        Me.Raw_Copy.Name = "Raw_Copy"
        Me.Raw_Copy.Size = New System.Drawing.Size(265, 23)
        Me.Raw_Copy.TabIndex = 71
        Me.Raw_Copy.Text = "Copy"
        Me.ToolTip1.SetToolTip(Me.Raw_Copy, "Copy the highlighted bulk material into a buffer for pasting")
        Me.Raw_Copy.UseVisualStyleBackColor = True
        '
        'Raw_Delete
        '
        Me.Raw_Delete.Enabled = False
        Me.Raw_Delete.Location = New System.Drawing.Point(24, 278)
        Me.Raw_Delete.Name = "Raw_Delete"
        Me.Raw_Delete.Size = New System.Drawing.Size(265, 23)
        Me.Raw_Delete.TabIndex = 70
        Me.Raw_Delete.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.Raw_Delete, "Delete the highlighted bulk material")
        Me.Raw_Delete.UseVisualStyleBackColor = True
        '
        'Raw_Add
        '
        Me.Raw_Add.Enabled = False
        Me.Raw_Add.Location = New System.Drawing.Point(24, 249)
        Me.Raw_Add.Name = "Raw_Add"
        Me.Raw_Add.Size = New System.Drawing.Size(265, 23)
        Me.Raw_Add.TabIndex = 69
        Me.Raw_Add.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.Raw_Add, "Create a new bulk material")
        Me.Raw_Add.UseVisualStyleBackColor = True
        '
        'Cur_Raw_Text
        '
        Me.Cur_Raw_Text.Location = New System.Drawing.Point(24, 221)
        Me.Cur_Raw_Text.Name = "Cur_Raw_Text"
        Me.Cur_Raw_Text.Size = New System.Drawing.Size(265, 20)
        Me.Cur_Raw_Text.TabIndex = 68
        '
        'AllRawMat_List
        '
        Me.AllRawMat_List.FormattingEnabled = True
        Me.AllRawMat_List.Location = New System.Drawing.Point(24, 68)
        Me.AllRawMat_List.Name = "AllRawMat_List"
        Me.AllRawMat_List.Size = New System.Drawing.Size(265, 147)
        Me.AllRawMat_List.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.AllRawMat_List, "This is the list of bulk materials from which you can create TPS layers")
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Location = New System.Drawing.Point(24, 365)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(129, 44)
        Me.Button_Cancel.TabIndex = 75
        Me.Button_Cancel.Text = "Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(159, 365)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(130, 44)
        Me.Button_OK.TabIndex = 76
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'TPS_MatList_Edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(318, 423)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Raw_Paste)
        Me.Controls.Add(Me.Raw_Copy)
        Me.Controls.Add(Me.Raw_Delete)
        Me.Controls.Add(Me.Raw_Add)
        Me.Controls.Add(Me.Cur_Raw_Text)
        Me.Controls.Add(Me.AllRawMat_List)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TPS_MatList_Edit"
        Me.Text = "TPS_MatList_Edit"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label18 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Raw_Paste As Button
    Friend WithEvents Raw_Copy As Button
    Friend WithEvents Raw_Delete As Button
    Friend WithEvents Raw_Add As Button
    Friend WithEvents Cur_Raw_Text As TextBox
    Friend WithEvents AllRawMat_List As ListBox
    Friend WithEvents Button_Cancel As Button
    Friend WithEvents Button_OK As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
