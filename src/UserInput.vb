' Holds every input for one tank analysis as public fields and copies them to and from a text file
' in which each value follows its own "$Keyword" line. Analysis_input reads lines from an already
' open file unit until "$EndAnalysis", storing the line after each recognised keyword in the
' matching field. Analysis_output writes the same keyword/value pairs through
' General.GlobalErrors.IOT and ends with "$EndAnalysis", so its output can be read back by
' Analysis_input. Option Strict Off is what lets the text from LineInput go straight into numeric
' and Boolean fields. The calibration fields, AdminSet, Changed and OutputInterval are not part of
' the file and keep whatever the caller sets.
Option Strict Off
Option Explicit On
''' <summary>
''' One instance carries one analysis; reading into an existing instance only overwrites fields
''' whose keywords appear, so values absent from the file survive from earlier use or from the
''' defaults below.
''' </summary>
Public Class UserInput
	Public Name As String
	Public User As String
	Public notes As String
	Public CustomerName As String
	Public DateString As String
	Public LadingName As String
    ''' <summary>
    ''' Set to True each time Analysis_input starts, before any line is read, even if the read later
    ''' fails.
    ''' </summary>
    Public AdminSet As Boolean
    Public Changed As Boolean
	''' <summary>
	''' Stays 0.0 unless the file carries "$VerificationValue"; it is the only Double among the
	''' numeric inputs.
	''' </summary>
	Public VerificationValue As Double = 0.0 ' Factor used to verify the run.
	Public Size As Single
	Public Diai As Single
	Public Wtki As Single
	Public Imt As Integer
	Public Tnsrth As Single
	Public Pnbrs As Single
	Public Pcbrs As Single
	Public Iptype As Integer
	Public Isbsl As Integer
	Public Ipr As Integer
	Public Icr As Integer
	Public Tcrit As Single
	Public Frat As Single
	Public Temc As Single
	Public Conc As Single
	Public Ipad As Integer
	Public Ppid As Single
	Public Ivltype As Integer
	Public Avent As Single
	Public Vgtd As Single
	Public Scfm As Single
	Public Pgsd As Single
	Public Pgtd As Single
	Public Cvad As Single
	Public Cvlq As Single
	Public Tilt As Single
	Public InsulationName As String
	Public idsc As Integer
	Public usum As Single
	Public SprayonCoverage As Single
	Public Ifrtyp As Integer
	Public Temf As Single
	Public Cfra As Single
	Public Catr As Single
	Public Erad As Single
	Public Tlimit As Single
	Public Delt As Single
	Public Intv As Integer
    Public OutputInterval As Integer
    Public TimeBetweenOutput As Single
    ''' <summary>
    ''' Default used when the file has no "$InnerSurface_Emissivity" line, so older files without
    ''' that keyword still get 0.8.
    ''' </summary>
    Public Emissivity_InnerSurface As Single = 0.8
	''' <summary>
	''' Placeholder kept until a "$TPSName" line is read, and written back out as is if none was.
	''' </summary>
	Public TPSName As String = "<No Name Set>" 'TPS stands for Thermal Protection System, which is the insulation on the tank
	''' <summary>
	''' Read from text such as "True" or "False" by implicit conversion and written back through
	''' IOT; text that does not convert raises an error that lands in the read handler.
	''' </summary>
	Public UseTPS As Boolean
    Public CalibrationPressure As Single    ' This is ProdStor's calculated value (atmospheric)
    ' correction is done in the calibration subroutine
    Public CalibrationTemperature As Single ' Throat temperature
    Public CalibrationArea As Single        ' Flow Area
    Public CalibrateValve As Integer = 0    ' If TRUE then another verification run was done to determine the
    ' beginning of discharge pressure from ProdStor and a temperature
    ' vs. pressure curve was updated using this.  A line is drawn
    ' between the calculated saturation pressure and the newly found
    ' "calibration point." This will change the beginning of discharge
    'pressure, the smaller the area is, the bigger the change will be.

    ' Strength of Materials DataBase
    Public StrengthModelName As String ' Name of Strength File
    ''' <summary>
    ''' Integer used as a true/false flag, defaulting to 0 and read from "$UseStrengthModelDB".
    ''' </summary>
    Public UseStrengthDB As Integer = 0 ' True or False, select to use the DB
    Public PRVModelName As String
    Public UsePRVDB As Integer = 0
    ''' <summary>
    ''' Default "NULL" is written out unchanged when no "$UnitTest" line was read.
    ''' </summary>
    Public UnitTest As String = "NULL" ' Name of the run
    Public UseDynamicShellFull As Integer = 0 ' Wether dynamic shell model is used
    ''' <summary>
    ''' Precondition: unit is an open file number positioned at or before an analysis block. Every
    ''' line is tested as a keyword; a match consumes the next line as the value, and any other
    ''' line, such as the blank and dashed lines Analysis_output writes after "$EndAnalysis", is
    ''' ignored. Keyword order therefore does not matter.
    ''' </summary>
    Public Sub Analysis_input(ByVal unit As Integer) 'Changed output data block

        ' A read error, a value that will not convert to its field type, or reaching end of file
        ' before "$EndAnalysis" all jump to the message below; fields already filled stay set and
        ' the caller gets no error back.
        On Error GoTo FileCloseError
        Dim InputKeyWord As String

        AdminSet = True
        Do 'This loop screens for identifying key words in the input file and then looks for data following the key word
            InputKeyWord = LineInput(unit)
            'Name is not listed as before because we are reading a whole analysis, not just part of one.
            If InputKeyWord = "$CommandDriven" Then General.CommandDrivenAnalyses = True
            ' Renames the keyword before the chain reaches the "$FireEmissivity" test further
            ' down, so a value tagged "$TankEmissivity" is stored in Erad.
            If InputKeyWord = "$TankEmissivity" Then InputKeyWord = "$FireEmissivity"
            If InputKeyWord = "$Name" Then Name = LineInput(unit) 'Do Name first because of different structure
            If InputKeyWord = "$User" Then User = LineInput(unit)
            If InputKeyWord = "$Notes" Then notes = LineInput(unit)
            If InputKeyWord = "$CustomerName" Then CustomerName = LineInput(unit)
            If InputKeyWord = "$Date" Then DateString = LineInput(unit)
            If InputKeyWord = "$LadingName" Then LadingName = LineInput(unit)
            ' The text line is converted implicitly to Double; the same happens for each Single
            ' and Integer field below.
            If InputKeyWord = "$VerificationValue" Then VerificationValue = LineInput(unit)
            If InputKeyWord = "$TankCapacity" Then Size = LineInput(unit)
            If InputKeyWord = "$TankDiameter" Then Diai = LineInput(unit)
            If InputKeyWord = "$WallThickness" Then Wtki = LineInput(unit)
            If InputKeyWord = "$TankMatlIndex" Then Imt = LineInput(unit)
            If InputKeyWord = "$TankMatlTensileStrength" Then Tnsrth = LineInput(unit)
            If InputKeyWord = "$NominalTankBurstPressure" Then Pnbrs = LineInput(unit)
            If InputKeyWord = "$CalcTankBurstPressure" Then Pcbrs = LineInput(unit)
            If InputKeyWord = "$InsulationSystem" Then Iptype = LineInput(unit)
            If InputKeyWord = "$SubstanceOrSoln" Then Isbsl = LineInput(unit)
            If InputKeyWord = "$ProductCodeNumber" Then Ipr = LineInput(unit)
            If InputKeyWord = "$CriticalTempFlag" Then Icr = LineInput(unit)
            If InputKeyWord = "$CriticalTemp" Then Tcrit = LineInput(unit)
            If InputKeyWord = "$FractionFilled" Then Frat = LineInput(unit)
            If InputKeyWord = "$InitialTemp" Then Temc = LineInput(unit)
            If InputKeyWord = "$Concentration" Then Conc = LineInput(unit)
            If InputKeyWord = "$PaddingGasFlag" Then Ipad = LineInput(unit)
            If InputKeyWord = "$TankPressureAfterPadGasAdded" Then Ppid = LineInput(unit)
            ' Analysis_output writes Ivltype under "$ReliefDeviceID", so this rename is what lets
            ' a written file fill Ivltype again on read-back.
            If INputKeyWord = "$ReliefDeviceID" Then INputKeyWord = "$ValveIDType"
            If InputKeyWord = "$ValveIDType" Then Ivltype = LineInput(unit)
            If InputKeyWord = "$VentArea" Then Avent = LineInput(unit) ' This is only used if there are no heat source.
            If InputKeyWord = "$DiscRupturePressure" Then Vgtd = LineInput(unit)
            If InputKeyWord = "$ValveRatedFlowCapacity" Then Scfm = LineInput(unit)
            If InputKeyWord = "$ValveRatedFlowPressure" Then Pgsd = LineInput(unit)
            If InputKeyWord = "$ValveStartToDischargeP" Then Pgtd = LineInput(unit)
            If InputKeyWord = "$VaporDischargeCoef" Then Cvad = LineInput(unit)
            If InputKeyWord = "$LiquidDischargeCoef" Then Cvlq = LineInput(unit)
            If InputKeyWord = "$TiltWRTVertical" Then Tilt = LineInput(unit)
            If InputKeyWord = "$InsulationName" Then InsulationName = LineInput(unit)
            If InputKeyWord = "$TypeOfFireFlag" Then Ifrtyp = LineInput(unit)
            If InputKeyWord = "$FlameTemp" Then Temf = LineInput(unit)
            If InputKeyWord = "$FractionEngulfed" Then Cfra = LineInput(unit)
            If InputKeyWord = "$TankAreaSubjectToFire" Then Catr = LineInput(unit)
            ' Receives values tagged either "$FireEmissivity" or "$TankEmissivity", through the
            ' rename at the top of the loop.
            If InputKeyWord = "$FireEmissivity" Then Erad = LineInput(unit)
            If InputKeyWord = "$InnerSurface_Emissivity" Then Emissivity_InnerSurface = LineInput(unit)
            If InputKeyWord = "$TimeLimit" Then Tlimit = LineInput(unit)
            If InputKeyWord = "$TimeStep" Then Delt = LineInput(unit)
            If InputKeyWord = "$NoStepsBetweenOutput" Then Intv = LineInput(unit)
            If InputKeyWord = "$TimeBetweenOutput" Then TimeBetweenOutput = LineInput(unit)
            If InputKeyWord = "$ConsiderDiscontinuities" Then idsc = LineInput(unit)
            If InputKeyWord = "$DiscontinuitiesConductivity" Then usum = LineInput(unit)
            If InputKeyWord = "$SprayonCoverage" Then SprayonCoverage = LineInput(unit)
            If InputKeyWord = "$UseTPS" Then UseTPS = LineInput(unit)
            If InputKeyWord = "$TPSName" Then TPSName = LineInput(unit)
            If InputKeyWord = "$UseStrengthModelDB" Then UseStrengthDB = LineInput(unit)
            If InputKeyWord = "$StrengthModelName" Then StrengthModelName = LineInput(unit)
            If InputKeyWord = "$UsePRVModelDB" Then UsePRVDB = LineInput(unit)
            If InputKeyWord = "$PRVModelName" Then PRVModelName = LineInput(unit)
            If InputKeyWord = "$UseDynamicShellFull" Then UseDynamicShellFull = LineInput(unit)
            If InputKeyWord = "$UnitTest" Then UnitTest = LineInput(unit)

            ' The only way out of the loop; a file without this keyword runs LineInput past its
            ' end and ends in the error message instead.
            If InputKeyWord = "$EndAnalysis" Then Exit Do
        Loop

        ' Keeps a successful read from falling into the error handler.
        Exit Sub

