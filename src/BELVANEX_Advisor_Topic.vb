' Holds a tree of help topics, each with slide image paths and index-aligned user-manual label,
' section and link lists. Topics are built top-down with AddSubTopic, searched depth-first by
' folder or display name, and mirrored into a tree view by AddMyselfToTree.
Option Explicit On
Public Class BELVANEX_Advisor_Topic
    Public PNGfiles As New List(Of String)
    Public DisplayName As String
    Public PowerPointHome As String
    Public PowerPointSubDir As String  ' Each topic has a folder under the Files folder which has png files for a slide and sub-folders
    Public SubTopics As New List(Of BELVANEX_Advisor_Topic)
    Public UserManualLabel As New List(Of String)
    Public UserManualSection As New List(Of String)
    Public UserManualLink As New List(Of String)

    Public Sub New(_DisplayName As String, _PowerPointHome As String, _PowerPointSubDir As String)
        PowerPointHome = _PowerPointHome
        PowerPointSubDir = _PowerPointSubDir
        DisplayName = _DisplayName
        ' NONE marks a topic without a slide folder, leaving PNGfiles empty.
        If PowerPointSubDir <> "NONE" Then
            ' Populate the png list
            Dim PNGList(0) As String
            ' Home and subfolder are joined by plain concatenation, with no separator inserted.
            Dim PNGHome As String = PowerPointHome & PowerPointSubDir
            PNGList = System.IO.Directory.GetFiles(PNGHome)
            ' Only the number of files found is used, so a folder holding three files of any names
            ' yields Slide1.PNG, Slide2.PNG and Slide3.PNG.
            For i = 0 To PNGList.Count - 1
                Dim PNGd As String = PNGHome & "\Slide" & i + 1 & ".PNG"
                PNGfiles.Add(PNGd)

            Next
        End If
    End Sub
    ''' <summary>
    ''' An unknown section name changes nothing, so the three lists stay the same length and aligned
    ''' by index.
    ''' </summary>
    Public Sub AddUserManualLink(SectionNameInUsersManual As String, TOC As Dictionary(Of String, List(Of String)))
        If TOC.Keys.Contains(SectionNameInUsersManual) Then
            UserManualLabel.Add(SectionNameInUsersManual) ' This is the display label on the screen
        Else
            Exit Sub
        End If

        ' The first string of the TOC entry serves as both the stored section and the PDF named
        ' destination.
        UserManualSection.Add(TOC(SectionNameInUsersManual)(0))
        UserManualLink.Add("www.manualhost.example/UsersManual_" & General.ReleaseUnderscores & ".pdf#nameddest=" & TOC(SectionNameInUsersManual)(0))

        Exit Sub
    End Sub
    Public Function GetTopicBasedOnSubDir(subDir As String) As BELVANEX_Advisor_Topic
        ' The topic is checked before its children and the first match wins, so a later duplicate
        ' is never returned.
        If subDir = PowerPointSubDir Then Return Me
        For i = 0 To SubTopics.Count - 1
            Dim lResult As BELVANEX_Advisor_Topic = SubTopics(i).GetTopicBasedOnSubDir(subDir)
            If lResult IsNot Nothing Then Return lResult
        Next
        Return Nothing
    End Function
    Public Function GetTopicBasedOnDisplayName(display As String) As BELVANEX_Advisor_Topic
        If display = DisplayName Then Return Me
        For i = 0 To SubTopics.Count - 1
            Dim lResult As BELVANEX_Advisor_Topic = SubTopics(i).GetTopicBasedOnDisplayName(display)
            If lResult IsNot Nothing Then Return lResult
        Next
        Return Nothing
    End Function
    Public Function AddSubTopic(_DisplayName As String, _PowerPointHome As String, _PowerPointSubDir As String) As BELVANEX_Advisor_Topic
        Dim output As BELVANEX_Advisor_Topic
        output = New BELVANEX_Advisor_Topic(_DisplayName, _PowerPointHome, _PowerPointSubDir)
        SubTopics.Add(output)
        Return output
    End Function
    ''' <summary>
    ''' Each call appends one node and recurses into that new node, so the nesting matches
    ''' SubTopics.
    ''' </summary>
    Public Sub AddMyselfToTree(ByRef TVnodes As Windows.Forms.TreeNodeCollection)

        TVnodes.Add(New Windows.Forms.TreeNode(DisplayName))
        If SubTopics.Count > 0 Then
            For Each tt In SubTopics
                tt.AddMyselfToTree(TVnodes(TVnodes.Count - 1).Nodes)
            Next
        End If

    End Sub
End Class
