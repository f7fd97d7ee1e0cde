<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegressionMain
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
        Me.SendToMain = New System.Windows.Forms.Button()
        Me.Delete = New System.Windows.Forms.Button()
        Me.RunSelected = New System.Windows.Forms.Button()
        Me.RunAll = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.NewResultsRTB = New System.Windows.Forms.RichTextBox()
        Me.MakeStandard = New System.Windows.Forms.Button()
        Me.ViewInputSummary = New System.Windows.Forms.Button()
        Me.ViewOutput = New System.Windows.Forms.Button()
        Me.StdResultsRTB = New System.Windows.Forms.RichTextBox()
        Me.ResetSelected = New System.Windows.Forms.Button()
        Me.ResetAll = New System.Windows.Forms.Button()
        Me.CompareInputFile = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Chart2D1_3 = New NPlot.Windows.PlotSurface2D()
        Me.Chart2D1_2 = New NPlot.Windows.PlotSurface2D()
        Me.Chart2D1_1 = New NPlot.Windows.PlotSurface2D()
        Me.Chart2D1_0 = New NPlot.Windows.PlotSurface2D()
        Me.PlotMode = New System.Windows.Forms.Button()
        Me.ClearPlots = New System.Windows.Forms.Button()
        Me.HideRuns = New System.Windows.Forms.CheckBox()
        Me.UnitTestPlot = New NPlot.Windows.PlotSurface2D()
        Me.LB1 = New System.Windows.Forms.ListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Grid1
        '
        Me.Grid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid1.Location = New System.Drawing.Point(12, 12)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.Size = New System.Drawing.Size(385, 444)
        Me.Grid1.TabIndex = 0
        '
        'SendToMain
        '
        Me.SendToMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SendToMain.Location = New System.Drawing.Point(403, 10)
        Me.SendToMain.Name = "SendToMain"
        Me.SendToMain.Size = New System.Drawing.Size(88, 48)
        Me.SendToMain.TabIndex = 1
        Me.SendToMain.Text = "Send to Main"
        Me.SendToMain.UseVisualStyleBackColor = True
        '
        'Delete
        '
        Me.Delete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Delete.Location = New System.Drawing.Point(403, 64)
        Me.Delete.Name = "Delete"
        Me.Delete.Size = New System.Drawing.Size(88, 45)
        Me.Delete.TabIndex = 2
        Me.Delete.Text = "Delete"
        Me.Delete.UseVisualStyleBackColor = True
        '
        'RunSelected
        '
        Me.RunSelected.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunSelected.Location = New System.Drawing.Point(403, 121)
        Me.RunSelected.Name = "RunSelected"
        Me.RunSelected.Size = New System.Drawing.Size(88, 48)
        Me.RunSelected.TabIndex = 3
        Me.RunSelected.Text = "Run Selected"
        Me.RunSelected.UseVisualStyleBackColor = True
        '
        'RunAll
        '
        Me.RunAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunAll.Location = New System.Drawing.Point(403, 175)
        Me.RunAll.Name = "RunAll"
        Me.RunAll.Size = New System.Drawing.Size(88, 45)
        Me.RunAll.TabIndex = 4
        Me.RunAll.Text = "Run All"
        Me.RunAll.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(1132, 695)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(138, 43)
        Me.Button5.TabIndex = 5
        Me.Button5.Text = "Close"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'NewResultsRTB
        '
        Me.NewResultsRTB.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewResultsRTB.Location = New System.Drawing.Point(11, 482)
        Me.NewResultsRTB.Name = "NewResultsRTB"
        Me.NewResultsRTB.Size = New System.Drawing.Size(617, 199)
        Me.NewResultsRTB.TabIndex = 6
        Me.NewResultsRTB.Text = ""
        '
        'MakeStandard
        '
        Me.MakeStandard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MakeStandard.Location = New System.Drawing.Point(508, 687)
        Me.MakeStandard.Name = "MakeStandard"
        Me.MakeStandard.Size = New System.Drawing.Size(120, 51)
        Me.MakeStandard.TabIndex = 7
        Me.MakeStandard.Text = "Make this the Standard"
        Me.MakeStandard.UseVisualStyleBackColor = True
        '
        'ViewInputSummary
        '
        Me.ViewInputSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewInputSummary.Location = New System.Drawing.Point(11, 691)
        Me.ViewInputSummary.Name = "ViewInputSummary"
        Me.ViewInputSummary.Size = New System.Drawing.Size(135, 47)
        Me.ViewInputSummary.TabIndex = 8
        Me.ViewInputSummary.Text = "Compare Input Summary"
        Me.ViewInputSummary.UseVisualStyleBackColor = True
        '
        'ViewOutput
        '
        Me.ViewOutput.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewOutput.Location = New System.Drawing.Point(152, 691)
        Me.ViewOutput.Name = "ViewOutput"
        Me.ViewOutput.Size = New System.Drawing.Size(110, 47)
        Me.ViewOutput.TabIndex = 9
        Me.ViewOutput.Text = "Compare Output"
        Me.ViewOutput.UseVisualStyleBackColor = True
        '
        'StdResultsRTB
        '
        Me.StdResultsRTB.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StdResultsRTB.Location = New System.Drawing.Point(652, 486)
        Me.StdResultsRTB.Name = "StdResultsRTB"
        Me.StdResultsRTB.Size = New System.Drawing.Size(617, 195)
        Me.StdResultsRTB.TabIndex = 10
        Me.StdResultsRTB.Text = ""
        '
        'ResetSelected
        '
        Me.ResetSelected.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetSelected.Location = New System.Drawing.Point(403, 226)
        Me.ResetSelected.Name = "ResetSelected"
        Me.ResetSelected.Size = New System.Drawing.Size(88, 48)
        Me.ResetSelected.TabIndex = 11
        Me.ResetSelected.Text = "Reset Selected"
        Me.ResetSelected.UseVisualStyleBackColor = True
        '
        'ResetAll
        '
        Me.ResetAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetAll.Location = New System.Drawing.Point(403, 280)
        Me.ResetAll.Name = "ResetAll"
        Me.ResetAll.Size = New System.Drawing.Size(88, 46)
        Me.ResetAll.TabIndex = 12
        Me.ResetAll.Text = "Reset All"
        Me.ResetAll.UseVisualStyleBackColor = True
        '
        'CompareInputFile
        '
        Me.CompareInputFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompareInputFile.Location = New System.Drawing.Point(268, 691)
        Me.CompareInputFile.Name = "CompareInputFile"
        Me.CompareInputFile.Size = New System.Drawing.Size(101, 47)
        Me.CompareInputFile.TabIndex = 13
        Me.CompareInputFile.Text = "Compare Input File"
        Me.CompareInputFile.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(648, 459)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 20)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Standard Version"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 459)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 20)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Testing Version"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Navy
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(700, 226)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(186, 15)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Fraction Filled"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Maroon
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(509, 226)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(182, 15)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Mass Fraction"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Navy
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(1075, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(191, 15)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Burst"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Maroon
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(895, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(174, 15)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "In Tank"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Navy
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(697, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(189, 15)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Tank Wall Adjacent to Vapor"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Maroon
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(509, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(182, 15)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Lading"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Chart2D1_3
        '
        Me.Chart2D1_3.AutoScaleAutoGeneratedAxes = False
        Me.Chart2D1_3.AutoScaleTitle = False
        Me.Chart2D1_3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Chart2D1_3.DateTimeToolTip = False
        Me.Chart2D1_3.Legend = Nothing
        Me.Chart2D1_3.LegendZOrder = -1
        Me.Chart2D1_3.Location = New System.Drawing.Point(892, 265)
        Me.Chart2D1_3.Name = "Chart2D1_3"
        Me.Chart2D1_3.RightMenu = Nothing
        Me.Chart2D1_3.ShowCoordinates = True
        Me.Chart2D1_3.Size = New System.Drawing.Size(374, 189)
        Me.Chart2D1_3.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.Chart2D1_3.TabIndex = 19
        Me.Chart2D1_3.Text = "PlotSurface2D1"
        Me.Chart2D1_3.Title = ""
        Me.Chart2D1_3.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Chart2D1_3.XAxis1 = Nothing
        Me.Chart2D1_3.XAxis2 = Nothing
        Me.Chart2D1_3.YAxis1 = Nothing
        Me.Chart2D1_3.YAxis2 = Nothing
        '
        'Chart2D1_2
        '
        Me.Chart2D1_2.AutoScaleAutoGeneratedAxes = False
        Me.Chart2D1_2.AutoScaleTitle = False
        Me.Chart2D1_2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Chart2D1_2.DateTimeToolTip = False
        Me.Chart2D1_2.Legend = Nothing
        Me.Chart2D1_2.LegendZOrder = -1
        Me.Chart2D1_2.Location = New System.Drawing.Point(512, 267)
        Me.Chart2D1_2.Name = "Chart2D1_2"
        Me.Chart2D1_2.RightMenu = Nothing
        Me.Chart2D1_2.ShowCoordinates = True
        Me.Chart2D1_2.Size = New System.Drawing.Size(374, 189)
        Me.Chart2D1_2.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.Chart2D1_2.TabIndex = 18
        Me.Chart2D1_2.Text = "PlotSurface2D1"
        Me.Chart2D1_2.Title = ""
        Me.Chart2D1_2.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Chart2D1_2.XAxis1 = Nothing
        Me.Chart2D1_2.XAxis2 = Nothing
        Me.Chart2D1_2.YAxis1 = Nothing
        Me.Chart2D1_2.YAxis2 = Nothing
        '
        'Chart2D1_1
        '
        Me.Chart2D1_1.AutoScaleAutoGeneratedAxes = False
        Me.Chart2D1_1.AutoScaleTitle = False
        Me.Chart2D1_1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Chart2D1_1.DateTimeToolTip = False
        Me.Chart2D1_1.Legend = Nothing
        Me.Chart2D1_1.LegendZOrder = -1
        Me.Chart2D1_1.Location = New System.Drawing.Point(892, 22)
        Me.Chart2D1_1.Name = "Chart2D1_1"
        Me.Chart2D1_1.RightMenu = Nothing
        Me.Chart2D1_1.ShowCoordinates = True
        Me.Chart2D1_1.Size = New System.Drawing.Size(374, 189)
        Me.Chart2D1_1.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.Chart2D1_1.TabIndex = 17
        Me.Chart2D1_1.Text = "PlotSurface2D1"
        Me.Chart2D1_1.Title = ""
        Me.Chart2D1_1.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Chart2D1_1.XAxis1 = Nothing
        Me.Chart2D1_1.XAxis2 = Nothing
        Me.Chart2D1_1.YAxis1 = Nothing
        Me.Chart2D1_1.YAxis2 = Nothing
        '
        'Chart2D1_0
        '
        Me.Chart2D1_0.AutoScaleAutoGeneratedAxes = False
        Me.Chart2D1_0.AutoScaleTitle = False
        Me.Chart2D1_0.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Chart2D1_0.DateTimeToolTip = False
        Me.Chart2D1_0.Legend = Nothing
        Me.Chart2D1_0.LegendZOrder = -1
        Me.Chart2D1_0.Location = New System.Drawing.Point(512, 22)
        Me.Chart2D1_0.Name = "Chart2D1_0"
        Me.Chart2D1_0.RightMenu = Nothing
        Me.Chart2D1_0.ShowCoordinates = True
        Me.Chart2D1_0.Size = New System.Drawing.Size(374, 189)
        Me.Chart2D1_0.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.Chart2D1_0.TabIndex = 16
        Me.Chart2D1_0.Text = "PlotSurface2D1"
        Me.Chart2D1_0.Title = ""
        Me.Chart2D1_0.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Chart2D1_0.XAxis1 = Nothing
        Me.Chart2D1_0.XAxis2 = Nothing
        Me.Chart2D1_0.YAxis1 = Nothing
        Me.Chart2D1_0.YAxis2 = Nothing
        '
        'PlotMode
        '
        Me.PlotMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlotMode.Location = New System.Drawing.Point(403, 410)
        Me.PlotMode.Name = "PlotMode"
        Me.PlotMode.Size = New System.Drawing.Size(88, 46)
        Me.PlotMode.TabIndex = 26
        Me.PlotMode.Text = "Plot Sequence"
        Me.PlotMode.UseVisualStyleBackColor = True
        '
        'ClearPlots
        '
        Me.ClearPlots.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearPlots.Location = New System.Drawing.Point(403, 358)
        Me.ClearPlots.Name = "ClearPlots"
        Me.ClearPlots.Size = New System.Drawing.Size(90, 46)
        Me.ClearPlots.TabIndex = 27
        Me.ClearPlots.Text = "Clear Plots"
        Me.ClearPlots.UseVisualStyleBackColor = True
        Me.ClearPlots.Visible = False
        '
        'HideRuns
        '
        Me.HideRuns.AutoSize = True
        Me.HideRuns.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HideRuns.Location = New System.Drawing.Point(403, 332)
        Me.HideRuns.Name = "HideRuns"
        Me.HideRuns.Size = New System.Drawing.Size(93, 20)
        Me.HideRuns.TabIndex = 28
        Me.HideRuns.Text = "Hide runs"
        Me.HideRuns.UseVisualStyleBackColor = True
        '
        'UnitTestPlot
        '
        Me.UnitTestPlot.AutoScaleAutoGeneratedAxes = False
        Me.UnitTestPlot.AutoScaleTitle = False
        Me.UnitTestPlot.BackColor = System.Drawing.Color.Silver
        Me.UnitTestPlot.DateTimeToolTip = False
        Me.UnitTestPlot.Legend = Nothing
        Me.UnitTestPlot.LegendZOrder = -1
        Me.UnitTestPlot.Location = New System.Drawing.Point(508, 4)
        Me.UnitTestPlot.Name = "UnitTestPlot"
        Me.UnitTestPlot.RightMenu = Nothing
        Me.UnitTestPlot.ShowCoordinates = True
        Me.UnitTestPlot.Size = New System.Drawing.Size(569, 450)
        Me.UnitTestPlot.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.UnitTestPlot.TabIndex = 29
        Me.UnitTestPlot.Text = "PlotSurface2D1"
        Me.UnitTestPlot.Title = ""
        Me.UnitTestPlot.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.UnitTestPlot.Visible = False
        Me.UnitTestPlot.XAxis1 = Nothing
        Me.UnitTestPlot.XAxis2 = Nothing
        Me.UnitTestPlot.YAxis1 = Nothing
        Me.UnitTestPlot.YAxis2 = Nothing
        '
        'LB1
        '
        Me.LB1.FormattingEnabled = True
        Me.LB1.IntegralHeight = False
        Me.LB1.Location = New System.Drawing.Point(1075, 4)
        Me.LB1.Name = "LB1"
        Me.LB1.Size = New System.Drawing.Size(191, 450)
        Me.LB1.TabIndex = 30
        Me.LB1.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(652, 687)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(121, 51)
        Me.Button1.TabIndex = 31
        Me.Button1.Text = "Make All New Standards"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'RegressionMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1286, 750)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.LB1)
        Me.Controls.Add(Me.UnitTestPlot)
        Me.Controls.Add(Me.Chart2D1_3)
        Me.Controls.Add(Me.HideRuns)
        Me.Controls.Add(Me.ClearPlots)
        Me.Controls.Add(Me.PlotMode)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Chart2D1_2)
        Me.Controls.Add(Me.Chart2D1_1)
        Me.Controls.Add(Me.Chart2D1_0)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CompareInputFile)
        Me.Controls.Add(Me.ResetAll)
        Me.Controls.Add(Me.ResetSelected)
        Me.Controls.Add(Me.StdResultsRTB)
        Me.Controls.Add(Me.ViewOutput)
        Me.Controls.Add(Me.ViewInputSummary)
        Me.Controls.Add(Me.MakeStandard)
        Me.Controls.Add(Me.NewResultsRTB)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.RunAll)
        Me.Controls.Add(Me.RunSelected)
        Me.Controls.Add(Me.Delete)
        Me.Controls.Add(Me.SendToMain)
        Me.Controls.Add(Me.Grid1)
        Me.Name = "RegressionMain"
        Me.Text = "Regression Testing"
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Grid1 As DataGridView
    Friend WithEvents SendToMain As Button
    Friend WithEvents Delete As Button
    Friend WithEvents RunSelected As Button
    Friend WithEvents RunAll As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents NewResultsRTB As RichTextBox
    Friend WithEvents MakeStandard As Button
    Friend WithEvents ViewInputSummary As Button
    Friend WithEvents ViewOutput As Button
    Friend WithEvents StdResultsRTB As RichTextBox
    Friend WithEvents ResetSelected As Button
    Friend WithEvents ResetAll As Button
    Friend WithEvents CompareInputFile As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Chart2D1_3 As NPlot.Windows.PlotSurface2D
    Friend WithEvents Chart2D1_2 As NPlot.Windows.PlotSurface2D
    Friend WithEvents Chart2D1_1 As NPlot.Windows.PlotSurface2D
    Friend WithEvents Chart2D1_0 As NPlot.Windows.PlotSurface2D
    Friend WithEvents PlotMode As Button
    Friend WithEvents ClearPlots As Button
    Friend WithEvents HideRuns As CheckBox
    Friend WithEvents UnitTestPlot As NPlot.Windows.PlotSurface2D
    Friend WithEvents LB1 As ListBox
    Friend WithEvents Button1 As Button
End Class
