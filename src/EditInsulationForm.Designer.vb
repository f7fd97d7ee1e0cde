<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EditInsulationForm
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
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.LabelName = New System.Windows.Forms.Label()
        Me.InsCombo = New System.Windows.Forms.ComboBox()
        Me.LabelIns = New System.Windows.Forms.Label()
        Me.KindxCheckBox = New System.Windows.Forms.CheckBox()
        Me.CndiText = New System.Windows.Forms.TextBox()
        Me.LabelCndi = New System.Windows.Forms.Label()
        Me.CnddText = New System.Windows.Forms.TextBox()
        Me.LabelCndd = New System.Windows.Forms.Label()
        Me.CintvText = New System.Windows.Forms.TextBox()
        Me.LabelCintv = New System.Windows.Forms.Label()
        Me.ThicText = New System.Windows.Forms.TextBox()
        Me.LabelThic = New System.Windows.Forms.Label()
        Me.A1Text = New System.Windows.Forms.TextBox()
        Me.LabelA1 = New System.Windows.Forms.Label()
        Me.A2Text = New System.Windows.Forms.TextBox()
        Me.LabelA2 = New System.Windows.Forms.Label()
        Me.A3Text = New System.Windows.Forms.TextBox()
        Me.LabelA3 = New System.Windows.Forms.Label()
        Me.LlngCheckBox = New System.Windows.Forms.CheckBox()
        Me.IlnCombo = New System.Windows.Forms.ComboBox()
        Me.LabelIln = New System.Windows.Forms.Label()
        Me.IldCheckBox = New System.Windows.Forms.CheckBox()
        Me.LintvText = New System.Windows.Forms.TextBox()
        Me.LabelLintv = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.CancelEditButton = New System.Windows.Forms.Button()
        Me.BELVANEX_Advisor = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(120, 12)
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Size = New System.Drawing.Size(330, 20)
        Me.NameTextBox.TabIndex = 0
        '
        'LabelName
        '
        Me.LabelName.AutoSize = True
        Me.LabelName.Location = New System.Drawing.Point(12, 15)
        Me.LabelName.Name = "LabelName"
        Me.LabelName.Size = New System.Drawing.Size(24, 13)
        Me.LabelName.TabIndex = 1
        Me.LabelName.Text = "Name"
        '
        'InsCombo
        '
        Me.InsCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.InsCombo.FormattingEnabled = True
        Me.InsCombo.Items.AddRange(New Object() {"1 - Bare tank", "2 - FRA standard", "3 - Steel jacketed", "4 - Temperature-independent", "5 - Temperature-dependent", "6 - Steel jacketed, two-component"})
        Me.InsCombo.Location = New System.Drawing.Point(120, 42)
        Me.InsCombo.Name = "InsCombo"
        Me.InsCombo.Size = New System.Drawing.Size(330, 21)
        Me.InsCombo.TabIndex = 2
        '
        'LabelIns
        '
        Me.LabelIns.AutoSize = True
        Me.LabelIns.Location = New System.Drawing.Point(12, 45)
        Me.LabelIns.Name = "LabelIns"
        Me.LabelIns.Size = New System.Drawing.Size(102, 13)
        Me.LabelIns.TabIndex = 3
        Me.LabelIns.Text = "TPS configuration"
        '
        'KindxCheckBox
        '
        Me.KindxCheckBox.AutoSize = True
        Me.KindxCheckBox.Location = New System.Drawing.Point(120, 74)
        Me.KindxCheckBox.Name = "KindxCheckBox"
        Me.KindxCheckBox.Size = New System.Drawing.Size(380, 17)
        Me.KindxCheckBox.TabIndex = 4
        Me.KindxCheckBox.Text = "Conductance deteriorates from the initial to the final value"
        Me.KindxCheckBox.UseVisualStyleBackColor = True
        '
        'CndiText
        '
        Me.CndiText.Location = New System.Drawing.Point(300, 100)
        Me.CndiText.Name = "CndiText"
        Me.CndiText.Size = New System.Drawing.Size(150, 20)
        Me.CndiText.TabIndex = 5
        '
        'LabelCndi
        '
        Me.LabelCndi.AutoSize = True
        Me.LabelCndi.Location = New System.Drawing.Point(12, 103)
        Me.LabelCndi.Name = "LabelCndi"
        Me.LabelCndi.Size = New System.Drawing.Size(216, 13)
        Me.LabelCndi.TabIndex = 6
        Me.LabelCndi.Text = "Initial conductance (BTU/deg-F ft^2)"
        '
        'CnddText
        '
        Me.CnddText.Location = New System.Drawing.Point(300, 126)
        Me.CnddText.Name = "CnddText"
        Me.CnddText.Size = New System.Drawing.Size(150, 20)
        Me.CnddText.TabIndex = 7
        '
        'LabelCndd
        '
        Me.LabelCndd.AutoSize = True
        Me.LabelCndd.Location = New System.Drawing.Point(12, 129)
        Me.LabelCndd.Name = "LabelCndd"
        Me.LabelCndd.Size = New System.Drawing.Size(204, 13)
        Me.LabelCndd.TabIndex = 8
        Me.LabelCndd.Text = "Final conductance (BTU/deg-F ft^2)"
        '
        'CintvText
        '
        Me.CintvText.Location = New System.Drawing.Point(300, 152)
        Me.CintvText.Name = "CintvText"
        Me.CintvText.Size = New System.Drawing.Size(150, 20)
        Me.CintvText.TabIndex = 9
        '
        'LabelCintv
        '
        Me.LabelCintv.AutoSize = True
        Me.LabelCintv.Location = New System.Drawing.Point(12, 155)
        Me.LabelCintv.Name = "LabelCintv"
        Me.LabelCintv.Size = New System.Drawing.Size(294, 13)
        Me.LabelCintv.TabIndex = 10
        Me.LabelCintv.Text = "Conductance change interval (minutes)"
        '
        'ThicText
        '
        Me.ThicText.Location = New System.Drawing.Point(300, 178)
        Me.ThicText.Name = "ThicText"
        Me.ThicText.Size = New System.Drawing.Size(150, 20)
        Me.ThicText.TabIndex = 11
        '
        'LabelThic
        '
        Me.LabelThic.AutoSize = True
        Me.LabelThic.Location = New System.Drawing.Point(12, 181)
        Me.LabelThic.Name = "LabelThic"
        Me.LabelThic.Size = New System.Drawing.Size(174, 13)
        Me.LabelThic.TabIndex = 12
        Me.LabelThic.Text = "Insulation thickness (inches)"
        '
        'A1Text
        '
        Me.A1Text.Location = New System.Drawing.Point(300, 204)
        Me.A1Text.Name = "A1Text"
        Me.A1Text.Size = New System.Drawing.Size(150, 20)
        Me.A1Text.TabIndex = 13
        '
        'LabelA1
        '
        Me.LabelA1.AutoSize = True
        Me.LabelA1.Location = New System.Drawing.Point(12, 207)
        Me.LabelA1.Name = "LabelA1"
        Me.LabelA1.Size = New System.Drawing.Size(258, 13)
        Me.LabelA1.TabIndex = 14
        Me.LabelA1.Text = "Conductivity k(T) = a1 + a2*T + a3*T^2:  a1"
        '
        'A2Text
        '
        Me.A2Text.Location = New System.Drawing.Point(300, 230)
        Me.A2Text.Name = "A2Text"
        Me.A2Text.Size = New System.Drawing.Size(150, 20)
        Me.A2Text.TabIndex = 15
        '
        'LabelA2
        '
        Me.LabelA2.AutoSize = True
        Me.LabelA2.Location = New System.Drawing.Point(12, 233)
        Me.LabelA2.Name = "LabelA2"
        Me.LabelA2.Size = New System.Drawing.Size(15, 13)
        Me.LabelA2.TabIndex = 16
        Me.LabelA2.Text = "a2"
        '
        'A3Text
        '
        Me.A3Text.Location = New System.Drawing.Point(300, 256)
        Me.A3Text.Name = "A3Text"
        Me.A3Text.Size = New System.Drawing.Size(150, 20)
        Me.A3Text.TabIndex = 17
        '
        'LabelA3
        '
        Me.LabelA3.AutoSize = True
        Me.LabelA3.Location = New System.Drawing.Point(12, 259)
        Me.LabelA3.Name = "LabelA3"
        Me.LabelA3.Size = New System.Drawing.Size(15, 13)
        Me.LabelA3.TabIndex = 18
        Me.LabelA3.Text = "a3"
        '
        'LlngCheckBox
        '
        Me.LlngCheckBox.AutoSize = True
        Me.LlngCheckBox.Location = New System.Drawing.Point(15, 290)
        Me.LlngCheckBox.Name = "LlngCheckBox"
        Me.LlngCheckBox.Size = New System.Drawing.Size(116, 17)
        Me.LlngCheckBox.TabIndex = 19
        Me.LlngCheckBox.Text = "Tank lining used"
        Me.LlngCheckBox.UseVisualStyleBackColor = True
        '
        'IlnCombo
        '
        Me.IlnCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IlnCombo.FormattingEnabled = True
        Me.IlnCombo.Items.AddRange(New Object() {"6 mil organic", "3/16 rubber", "3/16 lead"})
        Me.IlnCombo.Location = New System.Drawing.Point(120, 315)
        Me.IlnCombo.Name = "IlnCombo"
        Me.IlnCombo.Size = New System.Drawing.Size(330, 21)
        Me.IlnCombo.TabIndex = 20
        '
        'LabelIln
        '
        Me.LabelIln.AutoSize = True
        Me.LabelIln.Location = New System.Drawing.Point(12, 318)
        Me.LabelIln.Name = "LabelIln"
        Me.LabelIln.Size = New System.Drawing.Size(36, 13)
        Me.LabelIln.TabIndex = 21
        Me.LabelIln.Text = "Lining"
        '
        'IldCheckBox
        '
        Me.IldCheckBox.AutoSize = True
        Me.IldCheckBox.Location = New System.Drawing.Point(15, 345)
        Me.IldCheckBox.Name = "IldCheckBox"
        Me.IldCheckBox.Size = New System.Drawing.Size(134, 17)
        Me.IldCheckBox.TabIndex = 22
        Me.IldCheckBox.Text = "Lining deteriorates"
        Me.IldCheckBox.UseVisualStyleBackColor = True
        '
        'LintvText
        '
        Me.LintvText.Location = New System.Drawing.Point(300, 369)
        Me.LintvText.Name = "LintvText"
        Me.LintvText.Size = New System.Drawing.Size(150, 20)
        Me.LintvText.TabIndex = 23
        '
        'LabelLintv
        '
        Me.LabelLintv.AutoSize = True
        Me.LabelLintv.Location = New System.Drawing.Point(12, 372)
        Me.LabelLintv.Name = "LabelLintv"
        Me.LabelLintv.Size = New System.Drawing.Size(204, 13)
        Me.LabelLintv.TabIndex = 24
        Me.LabelLintv.Text = "Lining deteriorates over (minutes)"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(12, 405)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(79, 29)
        Me.OKButton.TabIndex = 25
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'CancelEditButton
        '
        Me.CancelEditButton.Location = New System.Drawing.Point(97, 405)
        Me.CancelEditButton.Name = "CancelEditButton"
        Me.CancelEditButton.Size = New System.Drawing.Size(79, 29)
        Me.CancelEditButton.TabIndex = 26
        Me.CancelEditButton.Text = "Cancel"
        Me.CancelEditButton.UseVisualStyleBackColor = True
        '
        'BELVANEX_Advisor
        '
        Me.BELVANEX_Advisor.BackColor = System.Drawing.Color.Navy
        Me.BELVANEX_Advisor.ForeColor = System.Drawing.Color.White
        Me.BELVANEX_Advisor.Location = New System.Drawing.Point(348, 400)
        Me.BELVANEX_Advisor.Name = "BELVANEX_Advisor"
        Me.BELVANEX_Advisor.Size = New System.Drawing.Size(102, 34)
        Me.BELVANEX_Advisor.TabIndex = 27
        Me.BELVANEX_Advisor.Text = "Click for Guidance"
        Me.BELVANEX_Advisor.UseVisualStyleBackColor = False
        '
        'EditInsulationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(467, 446)
        Me.Controls.Add(Me.BELVANEX_Advisor)
        Me.Controls.Add(Me.CancelEditButton)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.LabelLintv)
        Me.Controls.Add(Me.LintvText)
        Me.Controls.Add(Me.IldCheckBox)
        Me.Controls.Add(Me.LabelIln)
        Me.Controls.Add(Me.IlnCombo)
        Me.Controls.Add(Me.LlngCheckBox)
        Me.Controls.Add(Me.LabelA3)
        Me.Controls.Add(Me.A3Text)
        Me.Controls.Add(Me.LabelA2)
        Me.Controls.Add(Me.A2Text)
        Me.Controls.Add(Me.LabelA1)
        Me.Controls.Add(Me.A1Text)
        Me.Controls.Add(Me.LabelThic)
        Me.Controls.Add(Me.ThicText)
        Me.Controls.Add(Me.LabelCintv)
        Me.Controls.Add(Me.CintvText)
        Me.Controls.Add(Me.LabelCndd)
        Me.Controls.Add(Me.CnddText)
        Me.Controls.Add(Me.LabelCndi)
        Me.Controls.Add(Me.CndiText)
        Me.Controls.Add(Me.KindxCheckBox)
        Me.Controls.Add(Me.LabelIns)
        Me.Controls.Add(Me.InsCombo)
        Me.Controls.Add(Me.LabelName)
        Me.Controls.Add(Me.NameTextBox)
        Me.Name = "EditInsulationForm"
        Me.Text = "Basic TPS Model Editor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents NameTextBox As TextBox
    Friend WithEvents LabelName As Label
    Friend WithEvents InsCombo As ComboBox
    Friend WithEvents LabelIns As Label
    Friend WithEvents KindxCheckBox As CheckBox
    Friend WithEvents CndiText As TextBox
    Friend WithEvents LabelCndi As Label
    Friend WithEvents CnddText As TextBox
    Friend WithEvents LabelCndd As Label
    Friend WithEvents CintvText As TextBox
    Friend WithEvents LabelCintv As Label
    Friend WithEvents ThicText As TextBox
    Friend WithEvents LabelThic As Label
    Friend WithEvents A1Text As TextBox
    Friend WithEvents LabelA1 As Label
    Friend WithEvents A2Text As TextBox
    Friend WithEvents LabelA2 As Label
    Friend WithEvents A3Text As TextBox
    Friend WithEvents LabelA3 As Label
    Friend WithEvents LlngCheckBox As CheckBox
    Friend WithEvents IlnCombo As ComboBox
    Friend WithEvents LabelIln As Label
    Friend WithEvents IldCheckBox As CheckBox
    Friend WithEvents LintvText As TextBox
    Friend WithEvents LabelLintv As Label
    Friend WithEvents OKButton As Button
    Friend WithEvents CancelEditButton As Button
    Friend WithEvents BELVANEX_Advisor As Button
End Class
