<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class StrengthModel_Edit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StrengthModel_Edit))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.EditLMP = New System.Windows.Forms.Button()
        Me.LarsonMillerCheckBox = New System.Windows.Forms.CheckBox()
        Me.UTSCheckBox = New System.Windows.Forms.CheckBox()
        Me.EditUTS = New System.Windows.Forms.Button()
        Me.EpsCheckBox = New System.Windows.Forms.CheckBox()
        Me.EditEps = New System.Windows.Forms.Button()
        Me.BELVANEX_Advisor = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name"
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(63, 15)
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Size = New System.Drawing.Size(373, 20)
        Me.NameTextBox.TabIndex = 1
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(21, 207)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(79, 29)
        Me.OKButton.TabIndex = 2
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(106, 207)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(79, 29)
        Me.CancelButton.TabIndex = 3
        Me.CancelButton.Text = "Cancel"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'EditLMP
        '
        Me.EditLMP.Location = New System.Drawing.Point(284, 53)
        Me.EditLMP.Name = "EditLMP"
        Me.EditLMP.Size = New System.Drawing.Size(152, 37)
        Me.EditLMP.TabIndex = 4
        Me.EditLMP.Text = "Edit Larson-Miller Parameter"
        Me.ToolTip1.SetToolTip(Me.EditLMP, "Click to enter values for the Larson-Miller (LMP) parameter")
        Me.EditLMP.UseVisualStyleBackColor = True
        '
        'LarsonMillerCheckBox
        '
        Me.LarsonMillerCheckBox.AutoSize = True
        Me.LarsonMillerCheckBox.Location = New System.Drawing.Point(63, 64)
        Me.LarsonMillerCheckBox.Name = "LarsonMillerCheckBox"
        Me.LarsonMillerCheckBox.Size = New System.Drawing.Size(85, 17)
        Me.LarsonMillerCheckBox.TabIndex = 5
        Me.LarsonMillerCheckBox.Text = "Larson-Miller"
        Me.ToolTip1.SetToolTip(Me.LarsonMillerCheckBox, "Select if you have values for the Larson-Miller (LMP) parameter")
        Me.LarsonMillerCheckBox.UseVisualStyleBackColor = True
        '
        'UTSCheckBox
        '
        Me.UTSCheckBox.AutoSize = True
        Me.UTSCheckBox.Location = New System.Drawing.Point(63, 98)
        Me.UTSCheckBox.Name = "UTSCheckBox"
        Me.UTSCheckBox.Size = New System.Drawing.Size(144, 17)
        Me.UTSCheckBox.TabIndex = 6
        Me.UTSCheckBox.Text = "Ultimate Tensile Strength"
        Me.ToolTip1.SetToolTip(Me.UTSCheckBox, "Select if you have values for the ultimate tensile strength")
        Me.UTSCheckBox.UseVisualStyleBackColor = True
        '
        'EditUTS
        '
        Me.EditUTS.Location = New System.Drawing.Point(284, 87)
        Me.EditUTS.Name = "EditUTS"
        Me.EditUTS.Size = New System.Drawing.Size(152, 37)
        Me.EditUTS.TabIndex = 7
        Me.EditUTS.Text = "Edit Ultimate Tensile Stress"
        Me.ToolTip1.SetToolTip(Me.EditUTS, "Click to enter values for the ultimate tensile strength")
        Me.EditUTS.UseVisualStyleBackColor = True
        '
        'EpsCheckBox
        '
        Me.EpsCheckBox.AutoSize = True
        Me.EpsCheckBox.Location = New System.Drawing.Point(63, 131)
        Me.EpsCheckBox.Name = "EpsCheckBox"
        Me.EpsCheckBox.Size = New System.Drawing.Size(106, 17)
        Me.EpsCheckBox.TabIndex = 8
        Me.EpsCheckBox.Text = "Use Creep Strain"
        Me.ToolTip1.SetToolTip(Me.EpsCheckBox, "Select if you have values for the failure creep strain and want to use them to au" &
        "gment tank volume calculations")
        Me.EpsCheckBox.UseVisualStyleBackColor = True
        '
        'EditEps
        '
        Me.EditEps.Location = New System.Drawing.Point(284, 124)
        Me.EditEps.Name = "EditEps"
        Me.EditEps.Size = New System.Drawing.Size(152, 37)
        Me.EditEps.TabIndex = 9
        Me.EditEps.Text = "Edit Creep Failure Strain"
        Me.ToolTip1.SetToolTip(Me.EditEps, "Click to enter values for the failure creep strain; these will be used to augment" &
        " tank volume calculations")
        Me.EditEps.UseVisualStyleBackColor = True
        '
        'BELVANEX_Advisor
        '
        Me.BELVANEX_Advisor.BackColor = System.Drawing.Color.Navy
        Me.BELVANEX_Advisor.ForeColor = System.Drawing.Color.White
        Me.BELVANEX_Advisor.Location = New System.Drawing.Point(334, 208)
        Me.BELVANEX_Advisor.Name = "BELVANEX_Advisor"
        Me.BELVANEX_Advisor.Size = New System.Drawing.Size(102, 34)
        Me.BELVANEX_Advisor.TabIndex = 54
        Me.BELVANEX_Advisor.Text = "Click for Guidance"
        Me.BELVANEX_Advisor.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'StrengthModel_Edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(467, 254)
        Me.Controls.Add(Me.BELVANEX_Advisor)
        Me.Controls.Add(Me.EditEps)
        Me.Controls.Add(Me.EpsCheckBox)
        Me.Controls.Add(Me.EditUTS)
        Me.Controls.Add(Me.UTSCheckBox)
        Me.Controls.Add(Me.LarsonMillerCheckBox)
        Me.Controls.Add(Me.EditLMP)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.NameTextBox)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "StrengthModel_Edit"
        Me.Text = "Advanced Strength Model Editor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents NameTextBox As TextBox
    Friend WithEvents OKButton As Button
    Friend WithEvents CancelButton As Button
    Friend WithEvents EditLMP As Button
    Friend WithEvents LarsonMillerCheckBox As CheckBox
    Friend WithEvents UTSCheckBox As CheckBox
    Friend WithEvents EditUTS As Button
    Friend WithEvents EpsCheckBox As CheckBox
    Friend WithEvents EditEps As Button
    Friend WithEvents BELVANEX_Advisor As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
