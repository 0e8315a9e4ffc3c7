' Handles keystrokes in the supplement grid so it works like a keyed data-entry sheet, all inside
' one KeyDown handler. The handler shares form-level fields with the rest of the form: strPeriod,
' strStartDat, strEndDat, intrCount, intcCount, TypeRowCount and strSelectedMode. Enter and Tab on
' column 3 first tidy the number typed there. They then move on, insert a new line in the same
' period, or switch ugMstrTab to another tab once the last row is finished. Delete removes a line
' only while its period keeps another line, and otherwise blanks it. Up and Down step between
' column 3 cells, and any exception is logged and shown.
#Region "Option Statements"

Option Strict Off
Option Explicit On

#End Region

#Region "Imports Statements"

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports CaldanixMessageBox
#End Region
Partial Friend Class frmRates
	Inherits System.Windows.Forms.Form
#Region "Variable Decleration"

#End Region



    ''' <summary>
    ''' Cells are read as Object and compared with Nothing and strings; that late-bound comparison
    ''' relies on Option Strict Off. Keys queued with SendKeys are processed only after this handler
    ''' returns, so they act on whatever cell is active at that point.
    ''' </summary>
    Private Sub ugSuppleDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugSuppleDetails.KeyDown
        Try

            ' Escape only moves focus; execution continues, so the checks below still run for the
            ' same key.
            If e.KeyCode = Keys.Escape Then
                CmdClose.Focus()
            End If
            ' Every branch below reads ActiveRow or ActiveCell, so nothing runs on an empty grid.
            If ugSuppleDetails.Rows.Count > 0 Then
                If e.KeyCode = Keys.Enter Then
                    ' Enter in column 2 queues a Tab so editing continues in the next cell.
                    If ugSuppleDetails.ActiveRow.Cells.Item(2).IsActiveCell = True Then
                        SendKeys.Send("{Tab}")
                    End If
                    ' Enter in column 3 first saves the row's period and dates, so later rows can
                    ' be compared with and copied from them.
                    If ugSuppleDetails.ActiveRow.Cells.Item(3).IsActiveCell = True Then
                        strPeriod = ugSuppleDetails.ActiveRow.Cells(1).Value
                        strStartDat = ugSuppleDetails.ActiveRow.Cells(4).Value
                        strEndDat = ugSuppleDetails.ActiveRow.Cells(5).Value
                        If ugSuppleDetails.ActiveRow.Cells(2).Value = Nothing Then
                            ' A blank column 2 on any row but the last blocks the move: the user
                            ' is told, column 2 is re-activated, and F2 reopens it for editing.
                            If ugSuppleDetails.ActiveRow.Index <> ugSuppleDetails.Rows.Count - 1 Then
                                CaldanixMsgBox.Show("Please Enter Supplement Details", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
                                ugSuppleDetails.ActiveRow.Cells.Item(2).Activated = True
                                SendKeys.Send("{F2}")
                            ElseIf ugSuppleDetails.ActiveRow.Cells(2).Value = Nothing Then
                                If ugSuppleDetails.Rows.Count > 1 Then
                                    strStartDat = ugSuppleDetails.Rows.Item(ugSuppleDetails.Rows.Count - 1).Cells(4).Value
                                    strEndDat = ugSuppleDetails.Rows.Item(ugSuppleDetails.Rows.Count - 1).Cells(5).Value
                                    Dim bolFlag As Boolean = False
                                    For i = 0 To ugSuppleDetails.Rows.Count - 1
                                        If Not i = ugSuppleDetails.Rows.Count - 1 Then
                                            If strStartDat = ugSuppleDetails.Rows.Item(i).Cells(4).Value And _
                                            strEndDat = ugSuppleDetails.Rows.Item(i).Cells(5).Value Then
                                                bolFlag = True
                                            End If
                                        End If
                                    Next
                                    If bolFlag = True Then
                                        ugSuppleDetails.Rows.Item(ugSuppleDetails.Rows.Count - 1).Delete(False)
                                    End If
                                End If
                                ' Exit Sub prevents the Delete, Tab and arrow checks below from
                                ' acting on a grid that may have just lost a row.
                                ugMstrTab.Tabs(5).Selected = True
                                Exit Sub
                            End If
                        ElseIf strSelectedMode = "Tour Operator" And (ugSuppleDetails.ActiveRow.Index = ugSuppleDetails.Rows.Count - 1) Then
                            If ugSuppleDetails.ActiveRow.Cells(3).IsActiveCell = True Then
                                If ugFacilityDetails.Rows.Count > 0 Then
                                    ugMstrTab.Tabs(5).Selected = True
                                Else
                                    ugMstrTab.Tabs(6).Selected = True
                                End If
                            End If
                        Else
                            ' intrCount and intcCount are form-level fields, overwritten here and
                            ' again in the Tab branch.
                            intrCount = ugSuppleDetails.ActiveCell.Row.Index
                            intcCount = ugSuppleDetails.ActiveCell.Column.Index
                            ' If the text after the last "." evaluates to zero, the value is
                            ' rewritten with two decimals. "12.0" and "12." both become "12.00",
                            ' because Val of an empty string is 0. "12.5" gives Val("5") = 5 and
                            ' is left unchanged.
                            If ugSuppleDetails.Rows(intrCount).Cells(intcCount).Text.ToString().LastIndexOf(".") >= 0 AndAlso Val(ugSuppleDetails.Rows(intrCount).Cells(intcCount).Text.ToString().Substring(ugSuppleDetails.Rows(intrCount).Cells(intcCount).Text.ToString().LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                ugSuppleDetails.Rows(intrCount).Cells(intcCount).Value = Format(Val(ugSuppleDetails.Rows(intrCount).Cells(intcCount).Text), "###.00")
                            End If
                            ' Not the last row: the next row's period decides between moving down
                            ' and inserting a line.
                            If Not intrCount = ugSuppleDetails.Rows.Count - 1 Then
                                ' When the next row is in the same period, edit mode is closed and
                                ' the cursor moves down. PrevCellByTab then steps back one tab
                                ' stop, and e.Handled stops the grid from also processing the
                                ' Enter.
                                If strPeriod = ugSuppleDetails.Rows(intrCount + 1).Cells(1).Value Then
                                    If ugSuppleDetails.ActiveCell.Text.ToString().LastIndexOf(".") >= 0 AndAlso Val(ugSuppleDetails.ActiveCell.Text.ToString().Substring(ugSuppleDetails.ActiveCell.Text.ToString().LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                        ugSuppleDetails.ActiveCell.Value = Format(Val(ugSuppleDetails.ActiveCell.Text), "###.00")
                                    End If
                                    ugSuppleDetails.PerformAction(UltraGridAction.ExitEditMode, False, False)
                                    ugSuppleDetails.PerformAction(UltraGridAction.BelowCell, False, False)
                                    e.Handled = True
                                    ugSuppleDetails.PerformAction(UltraGridAction.PrevCellByTab, False, False)
                                Else
                                    If Not strSelectedMode = "Tour Operator" Then
                                        ' The next row starts a new period, so a blank line is
                                        ' inserted inside the current period. AddNew appends at
                                        ' the end and F4 is queued for column 2 of the row below.
                                        ugSuppleDetails.DisplayLayout.Bands(0).AddNew()
                                        TypeRowCount = ugSuppleDetails.Rows.Count
                                        ugSuppleDetails.Rows(intrCount + 1).Cells(2).Activated = True
                                        SendKeys.Send("{F4}")
                                        ' Rows are shifted down from the end, and each takes the
                                        ' values of the row above in cells 1 to 5. With rows 0 to
                                        ' 3 and intrCount = 1, AddNew gives 5 rows. Then row 4
                                        ' takes row 3, row 3 takes row 2 and row 2 takes row 1.
                                        ' Finally row 2's cells 2 and 3 are cleared, leaving a new
                                        ' line with row 1's period and dates.
                                        For i = TypeRowCount - 1 To intrCount + 1 Step -1
                                            ugSuppleDetails.Rows(i).Cells(1).Value = ugSuppleDetails.Rows(i - 1).Cells(1).Value
                                            ugSuppleDetails.Rows(i).Cells(2).Value = ugSuppleDetails.Rows(i - 1).Cells(2).Value
                                            ugSuppleDetails.Rows(i).Cells(3).Value = ugSuppleDetails.Rows(i - 1).Cells(3).Value
                                            ugSuppleDetails.Rows(i).Cells(4).Value = ugSuppleDetails.Rows(i - 1).Cells(4).Value
                                            ugSuppleDetails.Rows(i).Cells(5).Value = ugSuppleDetails.Rows(i - 1).Cells(5).Value
                                            If i = intrCount + 1 Then
                                                ugSuppleDetails.Rows(intrCount + 1).Cells(2).Value = Nothing
                                                ugSuppleDetails.Rows(intrCount + 1).Cells(3).Value = Nothing
                                            End If
                                        Next i
                                    End If
                                End If
                            Else
                                ' On the last row the appended row is simply filled with the
                                ' current row's period and dates, and F4 opens column 2.
                                If Not strSelectedMode = "Tour Operator" Then
                                    ugSuppleDetails.DisplayLayout.Bands(0).AddNew()
                                    ugSuppleDetails.Rows(intrCount + 1).Cells(2).Activated = True
                                    SendKeys.Send("{F4}")
                                    ugSuppleDetails.Rows(intrCount + 1).Cells(1).Value = ugSuppleDetails.Rows(intrCount).Cells(1).Value
                                    ugSuppleDetails.Rows(intrCount + 1).Cells(4).Value = ugSuppleDetails.Rows(intrCount).Cells(4).Value
                                    ugSuppleDetails.Rows(intrCount + 1).Cells(5).Value = ugSuppleDetails.Rows(intrCount).Cells(5).Value
                                End If
                            End If
                        End If
                    End If
                End If
                ' Deleting lines is allowed only outside Tour Operator mode and only while the
                ' grid has more than one row.
                If ugSuppleDetails.Rows.Count > 1 And Not (strSelectedMode = "Tour Operator") Then
                    If e.KeyCode = Keys.Delete Then
                        Dim intI As Integer = 0
                        For i = 0 To ugSuppleDetails.Rows.Count - 1
                            ' Counts the rows sharing the active row's period, the active row
                            ' included, so a count of 1 means it is the only line in its period.
                            If ugSuppleDetails.Rows(i).Cells(1).Value = ugSuppleDetails.ActiveRow.Cells(1).Value Then
                                intI = intI + 1
                            End If
                        Next
                        If intI > 1 Then
                            If CaldanixMsgBox.Show("Are you sure you want to delete?", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.YesNo, CaldanixMsgBox.CYIcon.Question) = DialogResult.Yes Then
                                ' Delete(False) removes the row without the grid's own
                                ' confirmation, since the user has already confirmed. Focus then
                                ' goes to column 3 of the last row in edit mode, or to cmdOk if no
                                ' rows remain.
                                ugSuppleDetails.ActiveRow.Delete(False)
                                If ugSuppleDetails.Rows.Count > 0 Then
                                    ugSuppleDetails.Rows(ugSuppleDetails.Rows.Count - 1).Cells(3).Activated = True
                                    SendKeys.Send("{F2}")
                                Else
                                    cmdOk.Focus()
                                End If
                            End If
                        Else
                            ' The only line of a period is kept and just cleared in columns 2 and
                            ' 3, so the period's row stays.
                            ugSuppleDetails.ActiveRow.Cells(2).Value = Nothing
                            ugSuppleDetails.ActiveRow.Cells(3).Value = Nothing
                            CaldanixMsgBox.Show("You cannot delete the whole period ", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
                        End If
                    End If
                Else
                    ' With a single row or in Tour Operator mode, Delete clears columns 2 and 3
                    ' instead of removing anything.
                    If e.KeyCode = Keys.Delete Then
                        ugSuppleDetails.ActiveRow.Cells(2).Value = Nothing
                        ugSuppleDetails.ActiveRow.Cells(3).Value = Nothing
                    End If
                End If

                ' Tab is handled only when leaving column 3, and e.Handled is not set, so the
                ' grid's own Tab move still happens.
                If e.KeyCode = Keys.Tab Then
                    If ugSuppleDetails.ActiveCell.Column.Index = 3 Then
                        intrCount = ugSuppleDetails.ActiveCell.Row.Index
                        intcCount = ugSuppleDetails.ActiveCell.Column.Index
                        If ugSuppleDetails.Rows(intrCount).Cells(intcCount).Text.ToString().LastIndexOf(".") >= 0 AndAlso Val(ugSuppleDetails.Rows(intrCount).Cells(intcCount).Text.ToString().Substring(ugSuppleDetails.Rows(intrCount).Cells(intcCount).Text.ToString().LastIndexOf(".")).Remove(0, 1)) = 0 Then
                            ugSuppleDetails.Rows(intrCount).Cells(intcCount).Value = Format(Val(ugSuppleDetails.Rows(intrCount).Cells(intcCount).Text), "###.00")
                        End If
                        ' Shift+Tab stops after the number tidy. intrCount is reused here to hold
                        ' the row count, not a row index.
                        If e.Shift = False Then
                            intrCount = ugSuppleDetails.Rows.Count
                            If Not ugSuppleDetails.ActiveRow.Index = intrCount - 1 Then
                                ' On any row but the last, extra Tabs are queued after the grid's
                                ' own move: two in Tour Operator mode and one otherwise.
                                If strSelectedMode = "Tour Operator" Then
                                    SendKeys.Send("{Tab}")
                                    SendKeys.Send("{Tab}")
                                Else
                                    SendKeys.Send("{Tab}")
                                End If
                            Else
                                ' On the last row, a blank column 2 means an unused line. It is
                                ' dropped when its dates duplicate an earlier row's, using the
                                ' same check as the Enter path.
                                If ugSuppleDetails.ActiveRow.Cells(2).Value = Nothing Then
                                    strStartDat = ugSuppleDetails.Rows.Item(ugSuppleDetails.Rows.Count - 1).Cells(4).Value
                                    strEndDat = ugSuppleDetails.Rows.Item(ugSuppleDetails.Rows.Count - 1).Cells(5).Value
                                    Dim bolFlag As Boolean = False

                                    For i = 0 To ugSuppleDetails.Rows.Count - 1
                                        If Not i = ugSuppleDetails.Rows.Count - 1 Then
                                            If strStartDat = ugSuppleDetails.Rows.Item(i).Cells(4).Value And _
                                            strEndDat = ugSuppleDetails.Rows.Item(i).Cells(5).Value Then
                                                bolFlag = True
                                            End If
                                        End If
                                    Next
                                    If bolFlag = True Then
                                        ugSuppleDetails.Rows.Item(ugSuppleDetails.Rows.Count - 1).Delete(False)
                                    End If
                                End If
                                ' Leaving the last row with Tab always moves to tab index 5,
                                ' whether or not a row was deleted.
                                ugMstrTab.Tabs(5).Selected = True
                            End If
                        End If
                    End If
                End If
                ' Up and Down in column 3 tidy the number, then close edit mode before moving.
                ' AboveCell or BelowCell changes the row, PrevCellByTab steps back one tab stop,
                ' and e.Handled keeps the grid from repeating the move.
                If Not e.KeyCode = Keys.Delete And (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down) Then
                    If ugSuppleDetails.ActiveCell.Column.Index = 3 Then
                        Select Case e.KeyValue
                            Case Keys.Up
                                If ugSuppleDetails.ActiveCell.Text.ToString().LastIndexOf(".") >= 0 AndAlso Val(ugSuppleDetails.ActiveCell.Text.ToString().Substring(ugSuppleDetails.ActiveCell.Text.ToString().LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                    ugSuppleDetails.ActiveCell.Value = Format(Val(ugSuppleDetails.ActiveCell.Text), "###.00")
                                End If
                                ugSuppleDetails.PerformAction(UltraGridAction.ExitEditMode, False, False)
                                ugSuppleDetails.PerformAction(UltraGridAction.AboveCell, False, False)
                                e.Handled = True
                                ugSuppleDetails.PerformAction(UltraGridAction.PrevCellByTab, False, False)
                            Case Keys.Down
                                If ugSuppleDetails.ActiveCell.Text.ToString().LastIndexOf(".") >= 0 AndAlso Val(ugSuppleDetails.ActiveCell.Text.ToString().Substring(ugSuppleDetails.ActiveCell.Text.ToString().LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                    ugSuppleDetails.ActiveCell.Value = Format(Val(ugSuppleDetails.ActiveCell.Text), "###.00")
                                End If
                                ugSuppleDetails.PerformAction(UltraGridAction.ExitEditMode, False, False)
                                ugSuppleDetails.PerformAction(UltraGridAction.BelowCell, False, False)
                                e.Handled = True
                                ugSuppleDetails.PerformAction(UltraGridAction.PrevCellByTab, False, False)
                        End Select
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception in the handler is written to the event log with the global company,
            ' user and interface ids, then shown to the user.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub


End Class
