''' <summary>
''' Writes the current run's results as comma-separated text. A Reporter is built from CurrentInputs
''' and populated. The file is opened through GlobalErrors, which supplies the error text. A header
''' line is written, then one line for each point of the lading temperature series, and the file is
''' closed. The life-depleted column is added to both the header and the rows only when the report
''' uses Larson-Miller.
''' </summary>
Public Class csvWriter

    Public Sub writeCSV(ByVal fileName As String)

        Dim ExtractorReporter As New Reporter(CurrentInputs)
        ExtractorReporter.PopulateReport()

        ' File: Open in directory path
        Dim unitID As Integer = GlobalErrors.Open_File_GetUnitID(fileName, numIO_Files.write_sequential_file, "writeCSV", _
                                                              "Unable to write CSV file " & fileName & " in " & CurDir(), _
                                                              "Ensure you have access to that directory and that no one else is accessing that file.  Contact the developer if the problem persists.")

        ' A unit ID of 0 means the open failed. The method then returns without writing anything.
        If unitID = 0 Then
            ' the file could not be opened for some reason
            Return
        End If

        Dim delim As String = " , "
        Dim LF As String = vbLf
        With ExtractorReporter

            Dim S As String = ""
            S = S & "Time (min)"
            S = S & delim & "Lading Temperature (deg-F)"
            S = S & delim & "Max. Tank Wall Temperature (deg-F)"
            S = S & delim & "Pressure Inside Tank (psig)"
            S = S & delim & "Burst Pressure (psig)"
            S = S & delim & "Fraction of Mass Remaining"
            S = S & delim & "Fraction Filled"
            S = S & delim & "Release Rate (lbs/min)"
            If (.myLarsonMiller) Then
                S = S & delim & "Fraction Life Depleted"
            End If
            S = S & LF
            GlobalErrors.IOT(numIO_Files.write_sequential_file, unitID, S)

            ' The row count comes from LadingTemperature alone, and every other series is read at
            ' the same index. Each series must therefore hold at least as many points. The time
            ' column is taken from coord(0) of the lading series only.
            For i As Integer = 0 To (.LadingTemperature.Points.Count - 1)

                S = ""
                S = S & .LadingTemperature.Points(i).coord(0)
                S = S & delim & .LadingTemperature.Points(i).coord(1)
                S = S & delim & .MaxTankWallTemperature.Points(i).coord(1)
                S = S & delim & .PressureInsideTank.Points(i).coord(1)
                S = S & delim & .BurstPressure.Points(i).coord(1)
                S = S & delim & .MassFraction.Points(i).coord(1)
                S = S & delim & .FractionFilled.Points(i).coord(1)
                S = S & delim & .ReleaseRate.Points(i).coord(1)
                ' This test must match the header test above, so the columns in the header and the
                ' rows stay lined up.
                If (.myLarsonMiller) Then
                    S = S & delim & .LifeDepleted.Points(i).coord(1)
                End If
                GlobalErrors.IOT(numIO_Files.write_sequential_file, unitID, S)

            Next
        End With

        ' close file
        GlobalErrors.Close_File_WithUnitID(unitID)

    End Sub

End Class
