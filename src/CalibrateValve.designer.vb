<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CalibrateValve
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CalibrateValve))
        Me.Grid1 = New System.Windows.Forms.DataGridView()
        Me.List2 = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RunAll = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ImportExcel = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FileLabel = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.WorksheetNumber = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Plot = New NPlot.Windows.PlotSurface2D()
        Me.Plot2 = New NPlot.Windows.PlotSurface2D()
        Me.ResetAll = New System.Windows.Forms.Button()
        Me.ymax = New System.Windows.Forms.TextBox()
        Me.ymin = New System.Windows.Forms.TextBox()
        Me.xmin = New System.Windows.Forms.TextBox()
        Me.xmax = New System.Windows.Forms.TextBox()
        Me.xmin2 = New System.Windows.Forms.TextBox()
        Me.xmax2 = New System.Windows.Forms.TextBox()
        Me.ymin2 = New System.Windows.Forms.TextBox()
        Me.ymax2 = New System.Windows.Forms.TextBox()
        Me.RePlot = New System.Windows.Forms.Button()
        Me.ResetLimits = New System.Windows.Forms.Button()
        Me.Average = New System.Windows.Forms.TextBox()
        Me.Average2 = New System.Windows.Forms.TextBox()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Grid1
        '
        Me.Grid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid1.Location = New System.Drawing.Point(147, 22)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.Size = New System.Drawing.Size(873, 197)
        Me.Grid1.TabIndex = 0
        '
        'List2
        '
        Me.List2.FormattingEnabled = True
        Me.List2.Location = New System.Drawing.Point(12, 33)
        Me.List2.Name = "List2"
        Me.List2.Size = New System.Drawing.Size(112, 186)
        Me.List2.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Select Lading"
        '
        'RunAll
        '
        Me.RunAll.Location = New System.Drawing.Point(12, 296)
        Me.RunAll.Name = "RunAll"
        Me.RunAll.Size = New System.Drawing.Size(112, 45)
        Me.RunAll.TabIndex = 12
        Me.RunAll.Text = "Run All"
        Me.RunAll.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(15, 456)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(112, 51)
        Me.CloseButton.TabIndex = 13
        Me.CloseButton.Text = "Close"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(725, 222)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(289, 36)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "* For calibration purposes, the model results are for an orafice of area = 1 sq f" &
    "t and discharge coefficient = 1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(725, 254)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(217, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "** AxCd = Area (sq ft) * Discharge Coefficient"
        '
        'ImportExcel
        '
        Me.ImportExcel.Location = New System.Drawing.Point(12, 235)
        Me.ImportExcel.Name = "ImportExcel"
        Me.ImportExcel.Size = New System.Drawing.Size(112, 51)
        Me.ImportExcel.TabIndex = 16
        Me.ImportExcel.Text = "ImportExcel"
        Me.ImportExcel.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FileLabel
        '
        Me.FileLabel.Location = New System.Drawing.Point(142, 235)
        Me.FileLabel.Name = "FileLabel"
        Me.FileLabel.Size = New System.Drawing.Size(497, 23)
        Me.FileLabel.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(142, 270)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Worksheet #"
        '
        'WorksheetNumber
        '
        Me.WorksheetNumber.Location = New System.Drawing.Point(217, 270)
        Me.WorksheetNumber.Name = "WorksheetNumber"
        Me.WorksheetNumber.Size = New System.Drawing.Size(23, 20)
        Me.WorksheetNumber.TabIndex = 19
        Me.WorksheetNumber.Text = "2"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(246, 272)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(190, 14)
        Me.Label1.TabIndex = 20
        '
        'Plot
        '
        Me.Plot.AutoScaleAutoGeneratedAxes = False
        Me.Plot.AutoScaleTitle = False
        Me.Plot.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Plot.DateTimeToolTip = False
        Me.Plot.Legend = Nothing
        Me.Plot.LegendZOrder = -1
        Me.Plot.Location = New System.Drawing.Point(147, 296)
        Me.Plot.Name = "Plot"
        Me.Plot.RightMenu = Nothing
        Me.Plot.ShowCoordinates = True
        Me.Plot.Size = New System.Drawing.Size(270, 211)
        Me.Plot.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.Plot.TabIndex = 11
        Me.Plot.Text = "PlotSurface2D1"
        Me.Plot.Title = ""
        Me.Plot.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Plot.Visible = False
        Me.Plot.XAxis1 = Nothing
        Me.Plot.XAxis2 = Nothing
        Me.Plot.YAxis1 = Nothing
        Me.Plot.YAxis2 = Nothing
        '
        'Plot2
        '
        Me.Plot2.AutoScaleAutoGeneratedAxes = False
        Me.Plot2.AutoScaleTitle = False
        Me.Plot2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Plot2.DateTimeToolTip = False
        Me.Plot2.Legend = Nothing
        Me.Plot2.LegendZOrder = -1
        Me.Plot2.Location = New System.Drawing.Point(691, 296)
        Me.Plot2.Name = "Plot2"
        Me.Plot2.RightMenu = Nothing
        Me.Plot2.ShowCoordinates = True
        Me.Plot2.Size = New System.Drawing.Size(270, 211)
        Me.Plot2.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.Plot2.TabIndex = 22
        Me.Plot2.Text = "PlotSurface2D1"
        Me.Plot2.Title = ""
        Me.Plot2.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Plot2.Visible = False
        Me.Plot2.XAxis1 = Nothing
        Me.Plot2.XAxis2 = Nothing
        Me.Plot2.YAxis1 = Nothing
        Me.Plot2.YAxis2 = Nothing
        '
        'ResetAll
        '
        Me.ResetAll.Location = New System.Drawing.Point(12, 356)
        Me.ResetAll.Name = "ResetAll"
        Me.ResetAll.Size = New System.Drawing.Size(112, 46)
        Me.ResetAll.TabIndex = 23
        Me.ResetAll.Text = "Reset All"
        Me.ResetAll.UseVisualStyleBackColor = True
        '
        'ymax
        '
        Me.ymax.Location = New System.Drawing.Point(423, 296)
        Me.ymax.Name = "ymax"
        Me.ymax.Size = New System.Drawing.Size(69, 20)
        Me.ymax.TabIndex = 24
        Me.ymax.Visible = False
        '
        'ymin
        '
        Me.ymin.Location = New System.Drawing.Point(423, 487)
        Me.ymin.Name = "ymin"
        Me.ymin.Size = New System.Drawing.Size(69, 20)
        Me.ymin.TabIndex = 25
        Me.ymin.Visible = False
        '
        'xmin
        '
        Me.xmin.Location = New System.Drawing.Point(142, 514)
        Me.xmin.Name = "xmin"
        Me.xmin.Size = New System.Drawing.Size(69, 20)
        Me.xmin.TabIndex = 26
        Me.xmin.Visible = False
        '
        'xmax
        '
        Me.xmax.Location = New System.Drawing.Point(348, 513)
        Me.xmax.Name = "xmax"
        Me.xmax.Size = New System.Drawing.Size(69, 20)
        Me.xmax.TabIndex = 27
        Me.xmax.Visible = False
        '
        'xmin2
        '
        Me.xmin2.Location = New System.Drawing.Point(691, 514)
        Me.xmin2.Name = "xmin2"
        Me.xmin2.Size = New System.Drawing.Size(69, 20)
        Me.xmin2.TabIndex = 28
        Me.xmin2.Visible = False
        '
        'xmax2
        '
        Me.xmax2.Location = New System.Drawing.Point(892, 513)
        Me.xmax2.Name = "xmax2"
        Me.xmax2.Size = New System.Drawing.Size(69, 20)
        Me.xmax2.TabIndex = 29
        Me.xmax2.Visible = False
        '
        'ymin2
        '
        Me.ymin2.Location = New System.Drawing.Point(616, 487)
        Me.ymin2.Name = "ymin2"
        Me.ymin2.Size = New System.Drawing.Size(69, 20)
        Me.ymin2.TabIndex = 30
        Me.ymin2.Visible = False
        '
        'ymax2
        '
        Me.ymax2.Location = New System.Drawing.Point(616, 296)
        Me.ymax2.Name = "ymax2"
        Me.ymax2.Size = New System.Drawing.Size(69, 20)
        Me.ymax2.TabIndex = 31
        Me.ymax2.Visible = False
        '
        'RePlot
        '
        Me.RePlot.Location = New System.Drawing.Point(504, 347)
        Me.RePlot.Name = "RePlot"
        Me.RePlot.Size = New System.Drawing.Size(112, 46)
        Me.RePlot.TabIndex = 32
        Me.RePlot.Text = "Re-Plot"
        Me.RePlot.UseVisualStyleBackColor = True
        Me.RePlot.Visible = False
        '
        'ResetLimits
        '
        Me.ResetLimits.Location = New System.Drawing.Point(504, 425)
        Me.ResetLimits.Name = "ResetLimits"
        Me.ResetLimits.Size = New System.Drawing.Size(112, 46)
        Me.ResetLimits.TabIndex = 33
        Me.ResetLimits.Text = "ResetLimits"
        Me.ResetLimits.UseVisualStyleBackColor = True
        Me.ResetLimits.Visible = False
        '
        'Average
        '
        Me.Average.Location = New System.Drawing.Point(423, 399)
        Me.Average.Name = "Average"
        Me.Average.Size = New System.Drawing.Size(69, 20)
        Me.Average.TabIndex = 34
        Me.Average.Visible = False
        '
        'Average2
        '
        Me.Average2.Location = New System.Drawing.Point(616, 399)
        Me.Average2.Name = "Average2"
        Me.Average2.Size = New System.Drawing.Size(69, 20)
        Me.Average2.TabIndex = 35
        Me.Average2.Visible = False
        '
        'CalibrateValve
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1031, 546)
        Me.Controls.Add(Me.Average2)
        Me.Controls.Add(Me.Average)
        Me.Controls.Add(Me.ResetLimits)
        Me.Controls.Add(Me.RePlot)
        Me.Controls.Add(Me.ymax2)
        Me.Controls.Add(Me.ymin2)
        Me.Controls.Add(Me.xmax2)
        Me.Controls.Add(Me.xmin2)
        Me.Controls.Add(Me.xmax)
        Me.Controls.Add(Me.xmin)
        Me.Controls.Add(Me.ymin)
        Me.Controls.Add(Me.ymax)
        Me.Controls.Add(Me.ResetAll)
        Me.Controls.Add(Me.Plot2)
        Me.Controls.Add(Me.Plot)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.WorksheetNumber)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.FileLabel)
        Me.Controls.Add(Me.ImportExcel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.RunAll)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.List2)
        Me.Controls.Add(Me.Grid1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CalibrateValve"
        Me.Text = "Calibrate Valve"
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Grid1 As DataGridView
    Friend WithEvents List2 As ListBox
    Friend WithEvents Label2 As Label
    Friend WithEvents RunAll As Button
    Friend WithEvents CloseButton As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents ImportExcel As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents FileLabel As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents WorksheetNumber As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Plot As NPlot.Windows.PlotSurface2D
    Friend WithEvents Plot2 As NPlot.Windows.PlotSurface2D
    Friend WithEvents ResetAll As Button
    Friend WithEvents ymax As TextBox
    Friend WithEvents ymin As TextBox
    Friend WithEvents xmin As TextBox
    Friend WithEvents xmax As TextBox
    Friend WithEvents xmin2 As TextBox
    Friend WithEvents xmax2 As TextBox
    Friend WithEvents ymin2 As TextBox
    Friend WithEvents ymax2 As TextBox
    Friend WithEvents RePlot As Button
    Friend WithEvents ResetLimits As Button
    Friend WithEvents Average As TextBox
    Friend WithEvents Average2 As TextBox
End Class
