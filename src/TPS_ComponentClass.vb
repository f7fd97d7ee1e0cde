''' <summary>
''' Holds one component's scalar properties and a table of surface coverage by angle bands, and
''' reads and writes them as "$keyword" lines followed by values. The constructor sets up a single
''' band from 0 to 180 at 100. It also makes sure the shared TPS_RawMat list has an entry and takes
''' that entry's name. TPS_Component_input and TPS_Component_output use the same keywords and order,
''' so written data can be read back. GetCoverage looks up the band that contains an angle.
''' WriteCompFile writes emissivities and width, then hands off to the raw material whose Name
''' matches TPS_RawMat_Name.
''' </summary>
Public Class TPS_ComponentClass
    Public TPS_RawMat_Name As String
    Public Name As String
    Public eps_L, eps_R As Single 'Left and right surface emissivity for component
    Public Width As Single 'Width of component

    'The below information is used to describe the coverage of the surface of the component by a specific
    'material.
    Public Coverage() As Single
    ''' <summary>
    ''' Band j spans EndAngle(j-1) to EndAngle(j). EndAngle(0) is the lower bound of band 1, so the
    ''' angles must ascend. Slots 1..NumCoverage are used.
    ''' </summary>
    Public EndAngle() As Single 'EndAngle(1) is max angle for first coverage, EndAngle(2) for second coverage, etc.
    Public NumCoverage As Integer = 1
    Public Changed As Boolean

    Public kAsPDFlines As pdfLines

    ''' <summary>
    ''' Bands are tested in order, so an angle on a shared boundary takes the earlier band. With
    ''' EndAngle = 0, 90, 180 and Coverage 100, 50, an angle of 90 returns 100. An angle outside
    ''' every band shows the message and returns 1.
    ''' </summary>
    Public Function GetCoverage(ByVal Angle As Single) As Single
        Dim j As Integer

        For j = 1 To NumCoverage
            If Angle >= EndAngle(j - 1) And Angle <= EndAngle(j) Then GetCoverage = Coverage(j) : Exit Function
        Next
        MsgBox("Error in GetCoverage routine.  Returning 100% by default.  Contact the developer.")
        GetCoverage = 1
    End Function

    Public Sub Copy(ByVal Source As TPS_ComponentClass)
        With Source
            TPS_RawMat_Name = .TPS_RawMat_Name
            Name = .Name
            eps_L = .eps_L : eps_R = .eps_R
            Width = .Width
            ' Clone gives this instance its own arrays, so later edits to Source's tables do not
            ' reach this copy.
            NumCoverage = .NumCoverage : EndAngle = .EndAngle.Clone() : Coverage = .Coverage.Clone()
            Changed = .Changed
        End With
    End Sub

    Sub TPS_Component_input(ByVal UnitID As Integer)
        Dim j As Integer
        Dim InputKeyWord As String

        Changed = False
        ' Each pass reads one line; lines that match no keyword, such as "$Component", are
        ' skipped. The loop ends at "$End_Component", at end-of-file, or on a conversion error,
        ' and the last two are logged.
        While 1 = 1 'Loop until ending conditions
            If EOF(UnitID) Then GlobalErrors.AddError("TPS_Component_Input", "Unexpected end-of-file reached when reading an Advanced TPS Component/Layer.") : Exit While
            InputKeyWord = LineInput(UnitID)
            Try
                If InputKeyWord = "$Component_Name" Then Name = LineInput(UnitID)
                If InputKeyWord = "$Component_RawMat_Name" Then TPS_RawMat_Name = LineInput(UnitID)
                ' The text line is converted implicitly to Single, so a non-numeric value throws
                ' into the Catch below.
                If InputKeyWord = "$Width" Then Width = LineInput(UnitID)
                If InputKeyWord = "$eps_L" Then eps_L = LineInput(UnitID)
                If InputKeyWord = "$eps_R" Then eps_R = LineInput(UnitID)
            Catch
                GlobalErrors.AddError("TPS_Component_Input", "Error encountered when reading scalar information for an Advanced TPS Component/Layer")
                Exit While
            End Try
            If InputKeyWord = "$Coverage" Then
                Try
                    NumCoverage = LineInput(UnitID)
                    ' Preserve keeps EndAngle(0) as band 1's lower bound. Input "2", "90", "100",
                    ' "180", "50" yields bands 0–90 at 100 and 90–180 at 50.
                    ReDim Preserve EndAngle(NumCoverage + 1), Coverage(NumCoverage + 1)
                    For j = 1 To NumCoverage
                        EndAngle(j) = LineInput(UnitID) : Coverage(j) = LineInput(UnitID)
                    Next
                Catch
                    GlobalErrors.AddError("TPS_Component_Input", "Error encountered when reading coverage information for an Advanced TPS Component/Layer")
                    Exit While
                End Try
            End If
            If InputKeyWord = "$End_Component" Then Exit While
        End While
    End Sub

    Sub TPS_Component_output(ByVal unit As Integer)
        Dim j As Integer

        On Error GoTo L0

        ' Clearing Changed marks the component as saved, as input does after loading.
        Changed = False
        GlobalErrors.IOT(2, unit, " ")
        GlobalErrors.IOT(2, unit, "+----------------------------+ ")
        GlobalErrors.IOT(2, unit, "|      Component             | ")
        GlobalErrors.IOT(2, unit, "+----------------------------+ ")
        GlobalErrors.IOT(2, unit, " ")

        GlobalErrors.IOT(2, unit, "$Component")
        GlobalErrors.IOT(2, unit, "$Component_Name") : GlobalErrors.IOT(2, unit, Name)
        GlobalErrors.IOT(2, unit, "$Component_RawMat_Name") : GlobalErrors.IOT(2, unit, TPS_RawMat_Name)
        GlobalErrors.IOT(2, unit, "$Width") : GlobalErrors.IOT(2, unit, Width)
        GlobalErrors.IOT(2, unit, "$eps_L") : GlobalErrors.IOT(2, unit, eps_L)
        GlobalErrors.IOT(2, unit, "$eps_R") : GlobalErrors.IOT(2, unit, eps_R)
        GlobalErrors.IOT(2, unit, "$Coverage") : GlobalErrors.IOT(2, unit, NumCoverage)
        ' Each band's angle is written before its coverage, in the interleaved order the input
        ' loop reads them.
        For j = 1 To NumCoverage
            GlobalErrors.IOT(2, unit, EndAngle(j))
            GlobalErrors.IOT(2, unit, Coverage(j))
        Next
        GlobalErrors.IOT(2, unit, "$End_Component")

        Exit Sub
