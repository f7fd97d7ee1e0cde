Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Windows.Forms
Public Class TextBoxArray
    Inherits CollectionBase

    ''' <summary>
    ''' The box is added to the collection so it can be reached by index, and to the host form's
    ''' controls so that it is shown.
    ''' </summary>
    Public Function AddNewTextBox() As TextBox
        ' Create an instance of the TextBox class.
        Dim TB As New TextBox()

        ' Add the TextBox to the collection's own list...
        List.Add(TB)
        ' then to the form itself
        HostForm.Controls.Add(TB)

        ' Set the event handlers...
        AddHandler TB.Click, AddressOf ClickHandler
        AddHandler TB.GotFocus, AddressOf GotFocusHandler

        ' Return a reference to the TextBox object.
        Return TB
    End Function

    Private ReadOnly HostForm As Form

    ''' <summary>
    ''' Every box made by AddNewTextBox is placed on this form.
    ''' </summary>
    Public Sub New(ByVal host As Form)
        HostForm = host
    End Sub

    'Indexer functionality. Returns the TextBox object on the given index.
    Default Public ReadOnly Property Item(ByVal Index As Integer) As TextBox
        Get
            Return CType(List(Index), TextBox)
        End Get
    End Property

    Public Sub ClickHandler(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub GotFocusHandler(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

End Class
