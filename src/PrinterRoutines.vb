Module PrinterRoutines

    Sub PrintGridContents(ByVal Grid As System.Windows.Forms.DataGridView, ByVal Header As String)
        Dim inInputsPage As Boolean
        Dim PageSize As Integer
        PageSize = 10
        PrintColWidth = 10
        Dim P1 As Integer, P2 As Integer, R As Integer, name As String, sectionName As String, S As String, value As String, T As String, F As String
        Dim i As Integer

        ' Nothing is printed when no printer is available; the user is told and the routine
        ' returns.
        If Not CheckPrinter() Then
            MsgBox("Printing aborted.")
            Exit Sub
        End If

        PrintHeader()

        If Not inInputsPage Then
        End If
        If inInputsPage Then

            For i = 1 To 4
                PrintAtCol(F & " " & T, 1)
            Next

            ' Each following group of calls is one row of stacked headings across columns 2 to 8,
            ' so column 8 reads downward as Rate of, Product, Release, (lbs/min).
            PrintAtCol("Liquid", 2)
            PrintAtCol("Tank", 3)
            PrintAtCol("Within ", 4)
            PrintAtCol("Tank", 5)
            PrintAtCol("Mass", 6)
            PrintAtCol("Filled ", 7)
            PrintAtCol("Rate of", 8)

            PrintAtCol("Product", 2)
            PrintAtCol("Vapor", 3)
            PrintAtCol("Tank", 4)
            PrintAtCol("Burst", 5)
            PrintAtCol("Fract", 6)
            PrintAtCol("Fract", 7)
            PrintAtCol("Product", 8)

            PrintAtCol("Time ", 1)
            PrintAtCol("Temp", 2)
            PrintAtCol("Temp", 3)
            PrintAtCol("Press", 4)
            PrintAtCol("Str", 5)
            PrintAtCol("in", 6)
            PrintAtCol("of", 7)
            PrintAtCol("Release", 8)

            PrintAtCol("(min) ", 1)
            PrintAtCol("(deg F) ", 2)
            PrintAtCol("(deg F) ", 3)
            PrintAtCol("(psi) ", 4)
            PrintAtCol("(psi) ", 5)
            PrintAtCol("Tank", 6)
            PrintAtCol("Tank", 7)
            PrintAtCol("(lbs/min)  ", 8)


        End If
    End Sub
    Private Sub PrintAtCol(ByVal str As String, ByVal col As Integer, Optional position As String = "L")

    End Sub
    Private Sub PrintHeader()

        Dim Lading As LadingData
        Lading = GetLadingNamed(CurrentInputs.LadingName)
        PrintAtCol(TheUser.CompanyName, 1)
        PrintAtCol("============================================================", 1)
        PrintAtCol("BELVANEX Run Administered by the BELVANEX Graphical User Interface", 1)
        PrintAtCol("Release " & Release, 1)

        PrintAtCol("Job Number: " & CurrentInputs.Name, 2)
        PrintAtCol("User Name: " & CurrentInputs.User, 2)
        PrintAtCol("Date: " & CurrentInputs.DateString, 2)
        PrintAtCol("Customer: " & CurrentInputs.CustomerName, 2)

        PrintAtCol("Notes: ", 2)

        Dim sx As Integer, ux As Integer, i As Integer
        Dim temp As String
        temp = CurrentInputs.notes
        ' sx marks where the current notes line starts, and ux is the first position whose space
        ' may end that line, 50 characters past sx.
        sx = 1
        ux = 51

        While True

            ' Wraps at the first space at or after ux and keeps that space at the end of the line;
            ' for 120-character notes with spaces at 55 and 110, the lines cover 1-55 and 56-110,
            ' then the search starts at 161, past the end.
            For i = ux To Len(temp)
                If Mid(temp, i, 1) = " " Then
                    PrintAtCol(Mid(temp, sx, i - sx + 1), 2)
                    sx = i + 1
                    ux = sx + 50
                    ' Notes that end in a space are already fully printed here, so the trailing
                    ' print is skipped.
                    If sx > Len(temp) Then
                        GoTo NOTESDONE
                    Else
                        GoTo NEXTSPACE
                    End If
                End If
            Next
            Exit While
NEXTSPACE:
        End While


        ' Prints whatever follows the last break; empty notes give one empty line because the loop
        ' never runs.
        PrintAtCol(Mid(temp, sx, Len(temp) - sx + 1), 2)
NOTESDONE:

        ' The disclaimer needs both a found lading and its default flag.
        If Lading IsNot Nothing Then
            If Lading.IsBasedOnDefault Then
                PrintAtCol("This simulation was performed using default lading property values", 2)
                PrintAtCol("that were obtained from a default lading in the database.", 2)
            End If
        End If


        PrintAtCol("Copyright " & Copyright, 2)
        PrintAtCol("============================================================", 1)
    End Sub


End Module
