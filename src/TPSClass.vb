' Holds one TPS as a stack of layers, kept in one of two modes chosen by LIBRARY_or_LIST. In
' LIBRARY mode only layer names are stored, and each name is resolved to a shared component in
' General.TPS_Component; in LIST mode the TPS owns its own Components list. TPS_input and
' TPS_output read and write the same tagged-line format ending at $End_TPS, and they branch on the
' mode already set. ComputeNumPies merges the coverage end angles of every layer into the pie end
' angles, and WriteCompFile then writes one pie segment's layers with their coverage at that
' segment's center angle.
Imports NPlot

Public Class TPSClass
    '****************************
    '*  User Interface
    '****************************
    Public Name As String
    '****************************
    '*  Solver Back-End Variables
    '****************************
    Public solverMaxIterations As Integer
    ''' <summary>
    ''' Both solver values are saved by TPS_output and written to the solver file by WriteCompFile;
    ''' New defaults them to 10000 iterations and 0.1.
    ''' </summary>
    Public solverRelaxation As Double               '(higher for faster convergence, lower for more stability)
    '****************************
    '*  General Program Globals
    '****************************
    Public LIBRARY_or_LIST As String
    ''' <summary>
    ''' Layers owned by this TPS, indexed from zero; they are read and written only in LIST mode,
    ''' apart from Convert_LIBRARY_to_LIST filling it.
    ''' </summary>
    Public Components As List(Of TPS_ComponentClass)
    ''' <summary>
    ''' Count of entries in TPS_Component_Name, used in LIBRARY mode; it is not the count of
    ''' Components.
    ''' </summary>
    Public num As Integer
    ''' <summary>
    ''' Layer names for LIBRARY mode, held at indices 1 to num with index 0 unused; every add or
    ''' delete resizes the array with ReDim Preserve.
    ''' </summary>
    Public TPS_Component_Name() As String

    Public Sub Convert_LIBRARY_to_LIST()
        'This should be used if a TPS is started with a library of defined TPS_Components, and then is changed to
        '  no longer be a library entry
        Dim j As Integer
        Dim tempTPSComp As TPS_ComponentClass
        For j = 1 To num
            ' Each name is looked up in the shared library, and that library entry is appended
            ' after whatever Components already holds.
            tempTPSComp = General.TPS_Component(GetTPS_ComponentID(TPS_Component_Name(j)))
            Components.Add(tempTPSComp)
        Next j
        ' num is zeroed but TPS_Component_Name keeps its contents; every loop over the names stops
        ' at num, so the old names are ignored from here on.
        LIBRARY_or_LIST = "LIST"
        num = 0
    End Sub

    Public Sub Copy(ByVal Source As TPSClass)
        Dim j As Integer
        With Source
            Name = .Name
            num = .num
            solverMaxIterations = .solverMaxIterations
            solverRelaxation = .solverRelaxation

            ' The names array is sized to the source's num, dropping or adding trailing slots, and
            ' the names are read through ACCESS_Component_Name with putget 2.
            ReDim Preserve TPS_Component_Name(num)
            For j = 1 To num
                TPS_Component_Name(j) = .ACCESS_Component_Name(2, Nothing, j)
            Next j

            Call Components.Clear()

            ' Each layer is copied into a new object, so editing a layer of the copy leaves Source's
            ' layer as it was.
            For j = 0 To .Components.Count - 1
                ' After the Clear, the object just added is always at index j, so the Copy on the
                ' next line targets the matching layer.
                Call Components.Add(New TPS_ComponentClass)
                Components(j).Copy(.Components(j))
            Next j

            LIBRARY_or_LIST = .LIBRARY_or_LIST
        End With
    End Sub

    ''' <summary>
    ''' putget 1 stores incoming_name at idx and returns it, and putget 2 returns the stored name
    ''' and ignores incoming_name; any other putget changes nothing and returns Nothing. idx must
    ''' already lie within the array.
    ''' </summary>
    Public Function ACCESS_Component_Name(ByVal putget As Integer, ByVal incoming_name As String, ByVal idx As Integer) As String
        If (putget = 1) Then
            TPS_Component_Name(idx) = incoming_name
            ACCESS_Component_Name = incoming_name
        End If
        If (putget = 2) Then ACCESS_Component_Name = TPS_Component_Name(idx)
    End Function

    Public Sub PopulateReportTable(ByRef Report As Reporter, ByVal myMetaData As List(Of String()), ByRef TPS_numEntriesInComponentTable As Integer)
        ' The loop below writes five rows per layer (header, material, thickness, emissivity,
        ' note), which is the count handed back to the caller.
        TPS_numEntriesInComponentTable = 5
        Dim j As Integer = 0
        ' Only Components is walked here; the library names in TPS_Component_Name are not read.
        For j = 0 To Components.Count - 1
            Report.AddStringTrio(myMetaData, "Description", "Value Input", "Units/Specifics")
            Report.AddStringTrio(myMetaData, "Comprised of material", Components(j).TPS_RawMat_Name, "")
            Report.AddStringTrio(myMetaData, "Thickness", Components(j).Width, "inches")
            Report.AddStringTrio(myMetaData, "Inner/Outer Emissivity", Components(j).eps_L & "/" & Components(j).eps_R, "")
            Report.AddStringTrio(myMetaData, "See next page for thermal conductivites for this material.", "", "")
        Next j

        'Now do the raw material math to make PDF lines
        Dim temp As Integer
        For j = 0 To Components.Count - 1
            ' Each layer's raw material is found by name and asked to build its PDF lines, so a
            ' material used by two layers is processed once per layer.
            temp = GetTPS_RawMatID(Components(j).TPS_RawMat_Name)
            TPS_RawMat(temp).MakePDFLines()
        Next j
    End Sub

    Public Sub AddComp(ByVal CompName As String, ByVal IDAfter As Integer)
        If LIBRARY_or_LIST = "LIBRARY" Then
            Dim j As Integer
            num = num + 1
            ReDim Preserve TPS_Component_Name(num)
            ' Names move up one slot, from the end down to IDAfter+1, and the new name goes into
            ' the freed slot. Example: A,B,C with IDAfter 1 becomes A,CompName,B,C, and IDAfter 0
            ' puts the new name first at index 1.
            For j = num To (IDAfter + 1) Step -1
                TPS_Component_Name(j) = TPS_Component_Name(j - 1)
            Next j
            TPS_Component_Name(IDAfter + 1) = CompName
        Else
            ' In LIST mode CompName is ignored and a blank layer is inserted at zero-based index
            ' IDAfter, so passing Components.Count appends.
            Dim temp As New TPS_ComponentClass
            Components.Insert(IDAfter, temp)
        End If
    End Sub

    Public Sub DeleteComp(ByVal CompID As Integer)
        If LIBRARY_or_LIST = "LIBRARY" Then
            Dim j As Integer
            ' LIBRARY indices are 1-based: names after CompID move down one slot and the array
            ' shrinks by one. Example: A,B,C with CompID 2 becomes A,C with num 2.
            For j = CompID To num - 1
                TPS_Component_Name(j) = TPS_Component_Name(j + 1)
            Next j
            num = num - 1
            ReDim Preserve TPS_Component_Name(num)
        Else
            ' In LIST mode CompID is a zero-based Components index.
            Components.RemoveAt(CompID)
        End If
    End Sub

    Public Sub TPS_input(ByVal UnitID As Integer)
Start:
        Dim String0 As String
        String0 = ""
TPS_Start_Here:
        ' Each pass reads one tag line, and a tag that carries a value reads that value from the
        ' next line. Reaching end of file before $End_TPS records an error and leaves the sub.
        If EOF(UnitID) Then
            General.GlobalErrors.AddError("TPS_Input", "Unexpected end-of-file reached when reading Advanced TPS Setup.")
        Else
            String0 = LineInput(UnitID)

            'Reading Metadata
            Try

                ' Lines that match no tag, including the banner lines TPS_output writes, are
                ' skipped.
                If (String0 = "$TPS_Name") Then Name = LineInput(UnitID)
                If (String0 = "$TPS_LIBRARY_or_LIST") Then LIBRARY_or_LIST = LineInput(UnitID)

            Catch
                General.GlobalErrors.AddError("TPS_input", "Error encountered when reading Advanced TPS meta data.")
                GoTo NormalExit
            End Try

            'Reading Component Data
            If (String0 = "$TPS_Component_Name") Then
                ' Names are appended after any already held, because num is not reset when reading
                ' begins.
                num = num + 1
                ReDim Preserve TPS_Component_Name(num)
                Try
                    TPS_Component_Name(num) = LineInput(UnitID)
                Catch
                    General.GlobalErrors.AddError("TPS_input", "Error encountered when reading name of Advanced TPS Component/Layer " & num)
                    GoTo NormalExit
                End Try
            End If

            If (String0 = "$Component") Then
                ' Relies on LIBRARY_or_LIST already being LIST, which TPS_output writes before any
                ' layer. Only then does AddComp append a blank layer, so the last element is the
                ' one TPS_Component_input fills.
                AddComp("", Components.Count)
                Components(Components.Count - 1).TPS_Component_input(UnitID)
                ' HasError reports any recorded error, so a failure inside the layer's own read
                ' stops the whole TPS read here.
                If General.GlobalErrors.HasError Then
                    General.GlobalErrors.AddError("TPS_input", "Error encountered when reading Advanced TPS Component/Layer " & num)
                    GoTo NormalExit
                End If
            End If

            ' The text of the value line is converted implicitly to Integer or Double. The loop
            ' then returns to read the next tag until $End_TPS is seen.
            If (String0 = "$TPS_solverMaxIterations") Then solverMaxIterations = LineInput(UnitID)
            If (String0 = "$TPS_solverRelaxation") Then solverRelaxation = LineInput(UnitID)


            'Exit the subroutine if string0 = "$End_TPS"
            If (String0 <> "$End_TPS") Then GoTo TPS_Start_Here
        End If

Go_Exit:
        Exit Sub
NormalExit:
        Return
    End Sub

    Public Sub TPS_output(ByVal unit As Integer)
        On Error GoTo eh
        Dim j As Integer
        ' The tags written here are the ones TPS_input reads, and $TPS_LIBRARY_or_LIST comes
        ' before any layer so the reader knows the mode when layers arrive.
        GlobalErrors.IOT(2, unit, " ")
        GlobalErrors.IOT(2, unit, "+----------------------------+ ")
        GlobalErrors.IOT(2, unit, "|         TPS                | ")
        GlobalErrors.IOT(2, unit, "+----------------------------+ ")
        GlobalErrors.IOT(2, unit, " ")
        GlobalErrors.IOT(2, unit, "$TPS")
        GlobalErrors.IOT(2, unit, "$TPS_Name")
        GlobalErrors.IOT(2, unit, Name)
        GlobalErrors.IOT(2, unit, "$TPS_LIBRARY_or_LIST")
        GlobalErrors.IOT(2, unit, LIBRARY_or_LIST)
        If (LIBRARY_or_LIST = "LIBRARY") Then
            For j = 1 To num
                GlobalErrors.IOT(2, unit, "$TPS_Component_Name")
                GlobalErrors.IOT(2, unit, TPS_Component_Name(j))
            Next j
        Else
            ' Each owned layer writes its own block through TPS_Component_output.
            For j = 1 To Components.Count
                Components(j - 1).TPS_Component_output(unit)
            Next j
        End If
        GlobalErrors.IOT(2, unit, "$TPS_solverMaxIterations")
        GlobalErrors.IOT(2, unit, solverMaxIterations)
        GlobalErrors.IOT(2, unit, "$TPS_solverRelaxation")
        GlobalErrors.IOT(2, unit, solverRelaxation)
        GlobalErrors.IOT(2, unit, "$End_TPS")

        Exit Sub
' A write error jumps here, so lines after the failing one are not written and the caller only
' sees a message box.
eh:     MsgBox("WARNING: Error writing TPS data")
    End Sub

    Public Sub WriteCompFile(ByVal input_UnitID As Integer, ByVal AngleSegment As Integer)
        Dim j, k As Integer
        Dim tempComp As TPS_ComponentClass
        Dim centerAngle As Single

        'Main loop
        GlobalErrors.IOT(2, input_UnitID, "")
        GlobalErrors.IOT(2, input_UnitID, "***************************")
        GlobalErrors.IOT(2, input_UnitID, "*     Next TPS Segment    *")
        GlobalErrors.IOT(2, input_UnitID, "***************************")
        GlobalErrors.IOT(2, input_UnitID, "")
        GlobalErrors.IOT(2, input_UnitID, "")
        GlobalErrors.IOT(2, input_UnitID, "")

        GlobalErrors.IOT(2, input_UnitID, "$TPS")
        GlobalErrors.IOT(2, input_UnitID, "")
        GlobalErrors.IOT(2, input_UnitID, "*FixedConvection")
        ' The same fixed convection value of 0.3 is written for every segment.
        GlobalErrors.IOT(2, input_UnitID, "0.3")
        GlobalErrors.IOT(2, input_UnitID, "")

        'Rad Coupling Global Terms

        GlobalErrors.IOT(2, input_UnitID, "*solverMaxIterations")
        GlobalErrors.IOT(2, input_UnitID, solverMaxIterations)
        GlobalErrors.IOT(2, input_UnitID, "")
        GlobalErrors.IOT(2, input_UnitID, "")

        GlobalErrors.IOT(2, input_UnitID, "*solverRelaxation")
        GlobalErrors.IOT(2, input_UnitID, solverRelaxation)
        GlobalErrors.IOT(2, input_UnitID, "")

        GlobalErrors.IOT(2, input_UnitID, "*Angles")
        ' Segment AngleSegment spans PieEndAngle(AngleSegment-1) to PieEndAngle(AngleSegment),
        ' converted from degrees to radians with 3.14159/180, so 90 becomes about 1.570795.
        ' AngleSegment must be at least 1.
        GlobalErrors.IOT(2, input_UnitID, PieEndAngle((AngleSegment - 1)) * 3.14159 / 180)
        GlobalErrors.IOT(2, input_UnitID, PieEndAngle(AngleSegment) * 3.14159 / 180)
        GlobalErrors.IOT(2, input_UnitID, "")

        'Number of Layers
        GlobalErrors.IOT(2, input_UnitID, "*NumLayers")

        ' The layer count follows the mode, num names or Components.Count, so it matches the
        ' number of layer blocks the loops below write.
        GlobalErrors.IOT(2, input_UnitID, If(LIBRARY_or_LIST = "LIBRARY", num, Components.Count))
        GlobalErrors.IOT(2, input_UnitID, "")

        If LIBRARY_or_LIST = "LIBRARY" Then
            For j = 1 To num
                tempComp = General.TPS_Component(GetTPS_ComponentID(TPS_Component_Name(j)))
                ' Coverage is judged at the segment's midpoint; ends of 0 and 90 give 45.
                centerAngle = (General.PieEndAngle(AngleSegment - 1) + General.PieEndAngle(AngleSegment)) / 2.0!
                GlobalErrors.IOT(2, input_UnitID, "")
                GlobalErrors.IOT(2, input_UnitID, "---------------")
                GlobalErrors.IOT(2, input_UnitID, "*TPS_Layer")
                GlobalErrors.IOT(2, input_UnitID, "---------------")
                GlobalErrors.IOT(2, input_UnitID, "")
                GlobalErrors.IOT(2, input_UnitID, "**Coverage")
                ' GetCoverage's value is divided by 100, so 50 is written as 0.5.
                GlobalErrors.IOT(2, input_UnitID, tempComp.GetCoverage(centerAngle) / 100.0!)
                ' This lookup resolves the same name as tempComp, so the layer data also comes
                ' from the shared library entry.
                General.TPS_Component(GetTPS_ComponentID(TPS_Component_Name(j))).WriteCompFile(input_UnitID)
                GlobalErrors.IOT(2, input_UnitID, "")
                GlobalErrors.IOT(2, input_UnitID, "")
                GlobalErrors.IOT(2, input_UnitID, "**end")
            Next j
        Else
            For j = 1 To Components.Count
                centerAngle = (General.PieEndAngle(AngleSegment - 1) + General.PieEndAngle(AngleSegment)) / 2.0!
                GlobalErrors.IOT(2, input_UnitID, "")
                GlobalErrors.IOT(2, input_UnitID, "---------------")
                GlobalErrors.IOT(2, input_UnitID, "*TPS_Layer")
                GlobalErrors.IOT(2, input_UnitID, "---------------")
                GlobalErrors.IOT(2, input_UnitID, "")
                GlobalErrors.IOT(2, input_UnitID, "**Coverage")
                GlobalErrors.IOT(2, input_UnitID, Components(j - 1).GetCoverage(centerAngle) / 100.0!)
                Components(j - 1).WriteCompFile(input_UnitID)
                GlobalErrors.IOT(2, input_UnitID, "")
                GlobalErrors.IOT(2, input_UnitID, "")
                GlobalErrors.IOT(2, input_UnitID, "**end")
            Next j

        End If
        GlobalErrors.IOT(2, input_UnitID, "*end")

    End Sub

    Public Sub ComputeNumPies()
        'This subroutine considers all TPS components, aggregates the angle limits of each,
        '  and determines a minimal set of pie sectors based upon a sweep in the theta direction
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim count As Integer = 0
        Dim temp As TPS_ComponentClass

        'get the total number of angle endpoints
        If LIBRARY_or_LIST = "LIBRARY" Then
            For j = 1 To num
                temp = General.TPS_Component(GetTPS_ComponentID(TPS_Component_Name(j)))
                ' All coverage end angles are counted first so theta_ep can be sized; it is filled
                ' from index 1 and index 0 stays unused.
                count += temp.NumCoverage
            Next j
        Else
            For j = 1 To Components.Count
                count += Components(j - 1).NumCoverage
            Next j
        End If

        'create a list of all of the angle endpoints
        Dim theta_ep = New Single((count + 1)) {}
        Dim theta_temp As Single
        k = 0
        If LIBRARY_or_LIST = "LIBRARY" Then
            For j = 1 To num
                temp = General.TPS_Component(GetTPS_ComponentID(TPS_Component_Name(j)))
                With temp
                    For i = 1 To .NumCoverage
                        k += 1
                        theta_ep(k) = .EndAngle(i)
                    Next i
                End With
            Next j
        Else
            For j = 1 To Components.Count
                With Components(j - 1)
                    For i = 1 To .NumCoverage
                        k += 1
                        theta_ep(k) = .EndAngle(i)
                    Next i
                End With
            Next j
        End If
        'sort the angles from low to high
        For i = 1 To count
            For j = i + 1 To count
                ' Pairwise exchange sort into ascending order over indices 1 to count.
                If theta_ep(j) < theta_ep(i) Then
                    theta_temp = theta_ep(i)
                    theta_ep(i) = theta_ep(j)
                    theta_ep(j) = theta_temp
                End If
            Next j
        Next i
        ' The smallest angle always ends pie 1, and PieEndAngle(0) is not set here. With no end
        ' angles at all, theta_ep(1) is 0, which gives a single pie ending at 0.
        NumPies = 1
        PieEndAngle(1) = theta_ep(1)
        'apply a filtering algorithm to remove close-together angles (to reduce the total number of geometry-generation segments)
        Dim AngleThreshhold As Single
        AngleThreshhold = 0.1
        For j = 2 To count
            ' Each angle is compared with the previous sorted angle, not with the last one kept,
            ' so chains of close angles collapse. For 0, 0.05, 0.12, 90 only 0 and 90 are kept
            ' (NumPies 2), since 0.12 is within 0.1 of 0.05.
            If (Math.Abs(theta_ep(j) - theta_ep(j - 1)) > AngleThreshhold) Then      'If the angles are far apart, record a new PieEndAngle
                NumPies = (NumPies + 1)                     'accounting for that remaining new pie
                ' The array grows only when a pie is kept, so with a single pie it keeps its
                ' earlier length and entries past index 1 are left as they were.
                ReDim Preserve PieEndAngle(NumPies)
                PieEndAngle(NumPies) = theta_ep(j)
            End If
        Next j
    End Sub

    Public Sub New()
        'default values that represent no pies and no 2D variation (set to cylindrical symmetry)
        NumPies = 1
        ReDim Preserve PieEndAngle(2)
        PieEndAngle(0) = 0.0!
        Components = New List(Of TPS_ComponentClass)
        ' A new TPS starts in LIBRARY mode with no names (num 0) and an empty Components list.
        LIBRARY_or_LIST = "LIBRARY"
        solverMaxIterations = 10000
        solverRelaxation = 0.1
    End Sub

    
End Class
