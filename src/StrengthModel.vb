' Holds one material strength configuration: three integer flags that pick failure criteria, and
' three property tables (Larson-Miller parameter against stress, UTS against temperature, failure
' strain against temperature). StrengthModel_output writes the fields as tag lines, each followed
' by its value or table, and StrengthModel_input reads that format back until $End_StrengthModel.
' WriteCompFile writes an annotated block for the computational module, and each enabled table
' writes its own data file, named from Name. The Changed flag is shared by these methods: New sets
' it True, and both input and output reset it to False.
Option Strict Off
Option Explicit On

Imports System.IO
Public Class StrengthModel
    Public Name As String
    ''' <summary>
    ''' Flags are only ever compared with 1, so any other value, such as 0 or 2, counts as off.
    ''' UseCreepStrain has an effect only when UseLarsonMiller is also 1, both in the report and in
    ''' the computational file.
    ''' </summary>
    Public UseLarsonMiller As Integer
    Public UseUTS As Integer
    ''' <summary>
    ''' New creates all three tables, and Copy, MakePDFLines and the I/O methods call into them
    ''' without checking for Nothing, so none may be set to Nothing.
    ''' </summary>
    Public LMP_vs_Stress As PropVsTempClass
    Public UTS_vs_Temp As PropVsTempClass
    Public Eps_vs_Temp As PropVsTempClass
    Public UseCreepStrain As Integer
    ''' <summary>
    ''' Cleared by StrengthModel_input and StrengthModel_output, so a freshly loaded or just-saved
    ''' model reads as unchanged.
    ''' </summary>
    Public Changed As Boolean '------DECLARE CHANGED FLAG------------
    ''' <summary>
    ''' Asks each table to build its PDF line whatever the flags are, so disabled tables are
    ''' prepared too.
    ''' </summary>
    Public Sub MakePDFLines()
        LMP_vs_Stress.MakePDFline()
        UTS_vs_Temp.MakePDFline()
        Eps_vs_Temp.MakePDFline()
    End Sub

    ''' <summary>
    ''' The tables are not reassigned; each existing table's CopyFrom is handed the matching source
    ''' table, so this object keeps its own three table references. Changed is copied as well, so a
    ''' copy of an unsaved model is also marked changed.
    ''' </summary>
    Public Sub Copy(ByRef Source As StrengthModel)
        With Source
            Name = .Name
            UseLarsonMiller = .UseLarsonMiller
            UseCreepStrain = .UseCreepStrain
            UseUTS = .UseUTS
            Changed = .Changed
        End With
        LMP_vs_Stress.CopyFrom(Source.LMP_vs_Stress)
        UTS_vs_Temp.CopyFrom(Source.UTS_vs_Temp)
        Eps_vs_Temp.CopyFrom(Source.Eps_vs_Temp)
    End Sub

    ''' <summary>
    ''' Adds a header trio, then the name, then a numbered list of enabled criteria, then prepares
    ''' the table PDF lines. The numbers are assigned in the order checked, so with
    ''' UseLarsonMiller=0 and UseUTS=1 the UTS line is labelled (1), and with all three flags at 1
    ''' the lines read (1), (2), (3).
    ''' </summary>
    Public Sub PopulateReportTable(ByRef Report As Reporter,
                                   ByVal myMetaData As List(Of String()))
        Report.AddStringTrio(myMetaData, "Description", "Value for this Run", "Units/Specifics")
        Report.AddStringTrio(myMetaData, "Name", Name, "")
        Report.AddStringTrio(myMetaData, "Failure Criteria Models Used:", "", "")
        Dim nCriteria As Integer = 0
        If UseLarsonMiller = 1 Then
            nCriteria += 1
            Report.AddStringTrio(myMetaData, "  (" & nCriteria & ") Larson-Miller ", "", "See details")
        End If
        If UseUTS = 1 Then
            nCriteria += 1
            Report.AddStringTrio(myMetaData, "  (" & nCriteria & ") Ultimate Tensile Strength (UTS) ", "", "See details")
        End If
        ' The creep-strain line needs both flags, so UseCreepStrain=1 with Larson-Miller off adds
        ' nothing.
        If UseLarsonMiller = 1 And UseCreepStrain = 1 Then
            nCriteria += 1
            Report.AddStringTrio(myMetaData, "  (" & nCriteria & ") Larson-Miller Creep Strain is Used to Compute Tank Volume", "", "")
        End If
        MakePDFLines()
    End Sub

    ''' <summary>
    ''' Reads one line at a time from the open file unit and compares it with each tag; a matching
    ''' tag consumes the next line or lines as its value. Lines that match no tag, including the
    ''' blank separators written by StrengthModel_output, are skipped, so tag order in the file does
    ''' not matter. Fields whose tags never appear keep their current values.
    ''' </summary>
    Sub StrengthModel_input(ByVal UnitID As Integer)
        Dim StringIn As String
        Changed = False
        Do
            ' Reaching end of file before $End_StrengthModel is logged as an error rather than
            ' accepted as a normal end.
            If EOF(UnitID) Then
                GlobalErrors.AddError("StrengthModel_input", "Unexpected end-of-file reached when reading a Strength resource.")
                Exit Do
            End If
            StringIn = LineInput(UnitID)
            ' Only the scalar reads are guarded here. A non-numeric flag line makes CInt throw,
            ' which is logged and stops the read, leaving the flags read so far in place.
            Try
                If StringIn = "$StrengthModel_Name" Then Name = LineInput(UnitID)
                If StringIn = "$UseLarsonMiller" Then UseLarsonMiller = CInt(LineInput(UnitID))
                If StringIn = "$UseCreepStrain" Then UseCreepStrain = CInt(LineInput(UnitID))
                If StringIn = "$UseUTS" Then UseUTS = CInt(LineInput(UnitID))
            Catch ex As Exception
                GlobalErrors.AddError("StrengthModel_input", "Error reading scalar data for Strength resource.")
                Exit Do
            End Try
            ' Each HasError check runs even when the tag did not match, and it looks at the shared
            ' error state. Any error already recorded, not only one from this table, therefore
            ' ends the loop with an extra message.
            If StringIn = "$LMP_vs_Stress" Then LMP_vs_Stress.Prop_IOT(1, UnitID)
            If GlobalErrors.HasError() Then
                GlobalErrors.AddError("StrengthModel_input", "Error reading LMP data.")
                Exit Do
            End If
            If StringIn = "$UTS_vs_Temp" Then UTS_vs_Temp.Prop_IOT(1, UnitID)
            If GlobalErrors.HasError() Then
                GlobalErrors.AddError("StrengthModel_input", "Error reading UTS data.")
                Exit Do
            End If
            If StringIn = "$Eps_vs_Temp" Then Eps_vs_Temp.Prop_IOT(1, UnitID)
            If GlobalErrors.HasError() Then
                GlobalErrors.AddError("StrengthModel_input", "Error reading Failure Strain data.")
                Exit Do
            End If
            ' This is the only normal exit. Every other path leaves through Exit Do after logging
            ' an error.
            If StringIn = "$End_StrengthModel" Then Exit Sub
        Loop
    End Sub
    ''' <summary>
    ''' Writes the tagged format that StrengthModel_input reads back, closed by $End_StrengthModel.
    ''' All three tables are written whatever the flags, so a disabled table's data survives the
    ''' .udb and the manager's Cancel backup.
    ''' </summary>
    Sub StrengthModel_output(ByVal unit As Integer)
        ' Any runtime error while writing jumps to L0, which shows a message box and returns.
        ' Nothing is added to GlobalErrors, and the output stops wherever the error happened.
        On Error GoTo L0
        Changed = False
        ' Lines holding a single space separate groups. The reader ignores them because they match
        ' no tag.
        GlobalErrors.IOT(2, unit, " ")
        GlobalErrors.IOT(2, unit, "$StrengthModel_Name") : GlobalErrors.IOT(2, unit, Name)
        GlobalErrors.IOT(2, unit, "$UseLarsonMiller") : GlobalErrors.IOT(2, unit, UseLarsonMiller)
        GlobalErrors.IOT(2, unit, " ")
        ' Each tag line must be followed directly by its value or table data, because the reader
        ' consumes the lines right after a matched tag.
        GlobalErrors.IOT(2, unit, "$LMP_vs_Stress") : LMP_vs_Stress.Prop_IOT(2, unit)
        GlobalErrors.IOT(2, unit, "$UseCreepStrain") : GlobalErrors.IOT(2, unit, UseCreepStrain)
        GlobalErrors.IOT(2, unit, "$Eps_vs_Temp") : Eps_vs_Temp.Prop_IOT(2, unit)
        GlobalErrors.IOT(2, unit, "$UseUTS") : GlobalErrors.IOT(2, unit, UseUTS)
        GlobalErrors.IOT(2, unit, "$UTS_vs_Temp") : UTS_vs_Temp.Prop_IOT(2, unit)
        GlobalErrors.IOT(2, unit, " ")
        GlobalErrors.IOT(2, unit, "$End_StrengthModel")
        GlobalErrors.IOT(2, unit, " ")
        Exit Sub
L0:
        MsgBox("WARNING: Error writing StrengthModel data")
    End Sub
    ''' <summary>
    ''' Writes the flags as $ tag lines with plain explanatory text around them. For each enabled
    ''' model it writes a *DataTable block with a fixed ***ScaleFactor of 1.00000 and a ***FileName,
    ''' and it hands that file name to the table's own WriteCompFile to write the data. The block
    ''' ends with a line of equals signs.
    ''' </summary>
    Sub WriteCompFile(ByVal input_UnitID As Integer)

        GlobalErrors.IOT(2, input_UnitID, "")
        GlobalErrors.IOT(2, input_UnitID, "This tells the computational module whether the Larson-Miller model is to be used.")
        GlobalErrors.IOT(2, input_UnitID, "1 -> Yes")
        GlobalErrors.IOT(2, input_UnitID, "Otherwise -> No")
        GlobalErrors.IOT(2, input_UnitID, "")
        GlobalErrors.IOT(2, input_UnitID, "$UseLarsonMillerFailureModel")
        ' The flag is written whatever its value; only the data section below depends on it being
        ' 1.
        GlobalErrors.IOT(2, input_UnitID, UseLarsonMiller)
        GlobalErrors.IOT(2, input_UnitID, "")
        If UseLarsonMiller = 1 Then
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "------------------------------------")
            GlobalErrors.IOT(2, input_UnitID, "Begin Larson-Miller Model Data")
            GlobalErrors.IOT(2, input_UnitID, "------------------------------------")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "This tells the computational module that the data for the Larson-Miller model")
            GlobalErrors.IOT(2, input_UnitID, "is in a data file.")
            GlobalErrors.IOT(2, input_UnitID, "")

            GlobalErrors.IOT(2, input_UnitID, "*DataTable")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "This is only used in sensitivity studies, not in typical runs.")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "***ScaleFactor")
            GlobalErrors.IOT(2, input_UnitID, "1.00000")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "This is the filename containing the data for the Larson-Miller model.  It is written")
            GlobalErrors.IOT(2, input_UnitID, "automatically by the GUI.")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "***FileName")
            dim pathname As string
            ' The file name is the model name plus a fixed extension. For the default name this
            ' gives "Default Strength Model.LMP", and the same name is both written into this file
            ' and passed to the table.
            pathname = name & ".LMP"
            GlobalErrors.IOT(2, input_UnitID, pathname)
            GlobalErrors.IOT(2, input_UnitID, "")


            LMP_vs_Stress.WriteCompFile(pathname)


            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "***end")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "")


            GlobalErrors.IOT(2, input_UnitID, "*end")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "------------------------------------")
            GlobalErrors.IOT(2, input_UnitID, "End Larson-Miller Model Data")
            GlobalErrors.IOT(2, input_UnitID, "------------------------------------")
            GlobalErrors.IOT(2, input_UnitID, "")
        End If
        ' Because this block runs only when both flags are 1, the $UseCreepStrain value written
        ' inside it is always 1. With Larson-Miller off, the computational file carries no
        ' $UseCreepStrain tag at all.
        If UseLarsonMiller = 1 And UseCreepStrain = 1 Then
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "If the computational module is to use Larson-Miller model, this next section tells the")
            GlobalErrors.IOT(2, input_UnitID, "computational module if it is to use the failure strain to update the tank volume.")
            GlobalErrors.IOT(2, input_UnitID, "1 -> Yes")
            GlobalErrors.IOT(2, input_UnitID, "Otherwise -> No")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "$UseCreepStrain")
            GlobalErrors.IOT(2, input_UnitID, UseCreepStrain)
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "------------------------------------")
            GlobalErrors.IOT(2, input_UnitID, "Begin Creep Strain Failure Data")
            GlobalErrors.IOT(2, input_UnitID, "------------------------------------")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "This tells the computational module that the failure strain data for the Larson-Miller model")
            GlobalErrors.IOT(2, input_UnitID, "is in a data file.")
            GlobalErrors.IOT(2, input_UnitID, "")

            GlobalErrors.IOT(2, input_UnitID, "*DataTable")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "This is only used in sensitivity studies, not in typical runs.")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "***ScaleFactor")
            GlobalErrors.IOT(2, input_UnitID, "1.00000")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "This is the filename containing the failure strain data for the Larson-Miller model.  It is written")
            GlobalErrors.IOT(2, input_UnitID, "automatically by the GUI.")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "***FileName")

            Dim pathname As String
            ' The failure-strain table gets the ".Eps" extension, so with the default name its
            ' data goes to "Default Strength Model.Eps".
            pathname = Name & ".Eps"
            GlobalErrors.IOT(2, input_UnitID, pathname)
            GlobalErrors.IOT(2, input_UnitID, "")

            Eps_vs_Temp.WriteCompFile(pathname)

            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "***end")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "*end")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "------------------------------------")
            GlobalErrors.IOT(2, input_UnitID, "End Larson-Miller Failure Strain Data")
            GlobalErrors.IOT(2, input_UnitID, "------------------------------------")
            GlobalErrors.IOT(2, input_UnitID, "")
        End If
        GlobalErrors.IOT(2, input_UnitID, "")
        GlobalErrors.IOT(2, input_UnitID, "This tells the computational module whether the Ultimate Tensile Strength is to be used.")
        GlobalErrors.IOT(2, input_UnitID, "1 -> Yes")
        GlobalErrors.IOT(2, input_UnitID, "Otherwise -> No")
        GlobalErrors.IOT(2, input_UnitID, "")
        GlobalErrors.IOT(2, input_UnitID, "$UseUTSFailureModel")
        ' As with Larson-Miller, the UTS flag is always written, but the table section and its
        ' data file appear only when the flag is 1.
        GlobalErrors.IOT(2, input_UnitID, UseUTS)
        GlobalErrors.IOT(2, input_UnitID, "")
        If UseUTS = 1 Then
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "------------------------------------")
            GlobalErrors.IOT(2, input_UnitID, "Begin Ultimate Tensile Strength Data")
            GlobalErrors.IOT(2, input_UnitID, "------------------------------------")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "This tells the computational module that the data for the ultimate tensile strength")
            GlobalErrors.IOT(2, input_UnitID, "is in a data file.")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "*DataTable")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "This is only used in sensitivity studies, not in typical runs.")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "***ScaleFactor")
            GlobalErrors.IOT(2, input_UnitID, "1.00000")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "This is the filename containing the data for the ultimate tensile strength data.  It is written")
            GlobalErrors.IOT(2, input_UnitID, "automatically by the GUI.")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "***FileName")

            Dim pathname As String
            ' The UTS table file uses the ".UTS" extension, following the same naming rule as the
            ' other two tables.
            pathname = Name & ".UTS"
            GlobalErrors.IOT(2, input_UnitID, pathname)
            GlobalErrors.IOT(2, input_UnitID, "")

            UTS_vs_Temp.WriteCompFile(pathname)

            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "***end")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "*end")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "------------------------------------")
            GlobalErrors.IOT(2, input_UnitID, "End Ultimate Tensile Strength Data")
            GlobalErrors.IOT(2, input_UnitID, "------------------------------------")
            GlobalErrors.IOT(2, input_UnitID, "")
        End If

        GlobalErrors.IOT(2, input_UnitID, "==============================================")

    End Sub
    ''' <summary>
    ''' Defaults enable Larson-Miller only and set each table's labels, symbols and units for
    ''' display. The LMP and UTS tables get PolyOrTable = 1, while the failure-strain table gets 2.
    ''' </summary>
    Sub New()
        Name = "Default Strength Model"
        UseLarsonMiller = 1
        UseUTS = 0
        UseCreepStrain = 0
        LMP_vs_Stress = New PropVsTempClass
        UTS_vs_Temp = New PropVsTempClass
        Eps_vs_Temp = New PropVsTempClass
        With LMP_vs_Stress
            .PolyOrTable = 1
            .AbsissaName = "Stress"
            .name = "Larson-Miller Parameter"
            .Symbol = "LMP"
            .AbsissaUnits = "MPa"
            .Units = "none"
        End With
        With UTS_vs_Temp
            .PolyOrTable = 1
            .AbsissaName = "Temperature"
            .name = "Ultimate Tensile Stress"
            .Symbol = "UTS"
            .AbsissaUnits = "deg-C"
            .Units = "MPa"
        End With
        With Eps_vs_Temp
            .PolyOrTable = 2
            .AbsissaName = "Temperature"
            .name = "Failure Strain"
            .Symbol = "eps-fail"
            .AbsissaUnits = "deg-C"
            .Units = ""
        End With
        Changed = True '------DEFAULT: MARKED CHANGED TO FORCE SAVE OF DEFAULT--
    End Sub
End Class
