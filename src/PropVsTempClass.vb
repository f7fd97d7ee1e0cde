Public Class PropVsTempClass

    ''' <summary>
    ''' Indexed 1..NPoints; arrays are sized to NPoints + 1.
    ''' </summary>
    Public T() As Single        'temperature
    Public val() As Single      'thermophysical property value
    Public NPoints As Integer   'number of data points
    Public name As String      'name

    Public Symbol As String     '?U  variable symbol
    Public Units As String      '?U  plain text variable units

    Public MinNPoints As Integer
    Public MaxNPoints As Integer
    Public MustBeOdd As Boolean

    Public AbsissaName As String
    Public AbsissaUnits As String       '?D

    Public PolyAllowed As Boolean
    Public PolyOrTable As Integer        '?D  integer code for polynomial (1) or table lookup (2) calculation methods.
    Public Poly_c0 As Double
    Public Poly_c1 As Double
    Public Poly_c2 As Double
    Public Tmin As Double
    Public Tmax As Double

    'PropVsTempClass
    '"name" variable added to carry name from global property declarations.

    Public DataAsPDFline As pdfLine

    Function MakePDFline()
        Dim I As Integer
        Dim Temperature As Double
        DataAsPDFline = New pdfLine
        DataAsPDFline.xLabel = AbsissaName & " (" & AbsissaUnits & ")"
        DataAsPDFline.yLabel = Symbol & " (" & Units & ")"
        DataAsPDFline.myLabel = name
        ' Only code 2 plots the table; any other PolyOrTable value plots c0 + c1*T + c2*T^2.
        If PolyOrTable = 2 Then
            'table lookup case
            If NPoints < 1 Then MsgBox("Internal Error: Trying to add a PDF plot for a property that has no data.")
            ' Points are stored from index 1 to NPoints; index 0 is never used.
            For I = 1 To NPoints
                DataAsPDFline.AddPoint(T(I), val(I))
            Next I
        Else
            'polynomial case
            For Temperature = Tmin To Tmax Step If(Tmax = Tmin, 1, (Tmax - Tmin) / 100)
                DataAsPDFline.AddPoint(Temperature, Poly_c0 + Poly_c1 * Temperature + Poly_c2 * Temperature * Temperature)
            Next Temperature
        End If
    End Function

    Function NumPointsOK() As Boolean
        NumPointsOK = False
        ' The checks run in order (minimum, maximum, odd count), and only the first failure is
        ' reported. The result is False unless all three pass.
        If NPoints < MinNPoints Then
            MsgBox("There are too few data points for " & name & ".  The minimum allowed is " & MinNPoints & ".")
        Else
            If NPoints > MaxNPoints Then
                MsgBox("There are too many data points for " & name & ".  The maximum allowed is " & MaxNPoints & ".")
            Else
                If (MustBeOdd And IsEven(NPoints)) Then
                    MsgBox(name & " must have an odd number of data points.")
                Else
                    NumPointsOK = True
                End If
            End If
        End If
    End Function

    Sub DisplayControls()
        MsgBox("This routine not yet ported to Vista. -- PropVsTempClass.DisplayControls")
    End Sub

    Sub Prop_IOT(ByVal ioval As Integer, ByVal ts As Object)
        Dim S As String
        If ioval = 1 Then
            General.GlobalErrors.IOT(ioval, ts, S)
        Else
            'graphical format does not allow NOT version ident lines
            ' When writing, the tag line written is "$CommandDrivenProperty".
            S = "$CommandDrivenProperty"
            General.GlobalErrors.IOT(ioval, ts, S)
        End If
        ' If the header fails, the property block is not attempted, so the stream is not read past
        ' a bad header.
        If GlobalErrors.HasError() Then
            GlobalErrors.AddError("Prop_IOT", "Error reading or writing database version information.")
            Exit Sub
        End If
        Prop_IOT_CommandDriven(ioval, ts)
        If GlobalErrors.HasError() Then
            GlobalErrors.AddError("Prop_IOT", "Error reading or writing x-y property values.")
            Exit Sub
        End If
        Exit Sub
    End Sub


    Sub Prop_IOT_CommandDriven(ByVal ioval As Integer, ByVal ts As Object)
        Dim KeyString As String
        Dim I As Integer

        'input
        'We would like to read to the specific input selected for each
        'property; reject all others.
        'However, maybe something else would be better.
        'Let's assume that this File_IO module is designed to read in a file
        'at one point, stash the data in the database, and then write it out
        'at another point.  Someone else (an outside module) will have to
        'decide which data to read and which to write.  Then these routines can
        'read in all the properties; the calling module can pick and choose which
        'it wants.
        'However, each has its own frequency dependence specifier.  
        'But ignore this for now.  If the user calls for the complex Kaviany
        'thermal conductivity, all the needed k_? values have to be read into
        'memory.
        'Write out only what is in memory.
        If ioval = 1 Then
            'input
            Do
                ' The loop ends only on $End_PropertyValues or on a recorded error. Keys it does
                ' not recognise are read and ignored, so tags may come in any order apart from
                ' NPoints before Points.
                General.GlobalErrors.IOT(ioval, ts, KeyString)
                If KeyString = "$NPoints" Then
                    General.GlobalErrors.IOT(ioval, ts, NPoints)
                    ' NPoints must be read before $Points, because the arrays are sized here and
                    ' the point loop reads exactly NPoints pairs. ReDim clears any earlier data
                    ' and allocates 0..NPoints, with slot 0 unused.
                    ReDim T(NPoints)
                    ReDim val(NPoints)
                End If
                If KeyString = "$Points" Then
                    For I = 1 To NPoints
                        General.GlobalErrors.IOT(ioval, ts, T(I))
                        General.GlobalErrors.IOT(ioval, ts, val(I))
                        If General.GlobalErrors.HasError() Then
                            GlobalErrors.AddError("Prop_IOT_CommandDriven", "Error encountered when reading x-y data.")
                            Exit Sub
                        End If
                    Next I
                End If
                If KeyString = "$PolyOrTable" Then
                    General.GlobalErrors.IOT(ioval, ts, PolyOrTable)
                End If
                If KeyString = "$Poly_c0" Then
                    General.GlobalErrors.IOT(ioval, ts, Poly_c0)
                End If
                If KeyString = "$Poly_c1" Then
                    General.GlobalErrors.IOT(ioval, ts, Poly_c1)
                End If
                If KeyString = "$Poly_c2" Then
                    General.GlobalErrors.IOT(ioval, ts, Poly_c2)
                End If
                If KeyString = "$Tmin" Then
                    General.GlobalErrors.IOT(ioval, ts, Tmin)
                End If
                If KeyString = "$Tmax" Then
                    General.GlobalErrors.IOT(ioval, ts, Tmax)
                End If
                If General.GlobalErrors.HasError() Then
                    GlobalErrors.AddError("Prop_IOT_CommandDriven", "Error encountered when reading scalar/simple data.")
                    Exit Sub
                End If
                If KeyString = "$End_PropertyValues" Then Exit Sub
            Loop
        End If
        If ioval = 2 Then
            ' Write errors raise a message box only; nothing is added to GlobalErrors, so callers
            ' checking HasError will not see them.
            On Error GoTo ErrorTrap
            ' The blank and space-only strings are separator lines in the file; the reader skips
            ' them as unknown keys.
            GlobalErrors.IOT(ioval, ts, " ")
            GlobalErrors.IOT(ioval, ts, "$NPoints")
            General.GlobalErrors.IOT(ioval, ts, NPoints)
            GlobalErrors.IOT(ioval, ts, "$Points")
            For I = 1 To NPoints
                General.GlobalErrors.IOT(ioval, ts, T(I))
                General.GlobalErrors.IOT(ioval, ts, val(I))
            Next I
            GlobalErrors.IOT(ioval, ts, "        ")
            GlobalErrors.IOT(ioval, ts, "$PolyOrTable")
            General.GlobalErrors.IOT(ioval, ts, PolyOrTable)

            GlobalErrors.IOT(ioval, ts, "        ")
            GlobalErrors.IOT(ioval, ts, "$Poly_c0")
            General.GlobalErrors.IOT(ioval, ts, Poly_c0)
            GlobalErrors.IOT(ioval, ts, "$Poly_c1")
            General.GlobalErrors.IOT(ioval, ts, Poly_c1)
            GlobalErrors.IOT(ioval, ts, "$Poly_c2")
            General.GlobalErrors.IOT(ioval, ts, Poly_c2)
            GlobalErrors.IOT(ioval, ts, "        ")
            GlobalErrors.IOT(ioval, ts, "$Tmin")
            General.GlobalErrors.IOT(ioval, ts, Tmin)
            GlobalErrors.IOT(ioval, ts, "$Tmax")
            General.GlobalErrors.IOT(ioval, ts, Tmax)

            GlobalErrors.IOT(ioval, ts, "        ")
            ' This closing tag is what the read loop waits for; dropping it would leave reading
            ' running to the end of the stream.
            GlobalErrors.IOT(ioval, ts, "$End_PropertyValues")
            GlobalErrors.IOT(ioval, ts, " ")
            Exit Sub
ErrorTrap:
            MsgBox("WARNING: Error writing data for a table lookup or polynomial function setup.")
            Exit Sub
        End If
        ' Code 4 is accepted but does nothing.
        If ioval = 4 Then
            'grid
        End If
    End Sub

    Sub SetValue(ByVal InputT As Single, ByVal InputV As Single, ByVal Index As Integer)
        'will not increase the number of points allocated, just fill the arrays
        If Index > NPoints Then
            MsgBox("Array size exceeded.", , "Internal Error")
        End If
        T(Index) = InputT
        val(Index) = InputV
    End Sub

    Function GetT(ByVal Index As Integer)
        GetT = T(Index)
    End Function

    Function GetVal(ByVal Index As Integer)
        GetVal = val(Index)
    End Function


    Sub CopyFrom(ByVal Source As PropVsTempClass)
        Dim I As Integer

        Symbol = Source.Symbol
        Units = Source.Units
        name = Source.name
        ' Point limits, the odd-count rule, abscissa labels and PolyAllowed are not copied; this
        ' object keeps its own.
        NPoints = Source.NPoints
        ReDim T(NPoints)
        ReDim val(NPoints)
        For I = 1 To NPoints
            T(I) = Source.GetT(I)
            val(I) = Source.GetVal(I)
        Next I

        PolyOrTable = Source.PolyOrTable
        Poly_c0 = Source.Poly_c0
        Poly_c1 = Source.Poly_c1
        Poly_c2 = Source.Poly_c2
        Tmin = Source.Tmin
        Tmax = Source.Tmax
    End Sub

    'PropVsTempClass
    'This routine added to simplify the code which used to set the text 
    'displayed for these properties in the calling form.
    Function MyText()
        ' With one point the value itself is shown; several points need a table, so the user is
        ' prompted instead.
        If NPoints = 0 Then MyText = "-- Not Set --"
        If NPoints = 1 Then MyText = CStr(val(1))
        If NPoints > 1 Then MyText = "Enter Value"
    End Function

    Sub PrepareArrays(ByVal NPoints_ As Integer)     '?port DefineAirfoilsForm code to not reference low-level details
        NPoints = NPoints_
        ' Existing points are discarded, not preserved; the caller must refill all 1..NPoints
        ' entries.
        ReDim T(NPoints)
        ReDim val(NPoints)
    End Sub

    Sub Show()     '%%D
        Dim I As Integer

        For I = 1 To NPoints
            Debug.Print("N, T, Val = ", NPoints, T(I), val(I))
        Next I
    End Sub

    Sub WriteCompFile(ByVal FileName As String)         '  '%%D
        Dim UnitNumber As Integer
        Dim I As Integer
        'Open file for sequential access write mode
        UnitNumber = GlobalErrors.Open_File_GetUnitID(FileName, 2, "WriteCompFile", "Unable to open " & FileName & " in " & CurDir() & ", which is needed by the Computational Module", "Ensure you have access to that directory and that no one else is accessing that file.")
        ' Open_File_GetUnitID returns 0 when the file cannot be opened, and it has already
        ' reported the error.
        If UnitNumber = 0 Then Exit Sub

        General.GlobalErrors.IOT(2, UnitNumber, "$NPoints")
        General.GlobalErrors.IOT(2, UnitNumber, NPoints)
        General.GlobalErrors.IOT(2, UnitNumber, "$Points")
        For I = 1 To NPoints
            General.GlobalErrors.IOT(2, UnitNumber, T(I))
            General.GlobalErrors.IOT(2, UnitNumber, val(I))
        Next I
        General.GlobalErrors.IOT(2, UnitNumber, "$PolyOrTable")
        General.GlobalErrors.IOT(2, UnitNumber, PolyOrTable)

        General.GlobalErrors.IOT(2, UnitNumber, "$Poly_c0")
        General.GlobalErrors.IOT(2, UnitNumber, Poly_c0)
        General.GlobalErrors.IOT(2, UnitNumber, "$Poly_c1")
        General.GlobalErrors.IOT(2, UnitNumber, Poly_c1)
        General.GlobalErrors.IOT(2, UnitNumber, "$Poly_c2")
        General.GlobalErrors.IOT(2, UnitNumber, Poly_c2)
        ' This format ends with $end rather than $End_PropertyValues and carries no Tmin/Tmax. A
        ' reader of this file must not expect them.
        General.GlobalErrors.IOT(2, UnitNumber, "$end")
        General.GlobalErrors.Close_File_WithUnitID(UnitNumber)
    End Sub

    ''' <summary>
    ''' The caller owns UnitNumber and closes it; this routine only appends a banner and a
    ''' $PropertyName entry ahead of the same data as WriteCompFile.
    ''' </summary>
    Sub AddToCompFile(ByVal UnitNumber As Integer)       '  '%%D
        'This is like WriteCompFile except:
        'a) the file is already open - and will be closed by the calling routine
        'b) the introductory material is augmented
        Dim I As Integer
        General.GlobalErrors.IOT(2, UnitNumber, "")
        General.GlobalErrors.IOT(2, UnitNumber, "================================================================================")
        General.GlobalErrors.IOT(2, UnitNumber, "")
        General.GlobalErrors.IOT(2, UnitNumber, "GUI-Generated Property-versus-Temperature Data for Computational Module Input")
        General.GlobalErrors.IOT(2, UnitNumber, "")
        General.GlobalErrors.IOT(2, UnitNumber, "Property name is " & name)
        General.GlobalErrors.IOT(2, UnitNumber, "")
        General.GlobalErrors.IOT(2, UnitNumber, "================================================================================")
        General.GlobalErrors.IOT(2, UnitNumber, "")

        General.GlobalErrors.IOT(2, UnitNumber, "$PropertyName")
        General.GlobalErrors.IOT(2, UnitNumber, name)

        General.GlobalErrors.IOT(2, UnitNumber, "$NPoints")
        General.GlobalErrors.IOT(2, UnitNumber, NPoints)
        General.GlobalErrors.IOT(2, UnitNumber, "$Points")
        For I = 1 To NPoints
            General.GlobalErrors.IOT(2, UnitNumber, T(I))
            General.GlobalErrors.IOT(2, UnitNumber, val(I))
        Next I
        General.GlobalErrors.IOT(2, UnitNumber, "$PolyOrTable")
        General.GlobalErrors.IOT(2, UnitNumber, PolyOrTable)

        General.GlobalErrors.IOT(2, UnitNumber, "$Poly_c0")
        General.GlobalErrors.IOT(2, UnitNumber, Poly_c0)
        General.GlobalErrors.IOT(2, UnitNumber, "$Poly_c1")
        General.GlobalErrors.IOT(2, UnitNumber, Poly_c1)
        General.GlobalErrors.IOT(2, UnitNumber, "$Poly_c2")
        General.GlobalErrors.IOT(2, UnitNumber, Poly_c2)
        General.GlobalErrors.IOT(2, UnitNumber, "$end")
    End Sub

    Sub New()
        Dim I As Integer
        'initialize table
        NPoints = 7
        ReDim T(NPoints)
        ReDim val(NPoints)
        For I = 1 To NPoints
            T(I) = (I - 1) * 20
            val(I) = I * I
        Next I

        AbsissaName = "Temperature"
        AbsissaUnits = "deg-F"
        PolyAllowed = True
        ' The table is the default method, so Tmin and Tmax matter only once PolyOrTable is
        ' changed.
        PolyOrTable = 2
        Tmin = 60
        Tmax = 300
    End Sub

End Class