' Any write failure jumps here, and the remaining lines are not written.
L0:
        MsgBox("WARNING: Error writing TPS_Component data")
    End Sub

    Public Sub WriteCompFile(ByVal input_UnitID As Integer)
        Dim i As Integer

        GlobalErrors.IOT(2, input_UnitID, "")
        GlobalErrors.IOT(2, input_UnitID, "**Eps_L") : GlobalErrors.IOT(2, input_UnitID, eps_L)
        GlobalErrors.IOT(2, input_UnitID, "**Eps_R") : GlobalErrors.IOT(2, input_UnitID, eps_R)
        GlobalErrors.IOT(2, input_UnitID, "")
        GlobalErrors.IOT(2, input_UnitID, "**Width") : GlobalErrors.IOT(2, input_UnitID, Width)
        GlobalErrors.IOT(2, input_UnitID, "")
        ' Every raw material with a matching Name writes its block; if none matches, nothing
        ' follows the width.
        For i = 1 To NumTPS_RawMat
            If TPS_RawMat(i).Name = TPS_RawMat_Name Then TPS_RawMat(i).WriteCompFile(input_UnitID)
        Next
        GlobalErrors.IOT(2, input_UnitID, "")

    End Sub

    Public Sub New()
        ' NumCoverage is still 1 here, so both arrays get indices 0 to 2.
        ReDim Preserve Coverage(NumCoverage + 1), EndAngle(NumCoverage + 1)
        Coverage(1) = 100 : EndAngle(1) = 180 : EndAngle(0) = 0 : Changed = True
        ' Ensures at least one raw material exists before a component is created, and the new
        ' component uses the first material.
        If NumTPS_RawMat = 0 Then
            NumTPS_RawMat += 1
            ReDim Preserve TPS_RawMat(1)
            TPS_RawMat(1) = New TPS_RawMatClass
            TPS_RawMat(1).Name = "Default material"
        End If
        TPS_RawMat_Name = TPS_RawMat(1).Name
        Name = "Unnamed" : eps_L = 0.91 : eps_R = 0.91 : Width = 1
    End Sub
End Class
