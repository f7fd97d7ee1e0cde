' Comp_cpp.exe stand-in.
'
' This is a plain stand-in for the separate computational program that the GUI runs as
' Comp_cpp.exe (Run.vb); it is not that simulation engine. It reads "input" and the lading file
' it names (input_lading, and for an n-species lading the species files) from its working
' folder, runs a simple lumped heat-up model of its own, and writes the files the GUI reads back:
' cpp_report.dat, cpp_output.dat, BELVANEX.plt, cpp_FinalLog, BELVANEX.UsedFeatures,
' BELVANEX.TimeOfFeatures, BELVANEX.TestCoverage, Calibration.dat (when $CalibrateValve > 0)
' and <name>.DRV_output for each <name>.DRV present.
'
' The model: one lading node and two wall nodes (liquid-wetted and vapour-space). The fire heats
' the engulfed wall by radiation and convection through the insulation (legacy types 1-6 or the
' generalized TPS layers); the walls heat the lading; the pressure is the lading's vapour
' pressure plus padding gas (plus bulk compression once the shell is liquid full); a valve or
' vent releases lading; the burst pressure falls with wall temperature, and a Larson-Miller style
' life fraction builds up. Units: deg-F, psi, lb, ft, minutes (hours inside the rates).

Module CompCpp
    ReadOnly Inv As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture
    Const Sigma As Double = 0.1714E-8       ' BTU/hr ft^2 R^4
    Const Patm As Double = 14.696
    ReadOnly AllFeatures() As String = {"Pool fire", "Torch fire", "Special fire conditions",
        "Pure substance lading", "Binary solution lading", "Multi-species lading", "Padding gas",
        "Relief valve", "Vent with frangible disk", "PRD database", "Legacy TPS", "Generalized TPS",
        "Partial spray-on coverage", "Strength database", "Larson-Miller failure model",
        "UTS failure model", "Critical temperature limit", "Discontinuities", "Valve calibration",
        "Relief device opened", "Liquid released", "Shell liquid full", "Tank burst",
        "Lading critical temperature exceeded", "Simulation time exceeded"}

    ' A property against temperature (deg-F): a table, c0 + c1*T + c2*T^2, or a weighted sum of
    ' other properties (solutions and mixtures).
    Class Prop
        Public T As New List(Of Double), V As New List(Of Double)
        Public IsPoly As Boolean, C0, C1, C2 As Double
        Public Parts As New List(Of KeyValuePair(Of Double, Prop))
        Function At(ByVal x As Double) As Double
            If Parts.Count > 0 Then Return Parts.Sum(Function(p) p.Key * p.Value.At(x))
            If IsPoly OrElse T.Count = 0 Then Return C0 + (C1 + C2 * x) * x
            If T.Count = 1 OrElse x <= T(0) Then Return V(0)
            ' Linear between points; past the last point the last segment is extended.
            Dim i As Integer = 1
            While i < T.Count - 1 AndAlso x > T(i)
                i += 1
            End While
            If T(i) = T(i - 1) Then Return V(i)
            Return V(i - 1) + (V(i) - V(i - 1)) * (x - T(i - 1)) / (T(i) - T(i - 1))
        End Function
    End Class

    Class Segment        ' one angular segment of the generalized TPS
        Public Span As Double
        Public Cov As New List(Of Double), Wid As New List(Of Double), K As New List(Of Prop)
    End Class

    Dim InLines() As String
    Dim Keys As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Dim Cp, Vs, Hfg, Pv, Zf As Prop
    Dim MW, Bulk As Double
    Dim LadingKind As String
    Dim Segments As New List(Of Segment)
    Dim Features As New List(Of String), FeatureTimes As New List(Of Double)
    Dim Rows As New List(Of Double())
    Dim Outcome As String, PeakP, PeakTw As Double
    Dim Derived As New List(Of String)

    Function Main() As Integer
        Try
            ReadInput()
            ReadLading()
            Simulate()
            WriteFiles()
            Return 0
        Catch ex As Exception
            System.IO.File.WriteAllText("cpp_ErrorLog", "Computational module stand-in stopped: " & ex.Message & vbCrLf)
            Console.Error.WriteLine(ex.Message)
            Return 1
        End Try
    End Function

    Function Num(ByVal s As String) As Double
        Dim d As Double = 0
        If s IsNot Nothing Then Double.TryParse(s.Trim().Replace(","c, "."c), System.Globalization.NumberStyles.Float, Inv, d)
        Return d
    End Function

    Function Key(ByVal name As String, Optional ByVal dflt As Double = 0) As Double
        If Keys.ContainsKey(name) Then Return Num(Keys(name))
        Return dflt
    End Function

    ' $ keywords with their value on the next line; the first occurrence counts.
    Function KeyMap(ByVal lines As IList(Of String)) As Dictionary(Of String, String)
        Dim m As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For i = 0 To lines.Count - 2
            Dim k = lines(i).Trim()
            If k.StartsWith("$") AndAlso Not m.ContainsKey(k) Then m(k) = lines(i + 1).Trim()
        Next
        Return m
    End Function

    Sub AddFeature(ByVal name As String, ByVal t As Double)
        If Features.Contains(name) Then Exit Sub
        Features.Add(name)
        FeatureTimes.Add(t)
    End Sub

    Sub ReadInput()
        InLines = System.IO.File.ReadAllLines("input")
        Keys = KeyMap(InLines)
        ' Generalized TPS: per angular segment, each layer's coverage, width (in) and first
        ' conductivity table (BTU/hr ft F).
        If Key("$NumTPS") <= 0 Then Exit Sub
        Dim seg As Segment = Nothing
        For i = 0 To InLines.Length - 2
            Dim k = InLines(i).Trim(), nx = InLines(i + 1).Trim()
            If k = "$TPS" Then seg = New Segment : Segments.Add(seg)
            If seg Is Nothing Then Continue For
            If k = "*Angles" AndAlso i + 2 < InLines.Length Then seg.Span = Math.Abs(Num(InLines(i + 2)) - Num(nx))
            If k = "**Coverage" Then seg.Cov.Add(Num(nx)) : seg.Wid.Add(0) : seg.K.Add(Nothing)
            If k = "**Width" AndAlso seg.Wid.Count > 0 Then seg.Wid(seg.Wid.Count - 1) = Num(nx)
            If k = "***FileName" AndAlso seg.K.Count > 0 AndAlso seg.K(seg.K.Count - 1) Is Nothing AndAlso System.IO.File.Exists(nx) Then
                seg.K(seg.K.Count - 1) = ReadPropFile(nx, Nothing)(0)
            End If
        Next
    End Sub

    ' Property files written by PropVsTempClass ($NPoints, $Points, $PolyOrTable, $Poly_c0..2).
    Function ReadPropFile(ByVal fn As String, ByRef molw As Double) As List(Of Prop)
        Dim L = System.IO.File.ReadAllLines(fn)
        Dim props As New List(Of Prop), p As Prop = Nothing, n As Integer = 0
        For i = 0 To L.Length - 2
            Dim nx = L(i + 1)
            Select Case L(i).Trim()
                Case "$MolecularWeight" : molw = Num(nx)
                Case "$NPoints" : p = New Prop : props.Add(p) : n = CInt(Num(nx))
                Case "$Points"
                    For j = 0 To n - 1
                        p.T.Add(Num(L(i + 1 + 2 * j))) : p.V.Add(Num(L(i + 2 + 2 * j)))
                    Next
                Case "$PolyOrTable" : p.IsPoly = (Num(nx) = 1)
                Case "$Poly_c0" : p.C0 = Num(nx)
                Case "$Poly_c1" : p.C1 = Num(nx)
                Case "$Poly_c2" : p.C2 = Num(nx)
            End Select
        Next
        Return props
    End Function

    Function Mix(ByVal ParamArray parts() As Object) As Prop
        Dim p As New Prop
        For i = 0 To parts.Length - 1 Step 2
            p.Parts.Add(New KeyValuePair(Of Double, Prop)(CDbl(parts(i)), CType(parts(i + 1), Prop)))
        Next
        Return p
    End Function

    Sub ReadLading()
        Dim fn As String = "input_lading"
        If Keys.ContainsKey("$LadingFileName") AndAlso Keys("$LadingFileName") <> "" Then fn = Keys("$LadingFileName")
        Dim L As List(Of String) = System.IO.File.ReadAllLines(fn).Where(Function(s) s.Trim() <> "").ToList()
        If L.Any(Function(s) s.Trim() = "$IsMultiSpecies") Then
            ' n species: name, property file and concentration for each; concentrations are taken
            ' as mass fractions. PressureLaw 1 adds the vapour pressures, 2 uses Raoult's law.
            LadingKind = "Multi-species lading"
            Dim m = KeyMap(L)
            Dim ns = CInt(Num(m("$nSpecies"))), at = L.FindIndex(Function(s) s.Trim() = "$SpeciesInfo")
            Bulk = Num(m("$BulkModulus"))
            Dim w(ns - 1), smw(ns - 1) As Double, sp(ns - 1) As List(Of Prop)
            For i = 0 To ns - 1
                sp(i) = ReadPropFile(L(at + 2 + 3 * i).Trim(), smw(i))
                w(i) = Num(L(at + 3 + 3 * i))
            Next
            Dim wsum = w.Sum(), moles As Double = 0
            Cp = New Prop : Vs = New Prop : Hfg = New Prop : Zf = New Prop : Pv = New Prop
            For i = 0 To ns - 1
                w(i) /= wsum
                moles += w(i) / smw(i)
            Next
            MW = 1 / moles
            For i = 0 To ns - 1          ' order: specific heat, volume, heat of vaporization, Z, gamma, vapour pressure
                Cp.Parts.Add(New KeyValuePair(Of Double, Prop)(w(i), sp(i)(0)))
                Vs.Parts.Add(New KeyValuePair(Of Double, Prop)(w(i), sp(i)(1)))
                Hfg.Parts.Add(New KeyValuePair(Of Double, Prop)(w(i), sp(i)(2)))
                Zf.Parts.Add(New KeyValuePair(Of Double, Prop)(w(i), sp(i)(3)))
                Pv.Parts.Add(New KeyValuePair(Of Double, Prop)(If(Num(m("$PressureLaw")) = 2, w(i) / smw(i) * MW, 1.0), sp(i)(5)))
            Next
            Exit Sub
        End If

        ' Fixed fields: a point count line, then one line per point with the temperature (two
        ' decimals) directly followed by the value.
        Dim ptr As Integer = 0
        Dim Pair = Function(tDec As Integer) As Double()
                       Dim s = L(ptr) : ptr += 1
                       Dim cut = s.IndexOfAny({"."c, ","c}) + tDec + 1
                       If cut <= tDec Then cut = Math.Min(10, s.Length)
                       Return {Num(s.Substring(0, cut)), Num(s.Substring(cut))}
                   End Function
        Dim Table = Function() As Prop
                        Dim p As New Prop, n = CInt(Num(L(ptr)))
                        ptr += 1
                        For j = 1 To n
                            Dim tv = Pair(2)
                            p.T.Add(tv(0)) : p.V.Add(tv(1))
                        Next
                        Return p
                    End Function
        If L(0).IndexOfAny({"."c, ","c}) < 0 Then
            ' Pure substance: specific heat, specific volume, heat of vaporization, vapour
            ' pressure, compressibility, Cp/Cv; then molecular weight and bulk modulus.
            LadingKind = "Pure substance lading"
            Cp = Table() : Vs = Table() : Hfg = Table() : Pv = Table() : Zf = Table() : Table()
            MW = Num(L(ptr)) : Bulk = Num(L(ptr + 1))
        Else
            ' Binary solution: properties 1-5 have a low/high concentration pair and two tables,
            ' interpolated at $Concentration; 6-9 have one table. Vapour pressure is solute (4)
            ' plus solvent (5).
            LadingKind = "Binary solution lading"
            Dim c = Math.Min(Math.Max(Key("$Concentration"), 0), 1)
            Dim P(9) As Prop
            For i = 1 To 9
                If i <= 5 Then
                    Dim cc = Pair(3), lo = Table(), hi = Table()
                    Dim wt = If(cc(1) <> cc(0), Math.Min(Math.Max((c - cc(0)) / (cc(1) - cc(0)), 0), 1), 0)
                    P(i) = Mix(1 - wt, lo, wt, hi)
                Else
                    P(i) = Table()
                End If
            Next
            Cp = P(1) : Vs = P(2) : Hfg = P(3) : Pv = Mix(1.0, P(4), 1.0, P(5)) : Zf = P(6)
            Dim mw1 = Num(L(ptr)), mw2 = Num(L(ptr + 1))
            Bulk = Num(L(ptr + 2))
            MW = 1 / (c / Math.Max(mw1, 1) + (1 - c) / Math.Max(mw2, 1))
        End If
    End Sub

    ' Insulation thermal resistance (hr ft^2 F/BTU) at time tmin and mean temperature Tm.
    Function InsulationR(ByVal tmin As Double, ByVal Tm As Double) As Double
        If Segments.Count > 0 Then
            Dim total = Segments.Sum(Function(s) s.Span), U As Double = 0
            For Each s In Segments
                Dim R As Double = 0
                For j = 0 To s.Cov.Count - 1
                    If s.K(j) IsNot Nothing Then R += s.Cov(j) * s.Wid(j) / 12 / Math.Max(s.K(j).At(Tm), 0.0001)
                Next
                U += If(total > 0, s.Span / total, 1 / Segments.Count) / Math.Max(R, 0.000001)
            Next
            Return 1 / U
        End If
        Dim Cndi = Key("$InitInsulationConductance_io"), Cndd = Key("$FinalConductance_io")
        Dim frac = Math.Min(tmin / Math.Max(Key("$ConductanceTimeInterval_io"), 0.000001), 1)
        Dim k = Key("$a1") + Key("$a2") * Tm + Key("$a3") * Tm * Tm
        Dim R5 = Key("$InsulationThickness_inches") / 12 / Math.Max(k, 0.0001)
        Dim R4 = 1 / Math.Max(If(Key("$InsulationChangeFlag_io") = 1, Cndi + (Cndd - Cndi) * frac, Cndd), 0.0001)
        Select Case CInt(Key("$InsulationID", 1))
            Case 2, 3 : Return If(Cndi > 0, (1 - frac) / Cndi, 0)    ' lost over the interval
            Case 4 : Return R4
            Case 5 : Return R5
            Case 6 : Return R5 + R4
        End Select
        Return 0                                                      ' 1: bare tank
    End Function

    Sub Simulate()
        ' Tank: the GUI enters the capacity in gallons.
        Dim Vt = Math.Max(Key("$TankVolume"), 1) * 0.133681
        Dim D = Math.Max(Key("$TankDiameter"), 1) / 12, Wt = Math.Max(Key("$TankWallThickness"), 0.01) / 12
        Dim Acs = Math.PI * D * D / 4, Atot = Math.PI * D * Vt / Acs + 2 * Acs
        Dim Cw = 490 * Wt * 0.11                                      ' steel wall, BTU/ft^2 F
        Dim P0b = Key("$BurstPressure_Nominal")
        If P0b <= 0 Then P0b = 2 * 75000 * Wt / D
        ' Fire
        Dim Tf = Key("$FlameTemp", 1500), TfR = Tf + 459.67, fire = CInt(Key("$TypeOfFire", 1))
        Dim Af = If(fire = 2, Math.Min(Key("$TankAreaEngulfed"), Atot), Math.Min(Math.Max(Key("$TankEngulfed", 1), 0), 1) * Atot)
        Dim eT = Key("$Tank_Emissivity", 0.8), eL = Key("$Liquid_Emissivity", 0.9), eF = Key("$Fire_Emissivity", 0.8)
        Dim eFire = 1 / (1 / Math.Max(eF, 0.01) + 1 / Math.Max(eT, 0.01) - 1), eIn = 1 / (1 / Math.Max(eT, 0.01) + 1 / Math.Max(eL, 0.01) - 1)
        Dim hc = If(fire = 2, 15.0, 4.0), sens = Key("$HtTransSensFac", 1)
        Dim hl = 150 * sens, hv = 3 * sens
        Dim cover = If(Segments.Count = 0 AndAlso Keys.ContainsKey("$SprayOnCoverage"), Math.Min(Math.Max(Key("$SprayOnCoverage", 1), 0), 1), 1)
        Dim usum = If(Key("$ConsiderDiscontinuities") = 2, Key("$usum"), 0)
        ' Relief device
        Dim dev = CInt(Key("$ValveID")), allow = True
        If Keys.ContainsKey("$AllowRelease") Then allow = Not (Keys("$AllowRelease").Equals("False", StringComparison.OrdinalIgnoreCase) OrElse Keys("$AllowRelease").Trim() = "0")
        Dim Pgtd = Key("$StartToDischargePressure"), Pgsd = Key("$ValveFlowRatingPressure"), Scfm = Key("$ValveFlowCapacity")
        Dim Cvad = Key("$DischargeCoef_Vap", 0.8), Cvlq = Key("$DischargeCoef_Liq", 0.6), Avent = Key("$VentArea"), Vgtd = Key("$DiskRupturePressure")
        Dim ventOpen = False
        ' Lading
        Dim T0 = Key("$LadingInitTemp", 60), f0 = Math.Min(Math.Max(Key("$FractionFilled", 0.9), 0.001), 1)
        Dim M0 = f0 * Vt / Math.Max(Vs.At(T0), 0.000001), M = M0
        Dim Vv0 = Math.Max(Vt * (1 - f0), 0.001 * Vt), Ppad0 As Double = 0
        Select Case CInt(Key("$PaddingGasFlag", 2))
            Case 1 : Ppad0 = Math.Max(Patm - Pv.At(T0), 0)
            Case 3 : Ppad0 = Math.Max(Key("$TankPressureWithPadGas") + Patm - Pv.At(T0), 0)
        End Select
        Dim Tcrit = If(Key("$HasCriticalTemp") = 2, Key("$CriticalTemp"), Double.MaxValue)
        Dim useLM = Key("$UseLarsonMillerFailureModel") = 1
        Dim strength = Key("$StrengthSensFac", 1), tempEff = Key("$TempStrengthEffectSensFac", 1)

        Derived.Add(String.Format(Inv, "Tank volume (ft^3)                  {0,12:0.0}", Vt))
        Derived.Add(String.Format(Inv, "Tank length (ft)                    {0,12:0.00}", Vt / Acs))
        Derived.Add(String.Format(Inv, "Tank surface area (ft^2)            {0,12:0.0}", Atot))
        Derived.Add(String.Format(Inv, "Area engulfed by fire (ft^2)        {0,12:0.0}", Af))
        Derived.Add(String.Format(Inv, "Initial lading mass (lb)            {0,12:0.0}", M0))
        Derived.Add(String.Format(Inv, "Lading molecular weight             {0,12:0.00}", MW))
        Derived.Add(String.Format(Inv, "Initial vapor pressure (psia)       {0,12:0.00}", Pv.At(T0)))
        Derived.Add(String.Format(Inv, "Initial padding gas pressure (psia) {0,12:0.00}", Ppad0))
        Derived.Add(String.Format(Inv, "Insulation resistance at start (hr ft^2 F/BTU) {0:0.0000}", InsulationR(0, (Tf + T0) / 2)))

        Dim TL = T0, Tww = T0, Twv = T0, life As Double = 0, t As Double = 0, rate As Double = 0
        Dim f = f0, Pg As Double = 0, Pb As Double = 0, Tmax = T0
        ' Fire heat flux (BTU/hr ft^2) into a wall at Tw, through the insulation.
        Dim Flux = Function(Tw As Double) As Double
                       Dim TwR = Tw + 459.67
                       Dim hf = (Sigma * eFire * (TfR * TfR + TwR * TwR) * (TfR + TwR) + hc) * sens
                       Dim qBare = hf * (Tf - Tw)
                       Return cover * (Tf - Tw) / (1 / hf + InsulationR(t, (Tf + Tw) / 2)) + (1 - cover) * qBare
                   End Function
        Dim State = Sub()
                        f = M * Math.Max(Vs.At(TL), 0.000001) / Vt
                        Dim Vv = Math.Max(Vt * (1 - f), 0.001 * Vt)
                        Pg = Math.Max(Pv.At(TL), 0) + Ppad0 * (TL + 459.67) / (T0 + 459.67) * Vv0 / Vv - Patm
                        If f > 1 Then Pg += Bulk * (f - 1)
                        If M = 0 Then Pg = 0
                        Tmax = If(f < 1, Math.Max(Tww, Twv), Tww)
                        Dim fr = If(Tmax > 600, Math.Max(0.05, 1 - tempEff * (Tmax - 600) / 900), 1)
                        Pb = P0b * fr * strength
                        PeakP = Math.Max(PeakP, Pg) : PeakTw = Math.Max(PeakTw, Tmax)
                    End Sub
        Dim Record = Sub() Rows.Add({t, TL, Tmax, Pg, Pb, M / M0, f, rate, Math.Log10(Math.Max(life, 1.0E-30))})

        AddFeature(AllFeatures(Math.Min(Math.Max(fire, 1), 3) - 1), 0)
        AddFeature(LadingKind, 0)
        If Ppad0 > 0 Then AddFeature("Padding gas", 0)
        If dev = 1 Then AddFeature("Relief valve", 0)
        If dev = 2 Then AddFeature("Vent with frangible disk", 0)
        If Keys.ContainsKey("$PRV_Name") Then AddFeature("PRD database", 0)
        If Segments.Count > 0 Then AddFeature("Generalized TPS", 0) Else AddFeature("Legacy TPS", 0)
        If cover < 1 Then AddFeature("Partial spray-on coverage", 0)
        If Key("$UseOriginalFailureModel", 1) = 0 Then AddFeature("Strength database", 0)
        If useLM Then AddFeature("Larson-Miller failure model", 0)
        If Key("$UseUTSFailureModel") = 1 Then AddFeature("UTS failure model", 0)
        If Tcrit < Double.MaxValue Then AddFeature("Critical temperature limit", 0)
        If usum > 0 Then AddFeature("Discontinuities", 0)
        If Key("$CalibrateValve") > 0 Then AddFeature("Valve calibration", 0)

        Dim dt = Math.Max(Key("$delt", 0.1), 0.0001), tlim = Key("$tlimit", 100), tout = Key("$TimeBetweenOutput", 1)
        If tout < dt Then tout = dt
        Dim nextOut = tout
        State()
        Record()
        Outcome = "Simulation time exceeded"
        Do While t < tlim - 0.000001
            Dim h = Math.Min(dt, tlim - t) / 60                        ' hours
            ' Sub-steps keep the explicit wall and lading updates stable.
            Dim nsub = CInt(Math.Min(Math.Ceiling(Math.Max(h / (0.4 * Cw / (hl + 60)), h * hl * Atot / (0.3 * Math.Max(M, 0.001 * M0) * Math.Max(Cp.At(TL), 0.01)))), 2000))
            For s = 1 To nsub
                Dim ds = h / nsub
                Dim fw = Math.Min(f, 1), Aw = Atot * fw, Av = Atot - Aw
                Dim Afv = If(fire = 2, Math.Min(Af, Av), Af * (1 - fw)), Afw = Af - Afv
                Dim TwR = Twv + 459.67, TLR = TL + 459.67
                Dim hvr = hv + Sigma * eIn * (TwR * TwR + TLR * TLR) * (TwR + TLR)
                Dim Qw = hl * Aw * (Tww - TL), Qv = hvr * Av * (Twv - TL)
                Tww = If(Aw > 0.000001 * Atot, Tww + ds * (Flux(Tww) * Afw - Qw) / (Cw * Aw), TL)
                Twv = If(Av > 0.000001 * Atot, Twv + ds * (Flux(Twv) * Afv - Qv) / (Cw * Av), Tww)
                ' Release (lb/hr): a valve opens in proportion between its start-to-discharge and
                ' rating pressures; a vent opens at its disk rupture pressure and stays open.
                ' Liquid goes out once the liquid reaches the device (98% full).
                Dim Pa = Pg + Patm, rhoV = Pa * MW / (Math.Max(Zf.At(TL), 0.05) * 10.73 * TLR), mdot As Double = 0
                If dev = 2 AndAlso Pg >= Vgtd Then ventOpen = True
                If allow AndAlso Pg > 0 Then
                    If dev = 1 Then
                        Dim open = Math.Min(Math.Max((Pg - Pgtd) / Math.Max(Pgsd - Pgtd, Math.Max(0.05 * Pgtd, 1)), 0), 1)
                        mdot = Scfm * 0.0765 * 60 * open * Pa / (Pgsd + Patm) * Math.Sqrt(MW * 519.67 / (28.97 * TLR))
                    ElseIf dev = 2 AndAlso ventOpen Then
                        mdot = Cvad * Avent / 144 * Math.Sqrt(2 * 32.174 * rhoV * Pg * 144) * 3600
                    End If
                End If
                Dim liquid = f >= 0.98 AndAlso mdot > 0
                If liquid Then mdot *= Cvlq / Math.Max(Cvad, 0.01) * Math.Sqrt(Math.Max(1 / Math.Max(Vs.At(TL), 0.000001) / rhoV, 1))
                mdot = Math.Min(mdot, 0.5 * M / ds)
                If mdot > 0 Then AddFeature("Relief device opened", t)
                If liquid Then AddFeature("Liquid released", t)
                Dim Q = Qw + Qv + usum * (Tf - TL) * Af / Atot - If(liquid, 0, mdot * Math.Max(Hfg.At(TL), 0))
                M -= mdot * ds
                If M < 0.002 * M0 Then M = 0                             ' all lading released
                If M > 0 Then TL += ds * Q / (M * Math.Max(Cp.At(TL), 0.01))
                rate = mdot / 60
                State()
                If f >= 1 Then AddFeature("Shell liquid full", t)
                ' Larson-Miller style life use: rupture time falls with temperature and stress.
                If Pg > 0 Then life += ds / 10 ^ (38000 * (1 - 0.7 * Math.Min(Pg / P0b, 0.99)) / (Tmax + 459.67) - 20)
            Next
            t += h * 60
            If Pg >= Pb OrElse (useLM AndAlso life >= 1) Then
                Outcome = "Tank burst"
            ElseIf TL >= Tcrit Then
                Outcome = "Lading critical temperature exceeded"
            End If
            If Outcome <> "Simulation time exceeded" OrElse t >= nextOut - 0.000001 OrElse t >= tlim - 0.000001 Then
                Record()
                nextOut += tout
            End If
            If Outcome <> "Simulation time exceeded" Then Exit Do
        Loop
        AddFeature(Outcome, t)
    End Sub

    Function RowText(ByVal r() As Double) As String
        Return String.Format(Inv, "{0,10:0.000}{1,11:0.00}{2,11:0.00}{3,11:0.00}{4,11:0.00}{5,10:0.0000}{6,10:0.0000}{7,11:0.000}{8,10:0.000}",
                             r(0), r(1), r(2), r(3), r(4), r(5), r(6), r(7), r(8))
    End Function

    Sub WriteLines(ByVal fn As String, ByVal lines As IEnumerable(Of String))
        System.IO.File.WriteAllText(fn, String.Join(vbCrLf, lines) & vbCrLf)
    End Sub

    Sub WriteFiles()
        Dim lad = If(Keys.ContainsKey("$LadingName"), Keys("$LadingName"), "(lading properties as input)")
        Dim rep As New List(Of String) From {
            " Computational module stand-in: input summary",
            " (a simple lumped heat-up model standing in for the computational module)",
            "", " Inputs read from the file input:", ""}
        For i = 0 To InLines.Length - 2
            Dim k = InLines(i).Trim()
            If k.StartsWith("$") Then rep.Add("   " & k.Substring(1).PadRight(36) & InLines(i + 1).Trim())
        Next
        rep.Add("")
        rep.Add(" Lading: " & lad & " (" & LadingKind & ")")
        rep.Add("")
        rep.Add(" Derived values:")
        rep.AddRange(Derived.Select(Function(s) "   " & s))
        WriteLines("cpp_report.dat", rep)

        Dim head = "      Time   Lading T Max Wall T   Pressure    Burst P Mass Frac Fill Frac    Release  Log Life"
        Dim units = "     (min)      (F)        (F)       (psig)     (psig)      (-)       (-)    (lb/min)   (log10)"
        Dim body = Rows.Select(Function(r) RowText(r)).ToList()
        Dim outp As New List(Of String) From {" Computational module stand-in results", " Lading: " & lad, "", head, units}
        outp.AddRange(body)
        outp.Add(Outcome)
        WriteLines("cpp_output.dat", outp)

        Dim plt As New List(Of String) From {" Computational module stand-in plot data", " Lading: " & lad,
            " Columns: time (min), lading temperature (F), maximum wall temperature (F), internal pressure (psig),",
            "          burst pressure (psig), mass fraction, fill fraction, release rate (lb/min), log10 life fraction",
            head, units}
        plt.AddRange(body)
        WriteLines("BELVANEX.plt", plt)

        WriteLines("cpp_FinalLog", {Rows.Last()(0).ToString("0.000", Inv), Outcome, PeakP.ToString("0.00", Inv), PeakTw.ToString("0.00", Inv)})
        WriteLines("BELVANEX.UsedFeatures", Features)
        WriteLines("BELVANEX.TimeOfFeatures", FeatureTimes.Select(Function(x) x.ToString("0.000", Inv)))
        WriteLines("BELVANEX.TestCoverage", {String.Join(" ; ", AllFeatures), String.Join(" ; ", AllFeatures.Select(Function(x) If(Features.Contains(x), "1", "0")))})

        ' Valve calibration: liquid flow (gal/min) through the calibration area (ft^2) with the
        ' liquid discharge coefficient at the calibration pressure (psi) and temperature (F).
        Dim ci = Array.FindIndex(InLines, Function(s) s.Trim() = "$CalibrateValve")
        If ci >= 0 AndAlso ci + 4 < InLines.Length AndAlso Num(InLines(ci + 1)) > 0 Then
            Dim Pc = Num(InLines(ci + 2)), Tc = Num(InLines(ci + 3)), Ac = Num(InLines(ci + 4))
            Dim gpm = Key("$DischargeCoef_Liq", 1) * Ac * Math.Sqrt(2 * 32.174 * 144 * Math.Max(Pc, 0) * Math.Max(Vs.At(Tc), 0)) * 448.831
            WriteLines("Calibration.dat", {gpm.ToString("0.000", Inv)})
        End If

        ' Unit tests: the rows again, under "# Column n" headings, for each <name>.DRV present.
        For Each drv In System.IO.Directory.GetFiles(".").Where(Function(s) s.EndsWith(".DRV"))
            Dim d As New List(Of String) From {"# Computational module stand-in output for " & System.IO.Path.GetFileName(drv)}
            Dim names() = {"time (min)", "lading temperature (F)", "maximum wall temperature (F)", "internal pressure (psig)",
                           "burst pressure (psig)", "mass fraction", "fill fraction", "release rate (lb/min)", "log10 life fraction"}
            For c = 1 To names.Length
                d.Add("# Column " & c & ": " & names(c - 1))
            Next
            d.AddRange(body)
            WriteLines(drv & "_output", d)
        Next
    End Sub
End Module
