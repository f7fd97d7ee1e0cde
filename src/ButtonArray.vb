' Keeps an indexed list of buttons, adding each to both the list and the host form's controls and
' wiring its Click to one of two form handlers.
Option Explicit On

Public Class ButtonArray
    Inherits System.Collections.CollectionBase
    Private ReadOnly HostForm As ProductProperties_AddNew
    Public Function AddNewButton(WhichKind As Integer) As Button
        Dim results As New Button
        List.Add(results)
        HostForm.Controls.Add(results)

        ' Set after the add, so tags start at 1.
        results.Tag = Count
        If WhichKind = 3 Then
            AddHandler results.Click, AddressOf HostForm.Button3ClickHandler
        ElseIf WhichKind = 4 Then
            AddHandler results.Click, AddressOf HostForm.Button4ClickHandler
        Else
            ' Other kinds still add and return the button, without a Click handler.
            MsgBox("Internal error, cannot assign button click handler.", MsgBoxStyle.OkOnly)
        End If
        Return results
    End Function
    Public Function AddClickHandlerButton3()
        Return Nothing
    End Function
    Public Sub New(host As Form)

        HostForm = host
    End Sub
    Default Public ReadOnly Property Item(ByVal Index As Integer) As Button
        Get
            Return CType(List.Item(Index), Button)
        End Get
    End Property

End Class
