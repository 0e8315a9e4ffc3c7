' Keyboard and check-state handlers for the markup form's facility, supplement and meal-plan grids
' and its tour operator list. Enter, Up and Down on column index 2 walk the user along a chain of
' grids: ugTourTransChildRate, ugTourFacilityRate, ugTourSuppRate, then ugMealPlanMarkup when it
' is visible, and finally chkVerified. Escape sends focus to cmdClose. Before focus leaves a cell,
' a value whose decimal part is zero is rewritten in the ###.00 format. The KeyPress and KeyDown
' handlers share the form fields blnFirst, intrCount and intcCount, while chkAllTO and lvwTourOp
' keep each other in step, with blnFirstEntry muting the list's feedback during a bulk check.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Partial Friend Class frmMarkup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any key typed here sets blnFirst again, which the KeyDown handlers read before moving on
    ''' Enter. Only keys typed in column index 2 are passed on to objclsComnGen.IsDataNumeric.
    ''' </summary>
    Private Sub ugTourTransRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugTourTransRate.KeyPress
        Try
            blnFirst = True
            ' The row count is checked first because the next line reads ActiveRow.
            If ugTourTransRate.Rows.Count > 0 Then
                If ugTourTransRate.ActiveRow.Cells(2).IsActiveCell = True Then
                    objclsComnGen.IsDataNumeric(e)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works in three passes over the same key. Enter first tidies the decimal text of column 2,
    ''' then a second Enter pass moves to the next row or the next grid. Up and Down on column 2 are
    ''' handled last. The Catch sends focus to cmdOk when reading a missing active cell or row fails
    ''' and both this grid and ugTourSuppRate are empty.
    ''' </summary>
    Private Sub ugTourFacilityRate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugTourFacilityRate.KeyDown
        Dim ind As Integer
        Dim rowIndex As Integer
        Dim s As Exception
        Try
            ' Escape only moves focus; none of the later blocks act on this key.
            If e.KeyCode = Keys.Escape Then
                cmdClose.Focus()
            End If
            If e.KeyCode = Keys.Enter Then
                If ugTourFacilityRate.ActiveCell.Column.Index = 2 Then
                    intrCount = ugTourFacilityRate.ActiveCell.Row.Index
                    intcCount = ugTourFacilityRate.ActiveCell.Column.Index
                    ' The Contains check keeps text with no dot out of the Substring call. The
                    ' part after the last dot is read with Val, and a zero result rewrites the
                    ' value: "12.0" gives "0" and becomes "12.00", and "12." gives "" (Val 0) and
                    ' also becomes "12.00", while "12.5" gives 5 and is left alone. A value of 0.5
                    ' typed as "0.0"-style text would show as ".50", since ###.00 prints no
                    ' leading zero.
                    If ugTourFacilityRate.Rows(intrCount).Cells(intcCount).Text.ToString.Contains(".") AndAlso Val(ugTourFacilityRate.Rows(intrCount).Cells(intcCount).Text.ToString.Substring(ugTourFacilityRate.Rows(intrCount).Cells(intcCount).Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                        ugTourFacilityRate.Rows(intrCount).Cells(intcCount).Value = Format(Val(ugTourFacilityRate.Rows(intrCount).Cells(intcCount).Text), "###.00")
                    End If
                End If
            End If
            ' intrCount is reused here as the row count, overwriting the row index stored just
            ' above.
            If e.KeyCode = Keys.Enter Then
                intrCount = ugTourFacilityRate.Rows.Count
                If intrCount > 0 Then
                    ' blnFirst is cleared after each move and set again by any KeyPress on these
                    ' grids, so Enter advances only when a KeyPress has arrived since the last
                    ' move.
                    If blnFirst = True Then
                        rowIndex = ugTourFacilityRate.ActiveRow.Index
                        ' On a row other than the last, column 2 of the next row becomes active.
                        ' Sending F2 then opens that cell for editing.
                        If ugTourFacilityRate.ActiveRow.Index <> intrCount - 1 Then
                            ugTourFacilityRate.Rows(rowIndex + 1).Cells(2).Activated = True
                            System.Windows.Forms.SendKeys.Send("{F2}")
                            blnFirst = False
                        Else
                            ' On the last row the chain goes on to the first row of
                            ' ugTourSuppRate, or else to the first row of ugMealPlanMarkup if it
                            ' is visible and has rows. Otherwise it ends at chkVerified.
                            If ugTourSuppRate.Rows.Count > 0 Then
                                ugTourSuppRate.Focus()
                                ugTourSuppRate.Rows(0).Cells(2).Activated = True
                                System.Windows.Forms.SendKeys.Send("{F2}")
                                blnFirst = False
                            ElseIf ugMealPlanMarkup.Visible = True Then
                                If ugMealPlanMarkup.Rows.Count > 0 Then
                                    ugMealPlanMarkup.Focus()
                                    ugMealPlanMarkup.Rows(0).Cells(2).Activated = True
                                    System.Windows.Forms.SendKeys.Send("{F2}")
                                    blnFirst = False
                                Else
                                    chkVerified.Focus()
                                End If
                            Else
                                chkVerified.Focus()
                            End If
                        End If

                    End If
                End If
            End If
            ' Only Up and Down are acted on here, so an Enter that reached this point passes
            ' through unchanged.
            If ugTourFacilityRate.ActiveCell.Column.Index = 2 Then
                Select Case e.KeyValue
                    Case Keys.Up
                        ' Up on the first row leaves this grid for the last row of
                        ' ugTourTransChildRate, the grid before it in the chain.
                        If ugTourFacilityRate.ActiveRow.Index = 0 Then
                            ugTourTransChildRate.Focus()
                            ugTourTransChildRate.Rows(ugTourTransChildRate.Rows.Count - 1).Cells(2).Activated = True
                            System.Windows.Forms.SendKeys.Send("{F2}")
                        Else
                            ' Same zero-decimal rewrite as on Enter, done before the cell is left.
                            If Val(ugTourFacilityRate.ActiveCell.Text.ToString.Substring(ugTourFacilityRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                ugTourFacilityRate.ActiveCell.Value = Format(Val(ugTourFacilityRate.ActiveCell.Text), "###.00")
                            End If
                            ' Edit mode is closed first so the typed value is committed. After the
                            ' move, e.Handled stops the grid from also acting on the arrow key,
                            ' and edit mode is reopened on the new cell so typing can continue.
                            ugTourFacilityRate.PerformAction(UltraGridAction.ExitEditMode, False, False)
                            ugTourFacilityRate.PerformAction(UltraGridAction.AboveCell, False, False)
                            e.Handled = True
                            ugTourFacilityRate.PerformAction(UltraGridAction.EnterEditMode, False, False)
                        End If
                    Case Keys.Down
                        ' Down on the last row follows the same onward chain as Enter on the last
                        ' row.
                        If ugTourFacilityRate.ActiveRow.Index = ugTourFacilityRate.Rows.Count - 1 Then
                            If Val(ugTourFacilityRate.ActiveCell.Text.ToString.Substring(ugTourFacilityRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                ugTourFacilityRate.ActiveCell.Value = Format(Val(ugTourFacilityRate.ActiveCell.Text), "###.00")
                            End If
                            If ugTourSuppRate.Rows.Count > 0 Then
                                ugTourSuppRate.Focus()
                                ugTourSuppRate.Rows(0).Cells(2).Activated = True
                                System.Windows.Forms.SendKeys.Send("{F2}")
                            ElseIf ugMealPlanMarkup.Visible = True Then
                                If ugMealPlanMarkup.Rows.Count > 0 Then
                                    ugMealPlanMarkup.Focus()
                                    ugMealPlanMarkup.Rows(0).Cells(2).Activated = True
                                    System.Windows.Forms.SendKeys.Send("{F2}")
                                Else
                                    chkVerified.Focus()
                                End If

                            Else
                                chkVerified.Focus()
                            End If
                        Else
                            If Val(ugTourFacilityRate.ActiveCell.Text.ToString.Substring(ugTourFacilityRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                ugTourFacilityRate.ActiveCell.Value = Format(Val(ugTourFacilityRate.ActiveCell.Text), "###.00")
                            End If
                            ugTourFacilityRate.PerformAction(UltraGridAction.ExitEditMode, False, False)
                            ugTourFacilityRate.PerformAction(UltraGridAction.BelowCell, False, False)
                            e.Handled = True
                            ugTourFacilityRate.PerformAction(UltraGridAction.EnterEditMode, False, False)
                        End If
                End Select
            End If
        Catch s
            ' Error 91 is Visual Basic's unset object reference, raised here when there is no
            ' active cell or row. Only then, and only with both grids empty, does focus move to
            ' cmdOk. All other errors are dropped without a message.
            If Err.Number = 91 Then
                If ugTourFacilityRate.Rows.Count = 0 And ugTourSuppRate.Rows.Count = 0 Then
                    cmdOk.Focus()
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the ugTourTransRate KeyPress handler for this grid: it sets blnFirst again and sends
    ''' column 2 keys to IsDataNumeric.
    ''' </summary>
    Private Sub ugTourFacilityRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugTourFacilityRate.KeyPress
        Try
            blnFirst = True
            If ugTourFacilityRate.Rows.Count > 0 Then
                If ugTourFacilityRate.ActiveRow.Cells(2).IsActiveCell = True Then
                    objclsComnGen.IsDataNumeric(e)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same three passes as the facility grid. Going back leads to the last row of
    ''' ugTourFacilityRate, or to ugTourTransChildRate when the facility grid has no rows. Going
    ''' forward leads to ugMealPlanMarkup when visible, then to chkVerified.
    ''' </summary>
    Private Sub ugTourSuppRate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugTourSuppRate.KeyDown
        Dim ind As Integer
        Dim rowIndex As Integer
        Dim s As Exception
        Try
            If e.KeyCode = Keys.Escape Then
                cmdClose.Focus()
            End If
            If e.KeyCode = Keys.Enter Then
                If ugTourSuppRate.ActiveCell.Column.Index = 2 Then
                    intrCount = ugTourSuppRate.ActiveCell.Row.Index
                    intcCount = ugTourSuppRate.ActiveCell.Column.Index
                    ' For example, "40.0" is stored as "40.00" before Enter moves on.
                    If Val(ugTourSuppRate.ActiveCell.Text.ToString.Substring(ugTourSuppRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                        ugTourSuppRate.ActiveCell.Value = Format(Val(ugTourSuppRate.ActiveCell.Text), "###.00")
                    End If
                End If
            End If
            If e.KeyCode = Keys.Enter Then
                intrCount = ugTourSuppRate.Rows.Count
                If intrCount > 0 Then
                    If blnFirst = True Then
                        rowIndex = ugTourSuppRate.ActiveRow.Index
                        ' This is the same next-row move as in the facility grid, with blnFirst
                        ' cleared after it.
                        If ugTourSuppRate.ActiveRow.Index <> intrCount - 1 Then
                            ugTourSuppRate.Rows(rowIndex + 1).Cells(2).Activated = True
                            System.Windows.Forms.SendKeys.Send("{F2}")
                            blnFirst = False
                        Else
                            ' From the last supplement row, focus goes to the meal-plan grid only
                            ' when that grid is visible and has rows; otherwise it goes to
                            ' chkVerified.
                            If ugMealPlanMarkup.Visible = True Then
                                If ugMealPlanMarkup.Rows.Count > 0 Then
                                    ugMealPlanMarkup.Focus()
                                    ugMealPlanMarkup.Rows(0).Cells(2).Activated = True
                                    System.Windows.Forms.SendKeys.Send("{F2}")
                                Else
                                    chkVerified.Focus()
                                End If
                            Else
                                chkVerified.Focus()
                            End If
                        End If
                    End If
                End If
            End If
            If ugTourSuppRate.ActiveCell.Column.Index = 2 Then
                Select Case e.KeyValue
                    Case Keys.Up
                        ' Up on the first row formats the cell before leaving, then picks the
                        ' nearest earlier grid that has rows.
                        If ugTourSuppRate.ActiveRow.Index = 0 Then
                            If Val(ugTourSuppRate.ActiveCell.Text.ToString.Substring(ugTourSuppRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                ugTourSuppRate.ActiveCell.Value = Format(Val(ugTourSuppRate.ActiveCell.Text), "###.00")
                            End If
                            If ugTourFacilityRate.Rows.Count > 0 Then
                                ugTourFacilityRate.Focus()
                                ugTourFacilityRate.Rows(ugTourFacilityRate.Rows.Count - 1).Cells(2).Activated = True
                                System.Windows.Forms.SendKeys.Send("{F2}")
                            Else
                                ugTourTransChildRate.Focus()
                                ugTourTransChildRate.Rows(ugTourTransChildRate.Rows.Count - 1).Cells(2).Activated = True
                                System.Windows.Forms.SendKeys.Send("{F2}")
                            End If
                        Else
                            If Val(ugTourSuppRate.ActiveCell.Text.ToString.Substring(ugTourSuppRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                ugTourSuppRate.ActiveCell.Value = Format(Val(ugTourSuppRate.ActiveCell.Text), "###.00")
                            End If
                            ugTourSuppRate.PerformAction(UltraGridAction.ExitEditMode, False, False)
                            ugTourSuppRate.PerformAction(UltraGridAction.AboveCell, False, False)
                            e.Handled = True
                            ugTourSuppRate.PerformAction(UltraGridAction.EnterEditMode, False, False)
                        End If
                    Case Keys.Down
                        ' Down on the last row ends the same way as Enter on the last row.
                        If ugTourSuppRate.ActiveRow.Index = ugTourSuppRate.Rows.Count - 1 Then
                            If Val(ugTourSuppRate.ActiveCell.Text.ToString.Substring(ugTourSuppRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                ugTourSuppRate.ActiveCell.Value = Format(Val(ugTourSuppRate.ActiveCell.Text), "###.00")
                            End If
                            If ugMealPlanMarkup.Visible = True Then
                                If ugMealPlanMarkup.Rows.Count > 0 Then
                                    ugMealPlanMarkup.Focus()
                                    ugMealPlanMarkup.Rows(0).Cells(2).Activated = True
                                    System.Windows.Forms.SendKeys.Send("{F2}")
                                Else
                                    chkVerified.Focus()
                                End If
                            Else
                                chkVerified.Focus()
                            End If
                        Else
                            If Val(ugTourSuppRate.ActiveCell.Text.ToString.Substring(ugTourSuppRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                ugTourSuppRate.ActiveCell.Value = Format(Val(ugTourSuppRate.ActiveCell.Text), "###.00")
                            End If
                            ugTourSuppRate.PerformAction(UltraGridAction.ExitEditMode, False, False)
                            ugTourSuppRate.PerformAction(UltraGridAction.BelowCell, False, False)
                            e.Handled = True
                            ugTourSuppRate.PerformAction(UltraGridAction.EnterEditMode, False, False)
                        End If
                End Select
            End If
        Catch s
            ' Unlike the facility handler, only this grid's own row count decides whether focus
            ' moves to cmdOk.
            If Err.Number = 91 Then
                If ugTourSuppRate.Rows.Count = 0 Then
                    cmdOk.Focus()
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same KeyPress rule as the other grids: blnFirst is set again, and column 2 keys go to
    ''' IsDataNumeric.
    ''' </summary>
    Private Sub ugTourSuppRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugTourSuppRate.KeyPress
        Try
            blnFirst = True
            If ugTourSuppRate.Rows.Count > 0 Then
                If ugTourSuppRate.ActiveRow.Cells(2).IsActiveCell = True Then
                    objclsComnGen.IsDataNumeric(e)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Enter on the check box acts like Tab, moving focus to the next control in tab order.
    ''' </summary>
    Private Sub chkPerpax_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkPerpax.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
        End If

    End Sub
    ''' <summary>
    ''' On leaving chkPerpax, the first row of ugTourRoomRate is activated and put into edit mode
    ''' with F2. Column index 2 is chosen when blnRateSheetType and blnMealPlan are both True, and
    ''' column index 3 otherwise.
    ''' </summary>
    Private Sub chkPerpax_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPerpax.LostFocus
        If ugTourRoomRate.Rows.Count > 0 Then
            If blnRateSheetType = True And blnMealPlan = True Then
                ugTourRoomRate.Rows(0).Activated = True
                ugTourRoomRate.Rows(0).Cells(2).Activated = True
                Windows.Forms.SendKeys.Send("{F2}")
            Else
                ugTourRoomRate.Rows(0).Activated = True
                ugTourRoomRate.Rows(0).Cells(3).Activated = True
                Windows.Forms.SendKeys.Send("{F2}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing the check box moves focus into the list and selects its first item, if there is
    ''' one. This also runs when lvwTourOp_ItemChecked clears the box in code.
    ''' </summary>
    Private Sub chkAllTO_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllTO.CheckedChanged


        If Not chkAllTO.Checked Then
            If lvwTourOp.Items.Count > 0 Then
                lvwTourOp.Focus()
                lvwTourOp.Items(0).Selected = True
            End If
        End If

    End Sub



    ''' <summary>
    ''' blnFirstEntry is held True while every item is checked or cleared, so lvwTourOp_ItemChecked
    ''' ignores the events this loop raises. Without it, the first item checked in the loop would
    ''' find the others still unchecked and clear chkAllTO midway.
    ''' </summary>
    Private Sub chkAllTO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllTO.Click
        blnFirstEntry = True
        If chkAllTO.Checked Then
            For i = 0 To lvwTourOp.Items.Count - 1
                lvwTourOp.Items.Item(i).Checked = True
            Next i
        Else
            For i = 0 To lvwTourOp.Items.Count - 1
                lvwTourOp.Items.Item(i).Checked = False
            Next i
        End If
        blnFirstEntry = False

    End Sub

    Private Sub lvwTourOp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwTourOp.Click


    End Sub

    ''' <summary>
    ''' Keeps chkAllTO in step with the list after a single user change. Unchecking any item clears
    ''' it. Checking an item scans every item and sets chkAllTO only when none is left unchecked:
    ''' with 3 items and 2 checked, checking the third sets it.
    ''' </summary>
    Private Sub lvwTourOp_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvwTourOp.ItemChecked
        Dim blnAllSelected As Boolean
        Try

            ' Skipped while chkAllTO_Click is bulk-setting the items.
            If blnFirstEntry = False Then
                blnAllSelected = True
                If e.Item.Checked = False Then
                    chkAllTO.Checked = False
                Else
                    For i = 0 To lvwTourOp.Items.Count - 1
                        If lvwTourOp.Items(i).Checked = True Then

                        Else
                            blnAllSelected = False
                        End If
                    Next i
                    If Not blnAllSelected Then
                        chkAllTO.Checked = False
                    Else
                        chkAllTO.Checked = True
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors are written to the event log with the company, user and interface ids, then
            ' shown to the user with GStrMsgBoxCaption.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the list click, the chkAllTO state change and text changes in six grids. It sets
    ''' blnKeyPress to True on any of these, except while blnMarkupFirstTime is True.
    ''' </summary>
    Private Sub fnCheckKeyPress(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllTO.CheckStateChanged, lvwTourOp.Click, ugTourRoomRate.TextChanged, ugTourRoomRateChild.TextChanged, ugTourTransRate.TextChanged, ugTourFacilityRate.TextChanged, ugTourSuppRate.TextChanged, ugTourTransChildRate.TextChanged
        If blnMarkupFirstTime = False Then
            blnKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Last grid in the chain. Enter behaves like Down here, without the blnFirst check the
    ''' other grids use.
    ''' </summary>
    Private Sub ugMealPlanMarkup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugMealPlanMarkup.KeyDown
        Dim s As Exception
        ' Escape is checked outside the Try, so it moves focus even when the code below fails.
        ' After Escape, no later branch matches.
        If e.KeyCode = Keys.Escape Then
            cmdClose.Focus()
        End If
        Try
            ' All navigation applies only to column index 2. Any failure, such as a missing active
            ' cell, is swallowed by the empty Catch.
            If ugMealPlanMarkup.ActiveCell.Column.Index = 2 Then
                Select Case e.KeyValue
                    Case Keys.Up
                        ' Up on the first row goes back to the last row of ugTourSuppRate if it
                        ' has rows, otherwise of ugTourFacilityRate, otherwise of
                        ' ugTourTransChildRate.
                        If ugMealPlanMarkup.ActiveRow.Index = 0 Then
                            If Val(ugMealPlanMarkup.ActiveCell.Text.ToString.Substring(ugMealPlanMarkup.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                ugMealPlanMarkup.ActiveCell.Value = Format(Val(ugMealPlanMarkup.ActiveCell.Text), "###.00")
                            End If
                            If ugTourSuppRate.Rows.Count > 0 Then
                                ugTourSuppRate.Focus()
                                ugTourSuppRate.Rows(ugTourSuppRate.Rows.Count - 1).Cells(2).Activated = True
                                System.Windows.Forms.SendKeys.Send("{F2}")
                            ElseIf ugTourFacilityRate.Rows.Count > 0 Then
                                ugTourFacilityRate.Focus()
                                ugTourFacilityRate.Rows(ugTourFacilityRate.Rows.Count - 1).Cells(2).Activated = True
                                System.Windows.Forms.SendKeys.Send("{F2}")
                            Else
                                ugTourTransChildRate.Focus()
                                ugTourTransChildRate.Rows(ugTourTransChildRate.Rows.Count - 1).Cells(2).Activated = True
                                System.Windows.Forms.SendKeys.Send("{F2}")
                            End If
                        Else
                            If Val(ugMealPlanMarkup.ActiveCell.Text.ToString.Substring(ugMealPlanMarkup.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                ugMealPlanMarkup.ActiveCell.Value = Format(Val(ugMealPlanMarkup.ActiveCell.Text), "###.00")
                            End If
                            ugMealPlanMarkup.PerformAction(UltraGridAction.ExitEditMode, False, False)
                            ugMealPlanMarkup.PerformAction(UltraGridAction.AboveCell, False, False)
                            e.Handled = True
                            ugMealPlanMarkup.PerformAction(UltraGridAction.EnterEditMode, False, False)
                        End If
                    Case Keys.Down
                        ' Down on the last row ends the chain at chkVerified, after the
                        ' zero-decimal rewrite.
                        If ugMealPlanMarkup.ActiveRow.Index = ugMealPlanMarkup.Rows.Count - 1 Then
                            If Val(ugMealPlanMarkup.ActiveCell.Text.ToString.Substring(ugMealPlanMarkup.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                ugMealPlanMarkup.ActiveCell.Value = Format(Val(ugMealPlanMarkup.ActiveCell.Text), "###.00")
                            End If
                            chkVerified.Focus()
                        Else
                            If Val(ugMealPlanMarkup.ActiveCell.Text.ToString.Substring(ugMealPlanMarkup.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                ugMealPlanMarkup.ActiveCell.Value = Format(Val(ugMealPlanMarkup.ActiveCell.Text), "###.00")
                            End If
                            ugMealPlanMarkup.PerformAction(UltraGridAction.ExitEditMode, False, False)
                            ugMealPlanMarkup.PerformAction(UltraGridAction.BelowCell, False, False)
                            e.Handled = True
                            ugMealPlanMarkup.PerformAction(UltraGridAction.EnterEditMode, False, False)
                        End If
                    ' Enter repeats the Down branch exactly: it formats the cell, then moves one
                    ' row down or to chkVerified on the last row.
                    Case Keys.Enter
                        If ugMealPlanMarkup.ActiveRow.Index = ugMealPlanMarkup.Rows.Count - 1 Then
                            If Val(ugMealPlanMarkup.ActiveCell.Text.ToString.Substring(ugMealPlanMarkup.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                ugMealPlanMarkup.ActiveCell.Value = Format(Val(ugMealPlanMarkup.ActiveCell.Text), "###.00")
                            End If
                            chkVerified.Focus()
                        Else
                            If Val(ugMealPlanMarkup.ActiveCell.Text.ToString.Substring(ugMealPlanMarkup.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                ugMealPlanMarkup.ActiveCell.Value = Format(Val(ugMealPlanMarkup.ActiveCell.Text), "###.00")
                            End If
                            ugMealPlanMarkup.PerformAction(UltraGridAction.ExitEditMode, False, False)
                            ugMealPlanMarkup.PerformAction(UltraGridAction.BelowCell, False, False)
                            e.Handled = True
                            ugMealPlanMarkup.PerformAction(UltraGridAction.EnterEditMode, False, False)
                        End If
                End Select

            End If
        Catch s
        End Try
    End Sub

    ''' <summary>
    ''' Enter on chkAllTO moves focus into the tour operator list.
    ''' </summary>
    Private Sub chkAllTO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkAllTO.KeyDown
        If e.KeyCode = Keys.Enter Then

            lvwTourOp.Focus()

        End If
    End Sub
End Class
