''' <summary>
''' Creates check boxes at run time on a ProductProperties_AddNew form. Each box is kept in this
''' collection, placed on the form and wired to the form's click handler.
''' </summary>
Public Class CheckBoxArray
    Inherits CollectionBase
    Private ReadOnly HostForm As ProductProperties_AddNew
    Public Function AddNewCheckBox() As CheckBox
        Dim W As New CheckBox
        List.Add(W)
        HostForm.Controls.Add(W)
        ' Count is read after List.Add, so the first box's Tag is 1: each Tag is its zero-based
        ' index plus one.
        W.Tag = Count
        AddHandler W.Click, AddressOf HostForm.CheckBoxClickHandler
        Return W
    End Function
    Public Sub New(ByVal host As Form)
        HostForm = CType(host, ProductProperties_AddNew)
    End Sub
    Default Public ReadOnly Property Item(ByVal Index As Integer) As CheckBox
        Get
            Return CType(List(Index), CheckBox)
        End Get
    End Property
End Class
