''' <summary>
''' Edits a working copy of one species. The caller's object changes only when OK is pressed, so
''' Cancel or closing the window leaves it as it was.
''' </summary>
Public Class SpeciesProperties_AddNew
    Private MySpecies As New SpeciesData
    Private CallersSpecies As SpeciesData

    Private Sub SpeciesProperties_AddNew_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Notice that no sizing or positioning is performed on this form.
        'All control objects are assumed to be on the form at the correct locations
        'and this form will assume that they are sized and located until told otherwise,
        'therefore it must be resized and relocated each time it is called to display.

        SpeciesDatabaseChanged = True

        ' Shows the received species' values. Without ReceiveSpecies these are the values of a new
        ' SpeciesData.
        SpeciesName.Text = MySpecies.Name
        MolecularWeight.Text = MySpecies.MolecularWeight

    End Sub
    ''' <summary>
    ''' Call this before showing the form. Load reads MySpecies, and OK writes back to
    ''' CallersSpecies, which stays Nothing until this runs.
    ''' </summary>
    Public Sub ReceiveSpecies(Incoming As SpeciesData)
        ' Edits go into MySpecies rather than Incoming, so that discarding the dialog discards the
        ' edits.
        MySpecies.CopyFrom(Incoming)
        CallersSpecies = Incoming
    End Sub

    ''' <summary>
    ''' The property editors change MySpecies in place. These changes reach the caller only through
    ''' the CopyFrom in OK_Click.
    ''' </summary>
    Private Sub SpecificHeat_Click(sender As Object, e As EventArgs) Handles SpecificHeat.Click
        Dim Dialog As New ProductProperties_ThermalAdvanced
        Dim SpecHeat As PropVsTempClass = MySpecies.SpecificHeat
        Dialog.ReceiveProp(SpecHeat)
        Dialog.ShowDialog()
        'Cannot copefrom here - pointer to specific heat for species is passed, and thus
        'modified directly by the dialog box. Copyfrom would change the object pointed
        'to by that pointer and thus ruin the link to the refprop cells
    End Sub
    Private Sub SpecificVolume_Click(sender As Object, e As EventArgs) Handles SpecificVolume.Click
        Dim Dialog As New ProductProperties_ThermalAdvanced
        Dim SpecVol As PropVsTempClass = MySpecies.SpecificVolume
        Dialog.ReceiveProp(SpecVol)
        Dialog.ShowDialog()
        'Cannot copefrom here - pointer to specific volume for species is passed, and thus
        'modified directly by the dialog box. Copyfrom would change the object pointed
        'to by that pointer and thus ruin the link to the refprop cells
    End Sub
    Private Sub HeatOfVaporization_Click(sender As Object, e As EventArgs) Handles HeatOfVaporization.Click
        Dim Dialog As New ProductProperties_ThermalAdvanced
        Dim HeatOfVap As PropVsTempClass = MySpecies.HeatOfVaporization
        Dialog.ReceiveProp(HeatOfVap)
        Dialog.ShowDialog()
        'Cannot copefrom here - pointer to heat of vaporization for species is passed, and thus
        'modified directly by the dialog box. Copyfrom would change the object pointed
        'to by that pointer and thus ruin the link to the refprop cells
    End Sub
    Private Sub CpCv_Click(sender As Object, e As EventArgs) Handles CpCv.Click
        Dim Dialog As New ProductProperties_ThermalAdvanced
        Dim CpCvProp As PropVsTempClass = MySpecies.gamma
        Dialog.ReceiveProp(CpCvProp)
        Dialog.ShowDialog()
        'Cannot copefrom here - pointer to gamma for species is passed, and thus
        'modified directly by the dialog box. Copyfrom would change the object pointed
        'to by that pointer and thus ruin the link to the refprop cells
    End Sub
    Private Sub Z_Click(sender As Object, e As EventArgs) Handles Z.Click
        Dim Dialog As New ProductProperties_ThermalAdvanced
        Dim ZProp As PropVsTempClass = MySpecies.Z
        Dialog.ReceiveProp(ZProp)
        Dialog.ShowDialog()
        'Cannot copefrom here - pointer to Z for species is passed, and thus
        'modified directly by the dialog box. Copyfrom would change the object pointed
        'to by that pointer and thus ruin the link to the refprop cells
    End Sub
    Private Sub VaporPressure_Click(sender As Object, e As EventArgs) Handles VaporPressure.Click
        Dim Dialog As New ProductProperties_ThermalAdvanced
        Dim VaporPressureProp As PropVsTempClass = MySpecies.VaporPressure
        Dialog.ReceiveProp(VaporPressureProp)
        Dialog.ShowDialog()
        'Cannot copefrom here - pointer to VP for species is passed, and thus
        'modified directly by the dialog box. Copyfrom would change the object pointed
        'to by that pointer and thus ruin the link to the refprop cells
    End Sub
    Private Sub StoreInputs()
        'With Object.VarName values - 
        'varname is the name of the variable BELVANEX uses for this variable
        'should be descriptive and readable, with no spaces (use "_" instead)
        With MySpecies
            .Name = SpeciesName.Text
            .MolecularWeight = MolecularWeight.Text
        End With


    End Sub

    ''' <summary>
    ''' StoreInputs must run before CopyFrom, otherwise the typed name and molecular weight would
    ''' not reach the caller.
    ''' </summary>
    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        StoreInputs()
        CallersSpecies.CopyFrom(MySpecies)

        Me.Close()

    End Sub
    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
    Private Sub SpecificHeat_GotFocus(sender As Object, e As EventArgs) Handles SpecificHeat.GotFocus

    End Sub
End Class
