<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.Grid1 = New System.Windows.Forms.DataGridView()
        Me.InputSummaryRichTextBox = New System.Windows.Forms.RichTextBox()
        Me.OutputRichTextBox = New System.Windows.Forms.RichTextBox()
        Me.Command10 = New System.Windows.Forms.Button()
        Me.Command9 = New System.Windows.Forms.Button()
        Me.Command7 = New System.Windows.Forms.Button()
        Me.Command8 = New System.Windows.Forms.Button()
        Me.Command11 = New System.Windows.Forms.Button()
        Me.Command14 = New System.Windows.Forms.Button()
        Me.Label1_a = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConvertDbToUdbToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExtractAnalysisToFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.WriteToPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WriteToCSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabasesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClickHereForAdviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.OldInsulationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.LadingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneralTPSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.StrengthModelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.PRVsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserInformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResolveLOCKFileIssueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrinterFontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.RunRegressionTestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendSelectedToRegressionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalibrateValveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunAllAnalysesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpecifyAsUnitTestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CleanRunDirectoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ConfidenceButton = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ReviewInputsButton = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.BELVANEX_Advisor = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Grid1
        '
        Me.Grid1.AllowUserToAddRows = False
        Me.Grid1.AllowUserToDeleteRows = False
        Me.Grid1.AllowUserToResizeColumns = False
        Me.Grid1.AllowUserToResizeRows = False
        Me.Grid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid1.Location = New System.Drawing.Point(285, 27)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.RowHeadersWidth = 4
        Me.Grid1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid1.Size = New System.Drawing.Size(910, 257)
        Me.Grid1.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.Grid1, "Select and then run an analysis.  Double click to edit.")
        '
        'InputSummaryRichTextBox
        '
        Me.InputSummaryRichTextBox.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputSummaryRichTextBox.Location = New System.Drawing.Point(445, 290)
        Me.InputSummaryRichTextBox.Name = "InputSummaryRichTextBox"
        Me.InputSummaryRichTextBox.Size = New System.Drawing.Size(750, 150)
        Me.InputSummaryRichTextBox.TabIndex = 2
        Me.InputSummaryRichTextBox.Text = ""
        '
        'OutputRichTextBox
        '
        Me.OutputRichTextBox.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputRichTextBox.Location = New System.Drawing.Point(445, 446)
        Me.OutputRichTextBox.Name = "OutputRichTextBox"
        Me.OutputRichTextBox.Size = New System.Drawing.Size(750, 150)
        Me.OutputRichTextBox.TabIndex = 3
        Me.OutputRichTextBox.Text = ""
        '
        'Command10
        '
        Me.Command10.Location = New System.Drawing.Point(141, 56)
        Me.Command10.Name = "Command10"
        Me.Command10.Size = New System.Drawing.Size(137, 36)
        Me.Command10.TabIndex = 4
        Me.Command10.Text = "New"
        Me.ToolTip1.SetToolTip(Me.Command10, "Add a new analysis")
        Me.Command10.UseVisualStyleBackColor = True
        '
        'Command9
        '
        Me.Command9.Location = New System.Drawing.Point(141, 98)
        Me.Command9.Name = "Command9"
        Me.Command9.Size = New System.Drawing.Size(71, 36)
        Me.Command9.TabIndex = 5
        Me.Command9.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.Command9, "Delete highlighted analysis")
        Me.Command9.UseVisualStyleBackColor = True
        '
        'Command7
        '
        Me.Command7.Location = New System.Drawing.Point(207, 98)
        Me.Command7.Name = "Command7"
        Me.Command7.Size = New System.Drawing.Size(71, 36)
        Me.Command7.TabIndex = 6
        Me.Command7.Text = "Copy"
        Me.ToolTip1.SetToolTip(Me.Command7, "Copy highlighted analysis")
        Me.Command7.UseVisualStyleBackColor = True
        '
        'Command8
        '
        Me.Command8.Enabled = False
        Me.Command8.Location = New System.Drawing.Point(141, 140)
        Me.Command8.Name = "Command8"
        Me.Command8.Size = New System.Drawing.Size(137, 36)
        Me.Command8.TabIndex = 7
        Me.Command8.Text = "Paste"
        Me.ToolTip1.SetToolTip(Me.Command8, "Create a new analysis by pasting an analysis that you have copied with the ""Copy"" " &
        "button, above.")
        Me.Command8.UseVisualStyleBackColor = True
        '
        'Command11
        '
        Me.Command11.Location = New System.Drawing.Point(141, 206)
        Me.Command11.Name = "Command11"
        Me.Command11.Size = New System.Drawing.Size(137, 36)
        Me.Command11.TabIndex = 8
        Me.Command11.Text = "Edit Analysis"
        Me.ToolTip1.SetToolTip(Me.Command11, "Edit the highlighted analysis")
        Me.Command11.UseVisualStyleBackColor = True
        '
        'Command14
        '
        Me.Command14.Location = New System.Drawing.Point(141, 248)
        Me.Command14.Name = "Command14"
        Me.Command14.Size = New System.Drawing.Size(137, 36)
        Me.Command14.TabIndex = 9
        Me.Command14.Text = "Edit Admin Data"
        Me.ToolTip1.SetToolTip(Me.Command14, "Edit the administrative information for the highlighted analysis")
        Me.Command14.UseVisualStyleBackColor = True
        '
        'Label1_a
        '
        Me.Label1_a.AutoSize = True
        Me.Label1_a.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1_a.Location = New System.Drawing.Point(120, 27)
        Me.Label1_a.Name = "Label1_a"
        Me.Label1_a.Size = New System.Drawing.Size(158, 20)
        Me.Label1_a.TabIndex = 10
        Me.Label1_a.Text = "Analysis Database"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 583)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Label1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.DatabasesToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1215, 23)
        Me.MenuStrip1.TabIndex = 15
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.CloseToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator9, Me.ConvertDbToUdbToolStripMenuItem, Me.ToolStripSeparator1, Me.ExtractAnalysisToFileToolStripMenuItem, Me.ImportAnalysisToolStripMenuItem, Me.ToolStripSeparator8, Me.WriteToPDFToolStripMenuItem, Me.WriteToCSVToolStripMenuItem, Me.ToolStripMenuItem5, Me.ToolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 19)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Enabled = False
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Enabled = False
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(264, 6)
        '
        'ConvertDbToUdbToolStripMenuItem
        '
        Me.ConvertDbToUdbToolStripMenuItem.Name = "ConvertDbToUdbToolStripMenuItem"
        Me.ConvertDbToUdbToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.ConvertDbToUdbToolStripMenuItem.Text = "Convert db to udb"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(264, 6)
        '
        'ExtractAnalysisToFileToolStripMenuItem
        '
        Me.ExtractAnalysisToFileToolStripMenuItem.Name = "ExtractAnalysisToFileToolStripMenuItem"
        Me.ExtractAnalysisToFileToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.ExtractAnalysisToFileToolStripMenuItem.Text = "Export Analysis"
        '
        'ImportAnalysisToolStripMenuItem
        '
        Me.ImportAnalysisToolStripMenuItem.Name = "ImportAnalysisToolStripMenuItem"
        Me.ImportAnalysisToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.ImportAnalysisToolStripMenuItem.Text = "Import Analysis"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(264, 6)
        '
        'WriteToPDFToolStripMenuItem
        '
        Me.WriteToPDFToolStripMenuItem.Enabled = False
        Me.WriteToPDFToolStripMenuItem.Name = "WriteToPDFToolStripMenuItem"
        Me.WriteToPDFToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.WriteToPDFToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.WriteToPDFToolStripMenuItem.Text = "Write to PDF"
        '
        'WriteToCSVToolStripMenuItem
        '
        Me.WriteToCSVToolStripMenuItem.Enabled = False
        Me.WriteToCSVToolStripMenuItem.Name = "WriteToCSVToolStripMenuItem"
        Me.WriteToCSVToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.WriteToCSVToolStripMenuItem.Text = "Write to CSV"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(267, 22)
        Me.ToolStripMenuItem5.Text = "Print Currently Shown Results"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(264, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'DatabasesToolStripMenuItem
        '
        Me.DatabasesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClickHereForAdviceToolStripMenuItem, Me.ToolStripSeparator4, Me.OldInsulationsToolStripMenuItem, Me.ToolStripSeparator5, Me.LadingsToolStripMenuItem, Me.GeneralTPSToolStripMenuItem, Me.ToolStripSeparator6, Me.StrengthModelsToolStripMenuItem, Me.ToolStripSeparator7, Me.PRVsToolStripMenuItem})
        Me.DatabasesToolStripMenuItem.Name = "DatabasesToolStripMenuItem"
        Me.DatabasesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.DatabasesToolStripMenuItem.Size = New System.Drawing.Size(72, 19)
        Me.DatabasesToolStripMenuItem.Text = "Resources"
        '
        'ClickHereForAdviceToolStripMenuItem
        '
        Me.ClickHereForAdviceToolStripMenuItem.Name = "ClickHereForAdviceToolStripMenuItem"
        Me.ClickHereForAdviceToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.ClickHereForAdviceToolStripMenuItem.Text = "Click here for Guidance"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(224, 6)
        '
        'OldInsulationsToolStripMenuItem
        '
        Me.OldInsulationsToolStripMenuItem.Name = "OldInsulationsToolStripMenuItem"
        Me.OldInsulationsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.OldInsulationsToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.OldInsulationsToolStripMenuItem.Text = "Ladings"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(224, 6)
        '
        'LadingsToolStripMenuItem
        '
        Me.LadingsToolStripMenuItem.Name = "LadingsToolStripMenuItem"
        Me.LadingsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D9), System.Windows.Forms.Keys)
        Me.LadingsToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.LadingsToolStripMenuItem.Text = "Basic TPS Models"
        '
        'GeneralTPSToolStripMenuItem
        '
        Me.GeneralTPSToolStripMenuItem.Name = "GeneralTPSToolStripMenuItem"
        Me.GeneralTPSToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.GeneralTPSToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.GeneralTPSToolStripMenuItem.Text = "Advanced TPS Models"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(224, 6)
        '
        'StrengthModelsToolStripMenuItem
        '
        Me.StrengthModelsToolStripMenuItem.Name = "StrengthModelsToolStripMenuItem"
        Me.StrengthModelsToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.StrengthModelsToolStripMenuItem.Text = "Advanced Strength Models"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(224, 6)
        '
        'PRVsToolStripMenuItem
        '
        Me.PRVsToolStripMenuItem.Name = "PRVsToolStripMenuItem"
        Me.PRVsToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.PRVsToolStripMenuItem.Text = "Advanced PRD Models"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UserInformationToolStripMenuItem, Me.ResolveLOCKFileIssueToolStripMenuItem, Me.PrinterFontToolStripMenuItem, Me.ToolStripSeparator3, Me.RunRegressionTestToolStripMenuItem, Me.SendSelectedToRegressionToolStripMenuItem, Me.CalibrateValveToolStripMenuItem, Me.RunAllAnalysesToolStripMenuItem, Me.SpecifyAsUnitTestToolStripMenuItem, Me.CleanRunDirectoryToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 19)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'UserInformationToolStripMenuItem
        '
        Me.UserInformationToolStripMenuItem.Name = "UserInformationToolStripMenuItem"
        Me.UserInformationToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.UserInformationToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.UserInformationToolStripMenuItem.Text = "User Information"
        '
        'ResolveLOCKFileIssueToolStripMenuItem
        '
        Me.ResolveLOCKFileIssueToolStripMenuItem.Name = "ResolveLOCKFileIssueToolStripMenuItem"
        Me.ResolveLOCKFileIssueToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.ResolveLOCKFileIssueToolStripMenuItem.Text = "Manage LOCK Files"
        '
        'PrinterFontToolStripMenuItem
        '
        Me.PrinterFontToolStripMenuItem.Name = "PrinterFontToolStripMenuItem"
        Me.PrinterFontToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.PrinterFontToolStripMenuItem.Text = "Printer Font"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(254, 6)
        '
        'RunRegressionTestToolStripMenuItem
        '
        Me.RunRegressionTestToolStripMenuItem.Name = "RunRegressionTestToolStripMenuItem"
        Me.RunRegressionTestToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.RunRegressionTestToolStripMenuItem.Text = "Regression Testing"
        '
        'SendSelectedToRegressionToolStripMenuItem
        '
        Me.SendSelectedToRegressionToolStripMenuItem.Name = "SendSelectedToRegressionToolStripMenuItem"
        Me.SendSelectedToRegressionToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SendSelectedToRegressionToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.SendSelectedToRegressionToolStripMenuItem.Text = "Send Selected to Regression"
        '
        'CalibrateValveToolStripMenuItem
        '
        Me.CalibrateValveToolStripMenuItem.Name = "CalibrateValveToolStripMenuItem"
        Me.CalibrateValveToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.CalibrateValveToolStripMenuItem.Text = "Calibrate Valve"
        '
        'RunAllAnalysesToolStripMenuItem
        '
        Me.RunAllAnalysesToolStripMenuItem.Name = "RunAllAnalysesToolStripMenuItem"
        Me.RunAllAnalysesToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.RunAllAnalysesToolStripMenuItem.Text = "Run All Analyses"
        '
        'SpecifyAsUnitTestToolStripMenuItem
        '
        Me.SpecifyAsUnitTestToolStripMenuItem.Name = "SpecifyAsUnitTestToolStripMenuItem"
        Me.SpecifyAsUnitTestToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.SpecifyAsUnitTestToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.SpecifyAsUnitTestToolStripMenuItem.Text = "Specify as Unit Test"
        '
        'CleanRunDirectoryToolStripMenuItem
        '
        Me.CleanRunDirectoryToolStripMenuItem.Name = "CleanRunDirectoryToolStripMenuItem"
        Me.CleanRunDirectoryToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.CleanRunDirectoryToolStripMenuItem.Text = "Clean Run Directory"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 19)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(97, 290)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(342, 20)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Input Summary"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.MidnightBlue
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(12, 324)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(301, 49)
        Me.Button2.TabIndex = 18
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(19, 446)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(420, 20)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Output"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Silver
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 114)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Create and Delete Analyses"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Silver
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 206)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 78)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Edit Analyses"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(141, 527)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(137, 36)
        Me.Button1.TabIndex = 22
        Me.Button1.Text = "Plot Displayed Results"
        Me.ToolTip1.SetToolTip(Me.Button1, "Plot the results shown to the right")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Silver
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 485)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 78)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Analyze Results"
        '
        'ConfidenceButton
        '
        Me.ConfidenceButton.Enabled = False
        Me.ConfidenceButton.Location = New System.Drawing.Point(284, 527)
        Me.ConfidenceButton.Name = "ConfidenceButton"
        Me.ConfidenceButton.Size = New System.Drawing.Size(137, 36)
        Me.ConfidenceButton.TabIndex = 24
        Me.ConfidenceButton.Text = "Analyse Confidence"
        Me.ToolTip1.SetToolTip(Me.ConfidenceButton, "See how the most recent simulation compares to test coverage; observe when certai" &
        "n capabilities are activated.")
        Me.ConfidenceButton.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ReviewInputsButton
        '
        Me.ReviewInputsButton.Enabled = False
        Me.ReviewInputsButton.Location = New System.Drawing.Point(141, 485)
        Me.ReviewInputsButton.Name = "ReviewInputsButton"
        Me.ReviewInputsButton.Size = New System.Drawing.Size(137, 36)
        Me.ReviewInputsButton.TabIndex = 25
        Me.ReviewInputsButton.Text = "Review Input Details"
        Me.ToolTip1.SetToolTip(Me.ReviewInputsButton, "Inspect the input file written by this GUI for the BELVANEX Computational Module, wh" &
        "ich runs the calculations.")
        Me.ReviewInputsButton.UseVisualStyleBackColor = True
        '
        'BELVANEX_Advisor
        '
        Me.BELVANEX_Advisor.BackColor = System.Drawing.Color.Navy
        Me.BELVANEX_Advisor.ForeColor = System.Drawing.Color.White
        Me.BELVANEX_Advisor.Location = New System.Drawing.Point(319, 324)
        Me.BELVANEX_Advisor.Name = "BELVANEX_Advisor"
        Me.BELVANEX_Advisor.Size = New System.Drawing.Size(102, 34)
        Me.BELVANEX_Advisor.TabIndex = 54
        Me.BELVANEX_Advisor.Text = "Click for Guidance"
        Me.BELVANEX_Advisor.UseVisualStyleBackColor = False
        '
        'Main
        '
        Me.ToolTip1.IsBalloon = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1215, 614)
        Me.Controls.Add(Me.BELVANEX_Advisor)
        Me.Controls.Add(Me.ReviewInputsButton)
        Me.Controls.Add(Me.ConfidenceButton)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label1_a)
        Me.Controls.Add(Me.Command14)
        Me.Controls.Add(Me.Command11)
        Me.Controls.Add(Me.Command8)
        Me.Controls.Add(Me.Command7)
        Me.Controls.Add(Me.Command9)
        Me.Controls.Add(Me.Command10)
        Me.Controls.Add(Me.OutputRichTextBox)
        Me.Controls.Add(Me.InputSummaryRichTextBox)
        Me.Controls.Add(Me.Grid1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Main"
        Me.Text = "Main Window"
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Grid1 As System.Windows.Forms.DataGridView
    Friend WithEvents InputSummaryRichTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents OutputRichTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents Command10 As System.Windows.Forms.Button
    Friend WithEvents Command9 As System.Windows.Forms.Button
    Friend WithEvents Command7 As System.Windows.Forms.Button
    Friend WithEvents Command8 As System.Windows.Forms.Button
    Friend WithEvents Command11 As System.Windows.Forms.Button
    Friend WithEvents Command14 As System.Windows.Forms.Button
    Friend WithEvents Label1_a As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabasesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OldInsulationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneralTPSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LadingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserInformationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrinterFontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RunRegressionTestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendSelectedToRegressionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalibrateValveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StrengthModelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PRVsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunAllAnalysesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfidenceButton As System.Windows.Forms.Button
    Friend WithEvents ExtractAnalysisToFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SpecifyAsUnitTestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReviewInputsButton As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents CleanRunDirectoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WriteToPDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClickHereForAdviceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BELVANEX_Advisor As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents CloseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents ConvertDbToUdbToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ResolveLOCKFileIssueToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WriteToCSVToolStripMenuItem As ToolStripMenuItem
End Class
