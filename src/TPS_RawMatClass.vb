Imports System.IO

''' <summary>
''' Holds a set of conductivity tables. The arrays are 1-based and index 0 is unused. Table i is
''' k_vs_T(i), and TSwitch(i) is the temperature at which it takes over. num is the upper bound of
''' both arrays.
''' </summary>
Public Class TPS_RawMatClass
    'This class stores the table data for a 1-D nonlinear conduction problem.
    'It belongs to MatClass.
    '------------------Declarations--------------------------------------------
    Public Name As String                 'Nickname for this set of tables
    Public k_vs_T() As PropVsTempClass
    Public TSwitch() As Single    'table transition points
    Public num As Integer             'Number of property vs. temperature tables
    Public Changed As Boolean         'flag that the input variables have changed, so output needed
    Public Color As System.Drawing.Color
    Public RGB(3) As Integer
    Public kAsPDFlines As pdfLines  'keeps lines themselves
    ''' <summary>
    ''' Rebuilds the line set from scratch on each call, tagging each table's line with its switch
    ''' temperature.
    ''' </summary>
    Sub MakePDFLines()
        Dim i As Integer
        kAsPDFlines = New pdfLines()
        For i = 1 To num
            k_vs_T(i).MakePDFline()
            kAsPDFlines.AddLine(k_vs_T(i).DataAsPDFline, TSwitch(i), k_vs_T(i).DataAsPDFline.myColor)
        Next
    End Sub

    ''' <summary>
    ''' Each slot gets a new PropVsTempClass that is filled from the source, so this object does not
    ''' hold the source's table instances. RGB and kAsPDFlines are not copied. RGB is refreshed from
    ''' Color on output.
    ''' </summary>
    Public Sub Copy(Source As TPS_RawMatClass)
        Dim i As Integer
        Dim Dummy As Single
        With Source
            Name = .Name
            num = .num
            ReDim Preserve k_vs_T(num)
            ReDim Preserve TSwitch(num)
            'Copy k_vs_T
            For i = 1 To num
                k_vs_T(i) = New PropVsTempClass
                .Copy_k_vs_T_Into(k_vs_T(i), i)
                ' putget 2 is a read, so Dummy is ignored.
                TSwitch(i) = .ACCESS_TSwitch(2, Dummy, i)
            Next i
            Changed = .Changed
            Color = .Color
        End With
    End Sub
    Public Sub Copy_k_vs_T_Into(target As PropVsTempClass, from_idx As Integer)
        target.CopyFrom(k_vs_T(from_idx))
    End Sub

    ''' <summary>
    ''' putget 1 stores the value and returns it, and putget 2 only reads. Any other value returns
    ''' 0.
    ''' </summary>
    Function ACCESS_TSwitch(putget As Integer, incoming_tswitch As Single, idx As Integer) As Single
        If (putget = 1) Then
            TSwitch(idx) = incoming_tswitch
            ACCESS_TSwitch = TSwitch(idx)
        End If
        If (putget = 2) Then
            ACCESS_TSwitch = TSwitch(idx)
        End If

    End Function
    Public Function ACCESS_k_vs_T(idx As Integer) As PropVsTempClass
        ACCESS_k_vs_T = k_vs_T(idx)
    End Function
    ''' <summary>
    ''' Grows both arrays by one so they stay the same length. The new table defaults to
    ''' conductivity.
    ''' </summary>
    Public Sub Add_Table(ByVal incoming_tswitch As Single)
        num = num + 1

        ReDim Preserve k_vs_T(num)
        k_vs_T(num) = New PropVsTempClass
        With k_vs_T(num)
            .name = "Thermal Conductivity"
            .Symbol = "k"
            .Units = "BTU/hr-ft-F"
        End With

        ReDim Preserve TSwitch(num)
        TSwitch(num) = incoming_tswitch

    End Sub
    ''' <summary>
    ''' Shifts later tables down by copying their contents into the existing objects, then drops the
    ''' last slot. idx must be between 1 and num.
    ''' </summary>
    Public Sub Delete_Table(ByVal idx As Integer)
        Dim i As Integer
        For i = idx To num - 1
            k_vs_T(i).CopyFrom(k_vs_T(i + 1))
            TSwitch(i) = TSwitch(i + 1)
        Next
        num = num - 1
        ReDim Preserve k_vs_T(num)
        ReDim Preserve TSwitch(num)

    End Sub
    ''' <summary>
    ''' Reads tagged lines until $End_RawMat. Unknown tags are skipped. An error or end of file is
    ''' logged and stops the read, keeping whatever was read so far.
    ''' </summary>
    Public Sub TPS_RawMat_input(ByVal UnitID As Integer)
        'This subroutine reads data from a file associated
        'with unitid into a TPS raw material class
        Dim InputKeyWord As String
        Dim i As Integer
        num = 0 'use this so it knows how many numbers there are!
        ReDim k_vs_T(0)
        ReDim TSwitch(0)
        Changed = False 'just initializing
        'Loop until a valid exit statement is reached (end of file, end of data type, or bad data)
        Do
            If EOF(UnitID) Then
                GlobalErrors.AddError("TPS_RawMat_Input", "Unexpected end-of-file reached when reading an Advanced TPS Bulk Material.")

                Exit Do
            Else
                InputKeyWord = LineInput(UnitID)
            End If
            Try
                If InputKeyWord = "$RawMat_Name" Then
                    Name = LineInput(UnitID)
                End If
                If InputKeyWord = "$RawMat_RGB" Then
                    RGB(1) = LineInput(UnitID)
                    RGB(2) = LineInput(UnitID)
                    RGB(3) = LineInput(UnitID)
                    ' FromArgb throws for values outside 0 to 255, and the Catch below handles it.
                    Color = Color.FromArgb(RGB(1), RGB(2), RGB(3))
                End If
            Catch
                GlobalErrors.AddError("TPS_RawMat_Input", "Error when reading bulk material name and color.")
                Exit Do
            End Try

            If InputKeyWord = "$DataTable" Then
                Try
                    ' Each $DataTable opens a new slot.
                    num = num + 1
                    ReDim Preserve k_vs_T(num)
                    k_vs_T(num) = New PropVsTempClass
                    k_vs_T(num).Prop_IOT(1, UnitID)

                    'isn't it weird to have to read this into a file? just let it default, like this:
                    k_vs_T(num).name = "Thermal Conductivity"
                    k_vs_T(num).Symbol = "k"
                    k_vs_T(num).Units = "BTU/hr-ft-F"
                Catch
                    GlobalErrors.AddError("TPS_RawMat_Input", "Error when reading bulk material name and color.")
                    Exit Do
                End Try

            End If

            If InputKeyWord = "$TSwitch" Then
                Try
                    ' A switch temperature goes to the most recent table, so in the file it must
                    ' follow its $DataTable. One that comes before any table lands in index 0.
                    ReDim Preserve TSwitch(num)

                    TSwitch(num) = LineInput(UnitID)
                Catch
                    GlobalErrors.AddError("TPS_RawMat_Input", "Error when reading bulk material property temperature switch data.")
                    Exit Do
                End Try
            End If
            If InputKeyWord = "$End_RawMat" Then
                Exit Do
            End If

        Loop


        Exit Sub 'return to calling subroutine

    End Sub
    Public Sub TPS_RawMat_output(ByVal unit As Integer)
        'This subroutine writes the raw mat to a file associated
        'with unit

        On Error GoTo ErrHand
        ' The file will match memory after this write.
        Changed = False
        Dim i As Integer
        GlobalErrors.IOT(2, unit, " ")
        GlobalErrors.IOT(2, unit, "+----------------------------+ ")
        GlobalErrors.IOT(2, unit, "|          RawMat            | ")
        GlobalErrors.IOT(2, unit, "+----------------------------+ ")
        GlobalErrors.IOT(2, unit, " ")
        GlobalErrors.IOT(2, unit, "$RawMat")
        GlobalErrors.IOT(2, unit, "$RawMat_Name")
        GlobalErrors.IOT(2, unit, Name)

        GlobalErrors.IOT(2, unit, "$RawMat_RGB")
        ' Refreshed from Color so the file reflects the current colour.
        RGB(1) = Color.R
        RGB(2) = Color.G
        RGB(3) = Color.B
        GlobalErrors.IOT(2, unit, RGB(1))
        GlobalErrors.IOT(2, unit, RGB(2))
        GlobalErrors.IOT(2, unit, RGB(3))


        ' Writes each table before its $TSwitch, the order the reader relies on.
        For i = 1 To num
            GlobalErrors.IOT(2, unit, "$DataTable")
            k_vs_T(i).Prop_IOT(2, unit)
            GlobalErrors.IOT(2, unit, "$TSwitch")
            GlobalErrors.IOT(2, unit, TSwitch(i))
        Next i

        GlobalErrors.IOT(2, unit, "$End_RawMat")

        Exit Sub 'return to calling subroutine

