''' <summary>
''' Lists the lock files (*_BELVANEX_LOCK) of the working folder with their owners, and deletes
''' the checked ones.
''' </summary>
Public Class Manage_LOCK_files

    Private Sub Manage_LOCK_files_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = Main.Location
        ListLockFiles()
    End Sub

    Private Sub ListLockFiles()
        Label_Folder.Text = "LOCK files in " & CurDir() & ".  Check the ones to delete."
        ListView_Locks.Items.Clear()
        For Each aFileName As String In My.Computer.FileSystem.GetFiles(CurDir(), FileIO.SearchOption.SearchTopLevelOnly, "*_BELVANEX_LOCK")
            ' Shown under the name of the file it locks; the Tag keeps the lock file itself.
            Dim Item As New ListViewItem(aFileName.Replace("_BELVANEX_LOCK", ""))
            Item.SubItems.Add(GlobalErrors.ReadLockFileContents(aFileName))
            Item.Tag = aFileName
            ListView_Locks.Items.Add(Item)
        Next
    End Sub

    Private Sub Button_Delete_Click(sender As Object, e As EventArgs) Handles Button_Delete.Click
        For Each Item As ListViewItem In ListView_Locks.CheckedItems
            If My.Computer.FileSystem.FileExists(Item.Tag) Then
                My.Computer.FileSystem.DeleteFile(Item.Tag)
            End If
        Next
        ListLockFiles()
    End Sub

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

End Class
