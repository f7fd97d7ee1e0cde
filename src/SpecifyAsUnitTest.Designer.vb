<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpecifyAsUnitTest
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SpecifyAsUnitTest))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LB = New System.Windows.Forms.ListBox()
        Me.ShowAllCheck = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(207, 25)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(167, 36)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(207, 67)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(167, 36)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'LB
        '
        Me.LB.FormattingEnabled = True
        Me.LB.Location = New System.Drawing.Point(12, 12)
        Me.LB.Name = "LB"
        Me.LB.Size = New System.Drawing.Size(162, 316)
        Me.LB.TabIndex = 3
        '
        'ShowAllCheck
        '
        Me.ShowAllCheck.Location = New System.Drawing.Point(214, 162)
        Me.ShowAllCheck.Name = "ShowAllCheck"
        Me.ShowAllCheck.Size = New System.Drawing.Size(147, 59)
        Me.ShowAllCheck.TabIndex = 4
        Me.ShowAllCheck.Text = "Show all Unit Tests (not just the unused ones)"
        Me.ShowAllCheck.UseVisualStyleBackColor = True
        '
        'SpecifyAsUnitTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(406, 350)
        Me.Controls.Add(Me.ShowAllCheck)
        Me.Controls.Add(Me.LB)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SpecifyAsUnitTest"
        Me.Text = "SpecifyAsUnitTest"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents LB As ListBox
    Friend WithEvents ShowAllCheck As CheckBox
End Class
