''' <summary>
''' Edits a private copy of a lading's name, species list with concentrations, pressure law and bulk
''' modulus, and writes it back only on OK. ReceiveLading must run before the form loads, because it
''' fills the copy and keeps a reference to the caller's object. Load fills the grid and controls
''' from the copy. OK collects the edits, copies them onto the caller's object and marks the ladings
''' database as changed, while Button1 closes without writing anything back.
''' </summary>
Public Class ProductProperties_MultiSpecies


    Private MyLading As New LadingData
    Private CallersLading As LadingData


    Private Sub ProductProperties_MultiSpecies_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DisplayInputs()
    End Sub
    Private Sub DisplayInputs()
        Dim i As Integer

        TextBox_Name.Text = MyLading.Name

        With MyLading

            ' All rows are added before any cell is filled. Species arrays run from 1 to nSpecies
            ' while grid rows start at 0, hence i - 1.
            For i = 1 To .nSpecies
                Grid.Rows.Add()
            Next i

            For i = 1 To .nSpecies
                Grid(0, i - 1).Value = .Species_Name(i)
                Grid(1, i - 1).Value = .Species_Concentration(i)
            Next i

            ' A PressureLaw other than 1 or 2 leaves both radio buttons as they were.
            If .PressureLaw = 1 Then RadioButton1.Checked = True
            If .PressureLaw = 2 Then RadioButton2.Checked = True

            BulkModulus.Text = MyLading.BulkModulus

        End With
    End Sub

    Private Sub StoreInputs()

        Dim i As Integer
        LadingsDatabaseChanged = True

        With MyLading

            .Name = TextBox_Name.Text

            ' Named rows are counted first to size the arrays, and rows with an empty name are
            ' dropped. For example, three rows with the middle one blank give nSpecies 2, filled
            ' at indices 1 and 2.
            .nSpecies = 0
            For i = 1 To Grid.Rows.Count
                If Grid(0, i - 1).Value <> "" Then .nSpecies += 1
            Next i

            ReDim Preserve .Species_Name(.nSpecies)
            ReDim Preserve .Species_Concentration(.nSpecies)

            Dim j As Integer = 0
            For i = 1 To Grid.Rows.Count
                If Grid(0, i - 1).Value <> "" Then
                    j += 1
                    .Species_Name(j) = Grid(0, i - 1).Value
                    .Species_Concentration(j) = Grid(1, i - 1).Value
                End If
            Next i

            If RadioButton1.Checked Then .PressureLaw = 1
            If RadioButton2.Checked Then .PressureLaw = 2

            .BulkModulus = BulkModulus.Text

        End With

        ' This needs CallersLading from ReceiveLading and overwrites the caller's own object.
        CallersLading.CopyFrom(MyLading)

        Me.Close()


    End Sub

    Public Sub ReceiveLading(ByVal Incoming As LadingData)
        MyLading.CopyFrom(Incoming)
        CallersLading = Incoming
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        StoreInputs()
        Me.Close()
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub Grid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        Dim CX, CY As Integer
        Dim SpeciesForm As New SpeciesProperties_AddNew

        CX = Grid.CurrentCellAddress.X
        CY = Grid.CurrentCellAddress.Y

        ' Rows with no species name open no editor. The row shows the species' name after the edit.
        If Grid(0, CY).Value <> "" Then
            Dim S As SpeciesData = GetSpeciesNamed(Grid(0, CY).Value)
            If S Is Nothing Then Exit Sub
            SpeciesForm.ReceiveSpecies(S)
            SpeciesForm.ShowDialog()
            Grid(0, CY).Value = S.Name
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
