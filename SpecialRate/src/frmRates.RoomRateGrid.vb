' Keyboard and mouse handlers for the two rate grids move the cursor and control editing. Cells
' whose back colour equals CellColor are treated as locked: typed keys are swallowed and
' activation skips past them. In the room rate grid, Tab walks across a row, Enter walks down the
' rows that share a period value in column 2, and leaving the last editable cell of the last row
' selects the second tab. Double-clicking the period cell opens a date dialog preset from the
' row's last two columns. The handlers share form-level counters such as i, j, k, intcCount and
' intrCount, so each recomputes them before use.
Imports System.data
Imports commonmodule.clsCommon
Imports Infragistics.Win


Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form

#Region "Variable declaration"
#End Region

#Region "control Creation"
#End Region

#Region "Control Event"
    ''' <summary>
    ''' All key handling sits in one Try whose Catch discards the exception, so a key pressed with
    ''' no active cell, or an out-of-range index, leaves the grid unchanged.
    ''' </summary>
    Private Sub ugRoomRateMstr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugRoomRateMstr.KeyDown

        Dim intCol As Integer
        Dim intGroupFirstRow As Integer
        Dim intLastUnlockedCol As Integer
        Dim blnFlag As Boolean
        Dim intNextIdCnt As Integer
        ' Set to 1 when the active row has at least one visible cell with CellColor; Enter then
        ' sends a second F2.
        Dim intDoneFlag As Integer
        Dim intStartLoop As Integer

        Try
            If e.KeyCode = Keys.Escape Then CmdClose.Focus()

            If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Enter Then
                blnFirst = True 'initialise value before checking for tab
                ' Columns 0 to 4 are not rate cells, so only columns from index 5 on are
                ' reformatted, and only when not locked.
                If ugRoomRateMstr.ActiveCell.Column.Index >= 5 Then
                    intrCount = ugRoomRateMstr.ActiveCell.Row.Index
                    intcCount = ugRoomRateMstr.ActiveCell.Column.Index
                    If ugRoomRateMstr.ActiveCell.Appearance.BackColor <> CellColor Then
                        ' When HasZeroFraction accepts the text, Format with "###.00" turns 120
                        ' into "120.00"; a value below 1 such as 0.5 becomes ".50", because # does
                        ' not force a leading zero.
                        If HasZeroFraction(ugRoomRateMstr.ActiveCell.Text.ToString) Then
                            ugRoomRateMstr.ActiveCell.Value = Format(Val(ugRoomRateMstr.ActiveCell.Text), "###.00")
                        End If
                    End If

                End If
            End If

            If e.KeyCode = Keys.Tab Then


                ' Shift+Tab gets no custom movement here.
                If e.Shift = True Then
                Else
                    intcCount = ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count
                    j = 0

                    ' After this loop strMealcode holds the caption of the last visible column
                    ' from index 5 on, and j the index of the first. With visible columns 5, 7 and
                    ' 9, j is 5 and strMealcode is the caption of column 9.
                    For i = 5 To intcCount - 1 'leaves after column 4
                        If ugRoomRateMstr.DisplayLayout.Bands(0).Columns(i).Hidden = False Then

                            strMealcode = ugRoomRateMstr.DisplayLayout.Bands(0).Columns(i).Header.Caption

                            If blnFirst = True Then j = i
                            blnFirst = False

                        End If
                    Next


                    ' intFirstCol is a form-level field. It stops at the first visible column from
                    ' index 4, or equals the column count if every column is hidden.
                    For intFirstCol = 4 To intcCount - 1
                        If ugRoomRateMstr.DisplayLayout.Bands(0).Columns(intFirstCol).Hidden = False Then Exit For
                    Next

                    intrCount = ugRoomRateMstr.Rows.Count
                    ' Matching by caption means Tab on the last visible rate column wraps to the
                    ' next row's first visible column, or selects the second tab when on the last
                    ' row.
                    If ugRoomRateMstr.ActiveCell.Column.Header.Caption = strMealcode Then

                        intIdCount = ugRoomRateMstr.ActiveRow.Index

                        If ugRoomRateMstr.ActiveRow.Index <> intrCount - 1 Then
                            ugRoomRateMstr.Rows(ugRoomRateMstr.ActiveRow.Index + 1).Cells(intFirstCol).Activated = True

                        Else
                            ugMstrTab.Tabs(1).Selected = True
                        End If

                    End If
                    ' intCol ends as the last visible unlocked cell of the active row; Tab there
                    ' on the last row also opens the second tab.
                    For i = 4 To ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count - 1
                        If ugRoomRateMstr.DisplayLayout.Bands(0).Columns(i).Hidden = False Then
                            If ugRoomRateMstr.ActiveRow.Cells(i).Appearance.BackColor <> CellColor Then
                                intCol = i
                            End If
                        End If
                    Next
                    If ugRoomRateMstr.ActiveRow.Index = intrCount - 1 Then
                        If ugRoomRateMstr.ActiveCell.Column.Index = intCol Then
                            ugMstrTab.Tabs(1).Selected = True
                        End If
                    End If
                End If
            End If


            If e.KeyCode = Keys.Enter Then

                intcCount = ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count

                intrCount = ugRoomRateMstr.Rows.Count
                intCol = ugRoomRateMstr.ActiveCell.Column.Index

                intMealID = 0 'if no datas in the row

                intIdCount = ugRoomRateMstr.ActiveRow.Index 'for checking the ID

                ' The period text in column 2 decides which rows form a group for vertical Enter
                ' movement.
                strPeriod = ugRoomRateMstr.Rows(intIdCount).Cells(2).Value 'get the Period column val
                blnFlag = True
                intDoneFlag = 0

                ' intLastUnlockedCol becomes the last visible column of the active row without
                ' CellColor.
                For i = 4 To ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count - 1
                    If ugRoomRateMstr.DisplayLayout.Bands(0).Columns(i).Hidden = False Then
                        If ugRoomRateMstr.ActiveRow.Cells(i).Appearance.BackColor <> CellColor Then
                            intLastUnlockedCol = i
                        Else
                            intDoneFlag = 1
                        End If
                    End If
                Next
                intrCount = ugRoomRateMstr.Rows.Count
                If ugRoomRateMstr.ActiveRow.Index = intrCount - 1 Then
                    'exit when all rows over
                    If ugRoomRateMstr.ActiveCell.Column.Index = intLastUnlockedCol Then
                        ugMstrTab.Tabs(1).Selected = True
                    End If
                End If

                j = -1

                ' intGroupFirstRow becomes the first row of the group and intNextIdCnt one past its last
                ' row. For example, with rows 3 to 5 in the group they are 3 and 6.
                For i = 0 To intrCount - 1
                    ' Only the first and last matching rows are recorded, so the group is taken as
                    ' the contiguous span from intGroupFirstRow to intNextIdCnt - 1.
                    If ugRoomRateMstr.Rows(i).Cells(2).Value = strPeriod Then
                        If blnFlag = True Then intGroupFirstRow = i
                        blnFlag = False
                        intNextIdCnt = i + 1
                    End If
                Next

                ' Example: with the group at rows 3 to 5, the cursor on row 5 column 6, and column
                ' 7 the next visible column, row 3 column 7 is activated. On row 4, the cursor
                ' simply moves to row 5 column 6.
                If intIdCount = intNextIdCnt - 1 Then 'checking the ID is last row of same ID
                    intMealID = 0

                    ' If no visible column follows, intMealID stays 0 and the cursor does not
                    ' move.
                    For i = intCol + 1 To intcCount - 1
                        If ugRoomRateMstr.DisplayLayout.Bands(0).Columns(i).Hidden = False Then
                            intCol = i
                            intMealID = 1
                            Exit For
                        End If
                    Next

                    If intMealID = 1 Then
                        ugRoomRateMstr.Rows(intGroupFirstRow).Cells(intCol).Activated = True
                        ' SendKeys queues F2 to the active window; it is processed after this
                        ' handler returns, when the newly activated cell already has focus.
                        SendKeys.Send("{F2}")
                        If intDoneFlag = 1 Then SendKeys.Send("{F2}") 'pressing f2 further

                    End If
                Else
                    ' Not the last row of the group, so the cursor moves one row down in the same
                    ' column.
                    ugRoomRateMstr.Rows(intIdCount + 1).Cells(intCol).Activated = True
                    SendKeys.Send("{F2}")
                End If
            End If
            ' Up and Down in rate columns format the value, leave edit mode, move one row, and
            ' re-enter edit mode. Setting e.Handled stops the grid from applying its own arrow
            ' movement as well.
            If ugRoomRateMstr.ActiveCell.Column.Index >= 5 Then
                Select Case e.KeyValue
                    Case Keys.Up
                        If HasZeroFraction(ugRoomRateMstr.ActiveCell.Text.ToString) Then
                            ugRoomRateMstr.ActiveCell.Value = Format(Val(ugRoomRateMstr.ActiveCell.Text), "###.00")
                        End If
                        ugRoomRateMstr.PerformAction(UltraWinGrid.UltraGridAction.ExitEditMode, False, False)
                        ugRoomRateMstr.PerformAction(UltraWinGrid.UltraGridAction.AboveCell, False, False)
                        e.Handled = True
                        ugRoomRateMstr.PerformAction(UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                    Case Keys.Down
                        If HasZeroFraction(ugRoomRateMstr.ActiveCell.Text.ToString) Then
                            ugRoomRateMstr.ActiveCell.Value = Format(Val(ugRoomRateMstr.ActiveCell.Text), "###.00")
                        End If
                        ugRoomRateMstr.PerformAction(UltraWinGrid.UltraGridAction.ExitEditMode, False, False)
                        ugRoomRateMstr.PerformAction(UltraWinGrid.UltraGridAction.BelowCell, False, False)
                        e.Handled = True
                        ugRoomRateMstr.PerformAction(UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ugRoomRateMstr_DoubleClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickCellEventArgs) Handles ugRoomRateMstr.DoubleClickCell
        fnChangePeriod()
    End Sub
    ''' <summary>
    ''' Acts only while chkVerified is unchecked and the active cell is the period cell in column 2.
    ''' The band's last two columns are read as start and end dates, so the date columns must stay
    ''' last. The dialog is modal, and errors are logged through objLog and then shown to the user.
    ''' </summary>
    Private Sub fnChangePeriod()
        Try
            If chkVerified.Checked = False Then
                If ugRoomRateMstr.ActiveRow.Cells(2).IsActiveCell = True Then
                    intcCount = ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count
                    strStartDat = ugRoomRateMstr.ActiveRow.Cells(intcCount - 2).Value
                    strEndDat = ugRoomRateMstr.ActiveRow.Cells(intcCount - 1).Value
                    objfrmDate.dtpFrmDt.Value = strStartDat
                    objfrmDate.dtpToDt.Value = strEndDat
                    objfrmDate.ShowDialog()
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    ''' <summary>
    ''' Runs for each typed character. In rate columns from index 5, the event is passed to
    ''' objclsComnGen.IsDataNumeric. In cells with CellColor, the character is discarded by setting
    ''' e.Handled, unless blnFormClosing is set.
    ''' </summary>
    Private Sub ugRoomRateMstr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugRoomRateMstr.KeyPress
        Try
            If (ugRoomRateMstr.Rows.Count > 0) Then
                intcCount = ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count
                For i = 5 To intcCount - 1 'leaves after column 4
                    If ugRoomRateMstr.ActiveRow.Cells(i).IsActiveCell = True Then
                        Call objclsComnGen.IsDataNumeric(e)
                    End If
                Next
                If blnFormClosing = False Then
                    If ugRoomRateMstr.ActiveCell.Appearance.BackColor = CellColor Then
                        e.Handled = True
                    End If
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try

    End Sub

    ''' <summary>
    ''' When a cell with CellColor becomes active, the cursor moves on to the next editable cell.
    ''' That is the next visible unlocked cell to the right in the same row, or else column
    ''' intFirstChildCol + 1 of the next row (of the same row when on the last row). Activating a
    ''' cell raises this event again, so a target that also has CellColor is skipped in turn.
    ''' </summary>
    Private Sub ugChildRateMstr_AfterCellActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugChildRateMstr.AfterCellActivate
        Dim intLastVisibleCol As Integer
        Dim intLastUnlockedCol As Integer
        Dim intFlag As Integer


        If ugChildRateMstr.ActiveCell.Appearance.BackColor = CellColor Then
            ' intLastVisibleCol ends as the last visible column from index 2 on.
            For i = 2 To ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count - 1
                If ugChildRateMstr.DisplayLayout.Bands(0).Columns(i).Hidden = False Then
                    intLastVisibleCol = i
                    If ugChildRateMstr.ActiveRow.Cells(i).Appearance.BackColor <> CellColor Then
                        intLastUnlockedCol = i
                    End If
                End If
            Next

            j = ugChildRateMstr.ActiveCell.Column.Index
            k = ugChildRateMstr.ActiveRow.Index

            ' On the last visible column of any row but the last, the cursor wraps straight to the
            ' next row. j and k are form-level fields also written by the room grid handlers.
            If j = intLastVisibleCol And k <> ugChildRateMstr.Rows.Count - 1 Then
                ugChildRateMstr.Rows(k + 1).Cells(intFirstChildCol + 1).Activated = True
                SendKeys.Send("{F2}")
            Else
                intFlag = 0
                ' The scan stops at Count - 2, so the band's last column is never chosen here.
                ' Example: with 8 columns and the cursor on column 4, columns 4 to 6 are tried.
                For i = j To ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count - 2

                    If ugChildRateMstr.DisplayLayout.Bands(0).Columns(i).Hidden = False And ugChildRateMstr.Rows(k).Cells(i).Appearance.BackColor <> CellColor Then
                        ugChildRateMstr.Rows(k).Cells(i).Activated = True
                        SendKeys.Send("{F2}")
                        intFlag = 1
                        Exit For
                    End If
                Next
                If intFlag = 0 Then
                    If ugChildRateMstr.ActiveRow.Index = ugChildRateMstr.Rows.Count - 1 Then
                        ' On the last row there is no next row, so the cursor returns to the start
                        ' of the same row.
                        ugChildRateMstr.Rows(ugChildRateMstr.ActiveRow.Index).Cells(intFirstChildCol + 1).Activated = True
                    Else

                        ugChildRateMstr.Rows(ugChildRateMstr.ActiveRow.Index + 1).Cells(intFirstChildCol + 1).Activated = True
                    End If

                    SendKeys.Send("{F2}")
                End If
            End If

        End If

    End Sub
    Private Sub ugChildRateMstr_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugChildRateMstr.GotFocus
        ' The hint goes to the second status bar panel each time the child grid gains focus.
        stsBar.Panels.Item(1).Text = "Use Tab for horizontal move-Use Enter for vertical move"
    End Sub
#End Region

End Class
