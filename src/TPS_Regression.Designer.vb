<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TPS_Regression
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
        Me.RawMatLB = New System.Windows.Forms.ListBox()
        Me.SendRawMatToMain = New System.Windows.Forms.Button()
        Me.ComponentLB = New System.Windows.Forms.ListBox()
        Me.TPSLB = New System.Windows.Forms.ListBox()
        Me.SendComponentToMain = New System.Windows.Forms.Button()
        Me.SendTPSToMain = New System.Windows.Forms.Button()
        Me.DeleteRawMat = New System.Windows.Forms.Button()
        Me.DeleteComponent = New System.Windows.Forms.Button()
        Me.DeleteTPS = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TPSRTB = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'RawMatLB
        '
        Me.RawMatLB.FormattingEnabled = True
        Me.RawMatLB.Location = New System.Drawing.Point(12, 29)
        Me.RawMatLB.Name = "RawMatLB"
        Me.RawMatLB.Size = New System.Drawing.Size(134, 186)
        Me.RawMatLB.TabIndex = 0
        '
        'SendRawMatToMain
        '
        Me.SendRawMatToMain.Location = New System.Drawing.Point(12, 222)
        Me.SendRawMatToMain.Name = "SendRawMatToMain"
        Me.SendRawMatToMain.Size = New System.Drawing.Size(134, 23)
        Me.SendRawMatToMain.TabIndex = 1
        Me.SendRawMatToMain.Text = "Send to Main"
        Me.SendRawMatToMain.UseVisualStyleBackColor = True
        '
        'ComponentLB
        '
        Me.ComponentLB.FormattingEnabled = True
        Me.ComponentLB.Location = New System.Drawing.Point(163, 29)
        Me.ComponentLB.Name = "ComponentLB"
        Me.ComponentLB.Size = New System.Drawing.Size(134, 186)
        Me.ComponentLB.TabIndex = 2
        '
        'TPSLB
        '
        Me.TPSLB.FormattingEnabled = True
        Me.TPSLB.Location = New System.Drawing.Point(316, 29)
        Me.TPSLB.Name = "TPSLB"
        Me.TPSLB.Size = New System.Drawing.Size(134, 186)
        Me.TPSLB.TabIndex = 3
        '
        'SendComponentToMain
        '
        Me.SendComponentToMain.Location = New System.Drawing.Point(163, 222)
        Me.SendComponentToMain.Name = "SendComponentToMain"
        Me.SendComponentToMain.Size = New System.Drawing.Size(134, 23)
        Me.SendComponentToMain.TabIndex = 4
        Me.SendComponentToMain.Text = "Send to Main"
        Me.SendComponentToMain.UseVisualStyleBackColor = True
        '
        'SendTPSToMain
        '
        Me.SendTPSToMain.Location = New System.Drawing.Point(316, 222)
        Me.SendTPSToMain.Name = "SendTPSToMain"
        Me.SendTPSToMain.Size = New System.Drawing.Size(134, 23)
        Me.SendTPSToMain.TabIndex = 5
        Me.SendTPSToMain.Text = "Send to Main"
        Me.SendTPSToMain.UseVisualStyleBackColor = True
        '
        'DeleteRawMat
        '
        Me.DeleteRawMat.Location = New System.Drawing.Point(12, 251)
        Me.DeleteRawMat.Name = "DeleteRawMat"
        Me.DeleteRawMat.Size = New System.Drawing.Size(134, 23)
        Me.DeleteRawMat.TabIndex = 6
        Me.DeleteRawMat.Text = "Delete"
        Me.DeleteRawMat.UseVisualStyleBackColor = True
        '
        'DeleteComponent
        '
        Me.DeleteComponent.Location = New System.Drawing.Point(163, 251)
        Me.DeleteComponent.Name = "DeleteComponent"
        Me.DeleteComponent.Size = New System.Drawing.Size(134, 23)
        Me.DeleteComponent.TabIndex = 7
        Me.DeleteComponent.Text = "Delete"
        Me.DeleteComponent.UseVisualStyleBackColor = True
        '
        'DeleteTPS
        '
        Me.DeleteTPS.Location = New System.Drawing.Point(316, 251)
        Me.DeleteTPS.Name = "DeleteTPS"
        Me.DeleteTPS.Size = New System.Drawing.Size(134, 23)
        Me.DeleteTPS.TabIndex = 8
        Me.DeleteTPS.Text = "Delete"
        Me.DeleteTPS.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(13, 299)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TPSRTB
        '
        Me.TPSRTB.Location = New System.Drawing.Point(466, 29)
        Me.TPSRTB.Name = "TPSRTB"
        Me.TPSRTB.Size = New System.Drawing.Size(496, 245)
        Me.TPSRTB.TabIndex = 10
        Me.TPSRTB.Text = ""
        '
        'TPS_Regression
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1014, 336)
        Me.Controls.Add(Me.TPSRTB)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DeleteTPS)
        Me.Controls.Add(Me.DeleteComponent)
        Me.Controls.Add(Me.DeleteRawMat)
        Me.Controls.Add(Me.SendTPSToMain)
        Me.Controls.Add(Me.SendComponentToMain)
        Me.Controls.Add(Me.TPSLB)
        Me.Controls.Add(Me.ComponentLB)
        Me.Controls.Add(Me.SendRawMatToMain)
        Me.Controls.Add(Me.RawMatLB)
        Me.Name = "TPS_Regression"
        Me.Text = "TPS_Regression"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RawMatLB As ListBox
    Friend WithEvents SendRawMatToMain As Button
    Friend WithEvents ComponentLB As ListBox
    Friend WithEvents TPSLB As ListBox
    Friend WithEvents SendComponentToMain As Button
    Friend WithEvents SendTPSToMain As Button
    Friend WithEvents DeleteRawMat As Button
    Friend WithEvents DeleteComponent As Button
    Friend WithEvents DeleteTPS As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents TPSRTB As RichTextBox
End Class
