' Holds one species' name, molecular weight and six temperature-dependent properties. Each
' property is a PropVsTempClass that the constructor labels with a display name, symbol and units.
' CopyFrom transfers one species into another. IO_to_TS_CommandDriven reads or writes the species
' as tagged text ending in $end. MakeComputationalInputFile writes a separate file built from each
' property's AddToCompFile block.
Imports System.IO
Public Class SpeciesData
    Public Name As String = "Default Species"
    ''' <summary>
    ''' Stays -1 until a file read or CopyFrom supplies a value.
    ''' </summary>
    Public MolecularWeight As Single = -1
    Public SpecificHeat As New PropVsTempClass
    Public SpecificVolume As New PropVsTempClass
    Public HeatOfVaporization As New PropVsTempClass

    Public Z As New PropVsTempClass
    Public gamma As New PropVsTempClass
    Public VaporPressure As New PropVsTempClass
    Sub New()
        SpecificHeat.name = "Specific Heat"
        SpecificVolume.name = "Specific Volume"
        HeatOfVaporization.name = "Heat of Vaporization"

        Z.name = "Compressibility Factor"
        gamma.name = "Ratio of Specific Heats"
        VaporPressure.name = "Vapor Pressure"

        SpecificHeat.Symbol = "Cp"
        SpecificVolume.Symbol = "v"
        HeatOfVaporization.Symbol = "Hv"

        VaporPressure.Symbol = "Pv"
        Z.Symbol = "Z"
        gamma.Symbol = "Cp/Cv"

        SpecificHeat.Units = "BTU/lb F"
        SpecificVolume.Units = "ft^3/lb"
        HeatOfVaporization.Units = "BTU/lb"

        VaporPressure.Units = "psia"
        Z.Units = "No units"
        gamma.Units = "No units"
    End Sub

    Public Sub CopyFrom(ByVal Source As SpeciesData)
        ' Inside the inner With, unqualified names are this object's fields and dotted names are
        ' the Source's, so each property here calls CopyFrom on its Source counterpart and this
        ' object's property instances are never replaced.
        With Me
            .Name = Source.Name
            .MolecularWeight = Source.MolecularWeight
            With Source
                SpecificHeat.CopyFrom(.SpecificHeat)
                SpecificVolume.CopyFrom(.SpecificVolume)
                HeatOfVaporization.CopyFrom(.HeatOfVaporization)
                Z.CopyFrom(.Z)
                gamma.CopyFrom(.gamma)
                VaporPressure.CopyFrom(.VaporPressure)
            End With
        End With
    End Sub

    Public Sub DisplayInGrid(ByVal Grid As DataGridView, ByVal row As Integer)
        ' row is 1-based: row 1 writes the name into column 0 of grid row index 0.
        Grid.Item(0, row - 1).Value = name
    End Sub

    Public Sub IO_to_TS_CommandDriven(ByVal ioval As Integer, ByVal UnitID As Integer)
        If ioval = 1 Then
            Dim word As String
            Do While True
                ' Reading loops over lines, where a tag line is followed either by one value line
                ' or by a property block read through Prop_IOT. Unrecognized lines are skipped, so
                ' tags may come in any order, and only $end stops the loop.
                word = LineInput(UnitID)
                If (word = "$Name") Then name = LineInput(UnitID)
                If (word = "$MolecularWeight") Then MolecularWeight = LineInput(UnitID)

                If (word = "$SpecificHeat") Then SpecificHeat.Prop_IOT(ioval, UnitID)
                If (word = "$SpecificVolume") Then SpecificVolume.Prop_IOT(ioval, UnitID)
                If (word = "$HeatOfVaporization") Then HeatOfVaporization.Prop_IOT(ioval, UnitID)

                If (word = "$Z") Then Z.Prop_IOT(ioval, UnitID)
                If (word = "$gamma") Then gamma.Prop_IOT(ioval, UnitID)
                If (word = "$VaporPressure") Then VaporPressure.Prop_IOT(ioval, UnitID)

                If (word = "$end") Then Exit Do
            Loop
        End If

        ' Writes each tag after a blank separator line, in the form the reader above expects, and
        ' closes with $end; ioval values other than 1 and 2 do nothing.
        If (ioval = 2) Then
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "$Name")
            GlobalErrors.IOT(2, UnitID, Name)
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "$MolecularWeight")
            GlobalErrors.IOT(2, UnitID, MolecularWeight)

            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "$SpecificHeat")
            SpecificHeat.Prop_IOT(ioval, UnitID)
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "$SpecificVolume")
            SpecificVolume.Prop_IOT(ioval, UnitID)
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "$HeatOfVaporization")
            HeatOfVaporization.Prop_IOT(ioval, UnitID)

            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "$Z")
            Z.Prop_IOT(ioval, UnitID)
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "$gamma")
            gamma.Prop_IOT(ioval, UnitID)
            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "$VaporPressure")
            VaporPressure.Prop_IOT(ioval, UnitID)

            GlobalErrors.IOT(2, UnitID, " ")
            GlobalErrors.IOT(2, UnitID, "$end")
        End If
    End Sub
    Public Sub MakeComputationalInputFile()
        Dim ID As Integer
        On Error GoTo errh
        ' Errors while opening go to errh, and an ID of 0 ends the routine without writing
        ' anything.
        ID = GlobalErrors.Open_File_GetUnitID("SpeciesDataComputationalFile_" & name, 2, "SpeciesData.MakeComputationalInputFile", "Unable to open Species Computational Input File for writing.", "Ensure you have proper access to " & CurDir() & ", that no one else is accessing that file, and contact the developer if the problem persists.")
        If ID = 0 Then Exit Sub
        ' From here on, errors go to errh2, which also closes the opened file.
        On Error GoTo errh2
        ' Unlike the tagged format, this file has no name or blank separators, only the molecular
        ' weight, each property's own block and $end.
        GlobalErrors.IOT(2, ID, "$MolecularWeight")
        GlobalErrors.IOT(2, ID, MolecularWeight)
        SpecificHeat.AddToCompFile(ID)
        SpecificVolume.AddToCompFile(ID)
        HeatOfVaporization.AddToCompFile(ID)
        Z.AddToCompFile(ID)
        gamma.AddToCompFile(ID)
        VaporPressure.AddToCompFile(ID)
        GlobalErrors.IOT(2, ID, "$end")
        GlobalErrors.Close_File_WithUnitID(ID)
        Exit Sub
errh:
        MsgBox("Error opening species data file for the computational module.", , "Internal Error")
        Exit Sub
errh2:
        MsgBox("Error writing species data file for the computational module." & Name, , "Internal Error")
        GlobalErrors.Close_File_WithUnitID(ID)
    End Sub
End Class
