<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Manage_LOCK_message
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Manage_LOCK_message))
        Me.Label_MainMessage = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Radio1 = New System.Windows.Forms.RadioButton()
        Me.Radio2 = New System.Windows.Forms.RadioButton()
        Me.Radio3 = New System.Windows.Forms.RadioButton()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_MainMessage
        '
        Me.Label_MainMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_MainMessage.Location = New System.Drawing.Point(19, 25)
        Me.Label_MainMessage.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_MainMessage.Name = "Label_MainMessage"
        Me.Label_MainMessage.Size = New System.Drawing.Size(716, 127)
        Me.Label_MainMessage.TabIndex = 0
        Me.Label_MainMessage.Text = "Label1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Radio3)
        Me.GroupBox1.Controls.Add(Me.Radio2)
        Me.GroupBox1.Controls.Add(Me.Radio1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(22, 156)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(658, 272)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Group1"
        '
        'Radio1
        '
        Me.Radio1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radio1.Location = New System.Drawing.Point(25, 40)
        Me.Radio1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Radio1.Name = "Radio1"
        Me.Radio1.Size = New System.Drawing.Size(625, 71)
        Me.Radio1.TabIndex = 0
        Me.Radio1.Text = "RadioButton1"
        Me.Radio1.UseVisualStyleBackColor = True
        '
        'Radio2
        '
        Me.Radio2.Checked = True
        Me.Radio2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radio2.Location = New System.Drawing.Point(25, 106)
        Me.Radio2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Radio2.Name = "Radio2"
        Me.Radio2.Size = New System.Drawing.Size(625, 75)
        Me.Radio2.TabIndex = 1
        Me.Radio2.TabStop = True
        Me.Radio2.Text = "RadioButton2"
        Me.Radio2.UseVisualStyleBackColor = True
        '
        'Radio3
        '
        Me.Radio3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radio3.Location = New System.Drawing.Point(25, 189)
        Me.Radio3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Radio3.Name = "Radio3"
        Me.Radio3.Size = New System.Drawing.Size(625, 60)
        Me.Radio3.TabIndex = 2
        Me.Radio3.Text = "RadioButton3"
        Me.Radio3.UseVisualStyleBackColor = True
        '
        'Button_Close
        '
        Me.Button_Close.Location = New System.Drawing.Point(543, 435)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(137, 48)
        Me.Button_Close.TabIndex = 6
        Me.Button_Close.Text = "OK"
        Me.Button_Close.UseVisualStyleBackColor = True
        '
        'Manage_LOCK_message
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(715, 501)
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label_MainMessage)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "Manage_LOCK_message"
        Me.Text = "Manage_LOCK_message"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label_MainMessage As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Radio3 As RadioButton
    Friend WithEvents Radio2 As RadioButton
    Friend WithEvents Radio1 As RadioButton
    Friend WithEvents Button_Close As Button
End Class
