''' <summary>
''' Edits one property that varies with an abscissa, either as a two-column table in Grid1 or as
''' three polynomial coefficients with a range. The caller must pass the object through ReceiveProp
''' before the form loads. Load copies it into the grid and text boxes. The OK handler writes both
''' back into that same object, and every other close leaves it untouched. While editing, the chart
''' is redrawn from a temporary copy, grid edits push snapshots into a fixed-depth undo array, and
''' selection changes fill CB, which Copy freezes into CB_LOCK so that Paste can write it at the
''' current selection's top-left cell.
''' </summary>
Public Class ProductProperties_ThermalAdvanced
    ''' <summary>
    ''' Held by reference from ReceiveProp; only Command1_Click writes back into it, Refresh_Plot
    ''' only copies from it.
    ''' </summary>
    Dim CallersProp As PropVsTempClass
    Dim Cell(3) As String
    Dim KeyCount As Integer

    ''' <summary>
    ''' Indexed directly by Local_PolyOrTable (1 or 2), so slot 0 stays empty; the text names the
    ''' method the user would switch to, not the current one.
    ''' </summary>
    Dim PolyButtonMessage(2) As String
    ''' <summary>
    ''' 1 means polynomial entry, 2 means table entry; copied to CallersProp.PolyOrTable only when
    ''' OK is pressed.
    ''' </summary>
    Dim Local_PolyOrTable As Integer

    Dim maxUndo As Integer

    'Arrays are indexed from 0 to MaxUndo. Current property state to be saved as undoProp(0).
    Dim undoProp() As PropVsTempClass
    ''' <summary>
    ''' Index of the newest saved snapshot; 0 means there is nothing left to undo.
    ''' </summary>
    Dim undoLevel As Integer

    'Arrays to track what's been copied to clipboard, and also what at time of copy (because we need coordinates)
    Dim CB(,) As String
    ''' <summary>
    ''' CB holds the selected values as (column, row) offsets from the selection's top-left cell,
    ''' rebuilt on every selection change; CBrow and CBcol give its used size.
    ''' </summary>
    Dim CBrow As Integer
    Dim CBcol As Integer
    ''' <summary>
    ''' Frozen at Copy time so that selecting a paste target, which rebuilds CB, does not change
    ''' what Paste writes.
    ''' </summary>
    Dim CB_LOCK(,) As String
    Dim CBrow_LOCK As Integer
    Dim CBcol_LOCK As Integer 'Copy it rows, columns at time of LOCK

    ''' <summary>
    ''' Both anchors are 1-based grid indices.
    ''' </summary>
    Dim CB_colAnchor As Integer 'Note:these two anchors control upper left corner of selected cells, not lower right.
    Dim CB_rowAnchor As Integer

    ''' <summary>
    ''' Must run before the form is shown, since Load dereferences CallersProp at once.
    ''' </summary>
    Public Sub ReceiveProp(ByVal Source As PropVsTempClass)
        CallersProp = Source
    End Sub

    Private Sub ProductProperties_ThermalAdvanced_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Top = Main.Top
        Me.Left = Main.Left

        KeyCount = 0

        PolyButtonMessage(1) = "Switch to table input method"
        PolyButtonMessage(2) = "Switch to algebraic input method"
        Local_PolyOrTable = CallersProp.PolyOrTable
        ' An out-of-range mode is guessed from the data: for example, PolyOrTable = 0 with NPoints
        ' = 5 becomes table mode (2), and with NPoints = 0 it becomes polynomial mode (1).
        If Local_PolyOrTable < 1 Or Local_PolyOrTable > 2 Then
            MsgBox("It is unclear regarding how you want the data entered (algebraic or tabular).  A guess will be made.  Click OK to record your preference.")
            If CallersProp.NPoints > 0 Then Local_PolyOrTable = 2 Else Local_PolyOrTable = 1
        End If

        With CallersProp
            ' Disabling the button stops the user switching modes, but the current mode itself is
            ' not changed here.
            If .PolyAllowed = False Then
                PolyButton.Enabled = False
                If .PolyOrTable = 1 Then
                    MsgBox("WARNING: The part of BELVANEX using this editing window does not allow a polynomial representation." & vbLf & _
                             "Yet, a flag indicates that a polynomial indication is warranted.")
                End If
            End If
        End With

        ' The grid is filled before the chart call because Update2DChart is given Grid1 to draw
        ' from.
        PropToGrid(CallersProp)
        With CallersProp
            Poly_c0.Text = .Poly_c0
            Poly_c1.Text = .Poly_c1
            Poly_c2.Text = .Poly_c2
            XminLabel.Text = .Tmin
            XmaxLabel.Text = .Tmax
        End With
        Update2DChart(Chart, Grid1, CallersProp.AbsissaName, CallersProp.AbsissaUnits, CallersProp.Symbol, CallersProp.Units)
        ' Besides showing the controls for the active mode, this sets the button text and redraws
        ' the chart.
        InputMethodVisibility()

        ' Empty clipboard state with zero counts, so a Paste before any Copy runs its loops zero
        ' times.
        ReDim CB(2, 0)
        ReDim CB_LOCK(2, 0)
        CBrow = 0
        CBrow_LOCK = 0
        CBcol = 0
        CBcol_LOCK = 0

        ' All 11 slots start as full copies of the caller's property, so any slot that undo
        ' reaches still carries names and units even if no grid snapshot was stored there.
        maxUndo = 10
        ReDim undoProp(maxUndo)
        For I = 0 To maxUndo
            undoProp(I) = New PropVsTempClass
            undoProp(I).CopyFrom(CallersProp)
        Next
        undoLevel = 0
    End Sub

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        'Load data from spreadsheet to CallersProp
        GridToProp(CallersProp)
        With CallersProp
            .PolyOrTable = Local_PolyOrTable
            .Poly_c0 = Poly_c0.Text
            .Poly_c1 = Poly_c1.Text
            .Poly_c2 = Poly_c2.Text
            .Tmin = XminLabel.Text
            .Tmax = XmaxLabel.Text
        End With
        Me.Close()
        ''Don't just unload me - the OK button originated from the callers space, where the form was loaded from
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Me.Close()
        ''Don't just unload me - the cancel button originated from the callers space, where the form was loaded from
    End Sub

    ''' <summary>
    ''' The position is saved to TheUser on every close, whether by OK, Cancel or the window frame.
    ''' </summary>
    Private Sub ProductProperties_ThermalAdvanced_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        TheUser.TopPosition = Me.Top
        TheUser.LeftPosition = Me.Left
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch: two unsortable columns headed with name and units, 500 blank
    ''' rows, then the first NPoints rows filled from the 1-based GetT and GetVal.
    ''' </summary>
    Sub PropToGrid(Prop As PropVsTempClass)
        'Load up a property value into the contents of the gid
        Label1.Text = Prop.name & " as a function of " & Prop.AbsissaName
        Grid1.Rows.Clear()
        Grid1.ColumnCount = 2
        Grid1.ColumnHeadersVisible = True

        Dim MyFont As New Font("Ariel", 8)

        With Grid1
            ' Each column gets 46% of the grid width, truncated to an integer; for example, a
            ' 300-pixel grid gives two 138-pixel columns.
            .Columns(0).Width = 0.46 * .Width
            .Columns(1).Width = 0.46 * .Width

            .ColumnHeadersDefaultCellStyle.Font = MyFont
            .ColumnHeadersDefaultCellStyle.BackColor = Color.Navy
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        End With

        Grid1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        Grid1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        Grid1.Columns(0).Name = Prop.AbsissaName & " (" & Prop.AbsissaUnits & ")"
        Grid1.Columns(1).Name = Prop.Symbol & " (" & Prop.Units & ")"

        For I = 1 To 500
            Grid1.Rows.Add(New Object() {Nothing})
        Next

        For I = 1 To Prop.NPoints
            Grid1.Item(0, I - 1).Value = Prop.GetT(I)
            Grid1.Item(1, I - 1).Value = Prop.GetVal(I)
        Next

    End Sub

    ''' <summary>
    ''' Takes a 1-based row number; a row counts only if both cells are non-empty and numeric, so
    ''' ("20", "") or ("abc", "5") is rejected.
    ''' </summary>
    Function goodRow(rowID As Integer) As Boolean
        'Return whether a row in the grid is blank, part of initial 500 row default 0th carry which should be ignored
        'RowID input, but as usualy start 0

        goodRow = False
        If CStr(Grid1.Item(0, rowID - 1).Value) <> "" Then
            If CStr(Grid1.Item(1, rowID - 1).Value) <> "" Then
                If IsNumeric(Grid1.Item(0, rowID - 1).Value) Then
                    If IsNumeric(Grid1.Item(1, rowID - 1).Value) Then
                        goodRow = True
                    End If
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Makes two passes: the first counts good rows so PrepareArrays gets the exact size, and the
    ''' second stores them packed with a 1-based ArrayRow. For example, good grid rows 1, 3 and 7
    ''' become points 1, 2 and 3.
    ''' </summary>
    Sub GridToProp(ByRef Prop As PropVsTempClass)
        'Load up the contents of grid back into the property
        Dim I As Integer
        Dim ActualRowCount As Integer
        Dim ArrayRow As Integer

        ActualRowCount = 0
        For I = 1 To Grid1.RowCount
            If goodRow(I) = True Then ActualRowCount = ActualRowCount + 1
        Next

        Prop.PrepareArrays(ActualRowCount)  'This is where the mapartments are created - now know the size.

        ArrayRow = 1
        For I = 1 To Grid1.RowCount
            If goodRow(I) = True Then
                Prop.SetValue(Grid1.Item(0, I - 1).Value, Grid1.Item(1, I - 1).Value, ArrayRow)
                ArrayRow = ArrayRow + 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Saves the grid into the next slot; once undoLevel reaches maxUndo (10), no further snapshots
    ''' are taken.
    ''' </summary>
    Private Sub updateUndo()
        If undoLevel = maxUndo Then Exit Sub
        undoLevel = undoLevel + 1
        GridToProp(undoProp(undoLevel))
    End Sub

    ''' <summary>
    ''' Shows the snapshot at undoLevel and then steps back one; at level 0 it does nothing, and the
    ''' inner branch only pins the level at 0.
    ''' </summary>
    Private Sub UndoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UndoToolStripMenuItem.Click
        If undoLevel > 0 Then
            PropToGrid(undoProp(undoLevel))
            undoLevel = undoLevel - 1
            If undoLevel > 0 Then
            Else
                undoLevel = 0
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Redraws only when every non-empty cell parses as a number, so a half-typed value never
    ''' reaches GridToProp.
    ''' </summary>
    Private Sub Grid1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid1.CellContentClick
        'Note that gridInstance_CellValueChange(ByVal sender as Object,e as DataGridViewCellEventArgs)
        'is the preferred event to tap into, but  it is not permitting (???) as evidenced by the warning
        'message when you use the full event parameters.

        'Another event to consider tapping into is   System.Windows.Forms.DataGridView.BeginEdit Event

        '.BeginEdit
        'In this procedure, you can provide a message to the user or validate intermediate values
        'in the cell. For example, before validating input in a cell, a data input form may require
        'that both the first name and last name be entered. Another validation may include a maximum
        'allowable monetary value for the cell in US dollars, but the DataGridView control might allow
        'the user to type values in any currency and automatically convert the values to dollars.
        If AllGridIsNumeric() Then Refresh_Plot()
    End Sub

    ''' <summary>
    ''' Toggles 1 and 2, refreshes visibility and the plot, then stores the grid into the current
    ''' undo slot without advancing undoLevel.
    ''' </summary>
    Private Sub PolyButton_Click(sender As Object, e As EventArgs) Handles PolyButton.Click
        If Local_PolyOrTable = 1 Then
            Local_PolyOrTable = 2
        Else
            Local_PolyOrTable = 1
        End If
        PolyButton.Text = PolyButtonMessage(Local_PolyOrTable)
        InputMethodVisibility()
        GridToProp(undoProp(undoLevel))
    End Sub

    ''' <summary>
    ''' In table mode, the chart is drawn from a temporary copy, so CallersProp stays unchanged
    ''' until OK; in polynomial mode, it is drawn straight from the text boxes.
    ''' </summary>
    Private Sub Refresh_Plot()
        If Grid1.Rows.Count <= 2 Then
            Chart.Clear()
        Else
            ' Copying first gives the temporary property the caller's names and units to go with
            ' the grid points.
            Dim tempProp As New PropVsTempClass
            tempProp.CopyFrom(CallersProp)
            GridToProp(tempProp)
            If Local_PolyOrTable = 2 Then
                Update2DChart(Chart, tempProp)
            End If

            With CallersProp
                If Local_PolyOrTable = 1 Then
                    Update2DChartPoly(Chart, XminLabel.Text, XmaxLabel.Text, Poly_c0.Text, Poly_c1.Text, Poly_c2.Text, CallersProp.AbsissaName, CallersProp.AbsissaUnits, CallersProp.Symbol, CallersProp.Units)
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' The integers 1 and 0 are converted to True and False for Visible: the polynomial controls
    ''' show in mode 1 and the grid in mode 2.
    ''' </summary>
    Private Sub InputMethodVisibility()
        Dim tri_state1 As Integer
        Dim tri_state2 As Integer
        If Local_PolyOrTable = 1 Then
            tri_state1 = 1
            tri_state2 = 0
        Else
            tri_state1 = 0
            tri_state2 = 1
        End If

        With Me
            .Poly_c0.Visible = tri_state1
            .Poly_c1.Visible = tri_state1
            .Poly_c2.Visible = tri_state1
            .PolyLabel.Visible = tri_state1
            .ExpLabel.Visible = tri_state1
            .RangeLabel.Visible = tri_state1
            .XminLabel.Visible = tri_state1
            .XmaxLabel.Visible = tri_state1
            .Grid1.Visible = tri_state2
            .PolyButton.Text = PolyButtonMessage(Local_PolyOrTable)
        End With
        Refresh_Plot()
    End Sub

    Private Sub Chart_Click(sender As Object, e As EventArgs) Handles Chart.Click
        Chart.CopyToClipboard()
    End Sub

    ''' <summary>
    ''' Blank cells pass; the loop runs to Rows.Count - 1, so the last grid row is not examined.
    ''' </summary>
    Private Function AllGridIsNumeric() As Boolean
        Dim I As Integer
        Dim Str1 As String
        Dim Str2 As String
        AllGridIsNumeric = True
        For I = 1 To Grid1.Rows.Count - 1
            Str1 = CStr(Grid1.Item(0, I - 1).Value)
            Str2 = CStr(Grid1.Item(1, I - 1).Value)
            If Str1 <> "" And Not IsNumeric(Str1) Then AllGridIsNumeric = False
            If Str2 <> "" And Not IsNumeric(Str2) Then AllGridIsNumeric = False
        Next
    End Function

    ''' <summary>
    ''' Enter or Tab is treated as a finished edit and takes an undo snapshot, but only when the
    ''' grid is numeric; Delete clears the selected block whatever the numeric check gives.
    ''' </summary>
    Private Sub Grid1_KeyUp(sender As Object, e As KeyEventArgs) Handles Grid1.KeyUp
        If AllGridIsNumeric() Then
            Refresh_Plot()
            If e.KeyValue = Keys.Enter Or e.KeyValue = Keys.Tab Then
                updateUndo()
            End If
        End If
        If e.KeyValue = Keys.Delete Then
            clearEntriesSelected()
        End If

    End Sub

    ''' <summary>
    ''' Each polynomial box redraws on a key press only when its own text is numeric; the other
    ''' boxes are not checked here.
    ''' </summary>
    Private Sub Poly_c0_KeyUp(sender As Object, e As KeyEventArgs) Handles Poly_c0.KeyUp
        If IsNumeric(Poly_c0.Text) Then Refresh_Plot()
    End Sub

    Private Sub Poly_c1_KeyUp(sender As Object, e As KeyEventArgs) Handles Poly_c1.KeyUp
        If IsNumeric(Poly_c1.Text) Then Refresh_Plot()
    End Sub

    Private Sub Poly_c2_KeyUp(sender As Object, e As KeyEventArgs) Handles Poly_c2.KeyUp
        If IsNumeric(Poly_c2.Text) Then Refresh_Plot()
    End Sub

    Private Sub XminLabel_KeyUp(sender As Object, e As KeyEventArgs) Handles XminLabel.KeyUp
        If IsNumeric(XminLabel.Text) Then Refresh_Plot()
    End Sub

    Private Sub XmaxLabel_KeyUp(sender As Object, e As KeyEventArgs) Handles XmaxLabel.KeyUp
        If IsNumeric(XmaxLabel.Text) Then Refresh_Plot()
    End Sub

    ''' <summary>
    ''' Sizes CB_LOCK from the current counts and copies CB into it; for example, a 3-row by
    ''' 2-column selection gives CB_LOCK(1, 2).
    ''' </summary>
    Private Sub captureClipboard()
        Dim I As Integer
        Dim J As Integer
        CBrow_LOCK = CBrow
        CBcol_LOCK = CBcol

        ReDim CB_LOCK(CBcol_LOCK - 1, CBrow_LOCK - 1)

        For J = 0 To CBcol_LOCK - 1
            For I = 0 To CBrow_LOCK - 1
                CB_LOCK(J, I) = CB(J, I)
            Next
        Next
    End Sub

    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.Click
        captureClipboard()
    End Sub

    ''' <summary>
    ''' Snapshots first, then blanks the CBcol by CBrow block, turning the 1-based anchors into
    ''' 0-based grid indices; for example, anchors column 2 and row 3 with a one-column, two-row
    ''' block clear cells (1, 2) and (1, 3).
    ''' </summary>
    Public Sub clearEntriesSelected()
        Dim I As Integer
        Dim J As Integer

        updateUndo()

        For J = 1 To CBcol
            For I = 1 To CBrow
                Grid1.Item(CB_colAnchor - 1 + J - 1, CB_rowAnchor - 1 + I - 1).Value = ""
            Next I
        Next J
        Refresh_Plot()
    End Sub

    Private Sub DeleteToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem1.Click
        clearEntriesSelected()
    End Sub

    ''' <summary>
    ''' Capturing before clearing lets the removed values be pasted later, like a cut.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        captureClipboard()
        clearEntriesSelected()
    End Sub

    ''' <summary>
    ''' Blanks both columns in every row, including the padding rows, after taking an undo snapshot.
    ''' </summary>
    Private Sub ClearTableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearTableToolStripMenuItem.Click
        Dim I As Integer
        Dim J As Integer

        updateUndo()

        For J = 1 To 2
            For I = 1 To Grid1.Rows.Count
                Grid1(J - 1, I - 1).Value = ""
            Next
        Next
        Refresh_Plot()
    End Sub

    ''' <summary>
    ''' Writes the frozen block with its top-left at the current anchor, adding rows when the block
    ''' runs past the second-to-last row. Columns past the grid are dropped: a two-column block
    ''' pasted at anchor column 2 writes only its first column, since colOffset + 1 = 2 is not less
    ''' than 2.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteToolStripMenuItem.Click
        Dim I As Integer
        Dim J As Integer
        Dim rowOffset As Integer
        Dim colOffset As Integer

        updateUndo()
        rowOffset = CB_rowAnchor - 1
        colOffset = CB_colAnchor - 1

        For J = 0 To CBcol_LOCK - 1
            For I = 0 To CBrow_LOCK - 1
                If rowOffset + I > Grid1.Rows.Count - 2 Then Grid1.Rows.Add()
                Dim v As String = CB_LOCK(J, I)
                If colOffset + J < Grid1.Columns.Count And rowOffset + I < Grid1.Rows.Count Then Grid1(colOffset + J, rowOffset + I).Value = v
            Next
        Next

    End Sub

    ''' <summary>
    ''' Scans every cell to find the top-left anchor (the smallest 1-based column and row) and the
    ''' block size. rowcount is the largest number of selected cells in any column, and columncount
    ''' spans from the anchor column to the last column holding a selection.
    ''' </summary>
    Private Sub Grid1_SelectionChanged(sender As Object, e As EventArgs) Handles Grid1.SelectionChanged
        Dim I As Integer, J As Integer
        Dim a As New DataGridViewColumn
        Dim columncount As Integer
        Dim rowcount As Integer
        Dim colIndex As Integer
        Dim colRows As Integer

        ' Starting values for Math.Min, larger than the grid's initial 500 rows and two columns.
        CB_colAnchor = 999
        CB_rowAnchor = 999

        columncount = 0
        rowcount = 0
        colIndex = 0
        For Each a In Grid1.Columns
            colIndex += 1
            colRows = 0
            For I = 1 To Grid1.Rows.Count
                If Grid1.Rows(I - 1).Cells(a.Name).Selected = True Then
                    colRows += 1
                    CB_colAnchor = Math.Min(CB_colAnchor, colIndex)
                    CB_rowAnchor = Math.Min(CB_rowAnchor, I)
                End If
            Next I
            If colRows > 0 Then columncount = colIndex - CB_colAnchor + 1
            rowcount = Math.Max(rowcount, colRows)
        Next a

        ' With nothing selected, CB and its counts keep the previous selection, so Delete still
        ' acts on that block.
        If rowcount = 0 Or columncount = 0 Then Exit Sub

        ReDim CB(columncount - 1, rowcount - 1)
        CBcol = columncount
        CBrow = rowcount

        J = 0
        For Each a In Grid1.Columns
            I = 0
            For K = 0 To Grid1.Rows.Count - 1
                If Grid1.Rows(K).Cells(a.Name).Selected = True Then
                    ' Shifts the 0-based column J to CB's origin: with only column 2 selected
                    ' (anchor 2), J = 1 stores at CB(0, I). Each column's selected cells are
                    ' packed from row 0 downward.
                    CB(J - CB_colAnchor + 1, I) = Grid1(J, K).Value
                    I += 1
                End If
            Next K
            J += 1
        Next a
    End Sub

    Private Sub PasteSpecialToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteSpecialToolStripMenuItem.Click
        Dim I As Integer
        Dim Str_in As String
        Dim StrLine() As String
        Dim StrCell() As String
        Dim PastedCount As Integer

        updateUndo()
        Dim cliptext As New DataObject
        cliptext = Clipboard.GetDataObject()
        Try
            ' If the clipboard holds no text, GetData returns Nothing and ToString throws; the
            ' message then shows after the undo snapshot has already been taken.
            Str_in = cliptext.GetData(DataFormats.Text).ToString
        Catch
            MsgBox("Error while attempting to paste 2-column data from Excel. Ensure you copy only two columns in Excel, and that those columns contain only numbers.")
            Exit Sub
        End Try

        ' Text ending in a line break yields a final empty piece, which has one cell and is
        ' skipped.
        StrLine = Str_in.Split(vbLf)

        PastedCount = 0
        For I = 0 To StrLine.Count - 1
            Try
                StrCell = StrLine(I).Split(vbTab)
                If StrCell.Count = 2 Then
                    If IsNumeric(StrCell(0)) And IsNumeric(StrCell(1)) Then
                        Grid1.Item(0, CB_rowAnchor + I - 1).Value = StrCell(0)
                        ' Splitting CRLF text on LF leaves a trailing carriage return on the
                        ' second cell, so it is stripped here.
                        Grid1.Item(1, CB_rowAnchor + I - 1).Value = StrCell(1).Replace(Chr(13), "")
                        PastedCount = PastedCount + 1
                    End If
                End If
            Catch
                ' A failing line, for example one whose target row lies past the grid, is
                ' reported, and the loop goes on to the next line.
                MsgBox("Error while attempting to paste 2-column data from Excel. Ensure you copy only two columns in Excel, and that those columns contain only numbers.")
            End Try
        Next
        If PastedCount = 0 Then
            MsgBox("Unsucessful at pasting 2-column data from Excel. Ensure you copy only two columns in Excel, and that those columns contain only numbers.")
        End If
        Refresh_Plot()
    End Sub


End Class
