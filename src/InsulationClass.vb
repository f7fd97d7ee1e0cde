''' <summary>
''' Holds one insulation (thermal protection) definition as public fields and moves it between the
''' places that use it. CopyFrom duplicates another instance, PopulateReportTable turns the fields
''' into readable rows on a Reporter, and MakeComputationalInputFile writes each field under a "$"
''' tag with explanatory text through GlobalErrors.IOT. Insulation_IO reads or writes all sixteen
''' fields through GlobalErrors.IOT, and its call order is the record layout, so fields must stay in
''' that sequence. Insulation_IO_withVersionNumber reads a version string first and only continues
''' to Insulation_IO when it matches the single accepted value.
''' </summary>
Public Class InsulationClass
    public Name = "Default Insulation"     'Data table unique name to this insulation definition
    Public Ins As Integer = 5              'TPS thermal model type (1-6, 1 = tank bare, 2 = FRA standard, 3 = steel jacketed, 4 = temp-independent, 5 = temp-dependent, 6 = steel jacketed, 2 component)
    Public Cndd As Single = 1.0            'Final thermal conductance (BTU/deg-F ft^2)
    ''' <summary>
    ''' The code treats 1 as "conductance changes from Cndi to Cndd over Cintv" for options 4 and 6.
    ''' Any other value reports a single fixed conductance.
    ''' </summary>
    Public Kindx As Integer = 2
    Public Cndi As Single = 1.0            'Initial thermal conductance (BTU/deg-F ft^2)
    Public Cintv As Single = 1.0           'Time over which the change in steady-state occurs (minutes)
    'the above values are used for options 2, 3 (inner), and 4
    Public Thic As Single = 1.0            'insulation thickness (inches) for option 5 and option 6 (inner)
    ''' <summary>
    ''' The coefficients of conductivity k(T) = a1 + a2*T + a3*T^2, used together with Thic for
    ''' options 5 and 6.
    ''' </summary>
    Public a1 As Single = 1.0
    Public a2 As Single = 1.0
    Public a3 As Single = 1.0
    Public Idsc As Integer = 2             'Discount factor (1 -> Heat loss later in time has less weight, 2 -> Laplace, no bias)
    Public Usum As Single = 234.0          'Summation variable determineing what fraction of heat loss is accounted for in the transient (1 - e^-USUM)
    'note: USUM and idcs are input in the restart file, but no hot pool info is included in the restart file, so FortIO can't read in USUM and IDSC)
    Public Llng As Integer = 1
    ''' <summary>
    ''' The report shows a liner-type row only for 1 (organic), 2 (rubber) or 3 (lead). Other values
    ''' add no such row.
    ''' </summary>
    Public Iln As Integer = 0
    ''' <summary>
    ''' Only 2 is reported as a deteriorating lining, using Lintv minutes. Every other value is
    ''' reported as not deteriorating.
    ''' </summary>
    Public Ild As Integer = 1
    Public Lintv As SINGLE = 1
    'the above values are used if Llng = 2 (tps lining is used)

    Public Sub CopyFrom(Source As InsulationClass)
        ' Copies every field except Idsc and Usum, which keep the target's own values.
        With Source
            Name = .Name
            Ins = .Ins
            Cndd = .Cndd
            Kindx = .Kindx
            Cndi = .Cndi
            Cintv = .Cintv
            Thic = .Thic
            a1 = .a1
            a2 = .a2
            a3 = .a3
            Llng = .Llng
            Iln = .Iln
            Ild = .Ild
            Lintv = .Lintv
        End With
    End Sub


    ''' <summary>
    ''' Adds (description, value, units) rows under myMetaData: a header row, then the TPS type,
    ''' then lining rows, then rows specific to Ins. An Ins outside 1-6 keeps the default label and
    ''' adds no option-specific rows.
    ''' </summary>
    Public Sub PopulateReportTable(ByRef Report As Reporter, ByVal myMetaData As List(Of String()))
        Dim StringInsChoice As String = "Internal Error.  Contact developer"
        If (Ins = 1) Then StringInsChoice = "Bare Tank"
        If (Ins = 2) Then StringInsChoice = "FRA Standard"
        If (Ins = 3) Then StringInsChoice = "Steel Jacketed"
        If (Ins = 4) Then StringInsChoice = "Temperature-Independent"
        If (Ins = 5) Then StringInsChoice = "Temperature-Dependent"
        If (Ins = 6) Then StringInsChoice = "Steel Jacketed (2 component)"
        Report.AddStringTrio(myMetaData, "Description", "Value Input", "Units/Specifics")
        Report.AddStringTrio(myMetaData, "TPS Type", StringInsChoice, "")
        ' Lining details appear only when Llng is 2. With Iln outside 1-3 there is no liner-type
        ' row, but the deterioration row is still added.
        If (Llng = 2) Then
            If (Iln = 1) Then Report.AddStringTrio(myMetaData, "6 mil organic liner", "", "")
            If (Iln = 2) Then Report.AddStringTrio(myMetaData, "3/16 rubber liner", "", "")
            If (Iln = 3) Then Report.AddStringTrio(myMetaData, "3/16 lead liner", "", "")
            If (Ild = 2) Then Report.AddStringTrio(myMetaData, "Lining deterioriates in", Lintv, "minutes") Else Report.AddStringTrio(myMetaData, "Lining does not deteriorate", "", "")
        Else
            Report.AddStringTrio(myMetaData, "No liner used", "", "")
        End If
        ' Options 2 and 3 show only Cndi and Cintv. Cndd is not reported for them.
        If (Ins = 2) Then
            Report.AddStringTrio(myMetaData, "Initial conductance", Cndi, "BTU/deg-F ft^2")
            Report.AddStringTrio(myMetaData, "Deteriorates over", Cintv, "minutes")
        End If
        If (Ins = 3) Then
            Report.AddStringTrio(myMetaData, "Insulation Conductance", Cndi, "BTU/deg-F ft^2")
            Report.AddStringTrio(myMetaData, "Conductance deteriorates over", Cintv, "minutes")
        End If
        ' Example: Kindx = 1, Cndi = 1.0, Cndd = 0.5, Cintv = 30 gives a heading and three
        ' indented rows. Any other Kindx gives one row showing Cndd.
        If (Ins = 4) Then
            If (Kindx = 1) Then
                Report.AddStringTrio(myMetaData, "Conductance deteriorates: ", "", "")
                Report.AddStringTrio(myMetaData, "   Initial Value", Cndi, "BTU/deg-F ft^2")
                Report.AddStringTrio(myMetaData, "   Final Value", Cndd, "BTU/deg-F ft^2")
                Report.AddStringTrio(myMetaData, "   Time interval", Cintv, "minutes")
            Else
                Report.AddStringTrio(myMetaData, "Insulation Conductance", Cndd, "BTU/deg-F ft^2")

            End If
        End If
        If (Ins = 5) Then
            Report.AddStringTrio(myMetaData, "Insulation Thickness", Thic, "inches")
            ' The formula text is built by concatenation. With the defaults a1 = a2 = a3 = 1 the
            ' value reads "1 + 1T + 1T^2".
            Report.AddStringTrio(myMetaData, "  Conductivity, k(T) = ", a1 & " + " & a2 & "T + " & a3 & "T^2", "BTU/hr deg-F ft^2")
        End If
        ' Option 6 reports two layers: the quadratic inner layer from Thic and a1-a3, then an
        ' outer layer that follows the Kindx choice. Its fixed-conductance branch prints Cndi.
        If (Ins = 6) Then
            Report.AddStringTrio(myMetaData, "Inner Layer:", "", "")
            Report.AddStringTrio(myMetaData, "  Insulation Thickness", Thic, "inches")
            Report.AddStringTrio(myMetaData, "  Conductivity, k(T) = ", a1 & " + " & a2 & "T + " & a3 & "T^2", "BTU/hr deg-F ft^2")
            Report.AddStringTrio(myMetaData, "Outer Layer", "", "")
            If (Kindx = 1) Then
                Report.AddStringTrio(myMetaData, "  Conductance deteriorates: ", "", "")
                Report.AddStringTrio(myMetaData, "    Initial Value", Cndi, "BTU/deg-F ft^2")
                Report.AddStringTrio(myMetaData, "    Final Value", Cndd, "BTU/deg-F ft^2")
                Report.AddStringTrio(myMetaData, "    Time interval", Cintv, "minutes")
            Else
                Report.AddStringTrio(myMetaData, "  Insulation Conductance", Cndi, "BTU/deg-F ft^2")
            End If
        End If
    End Sub


    ''' <summary>
    ''' Writes every field no matter which Ins is chosen, each value on the line after its "$" tag,
    ''' with blocks of explanatory text between groups. Idsc and Usum are not written here.
    ''' </summary>
    Public Sub MakeComputationalInputFile(ByVal Unit As Integer)
        Dim strout As String
        GlobalErrors.IOT(2, Unit, "")
        GlobalErrors.IOT(2, Unit, "This input is an integer that ranges from 1 to 6")
        GlobalErrors.IOT(2, Unit, "indicating which of the 6 insulation options you")
        GlobalErrors.IOT(2, Unit, "have chosen.  For the various combinations,")
        GlobalErrors.IOT(2, Unit, "final and initial conductances may be required.")
        GlobalErrors.IOT(2, Unit, "Also, the integer flag given under ")
        GlobalErrors.IOT(2, Unit, "InsulationChangeFlag_io tells whether or not")
        GlobalErrors.IOT(2, Unit, "the TPS deteriorates.  If it does, the value under")
        GlobalErrors.IOT(2, Unit, "ConductanceTimeInterval_io is used for the")
        GlobalErrors.IOT(2, Unit, "deterioration time.")
        GlobalErrors.IOT(2, Unit, "")

        GlobalErrors.IOT(2, Unit, "$InsulationID")
        ' Integers are formatted to eight zero-padded digits before Strip0s. For example, Ins = 5
        ' becomes "00000005".
        strout = Strip0s(Format(Ins, "00000000"))
        GlobalErrors.IOT(2, Unit, strout)

        GlobalErrors.IOT(2, Unit, "$FinalConductance_io")
        strout = Strip0s(Format(Cndd, "00000.00"))
        GlobalErrors.IOT(2, Unit, strout)

        GlobalErrors.IOT(2, Unit, "$InsulationChangeFlag_io")
        strout = Strip0s(Format(Kindx, "00000000"))
        GlobalErrors.IOT(2, Unit, strout)

        GlobalErrors.IOT(2, Unit, "$InitInsulationConductance_io")
        ' The leading space in this pattern is literal, so Cndi = 1.0 formats as " 0001.00" before
        ' Strip0s.
        strout = Strip0s(Format(Cndi, " 0000.00"))
        GlobalErrors.IOT(2, Unit, strout)

        GlobalErrors.IOT(2, Unit, "$ConductanceTimeInterval_io")
        strout = Strip0s(Format(Cintv, " 0000.00"))
        GlobalErrors.IOT(2, Unit, strout)

        GlobalErrors.IOT(2, Unit, "")
        GlobalErrors.IOT(2, Unit, "In this section, thermal conductivity (not conductance)")
        GlobalErrors.IOT(2, Unit, "is provided using a quadratic model.  The insulation")
        GlobalErrors.IOT(2, Unit, "thickness is given first and the coefficients of that")
        GlobalErrors.IOT(2, Unit, "conductivity is given second.")
        GlobalErrors.IOT(2, Unit, "")

        GlobalErrors.IOT(2, Unit, "$InsulationThickness_inches")
        strout = Strip0s(Format(Thic, "00000.00"))
        GlobalErrors.IOT(2, Unit, strout)

        GlobalErrors.IOT(2, Unit, "$a1")
        ' The coefficients are written in scientific notation without Strip0s. a1 keeps five
        ' mantissa decimals ("1.00000E+00") while a2 and a3 keep four ("1.0000E+00").
        strout = Format(a1, "0.00000E+00")
        GlobalErrors.IOT(2, Unit, strout)

        GlobalErrors.IOT(2, Unit, "$a2")
        strout = Format(a2, "0.0000E+00")
        GlobalErrors.IOT(2, Unit, strout)

        GlobalErrors.IOT(2, Unit, "$a3")
        strout = Format(a3, "0.0000E+00")
        GlobalErrors.IOT(2, Unit, strout)

        GlobalErrors.IOT(2, Unit, "The next inputs have to do with a tank lining.")
        GlobalErrors.IOT(2, Unit, "The first is an integer flag indicating whether")
        GlobalErrors.IOT(2, Unit, "a tank lining is included")
        GlobalErrors.IOT(2, Unit, "")
        GlobalErrors.IOT(2, Unit, "1 -> Not included")
        GlobalErrors.IOT(2, Unit, "2 -> Yes, included")
        GlobalErrors.IOT(2, Unit, "")
        GlobalErrors.IOT(2, Unit, "After that, the next input is the ID of the lining; ")
        GlobalErrors.IOT(2, Unit, "this number corresponds to the choices in the GUI's ")
        GlobalErrors.IOT(2, Unit, "pull-down window and the hard-coded values of ")
        GlobalErrors.IOT(2, Unit, "conductance in the GUI, which are:")
        GlobalErrors.IOT(2, Unit, "")
        ' These conductance lines are fixed text. They are not taken from any field of this class.
        GlobalErrors.IOT(2, Unit, "cdlin[1] = 500.0;    ")
        GlobalErrors.IOT(2, Unit, "cdlin[2] = 6.4;      ")
        GlobalErrors.IOT(2, Unit, "cdlin[3] = 1216.0;   ")
        GlobalErrors.IOT(2, Unit, "")
        GlobalErrors.IOT(2, Unit, "Lastly, the next value is the time over which the lining's")
        GlobalErrors.IOT(2, Unit, "insulating effect deteriorates.")
        GlobalErrors.IOT(2, Unit, "")
        GlobalErrors.IOT(2, Unit, "")

        ' The lining fields are written after the explanatory text, in the same order they are
        ' declared.
        GlobalErrors.IOT(2, Unit, "$TankLiningUsed")
        strout = Strip0s(Format(Llng, "00000000"))
        GlobalErrors.IOT(2, Unit, strout)

        GlobalErrors.IOT(2, Unit, "$TankLiningID")
        strout = Strip0s(Format(Iln, "00000000"))
        GlobalErrors.IOT(2, Unit, strout)

        GlobalErrors.IOT(2, Unit, "$ild")
        strout = Strip0s(Format(Ild, "00000000"))
        GlobalErrors.IOT(2, Unit, strout)

        GlobalErrors.IOT(2, Unit, "$LiningDeteriorationTime")
        strout = Strip0s(Format(Lintv, "00000.00"))
        GlobalErrors.IOT(2, Unit, strout)
    End Sub
    

    ''' <summary>
    ''' Reads the version through IO_Version with the same ioval and unit before any field. On a
    ''' mismatch it shows a message box and leaves every field untouched.
    ''' </summary>
    Public Sub Insulation_IO_withVersionNumber(ioval As Integer, UnitID As Integer)

        Dim myVersionNumber As String = IO_Version(ioval, UnitID)

        If (myVersionNumber = "2004_002") Then
            Insulation_IO(ioval, UnitID)
        Else
            MsgBox("Bad database version number for Insulation record.")
        End If
    End Sub

    ''' <summary>
    ''' Every field goes through IOT with the same ioval, so one routine serves both directions, and
    ''' the call order fixes the record layout. Unlike CopyFrom and MakeComputationalInputFile, this
    ''' routine includes Idsc and Usum.
    ''' </summary>
    Public Sub Insulation_IO(ioval As Integer, UnitID As Integer)

        ' Any runtime error jumps to the handler. Fields after the failing one are left
        ' unprocessed.
        On Error GoTo ErrorHandler

        GlobalErrors.IOT(ioval, UnitID, Name)
        GlobalErrors.IOT(ioval, UnitID, Ins)
        GlobalErrors.IOT(ioval, UnitID, Cndd)
        GlobalErrors.IOT(ioval, UnitID, Kindx)
        GlobalErrors.IOT(ioval, UnitID, Cndi)
        GlobalErrors.IOT(ioval, UnitID, Cintv)
        GlobalErrors.IOT(ioval, UnitID, Thic)
        GlobalErrors.IOT(ioval, UnitID, a1)
        GlobalErrors.IOT(ioval, UnitID, a2)
        GlobalErrors.IOT(ioval, UnitID, a3)
        GlobalErrors.IOT(ioval, UnitID, Idsc)
        GlobalErrors.IOT(ioval, UnitID, Usum)
        GlobalErrors.IOT(ioval, UnitID, Llng)
        GlobalErrors.IOT(ioval, UnitID, Iln)
        GlobalErrors.IOT(ioval, UnitID, Ild)
        GlobalErrors.IOT(ioval, UnitID, Lintv)

        ' Stops the successful path from falling through into the handler's message.
        Exit Sub
ErrorHandler:
        ' The message names the record by Name, which may already have been replaced by the first
        ' IOT call.
        MsgBox("Error reading lading data named " & Name)

    End Sub

End Class
