<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PRV_ManageDB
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PRV_ManageDB))
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.DoneAndWriteButton = New System.Windows.Forms.Button()
        Me.NewButton = New System.Windows.Forms.Button()
        Me.PasteButton = New System.Windows.Forms.Button()
        Me.CopyButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.BELVANEX_Advisor = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'List1
        '
        Me.List1.FormattingEnabled = True
        Me.List1.Location = New System.Drawing.Point(172, 25)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(265, 368)
        Me.List1.TabIndex = 25
        '
        'DoneAndWriteButton
        '
        Me.DoneAndWriteButton.Location = New System.Drawing.Point(12, 351)
        Me.DoneAndWriteButton.Name = "DoneAndWriteButton"
        Me.DoneAndWriteButton.Size = New System.Drawing.Size(126, 42)
        Me.DoneAndWriteButton.TabIndex = 23
        Me.DoneAndWriteButton.Text = "OK"
        Me.DoneAndWriteButton.UseVisualStyleBackColor = True
        '
        'NewButton
        '
        Me.NewButton.Location = New System.Drawing.Point(11, 18)
        Me.NewButton.Name = "NewButton"
        Me.NewButton.Size = New System.Drawing.Size(126, 28)
        Me.NewButton.TabIndex = 22
        Me.NewButton.Text = "New"
        Me.ToolTip1.SetToolTip(Me.NewButton, "Creates a new advanced pressure relief device model")
        Me.NewButton.UseVisualStyleBackColor = True
        '
        'PasteButton
        '
        Me.PasteButton.Location = New System.Drawing.Point(11, 50)
        Me.PasteButton.Name = "PasteButton"
        Me.PasteButton.Size = New System.Drawing.Size(60, 28)
        Me.PasteButton.TabIndex = 21
        Me.PasteButton.Text = "Paste"
        Me.ToolTip1.SetToolTip(Me.PasteButton, "Pastes the pressure relief device placed in the buffer (via the ""Copy"" button) to" &
        " create a new advanced pressure relief device")
        Me.PasteButton.UseVisualStyleBackColor = True
        '
        'CopyButton
        '
        Me.CopyButton.Location = New System.Drawing.Point(77, 50)
        Me.CopyButton.Name = "CopyButton"
        Me.CopyButton.Size = New System.Drawing.Size(60, 28)
        Me.CopyButton.TabIndex = 20
        Me.CopyButton.Text = "Copy"
        Me.ToolTip1.SetToolTip(Me.CopyButton, "Copies the highlighted advanced pressure relief device model into a buffer for pa" &
        "sting")
        Me.CopyButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.Location = New System.Drawing.Point(12, 84)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(125, 28)
        Me.DeleteButton.TabIndex = 19
        Me.DeleteButton.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.DeleteButton, "Deletes the highlighted advanced pressure relief device")
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'EditButton
        '
        Me.EditButton.Location = New System.Drawing.Point(11, 118)
        Me.EditButton.Name = "EditButton"
        Me.EditButton.Size = New System.Drawing.Size(126, 28)
        Me.EditButton.TabIndex = 18
        Me.EditButton.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me.EditButton, "Allows you to edit the highlighted advanced pressure relief device")
        Me.EditButton.UseVisualStyleBackColor = True
        '
        'BELVANEX_Advisor
        '
        Me.BELVANEX_Advisor.BackColor = System.Drawing.Color.Navy
        Me.BELVANEX_Advisor.ForeColor = System.Drawing.Color.White
        Me.BELVANEX_Advisor.Location = New System.Drawing.Point(24, 204)
        Me.BELVANEX_Advisor.Name = "BELVANEX_Advisor"
        Me.BELVANEX_Advisor.Size = New System.Drawing.Size(102, 34)
        Me.BELVANEX_Advisor.TabIndex = 57
        Me.BELVANEX_Advisor.Text = "Click for Guidance"
        Me.BELVANEX_Advisor.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 303)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(126, 42)
        Me.Button1.TabIndex = 58
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'PRV_ManageDB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(489, 435)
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
        Me.Name = "PRV_ManageDB"
        Me.Text = "Advanced PRD Model Resource Manager"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents List1 As ListBox
    Friend WithEvents DoneAndWriteButton As Button
    Friend WithEvents NewButton As Button
    Friend WithEvents PasteButton As Button
    Friend WithEvents CopyButton As Button
    Friend WithEvents DeleteButton As Button
    Friend WithEvents EditButton As Button
    Friend WithEvents BELVANEX_Advisor As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