' Reports the failure and returns, leaving the instance partly filled.
FileCloseError:
        MsgBox("Error reading an analysis.")
    End Sub
    ''' <summary>
    ''' Writes each field as a keyword line followed by a value line, every call going through
    ''' General.GlobalErrors.IOT with the same first argument and the given unit. The order differs
    ''' from the reader's If chain, which is fine because Analysis_input does not depend on order.
    ''' </summary>
    Public Sub Analysis_output(ByVal Unit As Integer)

        On Error GoTo FileCloseError

        ' Pairs must stay adjacent, keyword then value, because the reader takes whatever line
        ' follows a keyword as its value.
        General.GlobalErrors.IOT(2, Unit, "$Name")
        General.GlobalErrors.IOT(2, Unit, Name)
        General.GlobalErrors.IOT(2, Unit, "$User")
        General.GlobalErrors.IOT(2, Unit, User)
        General.GlobalErrors.IOT(2, Unit, "$Notes")
        General.GlobalErrors.IOT(2, Unit, notes)
        General.GlobalErrors.IOT(2, Unit, "$CustomerName")
        General.GlobalErrors.IOT(2, Unit, CustomerName)
        General.GlobalErrors.IOT(2, Unit, "$Date")
        General.GlobalErrors.IOT(2, Unit, DateString)
        General.GlobalErrors.IOT(2, Unit, "$LadingName")
        General.GlobalErrors.IOT(2, Unit, LadingName)
        General.GlobalErrors.IOT(2, Unit, "$VerificationValue")
        ' Numeric and Boolean fields are handed to IOT as values rather than strings; their text
        ' form is what Analysis_input must convert back.
        General.GlobalErrors.IOT(2, Unit, VerificationValue)
        General.GlobalErrors.IOT(2, Unit, "$TankCapacity")
        General.GlobalErrors.IOT(2, Unit, Size)
        General.GlobalErrors.IOT(2, Unit, "$TankDiameter")
        General.GlobalErrors.IOT(2, Unit, Diai)
        General.GlobalErrors.IOT(2, Unit, "$WallThickness")
        General.GlobalErrors.IOT(2, Unit, Wtki)
        General.GlobalErrors.IOT(2, Unit, "$TankMatlIndex")
        General.GlobalErrors.IOT(2, Unit, Imt)
        General.GlobalErrors.IOT(2, Unit, "$TankMatlTensileStrength")
        General.GlobalErrors.IOT(2, Unit, Tnsrth)
        General.GlobalErrors.IOT(2, Unit, "$NominalTankBurstPressure")
        General.GlobalErrors.IOT(2, Unit, Pnbrs)
        General.GlobalErrors.IOT(2, Unit, "$CalcTankBurstPressure")
        General.GlobalErrors.IOT(2, Unit, Pcbrs)
        General.GlobalErrors.IOT(2, Unit, "$InsulationSystem")
        General.GlobalErrors.IOT(2, Unit, Iptype)
        General.GlobalErrors.IOT(2, Unit, "$SubstanceOrSoln")
        General.GlobalErrors.IOT(2, Unit, Isbsl)
        General.GlobalErrors.IOT(2, Unit, "$ProductCodeNumber")
        General.GlobalErrors.IOT(2, Unit, Ipr)
        General.GlobalErrors.IOT(2, Unit, "$CriticalTempFlag")
        General.GlobalErrors.IOT(2, Unit, Icr)
        General.GlobalErrors.IOT(2, Unit, "$CriticalTemp")
        General.GlobalErrors.IOT(2, Unit, Tcrit)
        General.GlobalErrors.IOT(2, Unit, "$FractionFilled")
        General.GlobalErrors.IOT(2, Unit, Frat)
        General.GlobalErrors.IOT(2, Unit, "$InitialTemp")
        General.GlobalErrors.IOT(2, Unit, Temc)
        General.GlobalErrors.IOT(2, Unit, "$Concentration")
        General.GlobalErrors.IOT(2, Unit, Conc)
        General.GlobalErrors.IOT(2, Unit, "$PaddingGasFlag")
        General.GlobalErrors.IOT(2, Unit, Ipad)
        General.GlobalErrors.IOT(2, Unit, "$TankPressureAfterPadGasAdded")
        General.GlobalErrors.IOT(2, Unit, Ppid)
        ' Ivltype goes out under "$ReliefDeviceID", which the reader renames to "$ValveIDType"
        ' before storing it.
        General.GlobalErrors.IOT(2, Unit, "$ReliefDeviceID")
        General.GlobalErrors.IOT(2, Unit, Ivltype)
        General.GlobalErrors.IOT(2, Unit, "$VentArea")
        General.GlobalErrors.IOT(2, Unit, Avent)
        General.GlobalErrors.IOT(2, Unit, "$DiscRupturePressure")
        General.GlobalErrors.IOT(2, Unit, Vgtd)
        General.GlobalErrors.IOT(2, Unit, "$ValveRatedFlowCapacity")
        General.GlobalErrors.IOT(2, Unit, Scfm)
        General.GlobalErrors.IOT(2, Unit, "$ValveRatedFlowPressure")
        General.GlobalErrors.IOT(2, Unit, Pgsd)
        General.GlobalErrors.IOT(2, Unit, "$ValveStartToDischargeP")
        General.GlobalErrors.IOT(2, Unit, Pgtd)
        General.GlobalErrors.IOT(2, Unit, "$VaporDischargeCoef")
        General.GlobalErrors.IOT(2, Unit, Cvad)
        General.GlobalErrors.IOT(2, Unit, "$LiquidDischargeCoef")
        General.GlobalErrors.IOT(2, Unit, Cvlq)
        General.GlobalErrors.IOT(2, Unit, "$TiltWRTVertical")
        General.GlobalErrors.IOT(2, Unit, Tilt)
        General.GlobalErrors.IOT(2, Unit, "$InsulationName")
        General.GlobalErrors.IOT(2, Unit, InsulationName)
        General.GlobalErrors.IOT(2, Unit, "$TypeOfFireFlag")
        General.GlobalErrors.IOT(2, Unit, Ifrtyp)
        General.GlobalErrors.IOT(2, Unit, "$FlameTemp")
        General.GlobalErrors.IOT(2, Unit, Temf)
        General.GlobalErrors.IOT(2, Unit, "$FractionEngulfed")
        General.GlobalErrors.IOT(2, Unit, Cfra)
        General.GlobalErrors.IOT(2, Unit, "$TankAreaSubjectToFire")
        General.GlobalErrors.IOT(2, Unit, Catr)
        General.GlobalErrors.IOT(2, Unit, "$TimeLimit")
        General.GlobalErrors.IOT(2, Unit, Tlimit)
        General.GlobalErrors.IOT(2, Unit, "$TimeStep")
        General.GlobalErrors.IOT(2, Unit, Delt)
        General.GlobalErrors.IOT(2, Unit, "$NoStepsBetweenOutput")
        General.GlobalErrors.IOT(2, Unit, Intv)
        General.GlobalErrors.IOT(2, Unit, "$TimeBetweenOutput")
        General.GlobalErrors.IOT(2, Unit, TimeBetweenOutput)
        ' Erad is written under "$FireEmissivity", the name the reader also maps "$TankEmissivity"
        ' to.
        General.GlobalErrors.IOT(2, Unit, "$FireEmissivity")
        General.GlobalErrors.IOT(2, Unit, Erad)
        General.GlobalErrors.IOT(2, Unit, "$InnerSurface_Emissivity")
        General.GlobalErrors.IOT(2, Unit, Emissivity_InnerSurface)
        General.GlobalErrors.IOT(2, Unit, "$ConsiderDiscontinuities")
        General.GlobalErrors.IOT(2, Unit, idsc)
        General.GlobalErrors.IOT(2, Unit, "$DiscontinuitiesConductivity")
        General.GlobalErrors.IOT(2, Unit, usum)
        General.GlobalErrors.IOT(2, Unit, "$SprayonCoverage")
        General.GlobalErrors.IOT(2, Unit, SprayonCoverage)
        General.GlobalErrors.IOT(2, Unit, "$UseTPS")
        General.GlobalErrors.IOT(2, Unit, UseTPS)
        General.GlobalErrors.IOT(2, Unit, "$TPSName")
        General.GlobalErrors.IOT(2, Unit, TPSName)
        General.GlobalErrors.IOT(2, Unit, "$UseStrengthModelDB")
        General.GlobalErrors.IOT(2, Unit, UseStrengthDB)
        General.GlobalErrors.IOT(2, Unit, "$StrengthModelName")
        General.GlobalErrors.IOT(2, Unit, StrengthModelName)
        General.GlobalErrors.IOT(2, Unit, "$UsePRVModelDB")
        General.GlobalErrors.IOT(2, Unit, UsePRVDB)
        General.GlobalErrors.IOT(2, Unit, "$PRVModelName")
        General.GlobalErrors.IOT(2, Unit, PRVModelName)
        General.GlobalErrors.IOT(2, Unit, "$UseDynamicShellFull")
        General.GlobalErrors.IOT(2, Unit, UseDynamicShellFull)
        General.GlobalErrors.IOT(2, Unit, "$UnitTest")
        General.GlobalErrors.IOT(2, Unit, UnitTest)
        ' Closes the block so Analysis_input stops here; it is followed by an empty line as the
        ' closing value slot.
        General.GlobalErrors.IOT(2, Unit, "$EndAnalysis")
        ' The blank and dashed lines after the terminator separate this analysis from the next,
        ' and the reader skips them as unmatched lines.
        General.GlobalErrors.IOT(2, Unit, "")
        General.GlobalErrors.IOT(2, Unit, "--------------------------------------------")
        General.GlobalErrors.IOT(2, Unit, "")

        Exit Sub
' On a write failure the pairs already written stay in the file, possibly without "$EndAnalysis",
' and the caller receives no error.
FileCloseError:
        MsgBox("Error writing an analysis.")
    End Sub
End Class
