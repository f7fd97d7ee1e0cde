Imports System.IO
Public Class TestCoverage
    ''' <summary>
    ''' The six arrays below are 1-based: element 0 is never filled, so index 0 can mean "no
    ''' feature" and row or test numbers match the counts directly.
    ''' </summary>
    Dim UsedFeatures() As String
    Dim TimeOfFeatures() As String
    Dim NumFeatures As Integer
    Dim TestNames() As String
    Dim VerificationValues() As String
    Dim NumTests As Integer
    ''' <summary>
    ''' Holds one coverage value per feature (row) and test (column); zero means the test does not
    ''' touch the feature.
    ''' </summary>
    Dim TestMatrix(,) As Double
    Private Sub TestCoverage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The coverage numbers must be computed before DisplayTestCoverage runs, because the grid
        ' reads the arrays that AnalyzeConfidence fills.
        Location = Main.Location

        Dim NumUntestedCombos, NumUntestedFeatures As Integer
        AnalyzeConfidence(NumUntestedFeatures, NumUntestedCombos)
        UT_Features.Text = "Number of Untested Features = " & Str(NumUntestedFeatures)
        UT_Combos.Text = "Number of Untested Combinations = " & Str(NumUntestedCombos)

        DisplayTestCoverage()
    End Sub
    ''' <summary>
    ''' Fills the shared arrays from three files, builds TestMatrix from them, and returns through
    ''' the ByRef arguments the number of features and feature pairs that no test covers.
    ''' </summary>
    Sub AnalyzeConfidence(ByRef NumUntestedFeatures, ByRef NumUntestedCombos)
        Dim a As New StreamReader("BELVANEX.UsedFeatures")
        Dim strin As String
        NumFeatures = 0

        ' Each line of the session file is one feature name, so NumFeatures ends equal to the line
        ' count.
        Do Until a.EndOfStream  'Read Features Used in Current Session

            strin = a.ReadLine()
            NumFeatures = NumFeatures + 1
            ReDim Preserve UsedFeatures(NumFeatures)
            UsedFeatures(NumFeatures) = strin

        Loop
        a.Close()

        ' Times are read by line position, so line k of this file belongs to feature k of the
        ' previous file.
        a = New StreamReader("BELVANEX.TimeOfFeatures")
        ReDim Preserve TimeOfFeatures(NumFeatures)

        Dim i As Integer
        Do Until a.EndOfStream
            strin = a.ReadLine
            i = i + 1
            TimeOfFeatures(i) = CDbl(strin)
        Loop

        a.Close()

        'Count the number of Analysis Scripts
        'and their verification values
        a = New StreamReader(InstallDir & "\Regression_BELVANEX.UsedFeatures")
        NumTests = 0
        Do Until a.EndOfStream
            strin = a.ReadLine
            ' The regression file is read as blocks: a "$Analysis" marker line, then the test name
            ' line, then its verification value line, then that test's feature lines.
            If strin = "$Analysis" Then
                NumTests = NumTests + 1
                ReDim Preserve TestNames(NumTests)
                ReDim Preserve VerificationValues(NumTests)
                strin = a.ReadLine
                TestNames(NumTests) = strin
                strin = a.ReadLine
                VerificationValues(NumTests) = strin
            End If
        Loop
        a.Close()

        ' ReDim without Preserve gives a fresh all-zero matrix, so a second call starts from zero;
        ' the explicit clearing loop below repeats this.
        ReDim TestMatrix(NumFeatures, NumTests)

        For i = 1 To NumFeatures
            For c = 1 To NumTests
                TestMatrix(i, c) = 0
            Next c
        Next i

        Dim current_test As Integer = 0
        'Now read the value of each feature present in each analyis script
        a = New StreamReader(InstallDir & "\Regression_BELVANEX.UsedFeatures")
        Do Until a.EndOfStream
            strin = a.ReadLine()
            If strin = "$Analysis" Then
                current_test = current_test + 1
                ' These two reads skip the name and verification value lines already stored in the
                ' first pass, so strin now holds the value line, not a feature name.
                strin = a.ReadLine
                strin = a.ReadLine
            End If
            ' Names not found in this session's feature list return 0 and are ignored, so only
            ' features used in the current session get coverage.
            Dim Index As Integer = GetFeatureNamed(strin)
            If Index > 0 Then
                ' A covered cell starts at 0.1 and is raised to the test's verification value when
                ' that is larger; e.g. value "0.9" gives 0.9, value "0.05" leaves 0.1.
                TestMatrix(Index, current_test) = 0.1
                If TestMatrix(Index, current_test) < VerificationValues(current_test) Then
                    TestMatrix(Index, current_test) = VerificationValues(current_test)
                End If
            End If

        Loop
        a.Close()
        NumUntestedFeatures = 0
        NumUntestedCombos = 0

        Dim Covered As Boolean

        ' Covered becomes True when any test covers the feature, so a feature is counted only
        ' when every test leaves it at zero.
        For i = 1 To NumFeatures
            Covered = False
            For c = 1 To NumTests
                If TestMatrix(i, c) > 0 Then
                    Covered = True
                End If
            Next c
            If Covered = False Then
                NumUntestedFeatures = NumUntestedFeatures + 1
            End If
        Next i

        ' Pairs run with j starting at i, so each unordered pair is checked once and each feature
        ' is also paired with itself; with 3 features that is 6 pairs, and an uncovered feature 2
        ' alone makes (1,2), (2,2) and (2,3) untested.
        For i = 1 To NumFeatures
            For j = i To NumFeatures
                Covered = False
                For c = 1 To NumTests
                    If (TestMatrix(i, c) > 0 And TestMatrix(j, c) > 0) Then
                        Covered = True
                    End If
                Next c
                If Covered = False Then
                    NumUntestedCombos = NumUntestedCombos + 1
                End If
            Next j
        Next i

    End Sub
    ''' <summary>
    ''' Returns the position of the first matching name, or 0 when there is none; 0 is safe as "not
    ''' found" because index 0 is unused.
    ''' </summary>
    Private Function GetFeatureNamed(ByVal FeatureName As String) As Integer
        Dim j As Integer = 0
        For i = 1 To NumFeatures
            If UsedFeatures(i) = FeatureName Then
                Return (i)
            End If

        Next i
        Return (0)
    End Function
    ''' <summary>
    ''' Shows a feature-by-feature grid where a cell is coloured when at least one test covers both
    ''' its row and column features.
    ''' </summary>
    Private Sub DisplayCombos()

        Grid1.Rows.Clear()
        Grid1.ColumnCount = NumFeatures + 1
        Grid1.ColumnHeadersVisible = True

        Dim columnHeaderStyle As New DataGridViewCellStyle
        columnHeaderStyle.BackColor = Color.Beige
        columnHeaderStyle.Font = New Font("Verdana", 8, FontStyle.Bold)
        Grid1.ColumnHeadersDefaultCellStyle = columnHeaderStyle

        Grid1.Columns(0).Name = "Capability"
        For i = 1 To NumFeatures
            Grid1.Columns(i).Name = UsedFeatures(i)
        Next i

        ' Grid rows are 0-based while features are 1-based, hence the i - 1 row index used below.
        Dim test As New Object
        For i = 1 To NumFeatures
            Grid1.Rows.Add(test)
        Next i

        For i = 1 To NumFeatures
            Grid1.Item(0, i - 1).Value = "[" & TimeOfFeatures(i) & " min] " & UsedFeatures(i)
        Next i
        For i = 1 To NumFeatures

            For c = 1 To NumFeatures
                ' Every pair cell starts maroon with matching text colour, so a cell's value stays
                ' hidden and only its colour shows.
                Grid1.Item(c, i - 1).Style.BackColor = Color.Maroon
                Grid1.Item(c, i - 1).Style.ForeColor = Color.Maroon
            Next c
        Next i

        For i = 1 To NumFeatures
            For j = 1 To NumFeatures
                ' Each covering test rewrites the cell colour, so the last covering test decides
                ' it: light gray, dark gray above 0.1, dark green above 0.75.
                For c = 1 To NumTests
                    If (TestMatrix(i, c) > 0 And TestMatrix(j, c) > 0) Then
                        Grid1.Item(j, i - 1).Value = 1.0
                        Grid1.Item(j, i - 1).Style.BackColor = Color.LightGray
                        Grid1.Item(j, i - 1).Style.ForeColor = Color.LightGray
                        If VerificationValues(c) > 0.1 Then
                            Grid1.Item(j, i - 1).Style.BackColor = Color.DarkGray
                            Grid1.Item(j, i - 1).Style.ForeColor = Color.DarkGray
                        End If

                        If VerificationValues(c) > 0.75 Then
                            Grid1.Item(j, i - 1).Style.BackColor = Color.DarkGreen
                            Grid1.Item(j, i - 1).Style.ForeColor = Color.DarkGreen
                        End If
                    End If
                Next c
            Next j
        Next i

        For i = 1 To Grid1.ColumnCount() - 1
            Grid1.Columns(i).Width = 20
        Next i
        Grid1.Columns(0).Width = 200

    End Sub
    ''' <summary>
    ''' Shows a feature-by-test grid, one column per test, coloured by each cell's TestMatrix value.
    ''' </summary>
    Private Sub DisplayTestCoverage()

        Grid1.Rows.Clear()
        Grid1.ColumnCount = NumTests + 1
        Grid1.ColumnHeadersVisible = True

        Dim columnHeaderStyle As New DataGridViewCellStyle
        columnHeaderStyle.BackColor = Color.Beige
        columnHeaderStyle.Font = New Font("Verdana", 8, FontStyle.Bold)
        Grid1.ColumnHeadersDefaultCellStyle = columnHeaderStyle

        Grid1.Columns(0).Name = "Capability"
        For i = 1 To NumTests
            Grid1.Columns(i).Name = TestNames(i)
        Next i

        Dim test As New Object
        For i = 1 To NumFeatures
            Grid1.Rows.Add(test)
        Next i

        For i = 1 To NumFeatures
            Grid1.Item(0, i - 1).Value = "[" & TimeOfFeatures(i) & " min] " & UsedFeatures(i)
            ' Feature labels start maroon with white text; any covering test below turns the label
            ' white with black text, so maroon labels mark untested features.
            Grid1.Item(0, i - 1).Style.BackColor = Color.Maroon
            Grid1.Item(0, i - 1).Style.ForeColor = Color.White
        Next i

        For i = 1 To NumFeatures
            For j = 1 To NumTests
                If (TestMatrix(i, j) > 0) Then
                    Grid1.Item(j, i - 1).Value = TestMatrix(i, j)
                    Grid1.Item(j, i - 1).Style.BackColor = Color.LightGray
                    Grid1.Item(j, i - 1).Style.ForeColor = Color.LightGray
                    Grid1.Item(0, i - 1).Style.BackColor = Color.White
                    Grid1.Item(0, i - 1).Style.ForeColor = Color.Black
                End If


                ' The three checks are applied in order, so the highest threshold passed sets the
                ' colour; e.g. 0.5 becomes light gray, then gray, and stays gray because it is not
                ' above 0.75.
                If (TestMatrix(i, j) > 0.2) Then
                    Grid1.Item(j, i - 1).Value = TestMatrix(i, j)
                    Grid1.Item(j, i - 1).Style.BackColor = Color.Gray
                    Grid1.Item(j, i - 1).Style.ForeColor = Color.Gray
                    Grid1.Item(0, i - 1).Style.BackColor = Color.White
                    Grid1.Item(0, i - 1).Style.ForeColor = Color.Black
                End If



                If (TestMatrix(i, j) > 0.75) Then
                    Grid1.Item(j, i - 1).Value = TestMatrix(i, j)
                    Grid1.Item(j, i - 1).Style.BackColor = Color.DarkGreen
                    Grid1.Item(j, i - 1).Style.ForeColor = Color.DarkGreen
                    Grid1.Item(0, i - 1).Style.BackColor = Color.White
                    Grid1.Item(0, i - 1).Style.ForeColor = Color.Black
                End If

            Next j
        Next i

        ' Column 0 holds the feature label and gets the wide width; test columns stay narrow so
        ' only their colour shows.
        For i = 1 To Grid1.ColumnCount() - 1
            Grid1.Columns(i).Width = 20
        Next i
        Grid1.Columns(0).Width = 200

    End Sub
    Private Sub ShowCombinations_Click(sender As Object, e As EventArgs) Handles ShowCombinations.Click
        ' Both views reuse the same grid and clear its rows first, so switching views rebuilds it
        ' from the stored arrays without rereading the files.
        DisplayCombos()
    End Sub
    Private Sub ShowTestNames_Click(sender As Object, e As EventArgs) Handles ShowTestNames.Click
        DisplayTestCoverage()
    End Sub

    Private Sub ExpandColumns_Click(sender As Object, e As EventArgs) Handles ExpandColumns.Click
        ' Resizes each data column to fit its contents, leaving the label column as it is.
        For i = 1 To Grid1.ColumnCount() - 1
            Grid1.AutoResizeColumn(i)
        Next i
    End Sub

    Private Sub CollapseColumns_Click(sender As Object, e As EventArgs) Handles CollapseColumns.Click
        For i = 1 To Grid1.ColumnCount() - 1
            ' Restores the same widths the two display methods set.
            Grid1.Columns(i).Width = 20
        Next i
        Grid1.Columns(0).Width = 200
    End Sub
End Class
