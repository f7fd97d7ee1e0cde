<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class genPRVmanualEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(genPRVmanualEdit))
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.lPathName = New System.Windows.Forms.Label()
        Me.tPathName = New System.Windows.Forms.TextBox()
        Me.cIsATemplate = New System.Windows.Forms.CheckBox()
        Me.label02 = New System.Windows.Forms.Label()
        Me.label03 = New System.Windows.Forms.Label()
        Me.label04 = New System.Windows.Forms.Label()
        Me.numeric01 = New System.Windows.Forms.NumericUpDown()
        Me.list01 = New System.Windows.Forms.ListBox()
        Me.list02 = New System.Windows.Forms.ListBox()
        Me.label05 = New System.Windows.Forms.Label()
        Me.text02 = New System.Windows.Forms.TextBox()
        Me.text00 = New System.Windows.Forms.TextBox()
        Me.label06 = New System.Windows.Forms.Label()
        Me.list00 = New System.Windows.Forms.ListBox()
        Me.numeric00 = New System.Windows.Forms.NumericUpDown()
        Me.label00 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.radio01 = New System.Windows.Forms.RadioButton()
        Me.radio00 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.radio03 = New System.Windows.Forms.RadioButton()
        Me.radio02 = New System.Windows.Forms.RadioButton()
        Me.label11 = New System.Windows.Forms.Label()
        Me.label12 = New System.Windows.Forms.Label()
        Me.check00 = New System.Windows.Forms.CheckBox()
        Me.check01 = New System.Windows.Forms.CheckBox()
        Me.list03 = New System.Windows.Forms.ListBox()
        Me.list04 = New System.Windows.Forms.ListBox()
        CType(Me.numeric01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numeric00, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(486, 327)
        Me.OK.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(63, 42)
        Me.OK.TabIndex = 0
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'Cancel
        '
        Me.Cancel.Location = New System.Drawing.Point(414, 327)
        Me.Cancel.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(63, 42)
        Me.Cancel.TabIndex = 1
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'lPathName
        '
        Me.lPathName.AutoSize = True
        Me.lPathName.Location = New System.Drawing.Point(10, 18)
        Me.lPathName.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lPathName.Name = "lPathName"
        Me.lPathName.Size = New System.Drawing.Size(60, 13)
        Me.lPathName.TabIndex = 2
        Me.lPathName.Text = "Path Name"
        '
        'tPathName
        '
        Me.tPathName.Location = New System.Drawing.Point(71, 18)
        Me.tPathName.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.tPathName.Name = "tPathName"
        Me.tPathName.Size = New System.Drawing.Size(110, 20)
        Me.tPathName.TabIndex = 3
        '
        'cIsATemplate
        '
        Me.cIsATemplate.AutoSize = True
        Me.cIsATemplate.Location = New System.Drawing.Point(185, 18)
        Me.cIsATemplate.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.cIsATemplate.Name = "cIsATemplate"
        Me.cIsATemplate.Size = New System.Drawing.Size(85, 17)
        Me.cIsATemplate.TabIndex = 4
        Me.cIsATemplate.Text = "IsATemplate"
        Me.cIsATemplate.UseVisualStyleBackColor = True
        '
        'label02
        '
        Me.label02.AutoSize = True
        Me.label02.Location = New System.Drawing.Point(192, 45)
        Me.label02.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.label02.Name = "label02"
        Me.label02.Size = New System.Drawing.Size(154, 13)
        Me.label02.TabIndex = 5
        Me.label02.Text = "Specify normal termination path"
        '
        'label03
        '
        Me.label03.AutoSize = True
        Me.label03.Location = New System.Drawing.Point(192, 147)
        Me.label03.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.label03.Name = "label03"
        Me.label03.Size = New System.Drawing.Size(120, 13)
        Me.label03.TabIndex = 6
        Me.label03.Text = "Terminates on segment:"
        '
        'label04
        '
        Me.label04.AutoSize = True
        Me.label04.Location = New System.Drawing.Point(381, 45)
        Me.label04.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.label04.Name = "label04"
        Me.label04.Size = New System.Drawing.Size(169, 13)
        Me.label04.TabIndex = 7
        Me.label04.Text = "Specify intersection path (optional)"
        '
        'numeric01
        '
        Me.numeric01.Location = New System.Drawing.Point(314, 147)
        Me.numeric01.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.numeric01.Name = "numeric01"
        Me.numeric01.Size = New System.Drawing.Size(29, 20)
        Me.numeric01.TabIndex = 9
        '
        'list01
        '
        Me.list01.FormattingEnabled = True
        Me.list01.Location = New System.Drawing.Point(194, 60)
        Me.list01.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.list01.Name = "list01"
        Me.list01.Size = New System.Drawing.Size(168, 82)
        Me.list01.TabIndex = 10
        '
        'list02
        '
        Me.list02.FormattingEnabled = True
        Me.list02.Location = New System.Drawing.Point(383, 60)
        Me.list02.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.list02.Name = "list02"
        Me.list02.Size = New System.Drawing.Size(169, 82)
        Me.list02.TabIndex = 11
        '
        'label05
        '
        Me.label05.AutoSize = True
        Me.label05.Location = New System.Drawing.Point(192, 173)
        Me.label05.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.label05.Name = "label05"
        Me.label05.Size = New System.Drawing.Size(91, 13)
        Me.label05.TabIndex = 12
        Me.label05.Text = "At pressure (psig):"
        '
        'text02
        '
        Me.text02.Location = New System.Drawing.Point(286, 173)
        Me.text02.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.text02.Name = "text02"
        Me.text02.Size = New System.Drawing.Size(76, 20)
        Me.text02.TabIndex = 13
        '
        'text00
        '
        Me.text00.Location = New System.Drawing.Point(105, 173)
        Me.text00.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.text00.Name = "text00"
        Me.text00.Size = New System.Drawing.Size(74, 20)
        Me.text00.TabIndex = 19
        '
        'label06
        '
        Me.label06.AutoSize = True
        Me.label06.Location = New System.Drawing.Point(10, 173)
        Me.label06.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.label06.Name = "label06"
        Me.label06.Size = New System.Drawing.Size(91, 13)
        Me.label06.TabIndex = 18
        Me.label06.Text = "At pressure (psig):"
        '
        'list00
        '
        Me.list00.FormattingEnabled = True
        Me.list00.Location = New System.Drawing.Point(11, 60)
        Me.list00.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.list00.Name = "list00"
        Me.list00.Size = New System.Drawing.Size(168, 82)
        Me.list00.TabIndex = 17
        '
        'numeric00
        '
        Me.numeric00.Location = New System.Drawing.Point(131, 147)
        Me.numeric00.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.numeric00.Name = "numeric00"
        Me.numeric00.Size = New System.Drawing.Size(29, 20)
        Me.numeric00.TabIndex = 16
        '
        'label00
        '
        Me.label00.AutoSize = True
        Me.label00.Location = New System.Drawing.Point(9, 147)
        Me.label00.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.label00.Name = "label00"
        Me.label00.Size = New System.Drawing.Size(113, 13)
        Me.label00.TabIndex = 15
        Me.label00.Text = "Departs from segment:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 45)
        Me.Label3.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Specify departure path"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radio01)
        Me.GroupBox1.Controls.Add(Me.radio00)
        Me.GroupBox1.Location = New System.Drawing.Point(34, 312)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.GroupBox1.Size = New System.Drawing.Size(142, 65)
        Me.GroupBox1.TabIndex = 28
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Lock Point Type"
        '
        'radio01
        '
        Me.radio01.AutoSize = True
        Me.radio01.Location = New System.Drawing.Point(15, 38)
        Me.radio01.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.radio01.Name = "radio01"
        Me.radio01.Size = New System.Drawing.Size(47, 17)
        Me.radio01.TabIndex = 1
        Me.radio01.TabStop = True
        Me.radio01.Text = "Both"
        Me.radio01.UseVisualStyleBackColor = True
        '
        'radio00
        '
        Me.radio00.AutoSize = True
        Me.radio00.Location = New System.Drawing.Point(15, 21)
        Me.radio00.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.radio00.Name = "radio00"
        Me.radio00.Size = New System.Drawing.Size(66, 17)
        Me.radio00.TabIndex = 0
        Me.radio00.TabStop = True
        Me.radio00.Text = "Pressure"
        Me.radio00.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.radio03)
        Me.GroupBox2.Controls.Add(Me.radio02)
        Me.GroupBox2.Location = New System.Drawing.Point(215, 310)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.GroupBox2.Size = New System.Drawing.Size(144, 62)
        Me.GroupBox2.TabIndex = 29
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Lock Point Type"
        '
        'radio03
        '
        Me.radio03.AutoSize = True
        Me.radio03.Location = New System.Drawing.Point(14, 40)
        Me.radio03.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.radio03.Name = "radio03"
        Me.radio03.Size = New System.Drawing.Size(47, 17)
        Me.radio03.TabIndex = 1
        Me.radio03.TabStop = True
        Me.radio03.Text = "Both"
        Me.radio03.UseVisualStyleBackColor = True
        '
        'radio02
        '
        Me.radio02.AutoSize = True
        Me.radio02.Location = New System.Drawing.Point(14, 23)
        Me.radio02.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.radio02.Name = "radio02"
        Me.radio02.Size = New System.Drawing.Size(66, 17)
        Me.radio02.TabIndex = 0
        Me.radio02.TabStop = True
        Me.radio02.Text = "Pressure"
        Me.radio02.UseVisualStyleBackColor = True
        '
        'label11
        '
        Me.label11.AutoSize = True
        Me.label11.Location = New System.Drawing.Point(10, 233)
        Me.label11.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(91, 13)
        Me.label11.TabIndex = 32
        Me.label11.Text = "At pressure (psig):"
        '
        'label12
        '
        Me.label12.AutoSize = True
        Me.label12.Location = New System.Drawing.Point(192, 233)
        Me.label12.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(91, 13)
        Me.label12.TabIndex = 30
        Me.label12.Text = "At pressure (psig):"
        '
        'check00
        '
        Me.check00.AutoSize = True
        Me.check00.Location = New System.Drawing.Point(34, 209)
        Me.check00.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.check00.Name = "check00"
        Me.check00.Size = New System.Drawing.Size(129, 17)
        Me.check00.TabIndex = 34
        Me.check00.Text = "Enable Lock Point #1"
        Me.check00.UseVisualStyleBackColor = True
        '
        'check01
        '
        Me.check01.AutoSize = True
        Me.check01.Location = New System.Drawing.Point(215, 208)
        Me.check01.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.check01.Name = "check01"
        Me.check01.Size = New System.Drawing.Size(129, 17)
        Me.check01.TabIndex = 35
        Me.check01.Text = "Enable Lock Point #2"
        Me.check01.UseVisualStyleBackColor = True
        '
        'list03
        '
        Me.list03.FormattingEnabled = True
        Me.list03.Location = New System.Drawing.Point(105, 233)
        Me.list03.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.list03.Name = "list03"
        Me.list03.Size = New System.Drawing.Size(74, 69)
        Me.list03.TabIndex = 36
        '
        'list04
        '
        Me.list04.FormattingEnabled = True
        Me.list04.Location = New System.Drawing.Point(286, 233)
        Me.list04.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.list04.Name = "list04"
        Me.list04.Size = New System.Drawing.Size(76, 69)
        Me.list04.TabIndex = 37
        '
        'genPRVmanualEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(576, 445)
        Me.Controls.Add(Me.list04)
        Me.Controls.Add(Me.list03)
        Me.Controls.Add(Me.check01)
        Me.Controls.Add(Me.check00)
        Me.Controls.Add(Me.label11)
        Me.Controls.Add(Me.label12)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.text00)
        Me.Controls.Add(Me.label06)
        Me.Controls.Add(Me.list00)
        Me.Controls.Add(Me.numeric00)
        Me.Controls.Add(Me.label00)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.text02)
        Me.Controls.Add(Me.label05)
        Me.Controls.Add(Me.list02)
        Me.Controls.Add(Me.list01)
        Me.Controls.Add(Me.numeric01)
        Me.Controls.Add(Me.label04)
        Me.Controls.Add(Me.label03)
        Me.Controls.Add(Me.label02)
        Me.Controls.Add(Me.cIsATemplate)
        Me.Controls.Add(Me.tPathName)
        Me.Controls.Add(Me.lPathName)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.Name = "genPRVmanualEdit"
        Me.Text = "General PRV Manual Editor"
        CType(Me.numeric01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numeric00, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents lPathName As System.Windows.Forms.Label
    Friend WithEvents tPathName As System.Windows.Forms.TextBox
    Friend WithEvents cIsATemplate As System.Windows.Forms.CheckBox
    Friend WithEvents label02 As System.Windows.Forms.Label
    Friend WithEvents label03 As System.Windows.Forms.Label
    Friend WithEvents label04 As System.Windows.Forms.Label
    Friend WithEvents numeric01 As System.Windows.Forms.NumericUpDown
    Friend WithEvents list01 As System.Windows.Forms.ListBox
    Friend WithEvents list02 As System.Windows.Forms.ListBox
    Friend WithEvents label05 As System.Windows.Forms.Label
    Friend WithEvents text02 As System.Windows.Forms.TextBox
    Friend WithEvents text00 As System.Windows.Forms.TextBox
    Friend WithEvents label06 As System.Windows.Forms.Label
    Friend WithEvents list00 As System.Windows.Forms.ListBox
    Friend WithEvents numeric00 As System.Windows.Forms.NumericUpDown
    Friend WithEvents label00 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radio01 As System.Windows.Forms.RadioButton
    Friend WithEvents radio00 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents radio03 As System.Windows.Forms.RadioButton
    Friend WithEvents radio02 As System.Windows.Forms.RadioButton
    Friend WithEvents label11 As System.Windows.Forms.Label
    Friend WithEvents label12 As System.Windows.Forms.Label
    Friend WithEvents check00 As System.Windows.Forms.CheckBox
    Friend WithEvents check01 As System.Windows.Forms.CheckBox
    Friend WithEvents list03 As System.Windows.Forms.ListBox
    Friend WithEvents list04 As System.Windows.Forms.ListBox
End Class
