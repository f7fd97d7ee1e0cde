<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManageInsulations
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ManageInsulations))
        Me.NewButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.CopyButton = New System.Windows.Forms.Button()
        Me.PasteButton = New System.Windows.Forms.Button()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.BELVANEX_Advisor = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'NewButton
        '
        Me.NewButton.Location = New System.Drawing.Point(31, 35)
        Me.NewButton.Name = "NewButton"
        Me.NewButton.Size = New System.Drawing.Size(123, 23)
        Me.NewButton.TabIndex = 0
        Me.NewButton.Text = "New"
        Me.ToolTip1.SetToolTip(Me.NewButton, "Create a new basic TPS model (you can then edit it)")
        Me.NewButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.Location = New System.Drawing.Point(31, 93)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(123, 23)
        Me.DeleteButton.TabIndex = 1
        Me.DeleteButton.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.DeleteButton, "Delete the highlighted basic TPS model")
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'CopyButton
        '
        Me.CopyButton.Location = New System.Drawing.Point(102, 64)
        Me.CopyButton.Name = "CopyButton"
        Me.CopyButton.Size = New System.Drawing.Size(52, 23)
        Me.CopyButton.TabIndex = 2
        Me.CopyButton.Text = "Copy"
        Me.ToolTip1.SetToolTip(Me.CopyButton, "Copy the highlighted basic TPS model (you can then ""Paste"" and ""Edit"" it to cre" &
        "ate a new one)")
        Me.CopyButton.UseVisualStyleBackColor = True
        '
        'PasteButton
        '
        Me.PasteButton.Location = New System.Drawing.Point(31, 64)
        Me.PasteButton.Name = "PasteButton"
        Me.PasteButton.Size = New System.Drawing.Size(65, 23)
        Me.PasteButton.TabIndex = 3
        Me.PasteButton.Text = "Paste"
        Me.ToolTip1.SetToolTip(Me.PasteButton, "Create a new basic TPS model from one you have copied using the ""Copy"" button (you" &
        " can then edit it)")
        Me.PasteButton.UseVisualStyleBackColor = True
        '
        'EditButton
        '
        Me.EditButton.Location = New System.Drawing.Point(31, 122)
        Me.EditButton.Name = "EditButton"
        Me.EditButton.Size = New System.Drawing.Size(123, 23)
        Me.EditButton.TabIndex = 4
        Me.EditButton.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me.EditButton, "Edit the highlighted basic TPS model")
        Me.EditButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(31, 248)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(123, 38)
        Me.OKButton.TabIndex = 5
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'List1
        '
        Me.List1.FormattingEnabled = True
        Me.List1.Location = New System.Drawing.Point(198, 35)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(268, 251)
        Me.List1.TabIndex = 7
        '
        'BELVANEX_Advisor
        '
        Me.BELVANEX_Advisor.BackColor = System.Drawing.Color.Navy
        Me.BELVANEX_Advisor.ForeColor = System.Drawing.Color.White
        Me.BELVANEX_Advisor.Location = New System.Drawing.Point(43, 151)
        Me.BELVANEX_Advisor.Name = "BELVANEX_Advisor"
        Me.BELVANEX_Advisor.Size = New System.Drawing.Size(102, 34)
        Me.BELVANEX_Advisor.TabIndex = 55
        Me.BELVANEX_Advisor.Text = "Click for Guidance"
        Me.BELVANEX_Advisor.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(31, 204)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(123, 38)
        Me.Button1.TabIndex = 56
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'ManageInsulations
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(506, 314)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.BELVANEX_Advisor)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.EditButton)
        Me.Controls.Add(Me.PasteButton)
        Me.Controls.Add(Me.CopyButton)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.NewButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ManageInsulations"
        Me.Text = "Basic TPS Model Resource Manager"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NewButton As Button
    Friend WithEvents DeleteButton As Button
    Friend WithEvents CopyButton As Button
    Friend WithEvents PasteButton As Button
    Friend WithEvents EditButton As Button
    Friend WithEvents OKButton As Button
    Friend WithEvents List1 As ListBox
    Friend WithEvents BELVANEX_Advisor As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
