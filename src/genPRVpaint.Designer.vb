<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class genPRVpaint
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(genPRVpaint))
        Me.PBox = New System.Windows.Forms.PictureBox()
        Me.Grid1 = New System.Windows.Forms.DataGridView()
        Me.AddPath = New System.Windows.Forms.Button()
        Me.Direction = New System.Windows.Forms.GroupBox()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.ListOfPaths = New System.Windows.Forms.ListBox()
        Me.ClearTable = New System.Windows.Forms.Button()
        Me.labelTerm02 = New System.Windows.Forms.Label()
        Me.labelListOfPaths = New System.Windows.Forms.Label()
        Me.labelIntersect02 = New System.Windows.Forms.Label()
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.labelIntersect01 = New System.Windows.Forms.Label()
        Me.labelTerm03 = New System.Windows.Forms.Label()
        Me.labelLock_01 = New System.Windows.Forms.Label()
        Me.labelLock_02 = New System.Windows.Forms.Label()
        Me.labelIsTemplate = New System.Windows.Forms.Label()
        Me.ListOfReverses = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Zoom = New System.Windows.Forms.Button()
        Me.ShowAll = New System.Windows.Forms.Button()
        Me.HideAll = New System.Windows.Forms.Button()
        Me.SMTitle = New System.Windows.Forms.Label()
        Me.SMtext = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.PBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Direction.SuspendLayout()
        Me.SuspendLayout()
        '
        'PBox
        '
        Me.PBox.BackColor = System.Drawing.SystemColors.Window
        Me.PBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBox.Location = New System.Drawing.Point(268, 20)
        Me.PBox.Margin = New System.Windows.Forms.Padding(1)
        Me.PBox.Name = "PBox"
        Me.PBox.Size = New System.Drawing.Size(462, 341)
        Me.PBox.TabIndex = 1
        Me.PBox.TabStop = False
        '
        'Grid1
        '
        Me.Grid1.AllowUserToOrderColumns = True
        Me.Grid1.AllowUserToResizeColumns = False
        Me.Grid1.AllowUserToResizeRows = False
        Me.Grid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.Grid1.Location = New System.Drawing.Point(6, 20)
        Me.Grid1.MultiSelect = False
        Me.Grid1.Name = "Grid1"
        Me.Grid1.Size = New System.Drawing.Size(243, 145)
        Me.Grid1.TabIndex = 12
        '
        'AddPath
        '
        Me.AddPath.Location = New System.Drawing.Point(6, 169)
        Me.AddPath.Margin = New System.Windows.Forms.Padding(1)
        Me.AddPath.Name = "AddPath"
        Me.AddPath.Size = New System.Drawing.Size(104, 32)
        Me.AddPath.TabIndex = 13
        Me.AddPath.Text = "Add Path in Table"
        Me.AddPath.UseVisualStyleBackColor = True
        '
        'Direction
        '
        Me.Direction.Controls.Add(Me.RadioButton4)
        Me.Direction.Controls.Add(Me.RadioButton3)
        Me.Direction.Controls.Add(Me.RadioButton2)
        Me.Direction.Controls.Add(Me.RadioButton1)
        Me.Direction.Location = New System.Drawing.Point(113, 169)
        Me.Direction.Margin = New System.Windows.Forms.Padding(1)
        Me.Direction.Name = "Direction"
        Me.Direction.Padding = New System.Windows.Forms.Padding(1)
        Me.Direction.Size = New System.Drawing.Size(138, 94)
        Me.Direction.TabIndex = 14
        Me.Direction.TabStop = False
        Me.Direction.Text = "Pressure Direction"
        Me.Direction.Visible = False
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(11, 70)
        Me.RadioButton4.Margin = New System.Windows.Forms.Padding(1)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(112, 17)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Varies w/Segment"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(11, 52)
        Me.RadioButton3.Margin = New System.Windows.Forms.Padding(1)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(87, 17)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Bi-Directional"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(11, 34)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(1)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(79, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Decreasing"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(11, 17)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(1)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(74, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Increasing"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'ListOfPaths
        '
        Me.ListOfPaths.FormattingEnabled = True
        Me.ListOfPaths.Location = New System.Drawing.Point(6, 264)
        Me.ListOfPaths.Margin = New System.Windows.Forms.Padding(1)
        Me.ListOfPaths.Name = "ListOfPaths"
        Me.ListOfPaths.Size = New System.Drawing.Size(107, 147)
        Me.ListOfPaths.TabIndex = 16
        '
        'ClearTable
        '
        Me.ClearTable.Location = New System.Drawing.Point(6, 203)
        Me.ClearTable.Margin = New System.Windows.Forms.Padding(1)
        Me.ClearTable.Name = "ClearTable"
        Me.ClearTable.Size = New System.Drawing.Size(104, 32)
        Me.ClearTable.TabIndex = 17
        Me.ClearTable.Text = "Clear Table"
        Me.ClearTable.UseVisualStyleBackColor = True
        '
        'labelTerm02
        '
        Me.labelTerm02.AutoSize = True
        Me.labelTerm02.Location = New System.Drawing.Point(122, 278)
        Me.labelTerm02.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.labelTerm02.Name = "labelTerm02"
        Me.labelTerm02.Size = New System.Drawing.Size(37, 13)
        Me.labelTerm02.TabIndex = 21
        Me.labelTerm02.Text = "(none)"
        '
        'labelListOfPaths
        '
        Me.labelListOfPaths.AutoSize = True
        Me.labelListOfPaths.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.1!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelListOfPaths.Location = New System.Drawing.Point(4, 246)
        Me.labelListOfPaths.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.labelListOfPaths.Name = "labelListOfPaths"
        Me.labelListOfPaths.Size = New System.Drawing.Size(57, 13)
        Me.labelListOfPaths.TabIndex = 22
        Me.labelListOfPaths.Text = "Path List"
        '
        'labelIntersect02
        '
        Me.labelIntersect02.AutoSize = True
        Me.labelIntersect02.Location = New System.Drawing.Point(122, 325)
        Me.labelIntersect02.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.labelIntersect02.Name = "labelIntersect02"
        Me.labelIntersect02.Size = New System.Drawing.Size(37, 13)
        Me.labelIntersect02.TabIndex = 23
        Me.labelIntersect02.Text = "(none)"
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(649, 467)
        Me.OK.Margin = New System.Windows.Forms.Padding(1)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(64, 34)
        Me.OK.TabIndex = 24
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'Cancel
        '
        Me.Cancel.Location = New System.Drawing.Point(649, 434)
        Me.Cancel.Margin = New System.Windows.Forms.Padding(1)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(64, 32)
        Me.Cancel.TabIndex = 25
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'labelIntersect01
        '
        Me.labelIntersect01.AutoSize = True
        Me.labelIntersect01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.1!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelIntersect01.Location = New System.Drawing.Point(118, 308)
        Me.labelIntersect01.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.labelIntersect01.Name = "labelIntersect01"
        Me.labelIntersect01.Size = New System.Drawing.Size(90, 13)
        Me.labelIntersect01.TabIndex = 27
        Me.labelIntersect01.Text = "Intersects with"
        '
        'labelTerm03
        '
        Me.labelTerm03.AutoSize = True
        Me.labelTerm03.Location = New System.Drawing.Point(122, 295)
        Me.labelTerm03.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.labelTerm03.Name = "labelTerm03"
        Me.labelTerm03.Size = New System.Drawing.Size(39, 13)
        Me.labelTerm03.TabIndex = 28
        Me.labelTerm03.Text = "not set"
        Me.labelTerm03.Visible = False
        '
        'labelLock_01
        '
        Me.labelLock_01.AutoSize = True
        Me.labelLock_01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.1!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelLock_01.Location = New System.Drawing.Point(117, 339)
        Me.labelLock_01.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.labelLock_01.Name = "labelLock_01"
        Me.labelLock_01.Size = New System.Drawing.Size(78, 13)
        Me.labelLock_01.TabIndex = 29
        Me.labelLock_01.Text = "Lock Points:"
        '
        'labelLock_02
        '
        Me.labelLock_02.Location = New System.Drawing.Point(118, 352)
        Me.labelLock_02.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.labelLock_02.Name = "labelLock_02"
        Me.labelLock_02.Size = New System.Drawing.Size(131, 77)
        Me.labelLock_02.TabIndex = 30
        Me.labelLock_02.Text = "Lock Points:"
        '
        'labelIsTemplate
        '
        Me.labelIsTemplate.AutoSize = True
        Me.labelIsTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.1!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelIsTemplate.Location = New System.Drawing.Point(118, 264)
        Me.labelIsTemplate.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.labelIsTemplate.Name = "labelIsTemplate"
        Me.labelIsTemplate.Size = New System.Drawing.Size(147, 13)
        Me.labelIsTemplate.TabIndex = 31
        Me.labelIsTemplate.Text = "Template. Terminates on"
        Me.labelIsTemplate.Visible = False
        '
        'ListOfReverses
        '
        Me.ListOfReverses.FormattingEnabled = True
        Me.ListOfReverses.Location = New System.Drawing.Point(6, 434)
        Me.ListOfReverses.Margin = New System.Windows.Forms.Padding(1)
        Me.ListOfReverses.Name = "ListOfReverses"
        Me.ListOfReverses.Size = New System.Drawing.Size(247, 69)
        Me.ListOfReverses.TabIndex = 32
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.1!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 416)
        Me.Label1.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Segment List"
        '
        'Zoom
        '
        Me.Zoom.Location = New System.Drawing.Point(521, 361)
        Me.Zoom.Margin = New System.Windows.Forms.Padding(1)
        Me.Zoom.Name = "Zoom"
        Me.Zoom.Size = New System.Drawing.Size(74, 31)
        Me.Zoom.TabIndex = 34
        Me.Zoom.Text = "Zoom in"
        Me.Zoom.UseVisualStyleBackColor = True
        '
        'ShowAll
        '
        Me.ShowAll.Location = New System.Drawing.Point(597, 361)
        Me.ShowAll.Margin = New System.Windows.Forms.Padding(1)
        Me.ShowAll.Name = "ShowAll"
        Me.ShowAll.Size = New System.Drawing.Size(64, 31)
        Me.ShowAll.TabIndex = 35
        Me.ShowAll.Text = "Show all"
        Me.ShowAll.UseVisualStyleBackColor = True
        '
        'HideAll
        '
        Me.HideAll.Location = New System.Drawing.Point(664, 361)
        Me.HideAll.Margin = New System.Windows.Forms.Padding(1)
        Me.HideAll.Name = "HideAll"
        Me.HideAll.Size = New System.Drawing.Size(64, 31)
        Me.HideAll.TabIndex = 36
        Me.HideAll.Text = "Hide all"
        Me.HideAll.UseVisualStyleBackColor = True
        '
        'SMTitle
        '
        Me.SMTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.1!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SMTitle.Location = New System.Drawing.Point(258, 401)
        Me.SMTitle.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.SMTitle.Name = "SMTitle"
        Me.SMTitle.Size = New System.Drawing.Size(230, 34)
        Me.SMTitle.TabIndex = 37
        Me.SMTitle.Text = "Selection Mode"
        '
        'SMtext
        '
        Me.SMtext.Location = New System.Drawing.Point(258, 434)
        Me.SMtext.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.SMtext.Name = "SMtext"
        Me.SMtext.Size = New System.Drawing.Size(300, 63)
        Me.SMtext.TabIndex = 38
        Me.SMtext.Text = "Selection Mode"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(567, 434)
        Me.Button1.Margin = New System.Windows.Forms.Padding(1)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(74, 67)
        Me.Button1.TabIndex = 39
        Me.Button1.Text = "Abort Process"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'genPRVpaint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(722, 541)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.SMtext)
        Me.Controls.Add(Me.SMTitle)
        Me.Controls.Add(Me.HideAll)
        Me.Controls.Add(Me.ShowAll)
        Me.Controls.Add(Me.Zoom)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListOfReverses)
        Me.Controls.Add(Me.labelIsTemplate)
        Me.Controls.Add(Me.labelLock_02)
        Me.Controls.Add(Me.labelLock_01)
        Me.Controls.Add(Me.labelTerm03)
        Me.Controls.Add(Me.labelIntersect01)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.labelIntersect02)
        Me.Controls.Add(Me.labelListOfPaths)
        Me.Controls.Add(Me.labelTerm02)
        Me.Controls.Add(Me.ClearTable)
        Me.Controls.Add(Me.ListOfPaths)
        Me.Controls.Add(Me.Direction)
        Me.Controls.Add(Me.AddPath)
        Me.Controls.Add(Me.Grid1)
        Me.Controls.Add(Me.PBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Name = "genPRVpaint"
        Me.Text = "General PRV Model Editor"
        CType(Me.PBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Direction.ResumeLayout(False)
        Me.Direction.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PBox As System.Windows.Forms.PictureBox
    Friend WithEvents Grid1 As System.Windows.Forms.DataGridView
    Friend WithEvents AddPath As System.Windows.Forms.Button
    Friend WithEvents Direction As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents ListOfPaths As System.Windows.Forms.ListBox
    Friend WithEvents ClearTable As System.Windows.Forms.Button
    Friend WithEvents ListOfTerminals As System.Windows.Forms.ListBox
    Friend WithEvents labelTerm02 As System.Windows.Forms.Label
    Friend WithEvents labelListOfPaths As System.Windows.Forms.Label
    Friend WithEvents labelIntersect02 As System.Windows.Forms.Label
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents labelIntersect01 As System.Windows.Forms.Label
    Friend WithEvents labelTerm03 As System.Windows.Forms.Label
    Friend WithEvents labelLock_01 As System.Windows.Forms.Label
    Friend WithEvents labelLock_02 As System.Windows.Forms.Label
    Friend WithEvents labelIsTemplate As System.Windows.Forms.Label
    Friend WithEvents ListOfReverses As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Zoom As Button
    Friend WithEvents ShowAll As Button
    Friend WithEvents HideAll As Button
    Friend WithEvents SMTitle As Label
    Friend WithEvents SMtext As Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
