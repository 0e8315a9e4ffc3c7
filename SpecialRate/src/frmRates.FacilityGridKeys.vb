' Handles the keys of the facility grid of the rates form. The grid holds rows grouped by period
' in cell 1, each with a value in cell 2, an amount in cell 3 and the values of cells 4 and 5,
' which are copied into strStartDat and strEndDat. Enter and Tab on the amount cell round whole
' amounts to two decimals. They then either move down within the period, insert a blank row for
' the same period, or, on the last row, remove a blank trailing row that repeats an earlier period
' and switch to tab 6 of ugMstrTab. State is kept in form-level fields such as strPeriod,
' intrCount, intcCount and TypeRowCount. In "Tour Operator" mode these keys never insert rows, and
' Delete only clears cells. A second handler stops data errors of ugSuppleDetails.
Imports CaldanixMessageBox
Imports CaldanixMessageBox.CaldanixMsgBox
Imports Infragistics.Win.UltraWinGrid
Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form

    Private Sub ugFacilityDetails_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugFacilityDetails.KeyDown
        Try
            ' Escape moves focus to CmdClose but does not return, so the later key tests still
            ' run, and none of them match Escape.
            If e.KeyCode = Keys.Escape Then
                CmdClose.Focus()
            End If
            ' Every branch below reads ActiveRow or ActiveCell, so an empty grid skips them all.
            If ugFacilityDetails.Rows.Count > 0 Then
                If e.KeyCode = Keys.Enter Then
                    ' Enter on cell 2 becomes a Tab so the caret moves on to the amount cell.
                    ' SendKeys queues the key, so the cell 3 test below still sees cell 2 active
                    ' and does nothing on this press.
                    If ugFacilityDetails.ActiveRow.Cells(2).IsActiveCell Then
                        SendKeys.Send("{Tab}")
                    End If
                    If ugFacilityDetails.ActiveRow.Cells(3).IsActiveCell Then

                        ' The period and the cell 4 and 5 values of the current row go into form
                        ' fields. strPeriod is compared with the next row to choose between moving
                        ' down and inserting a row.
                        strPeriod = ugFacilityDetails.ActiveRow.Cells(1).Value

                        strStartDat = ugFacilityDetails.ActiveRow.Cells(4).Value
                        strEndDat = ugFacilityDetails.ActiveRow.Cells(5).Value

                        ' A blank cell 2 is refused on any row but the last. A message is shown,
                        ' cell 2 is reactivated and F2 puts it back into edit mode.
                        If ugFacilityDetails.ActiveRow.Cells(2).Value = Nothing Then
                            If Not ugFacilityDetails.ActiveRow.Index = ugFacilityDetails.Rows.Count - 1 Then
                                CaldanixMsgBox.Show("Please Enter Facility Details", GStrMsgBoxCaption, CYButtons.OK, CYIcon.Information)
                                ugFacilityDetails.ActiveRow.Cells(2).Activated = True
                                SendKeys.Send("{F2}")
                            Else
                                If ugFacilityDetails.ActiveRow.Cells(2).Value = Nothing Then
                                    If ugFacilityDetails.Rows.Count > 1 Then

                                        ' The blank row is the last one, so it is compared with
                                        ' every earlier row on cells 4 and 5. If any earlier row
                                        ' matches, the blank row only repeats an existing period
                                        ' and is deleted, with False suppressing the grid's
                                        ' confirmation prompt. With a single row nothing is
                                        ' checked or deleted.
                                        strStartDat = ugFacilityDetails.Rows(ugFacilityDetails.Rows.Count - 1).Cells(4).Value
                                        strEndDat = ugFacilityDetails.Rows(ugFacilityDetails.Rows.Count - 1).Cells(5).Value
                                        Dim blnPeriodRepeated As Boolean = False
                                        For i = 0 To ugFacilityDetails.Rows.Count - 1
                                            If Not i = ugFacilityDetails.Rows.Count - 1 Then
                                                If strStartDat = ugFacilityDetails.Rows(i).Cells(4).Value And strEndDat = ugFacilityDetails.Rows(i).Cells(5).Value Then
                                                    blnPeriodRepeated = True
                                                End If
                                            End If
                                        Next i
                                        If blnPeriodRepeated Then
                                            ugFacilityDetails.Rows(ugFacilityDetails.Rows.Count - 1).Delete(False)

                                        End If
                                    End If
                                    ' Whether or not a row was removed, entry of this grid ends
                                    ' here and tab 6 is selected.
                                    ugMstrTab.Tabs(6).Selected = True
                                    Exit Sub
                                End If
                            End If
                        Else
                            ' In Tour Operator mode, Enter on the last row only moves to tab 6 and
                            ' adds no row.
                            If strSelectedMode = "Tour Operator" And ugFacilityDetails.ActiveRow.Index = ugFacilityDetails.Rows.Count - 1 Then
                                If ugFacilityDetails.ActiveRow.Cells(3).IsActiveCell Then
                                    ugMstrTab.Tabs(6).Selected = True
                                    Exit Sub
                                End If
                            Else
                                intrCount = ugFacilityDetails.ActiveCell.Row.Index
                                intcCount = ugFacilityDetails.ActiveCell.Column.Index
                                ' If the text has no "." or only zeros after its last ".", the
                                ' value is rewritten with two decimals. For example, "12" and
                                ' "12.0" both become "12.00", while "12.5" stays as typed. The
                                ' same rule is used for Tab, Up and Down below.
                                If Not ugFacilityDetails.Rows(intrCount).Cells(intcCount).Text.ToString.Contains(".") OrElse Val(ugFacilityDetails.Rows(intrCount).Cells(intcCount).Text.ToString.Substring(ugFacilityDetails.Rows(intrCount).Cells(intcCount).Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                    ugFacilityDetails.Rows(intrCount).Cells(intcCount).Value = Format(Val(ugFacilityDetails.Rows(intrCount).Cells(intcCount).Text), "###.00")
                                End If
                                If Not intrCount = ugFacilityDetails.Rows.Count - 1 Then
                                    ' The next row has the same period, so the row is committed
                                    ' and the cell below is activated. e.Handled stops the grid's
                                    ' own Enter handling, and ExitEditMode leaves the new cell out
                                    ' of edit mode.
                                    If strPeriod = ugFacilityDetails.Rows(intrCount + 1).Cells(1).Value Then
                                        ugFacilityDetails.ActiveCell.Value = Format(Val(ugFacilityDetails.ActiveCell.Text), "###.00")

                                        ugFacilityDetails.PerformAction(UltraGridAction.CommitRow)
                                        ugFacilityDetails.PerformAction(UltraGridAction.BelowCell)
                                        e.Handled = True

                                        ugFacilityDetails.PerformAction(UltraGridAction.ExitEditMode)
                                    Else
                                        If Not strSelectedMode = "Tour Operator" Then
                                            ' The current row ends its period group, so a blank
                                            ' row is inserted right below it. AddNew appends at
                                            ' the end, so the loop runs from the last row up to
                                            ' intrCount+1, copying cells 1 to 5 down one place. It
                                            ' then blanks cells 2 and 3 of row intrCount+1, which
                                            ' keeps the period and cell 4 and 5 values of row
                                            ' intrCount. Example: with 4 rows and Enter on row 1,
                                            ' AddNew gives 5 rows. The loop, for i = 4, 3 and 2,
                                            ' copies row 3 to 4, row 2 to 3 and row 1 to 2, then
                                            ' clears cells 2 and 3 of row 2.
                                            ugFacilityDetails.DisplayLayout.Bands(0).AddNew()
                                            TypeRowCount = ugFacilityDetails.Rows.Count
                                            ugFacilityDetails.Rows(intrCount + 1).Cells(2).Activated = True
                                            ' F4 is only queued, so it reaches the activated cell
                                            ' 2 after the loop below has finished shifting values.
                                            SendKeys.Send("{F4}")
                                            For i = TypeRowCount - 1 To intrCount + 1 Step -1
                                                ugFacilityDetails.Rows(i).Cells(1).Value = ugFacilityDetails.Rows(i - 1).Cells(1).Value
                                                ugFacilityDetails.Rows(i).Cells(2).Value = ugFacilityDetails.Rows(i - 1).Cells(2).Value
                                                ugFacilityDetails.Rows(i).Cells(3).Value = ugFacilityDetails.Rows(i - 1).Cells(3).Value
                                                ugFacilityDetails.Rows(i).Cells(4).Value = ugFacilityDetails.Rows(i - 1).Cells(4).Value
                                                ugFacilityDetails.Rows(i).Cells(5).Value = ugFacilityDetails.Rows(i - 1).Cells(5).Value

                                                If i = intrCount + 1 Then
                                                    ugFacilityDetails.Rows(intrCount + 1).Cells(2).Value = Nothing
                                                    ugFacilityDetails.Rows(intrCount + 1).Cells(3).Value = Nothing
                                                End If
                                            Next
                                        End If
                                    End If
                                Else

                                    If Not strSelectedMode = "Tour Operator" Then

                                        ' On the last row no shift is needed, because the appended
                                        ' row is already directly below. It takes the period and
                                        ' the cell 4 and 5 values of the current row.
                                        ugFacilityDetails.DisplayLayout.Bands(0).AddNew()
                                        ugFacilityDetails.Rows(intrCount + 1).Cells(2).Activated = True
                                        SendKeys.Send("{F4}")
                                        ugFacilityDetails.Rows(intrCount + 1).Cells(1).Value = ugFacilityDetails.Rows(intrCount).Cells(1).Value
                                        ugFacilityDetails.Rows(intrCount + 1).Cells(4).Value = ugFacilityDetails.Rows(intrCount).Cells(4).Value
                                        ugFacilityDetails.Rows(intrCount + 1).Cells(5).Value = ugFacilityDetails.Rows(intrCount).Cells(5).Value
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' Outside Tour Operator mode and with several rows, Delete removes a row only if
                ' another row shares its period. The count includes the active row itself, so
                ' intRow > 1 means a sibling exists. Example: with periods A, A, B, Delete on B
                ' gives intRow = 1, so the row stays and only its cells 2 and 3 are blanked.
                If ugFacilityDetails.Rows.Count > 1 And Not strSelectedMode = "Tour Operator" Then
                    If e.KeyCode = Keys.Delete Then
                        Dim intRow As Integer = 0
                        For i = 0 To ugFacilityDetails.Rows.Count - 1
                            If ugFacilityDetails.Rows(i).Cells(1).Value = ugFacilityDetails.ActiveRow.Cells(1).Value Then
                                intRow = intRow + 1
                            End If
                        Next
                        If intRow > 1 Then
                            If CaldanixMsgBox.Show("Are you sure you want to delete?", GStrMsgBoxCaption, CYButtons.YesNo, CYIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                ' After deletion the amount cell of the last row is activated and
                                ' F2 puts it into edit mode.
                                ugFacilityDetails.ActiveRow.Delete(False)
                                If ugFacilityDetails.Rows.Count > 0 Then
                                    ugFacilityDetails.Rows(ugFacilityDetails.Rows.Count - 1).Cells(3).Activated = True
                                    SendKeys.Send("{F2}")
                                Else
                                    cmdOK.Focus()
                                End If
                            End If
                        Else
                            CaldanixMsgBox.Show("You cannot delete the whole period ", GStrMsgBoxCaption, CYButtons.OK, CYIcon.Information)
                            ugFacilityDetails.ActiveRow.Cells(2).Value = vbNullString
                            ugFacilityDetails.ActiveRow.Cells(3).Value = vbNullString
                        End If
                    End If
                Else

                    ' With one row, or in Tour Operator mode, Delete never removes the row and
                    ' only blanks cells 2 and 3.
                    If e.KeyCode = Keys.Delete Then
                        ugFacilityDetails.ActiveRow.Cells(2).Value = vbNullString
                        ugFacilityDetails.ActiveRow.Cells(3).Value = vbNullString
                    End If
                End If
                If e.KeyCode = Keys.Tab Then
                    ' Tab on the amount cell rounds the value by the same rule as Enter. Shift+Tab
                    ' only rounds and does not move anything here.
                    If ugFacilityDetails.ActiveCell.Column.Index = 3 Then
                        intrCount = ugFacilityDetails.ActiveCell.Row.Index
                        intcCount = ugFacilityDetails.ActiveCell.Column.Index

                        If Not ugFacilityDetails.Rows(intrCount).Cells(intcCount).Text.ToString.Contains(".") OrElse Val(ugFacilityDetails.Rows(intrCount).Cells(intcCount).Text.ToString.Substring(ugFacilityDetails.Rows(intrCount).Cells(intcCount).Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                            ugFacilityDetails.Rows(intrCount).Cells(intcCount).Value = Format(Val(ugFacilityDetails.Rows(intrCount).Cells(intcCount).Text), "###.00")
                        End If
                        If Not e.Shift Then

                            ' intrCount is reused here for the row count, overwriting the row
                            ' index stored just above. In Tour Operator mode two Tabs are queued
                            ' instead of one.
                            intrCount = ugFacilityDetails.Rows.Count
                            If Not ugFacilityDetails.ActiveRow.Index = intrCount - 1 Then
                                If Not strSelectedMode = "Tour Operator" Then
                                    SendKeys.Send("{Tab}")
                                Else
                                    SendKeys.Send("{Tab}")
                                    SendKeys.Send("{Tab}")
                                End If
                            Else
                                ' On the last row, Tab does what Enter does for a blank row: a
                                ' trailing row whose cell 4 and 5 values repeat an earlier row is
                                ' deleted without a prompt. Unlike Enter, tab 6 is selected even
                                ' when cell 2 is filled, and no new row is added.
                                If ugFacilityDetails.ActiveRow.Cells(2).Value = Nothing Then

                                    strStartDat = ugFacilityDetails.Rows(ugFacilityDetails.Rows.Count - 1).Cells(4).Value
                                    strEndDat = ugFacilityDetails.Rows(ugFacilityDetails.Rows.Count - 1).Cells(5).Value
                                    Dim blnPeriodRepeated As Boolean = False
                                    For i = 0 To ugFacilityDetails.Rows.Count - 1
                                        If Not i = ugFacilityDetails.Rows.Count - 1 Then
                                            If strStartDat = ugFacilityDetails.Rows(i).Cells(4).Value And strEndDat = ugFacilityDetails.Rows(i).Cells(5).Value Then
                                                blnPeriodRepeated = True
                                            End If
                                        End If
                                    Next i
                                    If blnPeriodRepeated Then
                                        ugFacilityDetails.Rows(ugFacilityDetails.Rows.Count - 1).Delete(False)
                                    End If
                                End If
                                ugMstrTab.Tabs(6).Selected = True
                            End If

                        End If

                    End If
                End If
                ' Up and Down on the amount cell round the value, commit the row and activate the
                ' cell above or below. e.Handled suppresses the grid's own arrow-key handling, and
                ' ExitEditMode leaves the target cell out of edit mode.
                If Not e.KeyCode = Keys.Delete And (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down) Then
                    If ugFacilityDetails.ActiveCell.Column.Index = 3 Then
                        Select Case e.KeyValue
                            Case Keys.Up
                                If Not ugFacilityDetails.ActiveCell.Text.ToString.Contains(".") OrElse Val(ugFacilityDetails.ActiveCell.Text.ToString.Substring(ugFacilityDetails.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                    ugFacilityDetails.ActiveCell.Value = Format(Val(ugFacilityDetails.ActiveCell.Text), "###.00")
                                End If
                                ugFacilityDetails.PerformAction(UltraGridAction.CommitRow)
                                ugFacilityDetails.PerformAction(UltraGridAction.AboveCell)
                                e.Handled = True
                                ugFacilityDetails.PerformAction(UltraGridAction.ExitEditMode)
                            Case Keys.Down
                                If Not ugFacilityDetails.ActiveCell.Text.ToString.Contains(".") OrElse Val(ugFacilityDetails.ActiveCell.Text.ToString.Substring(ugFacilityDetails.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                                    ugFacilityDetails.ActiveCell.Value = Format(Val(ugFacilityDetails.ActiveCell.Text), "###.00")
                                End If
                                ugFacilityDetails.PerformAction(UltraGridAction.CommitRow)
                                ugFacilityDetails.PerformAction(UltraGridAction.BelowCell)
                                e.Handled = True
                                ugFacilityDetails.PerformAction(UltraGridAction.ExitEditMode)


                        End Select

                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception in the handler is logged with the global company, user and interface
            ' ids and then shown to the user through objLog under GStrMsgBoxCaption.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    ''' <summary>
    ''' Data errors raised by ugSuppleDetails are cancelled, so the grid shows no message of its own
    ''' for them. Other error types keep the grid's default handling.
    ''' </summary>
    Private Sub ugSuppleDetails_Error(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ErrorEventArgs) Handles ugSuppleDetails.Error
        If e.ErrorType = Infragistics.Win.UltraWinGrid.ErrorType.Data Then
            e.Cancel = True
        End If
    End Sub

End Class
