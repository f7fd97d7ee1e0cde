<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StrengthModel_ManageDB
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StrengthModel_ManageDB))
        Me.EditButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.CopyButton = New System.Windows.Forms.Button()
        Me.PasteButton = New System.Windows.Forms.Button()
        Me.NewButton = New System.Windows.Forms.Button()
        Me.DoneAndWriteButton = New System.Windows.Forms.Button()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.BELVANEX_Advisor = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'EditButton
        '
        Me.EditButton.Location = New System.Drawing.Point(12, 112)
        Me.EditButton.Name = "EditButton"
        Me.EditButton.Size = New System.Drawing.Size(126, 28)
        Me.EditButton.TabIndex = 2
        Me.EditButton.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me.EditButton, "Edit the highlighted advanced strength/failure model")
        Me.EditButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.Location = New System.Drawing.Point(12, 78)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(126, 28)
        Me.DeleteButton.TabIndex = 3
        Me.DeleteButton.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.DeleteButton, "Delete the highlighed advanced strength/failure model")
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'CopyButton
        '
        Me.CopyButton.Location = New System.Drawing.Point(78, 44)
        Me.CopyButton.Name = "CopyButton"
        Me.CopyButton.Size = New System.Drawing.Size(60, 28)
        Me.CopyButton.TabIndex = 4
        Me.CopyButton.Text = "Copy"
        Me.ToolTip1.SetToolTip(Me.CopyButton, "Copy the highlighted advanced strength/failure model into a buffer for pasting")
        Me.CopyButton.UseVisualStyleBackColor = True
        '
        'PasteButton
        '
        Me.PasteButton.Location = New System.Drawing.Point(12, 44)
        Me.PasteButton.Name = "PasteButton"
        Me.PasteButton.Size = New System.Drawing.Size(60, 28)
        Me.PasteButton.TabIndex = 5
        Me.PasteButton.Text = "Paste"
        Me.ToolTip1.SetToolTip(Me.PasteButton, "Create a new advanced strength/failure model from one copied into the buffer usin" &
        "g the ""Copy"" button")
        Me.PasteButton.UseVisualStyleBackColor = True
        '
        'NewButton
        '
        Me.NewButton.Location = New System.Drawing.Point(12, 12)
        Me.NewButton.Name = "NewButton"
        Me.NewButton.Size = New System.Drawing.Size(126, 28)
        Me.NewButton.TabIndex = 14
        Me.NewButton.Text = "New"
        Me.ToolTip1.SetToolTip(Me.NewButton, "Create a new advanced strength/failure model")
        Me.NewButton.UseVisualStyleBackColor = True
        '
        'DoneAndWriteButton
        '
        Me.DoneAndWriteButton.Location = New System.Drawing.Point(12, 345)
        Me.DoneAndWriteButton.Name = "DoneAndWriteButton"
        Me.DoneAndWriteButton.Size = New System.Drawing.Size(126, 42)
        Me.DoneAndWriteButton.TabIndex = 15
        Me.DoneAndWriteButton.Text = "OK"
        Me.DoneAndWriteButton.UseVisualStyleBackColor = True
        '
        'List1
        '
        Me.List1.FormattingEnabled = True
        Me.List1.Location = New System.Drawing.Point(173, 19)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(265, 368)
        Me.List1.TabIndex = 17
        '
        'BELVANEX_Advisor
        '
        Me.BELVANEX_Advisor.BackColor = System.Drawing.Color.Navy
        Me.BELVANEX_Advisor.ForeColor = System.Drawing.Color.White
        Me.BELVANEX_Advisor.Location = New System.Drawing.Point(23, 200)
        Me.BELVANEX_Advisor.Name = "BELVANEX_Advisor"
        Me.BELVANEX_Advisor.Size = New System.Drawing.Size(102, 34)
        Me.BELVANEX_Advisor.TabIndex = 56
        Me.BELVANEX_Advisor.Text = "Click for Guidance"
        Me.BELVANEX_Advisor.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 297)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(126, 42)
        Me.Button1.TabIndex = 57
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'StrengthModel_ManageDB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(448, 416)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.BELVANEX_Advisor)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.DoneAndWriteButton)
        Me.Controls.Add(Me.NewButton)
        Me.Controls.Add(Me.PasteButton)
        Me.Controls.Add(Me.CopyButton)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.EditButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "StrengthModel_ManageDB"
        Me.Text = "Advacned Strength Model Resource Manager"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents EditButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents CopyButton As System.Windows.Forms.Button
    Friend WithEvents PasteButton As System.Windows.Forms.Button
    Friend WithEvents NewButton As System.Windows.Forms.Button
    Friend WithEvents DoneAndWriteButton As System.Windows.Forms.Button
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents BELVANEX_Advisor As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