ErrHand:
        MsgBox("WARNING: Error writing data for a TPS raw material.")


    End Sub
    ''' <summary>
    ''' Each table goes to its own file named from Name and its index. For example, Name "Foam"
    ''' gives "Foam1.tps", "Foam2.tps", and so on. Renaming a material changes these file names.
    ''' </summary>
    Public Sub WriteCompFile(ByVal input_UnitID As Integer)

        Dim i As Integer
        Dim filename As String
        GlobalErrors.IOT(2, input_UnitID, "")
        GlobalErrors.IOT(2, input_UnitID, "**NumTables")
        GlobalErrors.IOT(2, input_UnitID, num)
        GlobalErrors.IOT(2, input_UnitID, "")
        GlobalErrors.IOT(2, input_UnitID, "")
        GlobalErrors.IOT(2, input_UnitID, "")
        GlobalErrors.IOT(2, input_UnitID, "---> Printing the data table information, num = " + CStr(num))
        GlobalErrors.IOT(2, input_UnitID, "")
        For i = 1 To num
            GlobalErrors.IOT(2, input_UnitID, "**DataTable")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "***TSwitch")
            GlobalErrors.IOT(2, input_UnitID, TSwitch(i))
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "***ScaleFactor")
            ' The scale factor is always written as 1.
            GlobalErrors.IOT(2, input_UnitID, "1.00000")
            GlobalErrors.IOT(2, input_UnitID, "")
            GlobalErrors.IOT(2, input_UnitID, "***FileName")
            filename = Name + CStr(i) + ".tps"
            GlobalErrors.IOT(2, input_UnitID, filename)
            GlobalErrors.IOT(2, input_UnitID, "")
            k_vs_T(i).WriteCompFile(filename)
            GlobalErrors.IOT(2, input_UnitID, "***end")
        Next


    End Sub

    ''' <summary>
    ''' A new material starts with one default table switching at -10 and is flagged Changed so it
    ''' gets written out.
    ''' </summary>
    Sub New()
        Me.num = 0
        Changed = True
        RGB(1) = 50
        RGB(2) = 50
        RGB(3) = 200
        Color = Color.FromArgb(RGB(1), RGB(2), RGB(3))
        num = 1
        ReDim k_vs_T(num)
        ReDim TSwitch(num)

        k_vs_T(num) = New PropVsTempClass
        TSwitch(num) = -10

    End Sub

End Class

'TPS Raw mat will use PropVsTemp.
'MatClass has the TPS option, same way PropVar uses PropVsTemp.
'MatClass can use a TPS Raw mat to create a TPS material.  TPS raw materials will be collected in the
'Input interface and will provide a list of TPS materials from which to choose.
