' Creates labels, numbers them, places them on the host form and keeps them in an indexed list,
' sending their clicks to the form's handler.
Imports System.Windows.Forms
Public Class LabelArray
    Inherits CollectionBase

    Private ReadOnly HostForm As ProductProperties_AddNew

    Public Sub ClickHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        MessageBox.Show("You have clicked label " & CStr(CType(sender, Label).Tag))
    End Sub

    Public Function AddNewLabel() As Label
        Dim AddedLabel As New Label()
        List.Add(AddedLabel)
        HostForm.Controls.Add(AddedLabel)
        ' Count already includes this label, so tags start at 1, and the label tagged n is at
        ' Item(n - 1).
        AddedLabel.Tag = Count
        AddHandler AddedLabel.Click, AddressOf HostForm.LabelClickHandler
        Return AddedLabel
    End Function

    Public Sub New(ByVal host As Form)
        MyBase.New()
        ' Throws InvalidCastException unless the host is a ProductProperties_AddNew.
        HostForm = CType(host, ProductProperties_AddNew)
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Integer) As Label
        Get
            Return CType(List.Item(Index), Label)
        End Get
    End Property
End Class
