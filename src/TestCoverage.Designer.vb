<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TestCoverage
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
        Me.Grid1 = New System.Windows.Forms.DataGridView()
        Me.ShowTestNames = New System.Windows.Forms.Button()
        Me.ShowCombinations = New System.Windows.Forms.Button()
        Me.ExpandColumns = New System.Windows.Forms.Button()
        Me.CollapseColumns = New System.Windows.Forms.Button()
        Me.UT_Features = New System.Windows.Forms.Label()
        Me.UT_Combos = New System.Windows.Forms.Label()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Grid1
        '
        Me.Grid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid1.Location = New System.Drawing.Point(13, 85)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.Size = New System.Drawing.Size(1049, 591)
        Me.Grid1.TabIndex = 0
        '
        'ShowTestNames
        '
        Me.ShowTestNames.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowTestNames.Location = New System.Drawing.Point(12, 11)
        Me.ShowTestNames.Name = "ShowTestNames"
        Me.ShowTestNames.Size = New System.Drawing.Size(267, 30)
        Me.ShowTestNames.TabIndex = 1
        Me.ShowTestNames.Text = "Show where Features are Tested"
        Me.ShowTestNames.UseVisualStyleBackColor = True
        '
        'ShowCombinations
        '
        Me.ShowCombinations.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowCombinations.Location = New System.Drawing.Point(12, 44)
        Me.ShowCombinations.Name = "ShowCombinations"
        Me.ShowCombinations.Size = New System.Drawing.Size(267, 29)
        Me.ShowCombinations.TabIndex = 2
        Me.ShowCombinations.Text = "Show Combinations Tested"
        Me.ShowCombinations.UseVisualStyleBackColor = True
        '
        'ExpandColumns
        '
        Me.ExpandColumns.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpandColumns.Location = New System.Drawing.Point(886, 14)
        Me.ExpandColumns.Name = "ExpandColumns"
        Me.ExpandColumns.Size = New System.Drawing.Size(82, 60)
        Me.ExpandColumns.TabIndex = 3
        Me.ExpandColumns.Text = "Expand Columns"
        Me.ExpandColumns.UseVisualStyleBackColor = True
        '
        'CollapseColumns
        '
        Me.CollapseColumns.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollapseColumns.Location = New System.Drawing.Point(974, 14)
        Me.CollapseColumns.Name = "CollapseColumns"
        Me.CollapseColumns.Size = New System.Drawing.Size(89, 59)
        Me.CollapseColumns.TabIndex = 4
        Me.CollapseColumns.Text = "Collapse Columns"
        Me.CollapseColumns.UseVisualStyleBackColor = True
        '
        'UT_Features
        '
        Me.UT_Features.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UT_Features.Location = New System.Drawing.Point(285, 20)
        Me.UT_Features.Name = "UT_Features"
        Me.UT_Features.Size = New System.Drawing.Size(289, 16)
        Me.UT_Features.TabIndex = 5
        Me.UT_Features.Text = "Label1"
        '
        'UT_Combos
        '
        Me.UT_Combos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UT_Combos.Location = New System.Drawing.Point(285, 50)
        Me.UT_Combos.Name = "UT_Combos"
        Me.UT_Combos.Size = New System.Drawing.Size(289, 16)
        Me.UT_Combos.TabIndex = 6
        Me.UT_Combos.Text = "Label1"
        '
        'TestCoverage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1074, 688)
        Me.Controls.Add(Me.UT_Combos)
        Me.Controls.Add(Me.UT_Features)
        Me.Controls.Add(Me.CollapseColumns)
        Me.Controls.Add(Me.ExpandColumns)
        Me.Controls.Add(Me.ShowCombinations)
        Me.Controls.Add(Me.ShowTestNames)
        Me.Controls.Add(Me.Grid1)
        Me.Name = "TestCoverage"
        Me.Text = "TestCoverage"
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Grid1 As DataGridView
    Friend WithEvents ShowTestNames As Button
    Friend WithEvents ShowCombinations As Button
    Friend WithEvents ExpandColumns As Button
    Friend WithEvents CollapseColumns As Button
    Friend WithEvents UT_Features As Label
    Friend WithEvents UT_Combos As Label
End Class
