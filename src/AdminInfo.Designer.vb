<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdminInfo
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.JobIDText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.UserText = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CustomerText = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DateText = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NotesText = New System.Windows.Forms.TextBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Job ID"
        '
        'JobIDText
        '
        Me.JobIDText.Location = New System.Drawing.Point(90, 15)
        Me.JobIDText.Name = "JobIDText"
        Me.JobIDText.Size = New System.Drawing.Size(280, 20)
        Me.JobIDText.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "User"
        '
        'UserText
        '
        Me.UserText.Location = New System.Drawing.Point(90, 45)
        Me.UserText.Name = "UserText"
        Me.UserText.Size = New System.Drawing.Size(280, 20)
        Me.UserText.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Customer"
        '
        'CustomerText
        '
        Me.CustomerText.Location = New System.Drawing.Point(90, 75)
        Me.CustomerText.Name = "CustomerText"
        Me.CustomerText.Size = New System.Drawing.Size(280, 20)
        Me.CustomerText.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Date"
        '
        'DateText
        '
        Me.DateText.Location = New System.Drawing.Point(90, 105)
        Me.DateText.Name = "DateText"
        Me.DateText.Size = New System.Drawing.Size(140, 20)
        Me.DateText.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Notes"
        '
        'NotesText
        '
        Me.NotesText.Location = New System.Drawing.Point(90, 135)
        Me.NotesText.Name = "NotesText"
        Me.NotesText.Size = New System.Drawing.Size(280, 20)
        Me.NotesText.TabIndex = 4
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(214, 170)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(75, 31)
        Me.OK.TabIndex = 5
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Location = New System.Drawing.Point(295, 170)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(75, 31)
        Me.Cancel.TabIndex = 6
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'AdminInfo
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(384, 213)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.NotesText)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DateText)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CustomerText)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.UserText)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.JobIDText)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AdminInfo"
        Me.Text = "Administrative Data"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents JobIDText As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents UserText As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents CustomerText As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents DateText As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents NotesText As TextBox
    Friend WithEvents OK As Button
    Friend WithEvents Cancel As Button
End Class
