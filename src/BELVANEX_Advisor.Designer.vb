<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BELVANEX_Advisor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BELVANEX_Advisor))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PreviousSlide = New System.Windows.Forms.Button()
        Me.NextSlide = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TV = New System.Windows.Forms.TreeView()
        Me.ListBoxManual = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(452, 12)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(890, 889)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(1200, 911)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(141, 57)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PreviousSlide
        '
        Me.PreviousSlide.Location = New System.Drawing.Point(450, 911)
        Me.PreviousSlide.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PreviousSlide.Name = "PreviousSlide"
        Me.PreviousSlide.Size = New System.Drawing.Size(141, 55)
        Me.PreviousSlide.TabIndex = 2
        Me.PreviousSlide.Text = "Previous Slide"
        Me.PreviousSlide.UseVisualStyleBackColor = True
        '
        'NextSlide
        '
        Me.NextSlide.Location = New System.Drawing.Point(600, 911)
        Me.NextSlide.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NextSlide.Name = "NextSlide"
        Me.NextSlide.Size = New System.Drawing.Size(141, 55)
        Me.NextSlide.TabIndex = 3
        Me.NextSlide.Text = "Next Slide"
        Me.NextSlide.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 58)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 29)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Other Topics"
        '
        'TV
        '
        Me.TV.HideSelection = False
        Me.TV.HotTracking = True
        Me.TV.Location = New System.Drawing.Point(24, 94)
        Me.TV.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TV.Name = "TV"
        Me.TV.Size = New System.Drawing.Size(402, 561)
        Me.TV.TabIndex = 7
        '
        'ListBoxManual
        '
        Me.ListBoxManual.FormattingEnabled = True
        Me.ListBoxManual.ItemHeight = 20
        Me.ListBoxManual.Location = New System.Drawing.Point(24, 751)
        Me.ListBoxManual.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ListBoxManual.Name = "ListBoxManual"
        Me.ListBoxManual.Size = New System.Drawing.Size(402, 124)
        Me.ListBoxManual.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(18, 680)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(410, 66)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Click to view Relevant User's Manual Sections"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.IsBalloon = True
        '
        'BELVANEX_Advisor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1398, 980)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListBoxManual)
        Me.Controls.Add(Me.TV)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NextSlide)
        Me.Controls.Add(Me.PreviousSlide)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "BELVANEX_Advisor"
        Me.Text = "BELVANEX_Advisor"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PreviousSlide As System.Windows.Forms.Button
    Friend WithEvents NextSlide As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As Label
    Friend WithEvents TV As TreeView
    Friend WithEvents ListBoxManual As ListBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
