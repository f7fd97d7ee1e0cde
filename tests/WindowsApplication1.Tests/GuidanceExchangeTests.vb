' The guidance window, Help > About, File > Export / Import Analysis and the conversion of old
' *.db files, started as the program starts them behind the licence check.
Public Class GuidanceExchangeTests

    ' ---- Click for Guidance ----

    ''' <summary>Opens the guidance window as the Click for Guidance buttons do (a topic, then the window).</summary>
    Private Function OpenGuidance(topic As String) As BELVANEX_Advisor
        ' The topic is set before Show, so it is already in place when the window loads and picks
        ' the tree node and first slide that the tests check.
        Dim f As New BELVANEX_Advisor
        f.currentTopic = topic
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub GuidanceOpensOnItsTopicAndTheTreeAndSlidesNavigate()
        StartBehindLicenceCheck()
        ' An install folder whose Main window topic has two slides.
        Dim install As String = CurDir() & "/install"
        ' The slides are copied into a fresh folder under the working directory, so that a second
        ' slide can be added without touching the install folder.
        For Each slide In System.IO.Directory.GetFiles(InstallDir & "/BELVANEX_Advisor", "*.PNG", System.IO.SearchOption.AllDirectories)
            ' Cutting off the InstallDir prefix keeps the relative path, so InstallDir &
            ' "/BELVANEX_Advisor/MainWindow/Slide1.PNG" is copied to install &
            ' "/BELVANEX_Advisor/MainWindow/Slide1.PNG".
            Dim copy As String = install & slide.Substring(InstallDir.Length)
            System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(copy))
            System.IO.File.Copy(slide, copy)
        Next
        ' Duplicating Slide1 as Slide2 gives the MainWindow topic a second slide, so that Next and
        ' Previous can be checked at both ends.
        System.IO.File.Copy(install & "/BELVANEX_Advisor/MainWindow/Slide1.PNG", install & "/BELVANEX_Advisor/MainWindow/Slide2.PNG")
        ' InstallDir is switched only after the loop, which still reads the shipped slides through
        ' the old value; from here on the window reads its slides from the copy.
        InstallDir = install

        Dim f As BELVANEX_Advisor = OpenGuidance("MainWindow")
        Try
            Assert.Equal("Getting Started in the Main Window", f.TV.SelectedNode.Text)
            Assert.NotNull(f.PictureBox1.Image)
            ' On the first slide only Next is enabled.
            Assert.True(f.NextSlide.Enabled)
            Assert.False(f.PreviousSlide.Enabled)

            Raise(f, "NextSlide_Click")
            Assert.EndsWith("Slide2.PNG", f.PictureBox1.ImageLocation)
            ' Slide2 is the last slide, so Next is disabled and the second Next leaves the image
            ' on Slide2.
            Assert.False(f.NextSlide.Enabled)
            Assert.True(f.PreviousSlide.Enabled)
            Raise(f, "NextSlide_Click")
            Assert.EndsWith("Slide2.PNG", f.PictureBox1.ImageLocation)
            Raise(f, "PreviousSlide_Click")
            Assert.EndsWith("Slide1.PNG", f.PictureBox1.ImageLocation)

            ' A topic picked in the tree shows its own first slide.
            Raise(f, "NextSlide_Click")
            ' Next was raised just before, so the checks below show that a new topic restarts at
            ' Slide1 with Previous disabled. The node is found by its text under its parent, and
            ' setting SelectedNode alone is expected to switch currentTopic to StrengthEditing.
            f.TV.SelectedNode = f.TV.Nodes.Cast(Of Windows.Forms.TreeNode)().
                Single(Function(n) n.Text = "Editing Individual Resources").Nodes.Cast(Of Windows.Forms.TreeNode)().
                Single(Function(n) n.Text = "Strength Model Editing Window")
            Assert.Equal("StrengthEditing", f.currentTopic)
            Assert.Contains("StrengthEditing", f.PictureBox1.ImageLocation)
            Assert.EndsWith("Slide1.PNG", f.PictureBox1.ImageLocation)
            Assert.False(f.PreviousSlide.Enabled)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub GuidanceForATopicWithoutSlidesOpensOnTheOverview()
        StartBehindLicenceCheck()
        ' The species manager's button names a topic the window does not have.
        Dim f As BELVANEX_Advisor = OpenGuidance("SpeciesResourceManager")
        Try
            ' An unknown topic falls back to the BELVANEX_Advisor topic, whose tree node is the
            ' overview, with a slide loaded.
            Assert.Equal("BELVANEX_Advisor", f.currentTopic)
            Assert.Equal("Big Picture Overview", f.TV.SelectedNode.Text)
            Assert.NotNull(f.PictureBox1.Image)
        Finally
            f.Close()
        End Try
    End Sub

    ' ---- Help > About ----

    <Fact>
    Public Sub AboutShowsTheRelease()
        StartBehindLicenceCheck()
        Dim a As About = WindowsApplication1.My.MyProject.Forms.About
        a.Show()
        Try
            Assert.Equal("Release 5.11", a.ReleaseLabel.Text)
            Assert.Equal("Version " & Version, a.VersionLabel.Text)
            Assert.Equal("Copyright " & Copyright, a.CopyrightLabel.Text)
        Finally
            a.Close()
        End Try
    End Sub

    ' ---- File > Export Analysis / Import Analysis ----

    ''' <summary>The shipped analysis, given an advanced TPS, a strength model and a PRV model.</summary>
    Private Sub ShippedAnalysisWithAllModels()
        OpenShippedDatabase()
        ' Each array is resized to hold index 1, with element 0 left empty, and each count is set
        ' to 1 so that lookups by name see exactly one model of each kind.
        NumTPS = 1 : ReDim TPS(1) : TPS(1) = New TPSClass
        ' AddComp with an empty name gives the TPS one component, which the import test checks
        ' with Assert.Single.
        TPS(1).Name = "Wrap" : TPS(1).LIBRARY_or_LIST = "LIST" : TPS(1).AddComp("", 0)
        NumStrength = 1 : ReDim Strength(1) : Strength(1) = New StrengthModel : Strength(1).Name = "Strong"
        NumPRVs = 1 : ReDim PRVs(1) : PRVs(1) = New PRV : PRVs(1).Name = "Valve"
        ' Analysis 1 names all three models, so exporting it has to bring each of them into the
        ' file.
        With RunDatabase(1)
            .TPSName = "Wrap" : .StrengthModelName = "Strong" : .PRVModelName = "Valve"
        End With
        ' CurrentDBID picks analysis 1 as the one that ExportAnalysis writes.
        CurrentDBID = 1
    End Sub

    <Fact>
    Public Sub ExportWritesTheAnalysisWithItsModels()
        ShippedAnalysisWithAllModels()
        MainWindow().ExportAnalysis(CurDir() & "/out.AFT")
        Dim lines As String() = System.IO.File.ReadAllLines(CurDir() & "/out.AFT")
        ' Only the section marker lines are kept, so the array comparison checks both which
        ' sections are written and their order: the analysis first, then its lading, both TPS
        ' forms, the strength model and the PRV model.
        Dim markers = lines.Where(Function(l) l.StartsWith("$IMPORT_")).ToArray()
        Assert.Equal({"$IMPORT_Analysis", "$IMPORT_Lading", "$IMPORT_TPS", "$IMPORT_Legacy_TPS", "$IMPORT_Strength_Model", "$IMPORT_PRV_Model"}, markers)
        ' Each name must appear as a whole line of the file: the analysis, the lading, the TPS,
        ' the insulation, the strength model and the PRV.
        For Each name In {"Butane_Example", "Butane", "Wrap", "Example 1", "Strong", "Valve"}
            Assert.Contains(name, lines)
        Next
        Assert.False(GlobalErrors.HasError)
    End Sub

    <Fact>
    Public Sub ImportAddsThePrefixedAnalysisReferringToItsPrefixedModels()
        ShippedAnalysisWithAllModels()
        Dim file As String = CurDir() & "/out.AFT"
        MainWindow().ExportAnalysis(file)
        Dim opts As ImportOptions = WindowsApplication1.My.MyProject.Forms.ImportOptions
        opts.FileNameText.Text = file
        ' With the prefix Imp, each imported name becomes Imp_ plus the original name, e.g. Butane
        ' becomes Imp_Butane.
        opts.PreFixText.Text = "Imp"
        ' OK copies the text boxes into _FileName and _PreFix, which are then passed to
        ' ImportAnalysis.
        Raise(opts, "OK_Click")
        MainWindow().ImportAnalysis(opts._FileName, opts._PreFix)

        ' One analysis was loaded before, so the imported one is number 2.
        Assert.Equal(2, NumDatabase)
        With RunDatabase(2)
            Assert.Equal("Imp_Butane_Example", .Name)
            Assert.Equal("Imp_Butane", .LadingName)
            Assert.Equal("Imp_Example 1", .InsulationName)
            Assert.Equal("Imp_Wrap", .TPSName)
            Assert.Equal("Imp_Strong", .StrengthModelName)
            Assert.Equal("Imp_Valve", .PRVModelName)
            ' Each prefixed reference must resolve, so the import added every model under its new
            ' name rather than only renaming the references in the analysis.
            Assert.True(FindLading(.LadingName) > 0)
            Assert.True(FindInsulation(.InsulationName) > 0)
            Assert.Single(TPS(GetTPSID(.TPSName)).Components)
            Assert.True(GetStrengthModelID(.StrengthModelName) > 0)
            Assert.True(GetPRVModelID(.PRVModelName) > 0)
        End With
        ' The originals stay as they were.
        Assert.Equal("Butane", RunDatabase(1).LadingName)
        ' The shipped Butane plus Imp_Butane make two ladings, which shows the import adds and
        ' does not replace.
        Assert.Equal(2, NumLading)
        Assert.False(GlobalErrors.HasError)
    End Sub

    <Fact>
    Public Sub ImportCancelledOrWithoutModelsChangesOnlyWhatTheFileHolds()
        OpenShippedDatabase()
        CurrentDBID = 1
        Dim file As String = CurDir() & "/plain.AFT"
        ' OpenShippedDatabase alone gives analysis 1 no strength or PRV model, so this file
        ' carries no such sections.
        MainWindow().ExportAnalysis(file)

        ' Cancel leaves no file name: nothing is imported.
        Dim opts As ImportOptions = WindowsApplication1.My.MyProject.Forms.ImportOptions
        opts.FileNameText.Text = file
        Raise(opts, "Cancel_Click")
        MainWindow().ImportAnalysis(opts._FileName, opts._PreFix)
        Assert.Equal(1, NumDatabase)

        ' An analysis without TPS, strength or PRV models keeps those references as they were.
        MainWindow().ImportAnalysis(file, "B")
        Assert.Equal(2, NumDatabase)
        Assert.Equal("B_Butane", RunDatabase(2).LadingName)
        Assert.Equal(RunDatabase(1).TPSName, RunDatabase(2).TPSName)
        Assert.Equal("", RunDatabase(2).StrengthModelName)
        Assert.Equal("", RunDatabase(2).PRVModelName)
    End Sub

    ' ---- File > Convert db to udb, and the start with old *.db files ----

    ''' <summary>
    ''' Writes old *.db files into the working folder (the user files folder) with the program's
    ''' own writers, from the shipped database plus an advanced TPS kept as a library of layers,
    ''' then clears the loaded data. Insulations.db has a format the program no longer writes.
    ''' </summary>
    Private Sub WriteOldDbFiles(ParamArray names As String())
        OpenShippedDatabase()
        ' One raw material, one component and a TPS that uses that component by name are set up
        ' before writing, so that TPS.db holds a TPS whose layer can be matched after the
        ' conversion.
        NumTPS_RawMat = 1 : ReDim TPS_RawMat(1) : TPS_RawMat(1) = New TPS_RawMatClass : TPS_RawMat(1).Name = "Old steel"
        NumTPS_Component = 1 : ReDim TPS_Component(1) : TPS_Component(1) = New TPS_ComponentClass : TPS_Component(1).Name = "Old layer"
        NumTPS = 1 : ReDim TPS(1) : TPS(1) = New TPSClass : TPS(1).Name = "Old TPS" : TPS(1).AddComp("Old layer", 0)
        For Each name In names
            Select Case name
                ' Each IO_ routine called with 2 writes the loaded data to its own old file, just
                ' as IO_UnifiedDatabaseFile uses 2 to save and 1 to open.
                Case "Ladings.db" : IO_LadingDataFile(2)
                Case "Insulations.db"
                    ' The single entry here is named Old insulation, which the conversion test
                    ' looks up afterwards.
                    System.IO.File.WriteAllLines(name, {"2004_002", "1", "$NewEntry", "2004_002", "Old insulation",
                        "4", "2", "2", "2", "1", "0.5", "0.02", "0.0001", "0", "2", "234", "1", "0", "1", "1"})
                Case "TPS.db" : IO_TPSDataFile(2, False)
                Case "StrengthModel.db" : IO_StrengthDatabaseFile(2, False)
                Case "PRV.db" : IO_PRVDatabaseFile(2, False)
                Case "Species.db" : IO_SpeciesDataFile(2)
                Case "Analyses.db" : IO_RunDatabaseFile(2)
                Case "Regression.db" : IO_RegressionDatabaseFile(2)
            End Select
        Next
        ' The loaded data is cleared after writing, so anything found later must have been read
        ' back from the files.
        MainWindow().ZeroOutData()
    End Sub

    Private ReadOnly AllDbFiles As String() = {"Ladings.db", "Insulations.db", "TPS.db", "StrengthModel.db", "PRV.db", "Species.db", "Analyses.db", "Regression.db"}

    <Fact>
    Public Sub ConvertDbToUdbWritesTheUdbAndMovesTheDbFiles()
        WriteOldDbFiles(AllDbFiles)
        Dim conv As New Conversion_db_2_udb
        conv.Show()
        Try
            Raise(conv, "Button_Convert_Click")
            ' The new .udb path and the backup folder are read from the form's text boxes after
            ' the click.
            Dim udb As String = conv.TextBox_newUDBfile.Text
            Dim backup As String = conv.TextBox_Dir_dbBackup.Text
            For Each name In AllDbFiles
                ' Each old file must be moved, not copied: it is gone from the user folder and
                ' present in the backup folder.
                Assert.False(System.IO.File.Exists(UserDir & "/" & name), name)
                Assert.True(System.IO.File.Exists(backup & "/" & name), name)
            Next
            ' No analysis stays loaded after the conversion, and the lock file next to the .udb is
            ' removed.
            Assert.Equal(0, NumDatabase)
            Assert.False(System.IO.File.Exists(udb & "_BELVANEX_LOCK"))

            ' Opening the written .udb with mode 1 shows that the data from the old files arrived.
            IO_UnifiedDatabaseFile(udb, 1)
            Assert.Equal("Butane_Example", RunDatabase(1).Name)
            Assert.True(FindLading("Butane") > 0)
            Assert.True(FindInsulation("Old insulation") > 0)
            ' The TPS that was written with a library of layers comes back as a LIST whose single
            ' component is that layer, matched by name.
            Assert.Equal("LIST", TPS(GetTPSID("Old TPS")).LIBRARY_or_LIST)
            Assert.Equal("Old layer", TPS(GetTPSID("Old TPS")).Components.Single().Name)
            Assert.False(GlobalErrors.HasError)
        Finally
            conv.Close()
        End Try
    End Sub

    <Fact>
    Public Sub StartWithAnIncompleteDbSetReadsAndMovesOnlyThoseFiles()
        WriteOldDbFiles("Ladings.db", "Analyses.db")
        ' The steps the start takes when the user files folder holds old *.db files.
        Dim util As New Conversion_db_2_udb_Utilities
        ' Only Ladings.db and Analyses.db exist, so 2 files are counted.
        util.Count_db_files(UserDir)
        Assert.Equal(2, util.numThatExist)
        ' The six missing files are numbered in order, Insulations.db first and Regression.db
        ' sixth, and the files that are present are left out.
        Dim msg As String = util.message_NotAll_db_FilesArePresent(util.AutoGenBackupDir(UserDir))
        Assert.Contains("1.  Insulations.db", msg)
        Assert.Contains("6.  Regression.db", msg)
        Assert.DoesNotContain("Ladings.db", msg)

        ' Reading each present file on its own and then converting the TPS data loads one analysis
        ' and the lading; no insulation is read because Insulations.db is absent.
        util.Open_Each_db_File_Separately()
        util.ConvertTPSdata()
        Assert.Equal(1, NumDatabase)
        Assert.True(FindLading("Butane") > 0)
        Assert.Equal(0, NumInsulation)

        util.Backup_db_Files(util.AutoGenBackupDir(UserDir))
        ' The file name is appended directly to the backup path, so the path returned by
        ' AutoGenBackupDir already ends in a separator.
        Assert.True(System.IO.File.Exists(util.AutoGenBackupDir(UserDir) & "Ladings.db"))
        Assert.True(System.IO.File.Exists(util.AutoGenBackupDir(UserDir) & "Analyses.db"))
        ' Backing up moves the files, so the original is gone from the user folder.
        Assert.False(System.IO.File.Exists(UserDir & "/Ladings.db"))
        Assert.False(GlobalErrors.HasError)
    End Sub
End Class
