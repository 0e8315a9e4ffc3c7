' Handles keyboard navigation, row insertion, row deletion and day-range validation for the
' cancellation grid, with different rules depending on strSelectedMode. In "Tour Operator" mode
' the handlers only move focus: PeachPuff cells are skipped, and Enter walks columns up to 10 and
' then wraps to column 3 of the next row. In other modes, rows are grouped by the value in cell
' 11, and each row holds a From Day in cell 1 and a To Day in cell 2. KeyDown inserts a row after
' the last row of a group when Enter is pressed in cell 10. Each cell move raises
' BeforeCellDeactivate, which checks ranges and reports an overlap back to KeyDown through
' blnOverLap and intActiveCellindex.
Imports CaldanixMessageBox
Imports Infragistics.Win.UltraWinGrid

Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form

#Region "Variable"
#End Region

    ''' <summary>
    ''' Only PeachPuff cells are moved past; KeyDown paints cells 4 and 10 of an inserted row this
    ''' colour. Activating the next cell raises this event again, so a run of PeachPuff cells is
    ''' skipped one by one. F2 then puts the landing cell into edit mode.
    ''' </summary>
    Private Sub ugCancellationGrid_AfterCellActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugCancellationGrid.AfterCellActivate
        Try
            If strSelectedMode = "Tour Operator" Then
                If ugCancellationGrid.ActiveCell.Appearance.BackColor = System.Drawing.Color.PeachPuff Then
                    If Not ugCancellationGrid.ActiveCell.Column.Index = 10 Then
                        ' Column 10 is the last one the user edits, so the jump is only to the
                        ' next column when the active cell is before it.
                        ugCancellationGrid.ActiveRow.Cells(ugCancellationGrid.ActiveCell.Column.Index + 1).Activated = True
                        SendKeys.Send("{F2}")
                    ElseIf Not ugCancellationGrid.ActiveRow.Index = ugCancellationGrid.Rows.Count - 1 Then
                        ugCancellationGrid.Rows(ugCancellationGrid.ActiveRow.Index + 1).Cells(3).Activated = True
                        SendKeys.Send("{F2}")
                    ElseIf ugCancellationGrid.ActiveRow.Index = ugCancellationGrid.Rows.Count - 1 Then
                        ugCancellationGrid.ActiveRow.Cells(3).Activated = True
                        SendKeys.Send("{F2}")
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception, such as ActiveCell being Nothing, is shown in a message box instead
            ' of escaping the event.
            CaldanixMsgBox.Show(ex.Message, GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.CYError)
        End Try
    End Sub

    ''' <summary>
    ''' Stops focus leaving an empty From Day or To Day cell. When leaving To Day, it also checks
    ''' the range against the other rows of the same cell-11 group. It records the failed cell in
    ''' intActiveCellindex and sets blnOverLap, so KeyDown can put focus back on that cell.
    ''' </summary>
    Private Sub ugCancellationGrid_BeforeCellDeactivate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ugCancellationGrid.BeforeCellDeactivate
        Dim intInitialDate, intFinalDate, intAccCode, intRowIndex, intCellIndex, index As Integer
        If strSelectedMode <> "Tour Operator" Then
            If ugCancellationGrid.ActiveRow.Cells(1).IsActiveCell Or _
             ugCancellationGrid.ActiveRow.Cells(2).IsActiveCell Then
                If IsDBNull(ugCancellationGrid.ActiveCell.Value) Then
                    e.Cancel = True
                ElseIf ugCancellationGrid.ActiveCell.Value = Nothing Then
                    e.Cancel = True
                End If
            End If
            If ugCancellationGrid.ActiveRow.Cells(2).IsActiveCell Then
                blnOverLap = False
                ' -1 means "no To Day entered yet", which skips the From/To order check below.
                intFinalDate = -1
                intInitialDate = CInt(ugCancellationGrid.ActiveRow.Cells(1).Value)
                If Not IsDBNull(ugCancellationGrid.ActiveRow.Cells(2).Value) Then
                    If ugCancellationGrid.ActiveRow.Cells(2).Value <> Nothing Then
                        intFinalDate = CInt(ugCancellationGrid.ActiveRow.Cells(2).Value)
                    Else
                        ' When the cell has no committed value, the number is read from its
                        ' displayed text instead; Val gives 0 for text that is not numeric.
                        intFinalDate = Val(ugCancellationGrid.ActiveRow.Cells(2).Text)
                    End If
                ElseIf Not Val(ugCancellationGrid.ActiveRow.Cells(2).Text) = 0 Then
                    intFinalDate = Val(ugCancellationGrid.ActiveRow.Cells(2).Text)
                End If
                intAccCode = CInt(ugCancellationGrid.ActiveRow.Cells(11).Value)
                intRowIndex = ugCancellationGrid.ActiveRow.Index
                ' blnOKbtnOverLap is a form-level flag; while it is True, the order check and
                ' overlap checks here are bypassed.
                If blnOKbtnOverLap = False Then
                    If intFinalDate <> -1 Then
                        If intFinalDate < intInitialDate Then
                            CaldanixMsgBox.Show("To Day should be greater than From Day", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.CYWarning)
                            ugCancellationGrid.ActiveRow.Cells(2).Value = Nothing
                            ugCancellationGrid.ActiveRow.Cells(2).Activated = True
                            blnOverLap = True
                            ' Exit Sub leaves e.Cancel unchanged, so focus goes to cell 2 through
                            ' the Activated call rather than by cancelling.
                            SendKeys.Send("{F2}")
                            Exit Sub
                        End If
                    End If
                End If
                For i = 0 To ugCancellationGrid.Rows.Count - 1
                    If ugCancellationGrid.Rows(i).Cells(11).Value = intAccCode Then
                        If intRowIndex <> ugCancellationGrid.Rows(i).Index Then
                            intCellIndex = CInt(ugCancellationGrid.Rows(i).Cells(1).Value)
                            index = CInt(ugCancellationGrid.Rows(i).Cells(2).Value)
                            If blnOKbtnOverLap = False Then
                                If blnCellFirstEntry = True Then
                                    ' First test: the From Day falls inside another row's range,
                                    ' or the new range encloses it. For example, with another row
                                    ' at 1–5, a From Day of 3 takes this branch and focus returns
                                    ' to cell 1.
                                    If (intInitialDate >= intCellIndex And intInitialDate <= index) Or (intInitialDate < intCellIndex And intFinalDate > index) Then
                                        ' blnCellFirstEntry is cleared after the warning, so later
                                        ' deactivations skip the overlap loop until KeyDown sets
                                        ' the flag True again. This keeps the same warning from
                                        ' repeating.
                                        blnCellFirstEntry = True
                                        CaldanixMsgBox.Show("Days overlapping inside the Period", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.CYWarning)
                                        blnCellFirstEntry = False
                                        ugCancellationGrid.ActiveRow.Cells(1).Activated = True
                                        intActiveCellindex = 1
                                        blnOverLap = True
                                        Exit Sub
                                    ElseIf (intFinalDate >= intCellIndex And intFinalDate <= index) Or (intInitialDate < intCellIndex And intFinalDate > index) Then
                                        blnCellFirstEntry = True
                                        CaldanixMsgBox.Show("Days overlapping inside the Period", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.CYWarning)
                                        blnCellFirstEntry = False
                                        ugCancellationGrid.ActiveRow.Cells(2).Activated = True
                                        intActiveCellindex = 2
                                        blnOverLap = True
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' In non-Tour mode, Enter moves through the cells. It inserts a row at the end of the active
    ''' group, or moves to the next row. Delete removes a row unless that row is the only one left
    ''' in its cell-11 group. In Tour Operator mode, Enter only moves focus.
    ''' </summary>
    Private Sub ugCancellationGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugCancellationGrid.KeyDown
        Dim intAcc, intRowIndex, intMaxActiveRow, intActiveRow, intInsertRow, intDeleteRowIndex, intAccCode, intColumnIndex As Integer
        If strSelectedMode <> "Tour Operator" Then
            ' Re-arms the overlap check in BeforeCellDeactivate on every key press.
            blnCellFirstEntry = True
            If e.KeyCode = Keys.Enter Then
                intAcc = CInt(ugCancellationGrid.DisplayLayout.ActiveRow.Cells(11).Value)
                intRowIndex = ugCancellationGrid.ActiveRow.Index
                ' Finds the index of the first row after the active one whose cell 11 differs,
                ' which is where the next group starts. With groups A, A, B and row 0 active,
                ' intMaxActiveRow becomes 2.
                For intActiveRow = intRowIndex To ugCancellationGrid.Rows.Count - 1
                    If intAcc <> ugCancellationGrid.Rows(intActiveRow).Cells(11).Value Then
                        intMaxActiveRow = intActiveRow
                        Exit For
                    End If
                Next
            End If

            ' If no later group exists, the For loop finishes with intActiveRow equal to
            ' Rows.Count, which becomes the insert position. With three rows and the last one
            ' active, that is 3.
            If intMaxActiveRow = 0 Then
                intMaxActiveRow = intActiveRow
            End If

            If e.KeyCode = Keys.Enter Then
                If ugCancellationGrid.ActiveRow.Cells(10).IsActiveCell Then
                    ' Only the last row of a group grows the group; on other rows, Enter in cell
                    ' 10 goes to cell 1 of the next row.
                    If ugCancellationGrid.ActiveRow.Index = intMaxActiveRow - 1 Then
                        If Not ValidationBeforeRowInsertion() Then Exit Sub

                        ugCancellationGrid.DisplayLayout.Bands(0).AddNew()
                        intInsertRow = ugCancellationGrid.Rows.Count - 1

                        ' AddNew appends at the end, so each row from the end down to
                        ' intMaxActiveRow takes the values of columns 0–13 from the row above.
                        ' With four rows and intMaxActiveRow 2, row 4 gets row 3's values, row 3
                        ' gets row 2's and row 2 gets row 1's, which opens a gap after the group.
                        For intActiveRow = intInsertRow To intMaxActiveRow Step -1
                            For intColumnIndex = 0 To 13
                                ugCancellationGrid.Rows(intActiveRow).Cells(intColumnIndex).Value = ugCancellationGrid.Rows(intActiveRow - 1).Cells(intColumnIndex).Value
                            Next
                        Next

                        ' Cells 1–10 are cleared, while cells 0 and 11–13 keep the copied values.
                        ' This keeps the new row in the same cell-11 group.
                        For intActiveRow = 1 To 10
                            ugCancellationGrid.Rows(intMaxActiveRow).Cells(intActiveRow).Value = Nothing
                        Next

                        ' The new From Day continues straight after the previous row's To Day: a
                        ' To Day of 7 gives a From Day of 8.
                        ugCancellationGrid.Rows(intMaxActiveRow).Cells(1).Value = ugCancellationGrid.Rows(intRowIndex).Cells(2).Value + 1

                        ugCancellationGrid.Rows(intMaxActiveRow).Cells(4).Appearance.BackColor = Color.PeachPuff
                        ugCancellationGrid.Rows(intMaxActiveRow).Cells(10).Appearance.BackColor = Color.PeachPuff

                        ugCancellationGrid.Rows(intMaxActiveRow).Activated = True
                        ugCancellationGrid.Rows(intMaxActiveRow).Cells(1).Activated = True
                        SendKeys.Send("{F2}")
                    Else
                        ugCancellationGrid.Rows(ugCancellationGrid.ActiveRow.Index + 1).Cells(1).Activated = True
                        SendKeys.Send("{F2}")
                    End If
                Else
                    ' blnOverLap is reset before the move, because activating the next cell raises
                    ' BeforeCellDeactivate. That event sets the flag again if the range just
                    ' entered overlaps.
                    blnOverLap = False
                    intColumnIndex = ugCancellationGrid.ActiveCell.Column.Index
                    ugCancellationGrid.Rows(ugCancellationGrid.ActiveRow.Index).Cells(intColumnIndex + 1).Activated = True
                    If blnOverLap = True Then
                        ' intActiveCellindex tells which end of the range failed: 1 returns focus
                        ' to From Day, and any other value returns it to To Day.
                        If intActiveCellindex = 1 Then
                            ugCancellationGrid.Rows(ugCancellationGrid.ActiveRow.Index).Cells(1).Activated = True
                        Else
                            ugCancellationGrid.Rows(ugCancellationGrid.ActiveRow.Index).Cells(2).Activated = True
                        End If
                    End If
                    SendKeys.Send("{F2}")
                End If
            End If

            If strSelectedMode <> "Tour Operator" Then
                If e.KeyCode = Keys.Delete Then
                    If ugCancellationGrid.Rows.Count > 1 Then
                        intDeleteRowIndex = ugCancellationGrid.ActiveRow.Index
                        intAccCode = CInt(ugCancellationGrid.Rows(intDeleteRowIndex).Cells(11).Value)
                        If CaldanixMsgBox.Show("Are you sure you want to delete ?", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYYesNo, CaldanixMsgBox.CYIcon.CYQuestion) = Windows.Forms.DialogResult.Yes Then
                            ' Rows of a group are treated as adjacent, so a row may only be
                            ' deleted when a neighbour above or below shares its cell-11 value.
                            ' The first and last rows have only one neighbour to compare.
                            If intDeleteRowIndex = ugCancellationGrid.Rows.Count - 1 Then
                                If intAccCode = ugCancellationGrid.Rows(intDeleteRowIndex - 1).Cells(11).Value Then
                                    ' Passing False deletes the row without the grid's own
                                    ' confirmation prompt, because the question above has already
                                    ' been asked.
                                    ugCancellationGrid.ActiveRow.Delete(False)
                                Else
                                    CaldanixMsgBox.Show("You cannot delete the whole Period", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.CYWarning)
                                    Exit Sub
                                End If
                            ElseIf intDeleteRowIndex = 0 Then
                                If intAccCode = ugCancellationGrid.Rows(intDeleteRowIndex + 1).Cells(11).Value Then
                                    ugCancellationGrid.ActiveRow.Delete(False)
                                Else
                                    CaldanixMsgBox.Show("You cannot delete the whole Period", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.CYWarning)
                                    Exit Sub
                                End If
                            Else
                                If intAccCode = ugCancellationGrid.Rows(intDeleteRowIndex + 1).Cells(11).Value Or intAccCode = ugCancellationGrid.Rows(intDeleteRowIndex - 1).Cells(11).Value Then
                                    ugCancellationGrid.ActiveRow.Delete(False)
                                Else
                                    CaldanixMsgBox.Show("You cannot delete the whole Period", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.CYWarning)
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        If strSelectedMode = "Tour Operator" Then
            If e.KeyCode = Keys.Enter Then
                ' In Tour Operator mode, Enter in cell 10 goes to column 3 of the next row, and in
                ' other cells it acts as Tab. In cell 10 of the last row it does nothing.
                If Not ugCancellationGrid.ActiveRow.Index = ugCancellationGrid.Rows.Count - 1 Then
                    If ugCancellationGrid.ActiveRow.Cells(10).IsActiveCell Then
                        ugCancellationGrid.Rows(ugCancellationGrid.ActiveRow.Index + 1).Cells(3).Activated = True
                        SendKeys.Send("{F2}")
                    Else
                        SendKeys.Send("{TAB}")
                    End If
                ElseIf Not ugCancellationGrid.ActiveRow.Cells(10).IsActiveCell Then
                    SendKeys.Send("{TAB}")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False after warning the user if the active row's range is reversed or overlaps
    ''' another row of its cell-11 group. In that case it clears cells and puts focus back for
    ''' re-entry. Here intFinalDate holds the From Day from cell 1, intInitialDate holds the To Day
    ''' from cell 2, and -1 means the To Day is empty.
    ''' </summary>
    Private Function From_To_DateValidation() As Boolean
        From_To_DateValidation = True
        Dim intInitialDate, intFinalDate, intAccCode, intRowIndex1, intCellIndex, index As Integer
        intInitialDate = -1
        intFinalDate = CInt(ugCancellationGrid.ActiveRow.Cells(1).Value)
        If Not IsDBNull(ugCancellationGrid.ActiveRow.Cells(2).Value) Then
            If ugCancellationGrid.ActiveRow.Cells(2).Value <> Nothing Then
                intInitialDate = CInt(ugCancellationGrid.ActiveRow.Cells(2).Value)
            Else
                intInitialDate = Val(ugCancellationGrid.ActiveRow.Cells(2).Text)
            End If
        ElseIf Not Val(ugCancellationGrid.ActiveRow.Cells(2).Text) = 0 Then
            intInitialDate = Val(ugCancellationGrid.ActiveRow.Cells(2).Text)
        End If
        ' In this function, rows are grouped by the value in cell 11.
        intAccCode = CInt(ugCancellationGrid.ActiveRow.Cells(11).Value)
        intRowIndex1 = ugCancellationGrid.ActiveRow.Index
        If intInitialDate <> -1 Then
            ' This reads To Day less than From Day, so 9 followed by 4 fails, and only the To Day
            ' is cleared.
            If intInitialDate < intFinalDate Then
                CaldanixMsgBox.Show("To Day should be greater than From Day", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.CYWarning)
                ugCancellationGrid.ActiveRow.Cells(2).Value = Nothing
                ugCancellationGrid.ActiveRow.Cells(2).Activated = True
                SendKeys.Send("{F2}")
                From_To_DateValidation = False
                Exit Function
            End If
        End If
        For i = 0 To ugCancellationGrid.Rows.Count - 1
            If ugCancellationGrid.Rows(i).Cells(11).Value = intAccCode Then
                If intRowIndex1 <> ugCancellationGrid.Rows(i).Index Then
                    intCellIndex = CInt(ugCancellationGrid.Rows(i).Cells(1).Value)
                    index = CInt(ugCancellationGrid.Rows(i).Cells(2).Value)
                    ' A range fails when either end falls inside another row's range in the same
                    ' group, or when it encloses that range. Both cells are cleared so the whole
                    ' range is entered again.
                    If intFinalDate >= intCellIndex And intFinalDate <= index Then
                        CaldanixMsgBox.Show("Days overlapping inside the Period", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.CYWarning)
                        ugCancellationGrid.ActiveRow.Cells(1).Value = Nothing
                        ugCancellationGrid.ActiveRow.Cells(2).Value = Nothing
                        ugCancellationGrid.ActiveRow.Cells(1).Activated = True
                        SendKeys.Send("{F2}")
                        From_To_DateValidation = False
                        Exit Function
                    ElseIf (intInitialDate >= intCellIndex And intInitialDate <= index) Or (intFinalDate < intCellIndex And intInitialDate > index) Then
                        CaldanixMsgBox.Show("Days overlapping inside the Period", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.CYWarning)
                        ugCancellationGrid.ActiveRow.Cells(2).Value = Nothing
                        ugCancellationGrid.ActiveRow.Cells(1).Value = Nothing
                        ugCancellationGrid.ActiveRow.Cells(1).Activated = True
                        SendKeys.Send("{F2}")
                        From_To_DateValidation = False
                        Exit Function
                    End If
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns True in every case.
    ''' </summary>
    Private Function ValidationBeforeColumnMove() As Boolean
        ValidationBeforeColumnMove = True
    End Function

    ''' <summary>
    ''' Blocks row insertion while cells 3 to 10 of the active row all read as 0. Blank or
    ''' non-numeric text also counts as 0 through Val. The first non-zero cell ends the scan with
    ''' blnFlag False and the function returns True.
    ''' </summary>
    Private Function ValidationBeforeRowInsertion() As Boolean
        Dim blnFlag As Boolean
        ValidationBeforeRowInsertion = True
        For i = 3 To 10
            If Val(ugCancellationGrid.ActiveRow.Cells(i).Text) = 0 Then
                blnFlag = True
            Else
                blnFlag = False
                Exit For
            End If
        Next
        If blnFlag = True Then
            ' The message and the cell that gets focus depend on strCancelType: 0 sends the user
            ' to cell 4, and 3 or any other value sends the user to cell 3. Every branch returns
            ' False, so KeyDown skips the AddNew.
            Select Case strCancelType
                Case 0
                    CaldanixMsgBox.Show("Please enter Cancellation Policy", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.CYWarning)
                    ugCancellationGrid.ActiveRow.Cells(4).Activated = True
                    SendKeys.Send("{F2}")
                    ValidationBeforeRowInsertion = False
                Case 3
                    CaldanixMsgBox.Show("Please enter any one Cancellation Policy", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.CYWarning)
                    ugCancellationGrid.ActiveRow.Cells(3).Activated = True
                    SendKeys.Send("{F2}")
                    ValidationBeforeRowInsertion = False
                Case Else
                    CaldanixMsgBox.Show("Please enter Cancellation Policy", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.CYWarning)
                    ugCancellationGrid.ActiveRow.Cells(3).Activated = True
                    SendKeys.Send("{F2}")
                    ValidationBeforeRowInsertion = False
            End Select
        Else
        End If
    End Function

End Class
