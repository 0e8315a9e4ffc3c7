' Keyboard and click handling for the rate-entry pages of frmRates. The child-rate and tour-leader
' grids use Tab, Enter and the arrow keys to move between rate cells and rewrite typed rates as
' two-decimal text; after the last rate cell they select the next page of ugMstrTab. Other
' handlers check for tour operators still lacking a markup before opening the markup dialog, list
' operators already on a rate sheet, open the accommodation popup, and pass header-field
' keypresses to a shared helper. The grid handlers share form-level counters such as intrCount,
' intcCount and intFirstChildCol, so a value left by one key event can carry into the next.
Option Strict Off
Option Explicit On

Imports Infragistics.Win.UltraWinGrid
Imports System.Drawing
Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Columns below index 3 are never reformatted or moved by the arrow keys here. Tab and Enter
    ''' each follow their own route through the rate cells, and both can finish by selecting page 2
    ''' of ugMstrTab.
    ''' </summary>
    Private Sub ugChildRateMstr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugChildRateMstr.KeyDown
        If e.KeyCode = Keys.Escape Then CmdClose.Focus()
        If ugChildRateMstr.ActiveCell Is Nothing Then Exit Sub
        Try
            Dim intNextPeriodRow, intColActivate, intcColActivate, intRateCount, intCatid As Integer
            Dim blnRateEntered As Boolean

            If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Enter Then
                If ugChildRateMstr.ActiveCell.Column.Index >= 3 Then
                    intrCount = ugChildRateMstr.ActiveCell.Row.Index
                    intcCount = ugChildRateMstr.ActiveCell.Column.Index
                    ' Before moving on, the cell is rewritten with Format "###.00", e.g. "12"
                    ' becomes "12.00" and "0.5" becomes ".50". Val stops at the first non-numeric
                    ' character, so "12abc" becomes "12.00".
                    If HasZeroFraction(ugChildRateMstr.Rows(intrCount).Cells(intcCount).Text.ToString) Then
                        ugChildRateMstr.Rows(intrCount).Cells(intcCount).Value = Format(Val(ugChildRateMstr.Rows(intrCount).Cells(intcCount).Text), "###.00")
                    End If
                End If
            End If
            ' Finds the first visible column from index 2. intcCount may still hold a value from
            ' an earlier event when this key is not Tab or Enter in a rate column. If no visible
            ' column is found, the counter ends at intcCount, or stays 2 when intcCount is below
            ' 3.
            For intFirstChildCol = 2 To intcCount - 1
                If ugChildRateMstr.DisplayLayout.Bands(0).Columns(intFirstChildCol).Hidden = False Then Exit For
            Next

            If e.KeyCode = Keys.Tab Then
                ' Shift+Tab is left entirely to the grid.
                If e.Shift Then
                Else
                    ' strMealcode ends up as the caption of the last visible column from index 3,
                    ' which is the point where Tab wraps to the next row.
                    intcCount = ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count
                    For i = 3 To intcCount - 1
                        If ugChildRateMstr.DisplayLayout.Bands(0).Columns(i).Hidden = False Then
                            strMealcode = ugChildRateMstr.DisplayLayout.Bands(0).Columns(i).Header.Caption
                        End If
                    Next i
                    intrCount = ugChildRateMstr.Rows.Count


                    ' In the last visible column, Tab jumps to the first visible column of the
                    ' next row. On the last row it selects page 2 instead.
                    If ugChildRateMstr.ActiveCell.Column.Header.Caption = strMealcode Then
                        intIdCount = ugChildRateMstr.ActiveRow.Index
                        If ugChildRateMstr.ActiveRow.Index <> intrCount - 1 Then
                            ugChildRateMstr.Rows(ugChildRateMstr.ActiveRow.Index + 1).Cells(intFirstChildCol).Activated = True
                        Else
                            ugMstrTab.Tabs(2).Selected = True
                        End If
                    End If

                    ' intColActivate becomes the last visible column of the active row whose back
                    ' colour is not CellColor. For example, if columns 2 to 5 are visible and only
                    ' column 5 is painted CellColor, it is 4.
                    For i = 2 To ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count - 1

                        If ugChildRateMstr.DisplayLayout.Bands(0).Columns(i).Hidden = False Then
                            If ugChildRateMstr.ActiveRow.Cells(i).Appearance.BackColor <> CellColor Then
                                intColActivate = i
                            End If
                        End If
                    Next i

                    ' Tab in that last uncoloured column of the last row also ends on page 2, even
                    ' when it is not the strMealcode column.
                    If ugChildRateMstr.ActiveRow.Index = intrCount - 1 Then
                        If ugChildRateMstr.ActiveCell.Column.Index = intColActivate Then
                            ugMstrTab.Tabs(2).Selected = True
                        End If
                    End If
                End If

            End If


            ' Enter moves down through the rows of one period, one column at a time, and then
            ' wraps to the top of that period in the next visible column.
            If e.KeyCode = Keys.Enter Then
                intcCount = ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count
                intrCount = ugChildRateMstr.Rows.Count
                intcColActivate = ugChildRateMstr.ActiveCell.Column.Index
                intMealID = 0
                intIdCount = ugChildRateMstr.ActiveRow.Index
                ' strPeriod keeps the active row's period (cell 1), which is used below to find
                ' the block of rows sharing it.
                strPeriod = ugChildRateMstr.Rows(intIdCount).Cells(1).Value   '--------------store earlier active period here
                blnRateEntered = True
                ' intCatid is chosen by the same rule as intColActivate in the Tab branch.
                For i = 2 To ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count - 1
                    If ugChildRateMstr.DisplayLayout.Bands(0).Columns(i).Hidden = False Then
                        If ugChildRateMstr.ActiveRow.Cells(i).Appearance.BackColor <> CellColor Then
                            intCatid = i
                        End If
                    End If
                Next i
                intrCount = ugChildRateMstr.Rows.Count

                If ugChildRateMstr.ActiveRow.Index = intrCount - 1 Then
                    If ugChildRateMstr.ActiveCell.Column.Index = intCatid Then
                        ugMstrTab.Tabs(2).Selected = True
                    End If
                End If

                ' j is not read again in this handler.
                j = -1

                ' With Option Strict Off, cell values are compared to strPeriod late-bound.
                ' intRateCount becomes the first row of the period because blnRateEntered clears
                ' after the first match, and intNextPeriodRow becomes one past the last matching
                ' row. Example: rows 3 to 5 hold period B and the active row is 4, giving
                ' intRateCount = 3 and intNextPeriodRow = 6.
                For i = 0 To intrCount - 1
                    If ugChildRateMstr.Rows(i).Cells(1).Value = strPeriod Then
                        If blnRateEntered Then
                            intRateCount = i
                        End If
                        blnRateEntered = False
                        intNextPeriodRow = i + 1
                    End If

                Next
                ' On the last row of the period (row 5 in the example), the next visible column to
                ' the right is looked up. If one is found, the cell in row 3 of that column is
                ' activated. If none is found, intMealID stays 0 and nothing is activated.
                If intIdCount = intNextPeriodRow - 1 Then
                    intMealID = 0
                    For i = intcColActivate + 1 To intcCount - 1
                        If ugChildRateMstr.DisplayLayout.Bands(0).Columns(i).Hidden = False Then
                            intcColActivate = i
                            intMealID = 1
                            Exit For
                        End If
                    Next i
                    If intMealID = 1 Then
                        ugChildRateMstr.Rows(intRateCount).Cells(intcColActivate).Activated = True

                        ' SendKeys queues F2 to whichever control has focus once this handler
                        ' returns.
                        SendKeys.Send("{F2}")
                    End If

                Else

                    ' On any other row of the period, the same column on the next row is activated
                    ' (row 4 goes to row 5).
                    ugChildRateMstr.Rows(intIdCount + 1).Cells(intcColActivate).Activated = True

                    SendKeys.Send("{F2}")
                End If

            End If


            ' In rate columns, Up and Down first tidy the value, then move the active cell
            ' vertically. The cell is deactivated before the move, and e.Handled stops the grid
            ' from also processing the arrow key, before the new cell enters edit mode.
            If ugChildRateMstr.ActiveCell.Column.Index >= 3 Then
                Select Case e.KeyValue
                    Case Keys.Up
                        If HasZeroFraction(ugChildRateMstr.ActiveCell.Text.ToString) Then
                            ugChildRateMstr.ActiveCell.Value = Format(Val(ugChildRateMstr.ActiveCell.Text), "###.00")
                        End If

                        ugChildRateMstr.PerformAction(UltraGridAction.DeactivateCell, False, False)
                        ugChildRateMstr.PerformAction(UltraGridAction.AboveCell, False, False)
                        e.Handled = True
                        ugChildRateMstr.PerformAction(UltraGridAction.EnterEditMode, False, False)
                    Case Keys.Down
                        If HasZeroFraction(ugChildRateMstr.ActiveCell.Text.ToString) Then
                            ugChildRateMstr.ActiveCell.Value = Format(Val(ugChildRateMstr.ActiveCell.Text), "###.00")
                        End If

                        ugChildRateMstr.PerformAction(UltraGridAction.DeactivateCell, False, False)
                        ugChildRateMstr.PerformAction(UltraGridAction.BelowCell, False, False)
                        e.Handled = True
                        ugChildRateMstr.PerformAction(UltraGridAction.EnterEditMode, False, False)
                End Select
            End If

        Catch ex As Exception
            ' Any failure in the navigation above is written to the event log and shown to the
            ' user, and the key event then ends.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try

    End Sub

    ''' <summary>
    ''' Only keys typed into columns 3 and up go through objclsComnGen.IsDataNumeric; the first
    ''' three columns receive keys unchanged.
    ''' </summary>
    Private Sub ugChildRateMstr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugChildRateMstr.KeyPress
        intcCount = ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count
        For i = 3 To intcCount - 1
            If ugChildRateMstr.ActiveRow.Cells(i).IsActiveCell = True Then
                objclsComnGen.IsDataNumeric(e)
            End If
        Next i
    End Sub
    Private Sub ugTourLeader_CellChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugTourLeader.CellChange
    End Sub

    Private Sub ugTourLeader_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugTourLeader.GotFocus
        ' Shows on the status bar how keys move in the tour-leader grid.
        stsBar.Panels(1).Text = "Use Tab for horizontal move-Use Enter for vertical move"
    End Sub
    ''' <summary>
    ''' The tour-leader grid has one rate column (index 1), so there is no column walk. Tab or Enter
    ''' in its last row selects page 3 of ugMstrTab.
    ''' </summary>
    Private Sub ugTourLeader_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugTourLeader.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then CmdClose.Focus()
            If ugTourLeader.ActiveCell Is Nothing Then Exit Sub
            If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Enter Then
                If ugTourLeader.ActiveCell.Column.Index = 1 Then
                    intrCount = ugTourLeader.ActiveCell.Row.Index
                    ' Same two-decimal rewrite as the child grid, e.g. "7" becomes "7.00".
                    If HasZeroFraction(ugTourLeader.Rows(intrCount).Cells(1).Text.ToString) Then
                        ugTourLeader.Rows(intrCount).Cells(1).Value = Format(Val(ugTourLeader.Rows(intrCount).Cells(1).Text), "###.00")
                    End If
                End If

            End If
            intrCount = ugTourLeader.Rows.Count
            If e.KeyCode = Keys.Tab Then
                If ugTourLeader.ActiveCell.Column.Index = 1 Then
                    If ugTourLeader.ActiveRow.Index <> intrCount - 1 Then
                        ' On rows other than the last, Tab in the rate column queues an additional
                        ' Tab keystroke.
                        SendKeys.Send("{Tab}")
                    Else
                        ugMstrTab.Tabs(3).Selected = True
                    End If
                End If
            End If
            If e.KeyCode = Keys.Enter Then
                If ugTourLeader.ActiveCell.Column.Index = 1 Then
                    If ugTourLeader.ActiveRow.Index = intrCount - 1 Then
                        ugMstrTab.Tabs(3).Selected = True
                    End If
                End If

            End If

            ' Arrow keys work as in the child grid: tidy, deactivate, move, mark handled, re-enter
            ' edit mode.
            If ugTourLeader.ActiveCell.Column.Index = 1 Then
                Select Case e.KeyValue
                    Case Keys.Up
                        If HasZeroFraction(ugTourLeader.ActiveCell.Text.ToString) Then
                            ugTourLeader.ActiveCell.Value = Format(Val(ugTourLeader.ActiveCell.Text), "###.00")
                        End If

                        ugTourLeader.PerformAction(UltraGridAction.DeactivateCell, False, False)
                        ugTourLeader.PerformAction(UltraGridAction.AboveCell, False, False)
                        e.Handled = True
                        ugTourLeader.PerformAction(UltraGridAction.EnterEditMode, False, False)
                    Case Keys.Down
                        If HasZeroFraction(ugTourLeader.ActiveCell.Text.ToString) Then
                            ugTourLeader.ActiveCell.Value = Format(Val(ugTourLeader.ActiveCell.Text), "###.00")
                        End If
                        ugTourLeader.PerformAction(UltraGridAction.DeactivateCell, False, False)
                        ugTourLeader.PerformAction(UltraGridAction.BelowCell, False, False)
                        e.Handled = True
                        ugTourLeader.PerformAction(UltraGridAction.EnterEditMode, False, False)
                End Select
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub
    Private Sub ugTourLeader_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugTourLeader.KeyPress
        ' Checking for Nothing first means a keypress with no active row passes through unchecked.
        If ugTourLeader.ActiveRow IsNot Nothing AndAlso ugTourLeader.ActiveRow.Cells(1).IsActiveCell = True Then
            objclsComnGen.IsDataNumeric(e)
        End If
    End Sub
    Private Sub ugTransferDetails_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugTransferDetails.KeyPress
    End Sub

    Private Sub ugSuppleDetails_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugSuppleDetails.KeyPress
    End Sub
    Private Sub ugFacilityDetails_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugFacilityDetails.KeyPress
    End Sub
    ''' <summary>
    ''' A resort must be chosen before anything else runs. The query lists tour operators of the
    ''' company with toid above 0 that have no rate-sheet header yet for the active sheet's RefNo
    ''' (cell 0) and intSpRate. Its reader is used only to test whether any rows came back.
    ''' </summary>
    Private Sub cmdToOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdToOk.Click
        If cboToResort.SelectedIndex = -1 Then
            CaldanixMessageBox.CaldanixMsgBox.Show("Select a Valid Resort ", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
            cboToResort.Focus()
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        objfrmMarkup = New frmMarkup
        sql = "select Toname, toid from Touroperator where toid not in (select toid from  ratesheetheader where RefNo= " & ugTourOprator.ActiveRow.Cells(0).Value & " and sprate=" & intSpRate & "  and companyid = " & GintCompanyID & " ) and toid > 0 and companyid= " & GintCompanyID & "order by toname"
        dr = objclsComnRes.fnReturnRecordset(sql)
        If dr.HasRows() Then
            objfrmMarkup.Width = 786
            objfrmMarkup.StartPosition = FormStartPosition.CenterScreen
            ' Unlike the double-click path, this route sets blnMarkupFirstTime before showing the
            ' dialog.
            objfrmMarkup.blnMarkupFirstTime = True
            objfrmMarkup.ShowDialog()
        Else
            ' When every operator already has a header, the message names the sheet from cell 1
            ' and no dialog opens.
            CaldanixMessageBox.CaldanixMsgBox.Show("Markup already given to all Tour Operators for this Rate Sheet: " + ugTourOprator.ActiveRow.Cells(1).Value, GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Runs only for operator-specific sheets when the grid has rows. It fills lvwTOperator on
    ''' objfrmRates with operators that already have a header and detail for the active RefNo,
    ''' intSpRate and the rate-code period in cell 5.
    ''' </summary>
    Private Sub ugTourOprator_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugTourOprator.Click
        If blnRateSheetType = True Then 'Operator Specific
            If ugTourOprator.Rows.Count > 0 Then
                objclsComnRes.fnInsertListView(objfrmRates.lvwTOperator, "select  Toname,toid from touroperator where toid  in (select toid from ratesheetheader rh left outer join ratesheetdetail rd on rh.CompanyId= rd.CompanyID and rh.RateSheetId= rd.RateSheetID   where RefNo= " & ugTourOprator.ActiveRow.Cells(0).Value & "  and sprate=" & intSpRate & " and rh.companyid = " & GintCompanyID & "and RateCodePeriodID= " & ugTourOprator.ActiveRow.Cells(5).Value & " ) and toid >  0 and companyid = " & GintCompanyID & " order by toname", 2)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same operator check as cmdToOk_Click, but with no resort check and no blnMarkupFirstTime
    ''' flag. A new frmMarkup is created only when operators remain.
    ''' </summary>
    Private Sub ugTourOprator_DoubleClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickCellEventArgs) Handles ugTourOprator.DoubleClickCell
        sql = "select Toname, toid from Touroperator where toid not in (select toid from  ratesheetheader where RefNo= " & ugTourOprator.ActiveRow.Cells(0).Value & " and sprate=" & intSpRate & "  and companyid = " & GintCompanyID & " ) and toid > 0 and companyid= " & GintCompanyID & "order by toname"
        dr = objclsComnRes.fnReturnRecordset(sql)
        If dr.HasRows() Then
            objfrmMarkup = New frmMarkup
            objfrmMarkup.Width = 786
            objfrmMarkup.StartPosition = FormStartPosition.CenterScreen
            objfrmMarkup.ShowDialog()
        Else
            CaldanixMessageBox.CaldanixMsgBox.Show("Markup already given to all Tour Operators for this Rate Sheet: " + ugTourOprator.ActiveRow.Cells(1).Value, GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
        End If
    End Sub
    Private Sub cmdAccomodation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAccomodation.Click
        Try
            ' The popup opens only for a column past index 1; intAccoFlag is set to 2 before it
            ' opens. With no active cell the property access throws, and the catch turns any such
            ' error into the "select a Period" prompt.
            If ugRoomRateMstr.ActiveCell.Column.Index > 1 Then
                intAccoFlag = 2
                Dim objFrmRateSheetPopup As New frmRateSheetPopup
                objFrmRateSheetPopup.ShowDialog()
                objFrmRateSheetPopup.Dispose()
            End If
        Catch ex As Exception
            CaldanixMessageBox.CaldanixMsgBox.Show("Please select a Period", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
            Exit Sub
        End Try

    End Sub
    Private Sub frmRates_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Escape (character 27) closes the form through CmdClose_Click. Every keypress, Escape
        ' included, sets blnKeyPress.
        If Asc(e.KeyChar) = System.Windows.Forms.Keys.Escape Then CmdClose_Click(CmdClose, New System.EventArgs())
        blnKeyPress = True
    End Sub
    Private Sub cbomarket_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbomarket.KeyDown
        ' Enter moves on with a queued Tab only when a market is entered; an empty combo keeps
        ' focus.
        If e.KeyCode = Keys.Enter Then
            If cbomarket.Text <> "" Then
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub
    Private Sub cbomarket_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbomarket.KeyPress
        ' The keypress for the same Enter is also handed to objclscommGen.EnterKeyNavigate.
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    ''' <summary>
    ''' The date pickers and option buttons below each send their keypress to the same
    ''' EnterKeyNavigate helper as cbomarket.
    ''' </summary>
    Private Sub dtpFrmDt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpFrmDt.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub dtpToDt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpToDt.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub optPercent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optPercent.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub optValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optValue.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub opRound_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles opRound.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub optNoround_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optNoround.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub
End Class
