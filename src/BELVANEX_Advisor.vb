Public Class BELVANEX_Advisor

    Dim currentSlide As Integer
    ''' <summary>
    ''' Holds a PowerPointSubDir, not a display name. If it matches no topic at load, which includes
    ''' the empty string set in New, the form falls back to "BELVANEX_Advisor".
    ''' </summary>
    Public currentTopic As String
    Private PowerPointHome As String
    Dim myTopics As New List(Of BELVANEX_Advisor_Topic)
    Private UserManual As String
    ''' <summary>
    ''' Keyed by the second braced field of each UsersManual.out line; each value lists the first
    ''' braced field of every line with that key, in file order.
    ''' </summary>
    Private TOC As New Dictionary(Of String, List(Of String))


    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Fill TOC first: every AddUserManualLink call below is handed TOC, so it must already
        ' hold the table of contents.
        GetLatexManualTOC()


        ' Add any initialization after the InitializeComponent() call.

        currentTopic = ""
        PowerPointHome = InstallDir & "\BELVANEX_Advisor\"
        UserManual = "D:/User/Example/UsersManual.pdf"

        ' This subdir is the fallback topic chosen in BELVANEX_Advisor_Load.
        myTopics.Add(New BELVANEX_Advisor_Topic("Big Picture Overview", PowerPointHome, "BELVANEX_Advisor"))

        myTopics.Add(New BELVANEX_Advisor_Topic("Getting Started in the Main Window", PowerPointHome, "MainWindow"))
        myTopics.Last.AddUserManualLink("Creating and Running BELVANEX Simulations", TOC)
        myTopics.Last.AddUserManualLink("The Scope and Interaction of BELVANEX's Models", TOC)
        myTopics.Last.AddUserManualLink("Tutorial 1: A Simple Analysis", TOC)

        myTopics.Add(New BELVANEX_Advisor_Topic("Major Resource Choices", PowerPointHome, "MajorResourceChoices"))
        myTopics.Last.AddUserManualLink("Guidance for High-Level Choices", TOC)

        ' Several parents share "DefaultMessage". GetTopicObj searches by subdir and stops at the
        ' first root that returns a match, so currentTopic alone cannot tell these parents apart.
        myTopics.Add(New BELVANEX_Advisor_Topic("Resource Managers", PowerPointHome, "DefaultMessage"))
        With myTopics.Last
            .AddSubTopic("Lading Resource Manager", PowerPointHome, "LadingResourceManager")
            .AddSubTopic("Legacy TPS Resource Manager", PowerPointHome, "LegacyTPSResourceManager")
            .AddSubTopic("Strength Resource Manager", PowerPointHome, "StrengthResourceManager")
            .AddSubTopic("PRD Resource Manager", PowerPointHome, "PRDResourceManager")
        End With
        ' The SubTopics indices here follow the order of the AddSubTopic calls above. Reordering
        ' one list without the other attaches links to the wrong window.
        myTopics.Last.SubTopics(0).AddUserManualLink("Setup Lading Window", TOC)
        myTopics.Last.SubTopics(1).AddUserManualLink("Managing the Basic TPS Model Resource List", TOC)
        myTopics.Last.SubTopics(2).AddUserManualLink("BELVANEX's Basic Strength and Failure Model", TOC)
        myTopics.Last.SubTopics(3).AddUserManualLink("Managing Advanced PRD Model Resources", TOC)

        myTopics.Add(New BELVANEX_Advisor_Topic("Editing Individual Resources", PowerPointHome, "DefaultMessage"))
        With myTopics.Last
            .AddSubTopic("Lading Properties Window", PowerPointHome, "LadingEditing")
            .AddSubTopic("PRV Editing Window", PowerPointHome, "PRVEditing")
            .AddSubTopic("Strength Model Editing Window", PowerPointHome, "StrengthEditing")
        End With
        myTopics.Last.SubTopics(0).AddUserManualLink("Setup Lading Window", TOC)
        myTopics.Last.SubTopics(1).AddUserManualLink("BELVANEX's Advanced PRD Model", TOC)
        myTopics.Last.SubTopics(2).AddUserManualLink("BELVANEX's Advanced Strength and Failure Model", TOC)


        ' This is still "Editing Individual Resources", so both TPS branches nest under it.
        With myTopics.Last
            'Create two topics that both depend on the TPS info. We handle this distinction in the 
            'editing tool selection topic
            Dim GeneralizedTPS As BELVANEX_Advisor_Topic = .AddSubTopic("Setting up a Generalized TPS Model", PowerPointHome, "DefaultMessage")
            Dim BasicTPS As BELVANEX_Advisor_Topic = .AddSubTopic("Choosing a Basic TPS Model", PowerPointHome, "DefaultMessage")

            'Te generalized and simplified are the same, but can highlight different user's manual sections
            With GeneralizedTPS
                .AddSubTopic("Adding and specifying layers", PowerPointHome, "GeneralTPSEditing_Main")
                .AddSubTopic("Specifics of a layer", PowerPointHome, "GeneralTPSEditing_Component")
                .AddSubTopic("Specifying conductivity", PowerPointHome, "GeneralTPSEditing_RawMat")
                .SubTopics(0).AddUserManualLink("Using the Bulk Materials Editing Window", TOC)
                .SubTopics(0).AddUserManualLink("Heat Transfer Assumptions", TOC)
                .SubTopics(1).AddUserManualLink("Using the Advanced TPS Setup Window", TOC)
                .SubTopics(1).AddUserManualLink("Heat Transfer Assumptions", TOC)
                .SubTopics(2).AddUserManualLink("Using the Edit TPS Layer Window", TOC)
                .SubTopics(2).AddUserManualLink("Heat Transfer Assumptions", TOC)
            End With

            With BasicTPS
                .AddSubTopic("Six Basic Configurations", PowerPointHome, "LegacyTPSEditing")
                .SubTopics(0).AddUserManualLink("Basic or Advanced TPS Model?", TOC)
                .SubTopics(0).AddUserManualLink("BELVANEX's Basic TPS Model", TOC)
            End With
        End With

        myTopics.Add(New BELVANEX_Advisor_Topic("4-Step Analysis Setup", PowerPointHome, "DefaultMessage"))
        With myTopics.Last
            .AddSubTopic("Analysis Setup", PowerPointHome, "FourEditingWindows_Step1")
            .AddSubTopic("Tank Setup", PowerPointHome, "FourEditingWindows_Step2")
            .AddSubTopic("TPS Setup", PowerPointHome, "FourEditingWindows_Step3")
            .AddSubTopic("Lading Setup", PowerPointHome, "FourEditingWindows_Step4")
        End With
        myTopics.Last.SubTopics(0).AddUserManualLink("Edit Analysis Conditions Window", TOC)
        myTopics.Last.SubTopics(1).AddUserManualLink("Edit Tank Car Properties Window", TOC)
        myTopics.Last.SubTopics(2).AddUserManualLink("Select TPS Window", TOC)
        myTopics.Last.SubTopics(3).AddUserManualLink("Setup Lading Window", TOC)


        'Display all of the PowerPoints in a treeview
        For Each Topic In myTopics
            Topic.AddMyselfToTree(TV.Nodes)
        Next Topic

    End Sub
    ''' <summary>
    ''' Each outer "{" opens a new entry, and characters are kept until its matching "}". An inner
    ''' braced group and the text before it in that entry are dropped. Example: "\contentsline {section}{\numberline {1.1}Title}{8}{section.1.1}"
    ''' gives "section", "Title", "8", "section.1.1". The subsubsection sample line
    ''' gives "subsubsection", its title, "17", "chapter*.8". An input with no "{" gives an empty
    ''' list.
    ''' </summary>
    Private Function GetBracedStrings(instr) As List(Of String)
        'For a given string instr, returns a list of elements that include at least the open bracket
        'If the user's manual has a subsubsection that spans multiple lines, this algorithm will find it
        'This being said, it's brittle -- weird text will likely cause a crash/incorrect behavior.
        Dim depth As Integer
        Dim results As New List(Of String)
        Dim thischar As String
        For i = 0 To Len(instr) - 1
            thischar = instr.substring(i, 1)
            If thischar = "{" Then
                depth += 1
            End If
            If thischar = "}" Then
                depth = Math.Max(depth - 1, 0)
            End If
            If depth > 0 Then
                If thischar = "{" Then
                    If depth = 1 Then results.Add("")
                ElseIf thischar = "}" Then
                    results(results.Count - 1) = ""
                Else
                    results(results.Count - 1) += thischar
                End If
            End If
        Next
        Return results
    End Function
    Private Sub GetLatexManualTOC()
        'Populate TOC with the table of contents from InstallDir&"\UsersManual.out
        'The table is small, so *don't* do this iteratively, just load the whole table into memory
        Dim FileUnit As Integer = GlobalErrors.Open_File_GetUnitID(InstallDir & "\UsersManual.out", 1, "", "", "")
        ' A unit of 0 is treated as no file. TOC stays empty and the topics are still built.
        If FileUnit = 0 Then
            Exit Sub
        End If

        'We know that the output file, UsersManual.out, has lines of the form:
        '\contentsline {chapter}{\numberline {1}The Scope and Interaction of BELVANEX's Models}{8}{chapter.1}
        '\contentsline {section}{\numberline {1.1}BELVANEX's Motivation - A Multi-Physics Analysis Platform}{8}{section.1.1}
        '\contentsline {section}{\numberline {1.4}Navigating BELVANEX - The Two Central Windows of Interest}{15}{section.1.4}
        '\contentsline {subsection}{\numberline {1.4.1}The BELVANEX Main Window}{15}{subsection.1.4.1}
        '\contentsline {subsubsection}{Creating and Running BELVANEX Simulations}{17}{chapter*.8}

        'Run through the .out file, adding TOC(section)=subsection if the section exists already, otherwise adding:
        '   TOC(section) = List(of string) which contains subsection.
        'Since we don't know, a'priori how many lines the toplevel subsubsection spans, we use a parsing function


        Dim L As String
        Dim tmplist As List(Of String)
        Dim Section As String
        Dim SubSection As String
        Do While Not EOF(FileUnit)
            L = LineInput(FileUnit)
            tmplist = GetBracedStrings(L)

            ' Every line must yield at least four braced fields, or indexing fails. Each line is
            ' keyed by its title, and the stored value is its named destination, such as
            ' "section.1.1" or "chapter*.8".
            Section = tmplist(1)
            SubSection = tmplist(3)
            ' A repeated key appends to its list instead of replacing it.
            If Not TOC.Keys.Contains(Section) Then
                ' it's a new "section" field -- create a list of 1
                Dim mylist As New List(Of String)
                mylist.Add(SubSection)
                TOC.Add(Section, mylist)
            Else
                TOC(Section).Add(SubSection)
            End If
        Loop

        GlobalErrors.Close_File_WithUnitID(FileUnit)

    End Sub

    Private Sub BELVANEX_Advisor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Ensure that everything smooth as an application launch. Namely, we find the current PowerPoint
        'the PictureBox for the PowerPoint "PowerPointHome" & currenSlide, then we enable the right buttons
        'and load the PowerPoint in the Treeview.
        Me.Location = Main.Location
        ' Sizes the form from the controls. Example: 452 + 890 + 30 = 1372 wide, and 911 + 57 + 50
        ' = 1018 high.
        Me.Width = PictureBox1.Location.X + PictureBox1.Width + 30
        Me.Height = Button1.Location.Y + Button1.Height + 50

        ' currentSlide is only reset when the requested topic is not found. Otherwise its existing
        ' value is used.
        If GetTopicObj(currentTopic) Is Nothing Then
            currentTopic = "BELVANEX_Advisor"
            currentSlide = 0
        End If

        TV.ExpandAll()
        updateEnableAndSlide(GetTopicObj(currentTopic))
    End Sub

    Private Function GetTopicObj(ByRef _PowerPointSubDir As String) As BELVANEX_Advisor_Topic
        For i = 0 To myTopics.Count - 1
            Dim TopicObj As BELVANEX_Advisor_Topic = myTopics(i).GetTopicBasedOnSubDir(_PowerPointSubDir)
            If TopicObj IsNot Nothing Then
                Return TopicObj
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' On a match whose PowerPointSubDir is not "NONE", this also sets currentTopic.
    ''' </summary>
    Private Function GetTopicObj_FromDisplayName(ByRef _DisplayName As String) As BELVANEX_Advisor_Topic
        Dim tmpTopicObj As BELVANEX_Advisor_Topic
        For i = 0 To myTopics.Count - 1
            tmpTopicObj = myTopics(i).GetTopicBasedOnDisplayName(_DisplayName)
            If tmpTopicObj IsNot Nothing Then
                If tmpTopicObj.PowerPointSubDir <> "NONE" Then currentTopic = tmpTopicObj.PowerPointSubDir
                Return tmpTopicObj
            End If
        Next
        Return Nothing
    End Function

    Private Sub updateEnableAndSlide(ByRef TopicToDisplay As BELVANEX_Advisor_Topic)
        'We just clicked a treeview node, and double-checked that the node corresponds to a TopicToDisplay.
        'Now we enable the right number of slides, find the current slide, and load the slide.
        If TopicToDisplay Is Nothing Then
            Exit Sub
        End If

        With TopicToDisplay
            ' currentSlide must be a valid index into PNGfiles.
            ' Image.FromFile under Mono takes no backslash paths.
            PictureBox1.Load(.PNGfiles(currentSlide).Replace("\"c, System.IO.Path.DirectorySeparatorChar))
            ' Example: with 3 slides, slide 2 disables Next and slide 0 disables Previous.
            NextSlide.Enabled = (currentSlide < .PNGfiles.Count - 1)
            PreviousSlide.Enabled = (currentSlide > 0)


            'Select the matching node in the treeview
            For i = 0 To TV.Nodes.Count - 1
                If TV.Nodes(i).Text = TopicToDisplay.DisplayName Then
                    TV.SelectedNode = TV.Nodes(i)
                End If
                For j = 0 To TV.Nodes(i).Nodes.Count - 1
                    If TV.Nodes(i).Nodes(j).Text = TopicToDisplay.DisplayName Then
                        TV.SelectedNode = TV.Nodes(i).Nodes(j)
                    End If
                    For k = 0 To TV.Nodes(i).Nodes(j).Nodes.Count - 1
                        If TV.Nodes(i).Nodes(j).Nodes(k).Text = TopicToDisplay.DisplayName Then
                            TV.SelectedNode = TV.Nodes(i).Nodes(j).Nodes(k)
                        End If
                    Next
                Next

            Next

            'Append with user's manual links
            ListBoxManual.Items.Clear()
            ' List order must match UserManualLink, because ListBoxManual_Click uses the list
            ' index to pick the link.
            For i = 0 To .UserManualLabel.Count - 1
                Dim UMS As String = .UserManualSection(i).Replace("chapter.", "Chapter ")
                ' The replacements are case-sensitive, so their order matters. "subsection.1.4.1"
                ' becomes "subSection 1.4.1" here, then "Subsection 1.4.1" on the next line.
                ' "subsubsection.x" becomes "subsubSection x", then "subSubsection x", then
                ' "Subsubsection x".
                UMS = UMS.Replace("section.", "Section ")
                UMS = UMS.Replace("subSection", "Subsection")
                UMS = UMS.Replace("subSubsection", "Subsubsection")
                ListBoxManual.Items.Add(UMS)
            Next

        End With

    End Sub

    Private Sub PreviousSlide_Click(sender As Object, e As EventArgs) Handles PreviousSlide.Click
        currentSlide -= 1
        ' Clamps at the first slide.
        currentSlide = Math.Max(currentSlide, 0)
        updateEnableAndSlide(GetTopicObj(currentTopic))
    End Sub

    Private Sub NextSlide_Click(sender As Object, e As EventArgs) Handles NextSlide.Click
        currentSlide += 1
        ' Clamps at the last slide of the current topic.
        currentSlide = Math.Min(currentSlide, GetTopicObj(currentTopic).PNGfiles.Count - 1)
        updateEnableAndSlide(GetTopicObj(currentTopic))
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TV.AfterSelect
        'User clicked on a node inside the treeview (visible on the bottom left)
        Dim tmpNode As TreeNode = TV.SelectedNode
        Dim tmpTopicDisplay As String = TV.SelectedNode.Text
        Dim tmpTopicObj As BELVANEX_Advisor_Topic = GetTopicObj_FromDisplayName(tmpTopicDisplay)
        If tmpTopicObj Is Nothing Then
            'Due to the tree structure, topics like "Creating BELVANEX Simulations" have no meaningful associated PowerPoint.
            'Since we have the redundent user's manual entries, we see all of these obscurely named sections and wind up here,
            'so we just ignore them.
            Exit Sub
        End If

        If tmpTopicObj.PowerPointSubDir = "NONE" Then
            'This one is an odd case, but the DefaultMessage points to "NONE". This is just a way to have them show up in 
            'The TOC structure of BELVANEX_Advisor without a corresponding PowerPoint. (They ARE user's manual sections...)
            Exit Sub
        End If
        ' A newly selected topic always starts at its first slide.
        currentTopic = tmpTopicObj.PowerPointSubDir
        currentSlide = 0
        updateEnableAndSlide(tmpTopicObj)
    End Sub

    Private Sub ListBoxManual_Click(sender As Object, e As EventArgs) Handles ListBoxManual.Click
        'User clicked on Listbox items which point to the User's Manual.
        Dim tmpNode As TreeNode = TV.SelectedNode
        Dim tmpTopicDisplay As String = TV.SelectedNode.Text
        Dim tmpTopicObj As BELVANEX_Advisor_Topic = GetTopicObj_FromDisplayName(tmpTopicDisplay)

        If tmpTopicObj Is Nothing Then
            'Due to the tree structure, topics like "Choosing a simulator" have no meaningful associated PowerPoint.
            'Since we have the redundent user's manual entries, we see all of these obscurely named sections and wind up here,
            'so we just ignore them.
            Exit Sub
        End If

        ' Ignores rows that have no matching link.
        If ListBoxManual.SelectedIndex > tmpTopicObj.UserManualLink.Count - 1 Then
            Exit Sub
        End If

        If ListBoxManual.SelectedIndex < 0 Then
            Exit Sub
        End If
        ' Opens the link with the shell's default handler for that file or URL.
        Process.Start(tmpTopicObj.UserManualLink(ListBoxManual.SelectedIndex))

    End Sub

    Private Sub ListBoxManual_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxManual.SelectedIndexChanged

    End Sub

End Class
