' Handles keyboard navigation and input for three rate grids on the markup form: child room rates,
' transfer rates and child transfer rates. Up, Down and Enter move the edit cursor along each
' grid's rate column. At a grid's first or last row they hand it on to neighbouring grids in a
' fixed chain: room rate, child room rate, transfer rate, child transfer rate, facility,
' supplement, meal plan, then a button or checkbox. Before a cell is left, a value whose decimals
' read as zero is rewritten with two decimals. KeyPress handlers set the shared blnFirst flag,
' which gates the Enter jumps in two of the grids, and send rate-column keystrokes to
' objclsComnGen.IsDataNumeric.
Imports Infragistics.Win

Partial Class frmMarkup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter first tidies the rate in column 2 and then jumps to the next row or the next non-empty
    ''' grid. Up and Down in column 2 step one row, or leave the grid at its top or bottom edge.
    ''' </summary>
    Private Sub ugTourRoomRateChild_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugTourRoomRateChild.KeyDown
        ' Escape is checked outside the Try, so moving focus to cmdClose still happens even if a
        ' later step throws.
        If e.KeyCode = Keys.Escape Then
            cmdClose.Focus()
        End If
        ' Any exception below, such as a missing active cell or a rate with no decimal point, is
        ' swallowed by the empty Catch. The remaining steps of the handler are then skipped
        ' without a message.
        Try

            ' The tidy-up only applies to column 2, the rate column; other columns keep their text
            ' unchanged.
            If e.KeyCode = Keys.Enter Then
                If Me.ugTourRoomRateChild.ActiveCell.Column.Index = 2 Then
                    intrCount = ugTourRoomRateChild.ActiveCell.Row.Index
                    intcCount = ugTourRoomRateChild.ActiveCell.Column.Index
                    ' Takes the text after the last dot and checks whether Val gives zero. "12.0"
                    ' yields "0" and "12." yields "", both 0, so they are reformatted; "12.5" and
                    ' "12.50" give 5 and 50 and stay as typed. Text without a dot makes
                    ' LastIndexOf return -1, so Substring throws and the Catch ends the handler.
                    If Val(ugTourRoomRateChild.Rows(intrCount).Cells(intcCount).Text.ToString.Substring(ugTourRoomRateChild.Rows(intrCount).Cells(intcCount).Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                        ' Rewrites the cell from its numeric value with the "###.00" pattern, so
                        ' "12.0" becomes "12.00".
                        ugTourRoomRateChild.Rows(intrCount).Cells(intcCount).Value = Format(Val(Me.ugTourRoomRateChild.Rows(intrCount).Cells(intcCount).Text), "###.00")
                    End If
                End If
            End If
            ' intrCount is a form-level field reused here: above it held the active row index,
            ' from here on it holds the row count.
            If e.KeyCode = Keys.Enter Then
                intrCount = Me.ugTourRoomRateChild.Rows.Count
                If intrCount > 0 Then
                    ' The jump runs only while blnFirst is True, which the KeyPress handlers set.
                    ' Each successful jump clears it, so a second Enter without a keystroke in
                    ' between does not move the cursor again.
                    If blnFirst = True Then
                        Dim intvalue As Integer
                        intvalue = Me.ugTourRoomRateChild.ActiveRow.Index
                        ' On any row but the last, the cursor moves to column 2 of the next row in
                        ' this grid. With 4 rows and row 1 active, row 2 becomes active; only row
                        ' 3 falls through to the other grids.
                        If Not Me.ugTourRoomRateChild.ActiveRow.Index = intrCount - 1 Then
                            Me.ugTourRoomRateChild.Rows(intvalue + 1).Cells(2).Activated = True
                            ' SendKeys queues F2 to whichever control has focus, so the newly
                            ' activated cell goes into edit mode after this handler returns.
                            SendKeys.Send("{F2}")
                            blnFirst = False
                        ElseIf Me.ugTourTransRate.Rows.Count > 0 Then
                            Me.ugTourTransRate.Focus()
                            Me.ugTourTransRate.Rows(0).Cells(2).Activated = True
                            SendKeys.Send("{F2}")
                            blnFirst = False
                        ElseIf Me.ugTourTransChildRate.Rows.Count > 0 Then
                            Me.ugTourTransChildRate.Rows(0).Cells(2).Activated = True
                            SendKeys.Send("{F2}")
                            blnFirst = False
                        ElseIf Me.ugTourFacilityRate.Rows.Count > 0 Then
                            Me.ugTourFacilityRate.Rows(0).Cells(2).Activated = True
                            SendKeys.Send("{F2}")
                            blnFirst = False
                        ElseIf Me.ugTourSuppRate.Rows.Count > 0 Then
                            Me.ugTourSuppRate.Rows(0).Cells(2).Activated = True
                            SendKeys.Send("{F2}")
                            blnFirst = False
                        ElseIf Me.ugMealPlanMarkup.Visible Then
                            If Me.ugMealPlanMarkup.Rows.Count > 0 Then
                                Me.ugMealPlanMarkup.Rows(0).Cells(2).Activated = True
                                SendKeys.Send("{F2}")

                                blnFirst = False
                            Else
                                cmdOk.Focus()
                            End If
                        Else
                            cmdOk.Focus()
                        End If
                    End If
                End If
            End If
            ' Arrow keys are only intercepted in column 2; in other columns the grid handles them
            ' itself. On Enter neither case matches, so nothing more happens here.
            If Me.ugTourRoomRateChild.ActiveCell.Column.Index = 2 Then
                Select Case e.KeyValue
                    Case Keys.Up
                        ' Up on the first row leaves the grid for the last row of ugTourRoomRate,
                        ' where column 3 is activated rather than column 2.
                        If Me.ugTourRoomRateChild.ActiveRow.Index = 0 Then
                            If Val(Me.ugTourRoomRateChild.ActiveCell.Text.ToString.Substring(Me.ugTourRoomRateChild.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                Me.ugTourRoomRateChild.ActiveCell.Value = Format(Val(Me.ugTourRoomRateChild.ActiveCell.Text), "###.00")
                            End If
                            ' If ugTourRoomRate has no rows, the cursor stays in this grid; the
                            ' reformatting above has still been applied.
                            If Me.ugTourRoomRate.Rows.Count > 0 Then
                                Me.ugTourRoomRate.Focus()
                                Me.ugTourRoomRate.Rows(ugTourRoomRate.Rows.Count - 1).Cells(3).Activated = True
                                SendKeys.Send("{F2}")
                            End If
                        Else
                            If Val(Me.ugTourRoomRateChild.ActiveCell.Text.ToString.Substring(Me.ugTourRoomRateChild.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                Me.ugTourRoomRateChild.ActiveCell.Value = Format(Val(Me.ugTourRoomRateChild.ActiveCell.Text), "###.00")
                            End If
                            ' Edit mode is left first so the edited value is committed before
                            ' AboveCell moves the active cell. Setting e.Handled stops the grid
                            ' from processing the same arrow key again. EnterEditMode then opens
                            ' the cell just reached.
                            Me.ugTourRoomRateChild.PerformAction(UltraWinGrid.UltraGridAction.ExitEditMode, False, False)
                            Me.ugTourRoomRateChild.PerformAction(UltraWinGrid.UltraGridAction.AboveCell, False, False)
                            e.Handled = True
                            Me.ugTourRoomRateChild.PerformAction(UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                        End If

                    Case Keys.Down
                        ' Down on the last row hands off to the same chain as Enter, starting at
                        ' the transfer-rate grid. The chain stops at the supplement grid: it does
                        ' not check the meal-plan grid or fall back to cmdOk. If all four grids
                        ' are empty, the cursor stays put.
                        If Me.ugTourRoomRateChild.ActiveRow.Index = Me.ugTourRoomRateChild.Rows.Count - 1 Then
                            If Val(Me.ugTourRoomRateChild.ActiveCell.Text.ToString.Substring(Me.ugTourRoomRateChild.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                Me.ugTourRoomRateChild.ActiveCell.Value = Format(Val(Me.ugTourRoomRateChild.ActiveCell.Text), "###.00")
                            End If
                            ' Only the transfer-rate grid receives Focus here; the later branches
                            ' just activate a cell, and F2 goes to the control that currently has
                            ' focus.
                            If Me.ugTourTransRate.Rows.Count > 0 Then
                                Me.ugTourTransRate.Focus()
                                Me.ugTourTransRate.Rows(0).Cells(2).Activated = True
                                SendKeys.Send("{F2}")
                            ElseIf Me.ugTourTransChildRate.Rows.Count > 0 Then
                                Me.ugTourTransChildRate.Rows(0).Cells(2).Activated = True
                                SendKeys.Send("{F2}")
                            ElseIf Me.ugTourFacilityRate.Rows.Count > 0 Then
                                Me.ugTourFacilityRate.Rows(0).Cells(2).Activated = True
                                SendKeys.Send("{F2}")
                            ElseIf Me.ugTourSuppRate.Rows.Count > 0 Then
                                Me.ugTourSuppRate.Rows(0).Cells(2).Activated = True
                                SendKeys.Send("{F2}")
                            End If
                        Else
                            If Val(Me.ugTourRoomRateChild.ActiveCell.Text.ToString.Substring(Me.ugTourRoomRateChild.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                Me.ugTourRoomRateChild.ActiveCell.Value = Format(Val(Me.ugTourRoomRateChild.ActiveCell.Text), "###.00")
                            End If
                            Me.ugTourRoomRateChild.PerformAction(UltraWinGrid.UltraGridAction.ExitEditMode, False, False)
                            ' Same commit, move, reopen sequence as for Up, moving one row down
                            ' within column 2.
                            Me.ugTourRoomRateChild.PerformAction(UltraWinGrid.UltraGridAction.BelowCell, False, False)
                            e.Handled = True
                            Me.ugTourRoomRateChild.PerformAction(UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                        End If
                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs for every character typed in this grid. It raises blnFirst so the next Enter in KeyDown
    ''' may perform its jump.
    ''' </summary>
    Private Sub ugTourRoomRateChild_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugTourRoomRateChild.KeyPress
        Try
            blnFirst = True
            If Me.ugTourRoomRateChild.Rows.Count > 0 Then
                ' Only keystrokes in column 2 are passed, with their event args, to
                ' objclsComnGen.IsDataNumeric; other columns get no filtering here.
                If Me.ugTourRoomRateChild.ActiveRow.Cells(2).IsActiveCell = True Then
                    objclsComnGen.IsDataNumeric(e)
                End If
            End If
        Catch ex As Exception
            ' Unlike the KeyDown handlers, errors here are shown to the user, for example when
            ' rows exist but no row is active.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Child transfer rates have two editable columns, 2 and 3. Enter walks down one column, then
    ''' wraps to the top of the next, and leaves the grid after the last row of column 3. This
    ''' handler does not consult blnFirst.
    ''' </summary>
    Private Sub ugTourTransChildRate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugTourTransChildRate.KeyDown
        Try
            ' Here Escape is inside the Try, so an exception thrown before this point would skip
            ' it.
            If e.KeyCode = Keys.Escape Then
                cmdClose.Focus()
            End If
            ' Keys are intercepted in column 2 and every column after it, not just column 2 as in
            ' the other two grids.
            If Me.ugTourTransChildRate.ActiveCell.Column.Index >= 2 Then
                Select Case e.KeyValue
                    Case Keys.Up
                        If Me.ugTourTransChildRate.ActiveRow.Index = 0 Then
                            If Val(Me.ugTourTransChildRate.ActiveCell.Text.ToString.Substring(Me.ugTourTransChildRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                Me.ugTourTransChildRate.ActiveCell.Value = Format(Val(Me.ugTourTransChildRate.ActiveCell.Text), "###.00")
                            End If
                            ' Up from the first row goes to column 2 of the transfer grid's last
                            ' row. When that grid is empty the index becomes -1, Rows throws, and
                            ' the empty Catch leaves the cursor where it was.
                            Me.ugTourTransRate.Focus()
                            Me.ugTourTransRate.Rows(Me.ugTourTransRate.Rows.Count - 1).Cells(2).Activated = True
                            SendKeys.Send("{F2}")
                        Else
                            If Val(Me.ugTourTransChildRate.ActiveCell.Text.ToString.Substring(Me.ugTourTransChildRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                Me.ugTourTransChildRate.ActiveCell.Value = Format(Val(Me.ugTourTransChildRate.ActiveCell.Text), "###.00")
                            End If
                            Me.ugTourTransChildRate.PerformAction(UltraWinGrid.UltraGridAction.ExitEditMode, False, False)
                            Me.ugTourTransChildRate.PerformAction(UltraWinGrid.UltraGridAction.AboveCell, False, False)
                            e.Handled = True
                            Me.ugTourTransChildRate.PerformAction(UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                        End If

                    Case Keys.Down
                        ' Down from the last row continues the chain: facility, then supplement,
                        ' then the meal-plan grid if visible and non-empty. Otherwise focus goes
                        ' to chkVerified.
                        If Me.ugTourTransChildRate.ActiveRow.Index = Me.ugTourTransChildRate.Rows.Count - 1 Then
                            If Val(Me.ugTourTransChildRate.ActiveCell.Text.ToString.Substring(Me.ugTourTransChildRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                Me.ugTourTransChildRate.ActiveCell.Value = Format(Val(Me.ugTourTransChildRate.ActiveCell.Text), "###.00")
                            End If
                            ' Unlike the other two handlers, every hand-off in this grid calls
                            ' Focus on the target grid before activating its cell.
                            If Me.ugTourFacilityRate.Rows.Count > 0 Then
                                Me.ugTourFacilityRate.Focus()
                                Me.ugTourFacilityRate.Rows(0).Cells(2).Activated = True
                                SendKeys.Send("{F2}")
                            ElseIf Me.ugTourSuppRate.Rows.Count > 0 Then
                                Me.ugTourSuppRate.Focus()
                                Me.ugTourSuppRate.Rows(0).Cells(2).Activated = True
                                SendKeys.Send("{F2}")
                            ElseIf Me.ugMealPlanMarkup.Visible Then
                                If Me.ugMealPlanMarkup.Rows.Count > 0 Then
                                    Me.ugMealPlanMarkup.Focus()
                                    Me.ugMealPlanMarkup.Rows(0).Cells(2).Activated = True
                                    SendKeys.Send("{F2}")
                                Else
                                    Me.chkVerified.Focus()
                                End If
                            Else
                                Me.chkVerified.Focus()
                            End If
                        Else
                            If Val(Me.ugTourTransChildRate.ActiveCell.Text.ToString.Substring(Me.ugTourTransChildRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                Me.ugTourTransChildRate.ActiveCell.Value = Format(Val(Me.ugTourTransChildRate.ActiveCell.Text), "###.00")
                            End If
                            Me.ugTourTransChildRate.PerformAction(UltraWinGrid.UltraGridAction.ExitEditMode, False, False)
                            Me.ugTourTransChildRate.PerformAction(UltraWinGrid.UltraGridAction.BelowCell, False, False)
                            e.Handled = True
                            Me.ugTourTransChildRate.PerformAction(UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                        End If

                    Case Keys.Enter
                        ' The And operator evaluates both comparisons. Enter leaves the grid only
                        ' from the last row of column 3, so both columns are filled before moving
                        ' on.
                        If Me.ugTourTransChildRate.ActiveRow.Index = Me.ugTourTransChildRate.Rows.Count - 1 And Me.ugTourTransChildRate.ActiveCell.Column.Index = 3 Then
                            If Val(Me.ugTourTransChildRate.ActiveCell.Text.ToString.Substring(Me.ugTourTransChildRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                Me.ugTourTransChildRate.ActiveCell.Value = Format(Val(Me.ugTourTransChildRate.ActiveCell.Text), "###.00")
                            End If
                            ' Same target order and chkVerified fallback as the Down branch above.
                            If Me.ugTourFacilityRate.Rows.Count > 0 Then
                                Me.ugTourFacilityRate.Focus()
                                Me.ugTourFacilityRate.Rows(0).Cells(2).Activated = True
                                SendKeys.Send("{F2}")
                            ElseIf Me.ugTourSuppRate.Rows.Count > 0 Then
                                Me.ugTourSuppRate.Focus()
                                Me.ugTourSuppRate.Rows(0).Cells(2).Activated = True
                                SendKeys.Send("{F2}")
                            ElseIf Me.ugMealPlanMarkup.Visible Then
                                If Me.ugMealPlanMarkup.Rows.Count > 0 Then
                                    Me.ugMealPlanMarkup.Focus()
                                    Me.ugMealPlanMarkup.Rows(0).Cells(2).Activated = True
                                    SendKeys.Send("{F2}")
                                Else
                                    Me.chkVerified.Focus()
                                End If
                            Else
                                Me.chkVerified.Focus()
                            End If
                        ElseIf Me.ugTourTransChildRate.ActiveRow.Index = Me.ugTourTransChildRate.Rows.Count - 1 And Me.ugTourTransChildRate.ActiveCell.Column.Index = 2 Then
                            ' On the last row of column 2, Enter wraps to row 0 of column 3. With
                            ' 3 rows, entry goes down rows 0 to 2 in column 2, then rows 0 to 2 in
                            ' column 3. No reformatting is applied to the cell being left in this
                            ' case.
                            Me.ugTourTransChildRate.Rows(0).Cells(3).Activated = True
                            SendKeys.Send("{F2}")
                        Else
                            ' Any other Enter tidies the value and steps one row down in the
                            ' current column, like the Down key does.
                            If Val(Me.ugTourTransChildRate.ActiveCell.Text.ToString.Substring(Me.ugTourTransChildRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                Me.ugTourTransChildRate.ActiveCell.Value = Format(Val(Me.ugTourTransChildRate.ActiveCell.Text), "###.00")
                            End If
                            Me.ugTourTransChildRate.PerformAction(UltraWinGrid.UltraGridAction.ExitEditMode, False, False)
                            Me.ugTourTransChildRate.PerformAction(UltraWinGrid.UltraGridAction.BelowCell, False, False)
                            e.Handled = True
                            Me.ugTourTransChildRate.PerformAction(UltraWinGrid.UltraGridAction.EnterEditMode, False, False)

                        End If
                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the child room grid's KeyPress: sets blnFirst and filters only column 2, even though
    ''' KeyDown here also navigates column 3.
    ''' </summary>
    Private Sub ugTourTransChildRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugTourTransChildRate.KeyPress
        Try
            ' blnFirst is shared across grids, so typing here also re-arms the Enter jump in the
            ' room-child and transfer grids.
            blnFirst = True
            If Me.ugTourTransChildRate.Rows.Count > 0 Then
                If Me.ugTourTransChildRate.ActiveRow.Cells(2).IsActiveCell = True Then
                    objclsComnGen.IsDataNumeric(e)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same Enter and arrow pattern as the child room grid. Its Enter chain has no meal-plan step,
    ''' and its Up handoff targets the child room grid instead of the room rate grid.
    ''' </summary>
    Private Sub ugTourTransRate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugTourTransRate.KeyDown
        If e.KeyCode = Keys.Escape Then
            cmdClose.Focus()
        End If
        Try
            ' Reformats column 2 before any navigation, using the same zero-decimals check as the
            ' other handlers.
            If e.KeyCode = Keys.Enter Then
                If Me.ugTourTransRate.ActiveCell.Column.Index = 2 Then
                    intrCount = Me.ugTourTransRate.ActiveCell.Row.Index
                    intcCount = Me.ugTourTransRate.ActiveCell.Column.Index
                    If Val(Me.ugTourTransRate.Rows(intrCount).Cells(intcCount).Text.ToString.Substring(Me.ugTourTransRate.Rows(intrCount).Cells(intcCount).Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                        Me.ugTourTransRate.Rows(intrCount).Cells(intcCount).Value = Format(Val(Me.ugTourTransRate.Rows(intrCount).Cells(intcCount).Text), "###.00")
                    End If
                End If
            End If
            ' intrCount now holds this grid's row count; the row index stored just above is
            ' overwritten.
            If e.KeyCode = Keys.Enter Then
                intrCount = Me.ugTourTransRate.Rows.Count
                If intrCount > 0 Then
                    ' The Enter jump is gated by blnFirst and clears it on success. When every
                    ' later grid is empty, focus goes to cmdOk and the flag is left set.
                    If blnFirst = True Then
                        Dim intvalue As Integer
                        intvalue = Me.ugTourTransRate.ActiveRow.Index
                        If Not Me.ugTourTransRate.ActiveRow.Index = intrCount - 1 Then
                            Me.ugTourTransRate.Rows(intvalue + 1).Cells(2).Activated = True
                            SendKeys.Send("{F2}")
                            blnFirst = False
                        ElseIf Me.ugTourTransChildRate.Rows.Count > 0 Then
                            Me.ugTourTransChildRate.Focus()
                            Me.ugTourTransChildRate.Rows(0).Cells(2).Activated = True
                            SendKeys.Send("{F2}")
                            blnFirst = False
                        ElseIf Me.ugTourFacilityRate.Rows.Count > 0 Then
                            Me.ugTourFacilityRate.Rows(0).Cells(2).Activated = True
                            SendKeys.Send("{F2}")
                            blnFirst = False
                        ElseIf Me.ugTourSuppRate.Rows.Count > 0 Then
                            Me.ugTourSuppRate.Rows(0).Cells(2).Activated = True
                            SendKeys.Send("{F2}")
                            blnFirst = False
                        Else
                            Me.cmdOk.Focus()
                        End If
                    End If
                End If
            End If
            ' Arrow handling covers column 2 only, as in the child room grid.
            If Me.ugTourTransRate.ActiveCell.Column.Index = 2 Then
                Select Case e.KeyValue
                    Case Keys.Up
                        If Me.ugTourTransRate.ActiveRow.Index = 0 Then
                            If Val(Me.ugTourTransRate.ActiveCell.Text.ToString.Substring(Me.ugTourTransRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                Me.ugTourTransRate.ActiveCell.Value = Format(Val(Me.ugTourTransRate.ActiveCell.Text), "###.00")
                            End If
                            ' Up from the first row returns to the last row of the child room
                            ' grid. Together with that grid's Down handoff, this links the two
                            ' grids in both directions. An empty child room grid gives index -1,
                            ' and the resulting exception is swallowed.
                            Me.ugTourRoomRateChild.Focus()
                            Me.ugTourRoomRateChild.Rows(ugTourRoomRateChild.Rows.Count - 1).Cells(2).Activated = True
                            SendKeys.Send("{F2}")
                        Else
                            If Val(Me.ugTourTransRate.ActiveCell.Text.ToString.Substring(Me.ugTourTransRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                Me.ugTourTransRate.ActiveCell.Value = Format(Val(Me.ugTourTransRate.ActiveCell.Text), "###.00")
                            End If
                            Me.ugTourTransRate.PerformAction(UltraWinGrid.UltraGridAction.ExitEditMode, False, False)
                            Me.ugTourTransRate.PerformAction(UltraWinGrid.UltraGridAction.AboveCell, False, False)
                            e.Handled = True
                            Me.ugTourTransRate.PerformAction(UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                        End If

                    Case Keys.Down
                        ' Down from the last row goes to child transfer rate, facility or
                        ' supplement; with none of them filled, the cursor stays put.
                        If Me.ugTourTransRate.ActiveRow.Index = Me.ugTourTransRate.Rows.Count - 1 Then
                            If Val(Me.ugTourTransRate.ActiveCell.Text.ToString.Substring(Me.ugTourTransRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                Me.ugTourTransRate.ActiveCell.Value = Format(Val(Me.ugTourTransRate.ActiveCell.Text), "###.00")
                            End If
                            If Me.ugTourTransChildRate.Rows.Count > 0 Then
                                Me.ugTourTransChildRate.Focus()
                                Me.ugTourTransChildRate.Rows(0).Cells(2).Activated = True
                                SendKeys.Send("{F2}")
                            ElseIf Me.ugTourFacilityRate.Rows.Count > 0 Then
                                Me.ugTourFacilityRate.Rows(0).Cells(2).Activated = True
                                SendKeys.Send("{F2}")
                            ElseIf Me.ugTourSuppRate.Rows.Count > 0 Then
                                Me.ugTourSuppRate.Rows(0).Cells(2).Activated = True
                                SendKeys.Send("{F2}")
                            End If
                        Else
                            If Val(Me.ugTourTransRate.ActiveCell.Text.ToString.Substring(Me.ugTourTransRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                Me.ugTourTransRate.ActiveCell.Value = Format(Val(Me.ugTourTransRate.ActiveCell.Text), "###.00")
                            End If
                            ' Commit, move down one row, then reopen the editor, with the key
                            ' marked handled so the grid does not move a second time.
                            Me.ugTourTransRate.PerformAction(UltraWinGrid.UltraGridAction.ExitEditMode, False, False)
                            Me.ugTourTransRate.PerformAction(UltraWinGrid.UltraGridAction.BelowCell, False, False)
                            e.Handled = True
                            Me.ugTourTransRate.PerformAction(UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                        End If

                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
