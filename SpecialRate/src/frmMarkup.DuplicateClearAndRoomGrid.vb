' Copies the current resort rate sheet to tour operators, empties the operator list and the six
' tour rate grids, and handles the keyboard in the room-rate grid. The copy runs once for each
' checked list item. It reads the operator id from the item's second column and pairs it with the
' form's MasterID and company id. It then links a cancellation policy to a sheet id derived from
' the rate-sheet header table. In the room-rate grid, keys format typed amounts to two decimals
' and move the edited cell with Enter, Up and Down; from the last row the cell passes to the first
' grid that has rows (child room, transfer, child transfer, facility, supplement), or to the OK
' button. KeyPress raises the form-level flag blnFirst, Enter moves can lower it, and KeyDown
' overwrites the form-level fields intrCount and intcCount.
Imports System.Data.SqlClient
Partial Friend Class frmMarkup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each checked operator this runs two stored procedures on the shared connection: one
    ''' copies the rate sheet (MasterID) to that operator, and the other copies the cancellation
    ''' policy onto the sheet id worked out after the copy. Unchecked items and an empty list do
    ''' nothing.
    ''' </summary>
    Private Sub duplicateTourOperators()
        Try
            Dim intopsheetid As Integer
            If lvwTourOp.Items.Count > 0 Then
                For i = 0 To lvwTourOp.Items.Count - 1
                    If lvwTourOp.Items.Item(i).Checked = True Then
                        ' The connection is taken afresh and closed first if already open, because
                        ' SqlConnection.Open throws when the connection is already open.
                        conn = objclsComnRes.ConString
                        If conn.State = ConnectionState.Open Then
                            conn.Close()
                        End If
                        conn.Open()
                        ' The second column's text is converted implicitly to an integer;
                        ' non-numeric text throws, which ends the whole loop in the Catch below.
                        intToID = lvwTourOp.Items.Item(i).SubItems(1).Text
                        cmd = New SqlCommand("spDuplicateTorate", conn)
                        cmd.CommandType = CommandType.StoredProcedure
                        cmd.Parameters.Add("@intToid", SqlDbType.Int)
                        cmd.Parameters("@intToid").Value = intToID
                        cmd.Parameters.Add("@intRatesheetid", SqlDbType.Int)
                        cmd.Parameters("@intRatesheetid").Value = MasterID
                        cmd.Parameters.Add("@intCompanyid", SqlDbType.Int)
                        cmd.Parameters("@intCompanyid").Value = GintCompanyID
                        cmd.ExecuteNonQuery()
                        ' The value returned by fnGetNextMaxNo for the company, less one, is taken
                        ' as the id of the tour-operator sheet just created; a return of 58 links
                        ' the policy to sheet 57.
                        intopsheetid = objclsComnRes2.fnGetNextMaxNo("ratesheetheader", "ratesheetid", "companyid=" & GintCompanyID & " ")
                        intopsheetid -= 1
                        cmd = New SqlCommand("spTOCancellationPolicy", conn)
                        cmd.CommandType = CommandType.StoredProcedure
                        cmd.Parameters.Add("@ResortRateSheetId", SqlDbType.Int)
                        cmd.Parameters("@ResortRateSheetId").Value = MasterID
                        cmd.Parameters.Add("@TORateSheetId", SqlDbType.Int)
                        cmd.Parameters("@TORateSheetId").Value = intopsheetid
                        cmd.Parameters.Add("@PeriodID", SqlDbType.Int)
                        cmd.Parameters("@PeriodID").Value = 0
                        cmd.ExecuteNonQuery()
                    End If
                Next
            End If
        Catch ex As Exception
            ' An error stops the remaining checked operators, and the operators already copied
            ' stay copied; the error is logged and shown to the user.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' A VIEW activity is logged for this form before it closes.
        objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceid, CommonModule.ClsCommonDB.Activity.VIEW, Me, "None", "None")
        Me.Close()
    End Sub
    ''' <summary>
    ''' Empties the tour-operator list, then resets band 0 of each of the six rate grids and deletes
    ''' all their rows.
    ''' </summary>
    Public Sub clearGrids()
        Try

            ' This local shadows the form-level intrCount that KeyDown uses, so clearing does not
            ' change that field.
            Dim intrCount As Integer
            If lvwTourOp.Items.Count > 0 Then
                lvwTourOp.Items.Clear()
            End If
            ugTourRoomRate.DisplayLayout.Bands(0).Reset()
            ''For clearing the grid during Escape key press
            ''In tourseason selection
            If ugTourRoomRate.Rows.Count > 0 Then
                ' The For bound is read once, and each pass deletes the current first row; with 3
                ' rows, row 0 is deleted three times. Delete(False) deletes without a confirmation
                ' prompt.
                For intrCount = 0 To ugTourRoomRate.Rows.Count - 1
                    ugTourRoomRate.Rows(0).Delete(False)
                Next
            End If
            ' The child room, transfer, child transfer, facility and supplement grids below are
            ' emptied in the same way.
            ugTourRoomRateChild.DisplayLayout.Bands(0).Reset()
            If ugTourRoomRateChild.Rows.Count > 0 Then
                For intrCount = 0 To ugTourRoomRateChild.Rows.Count - 1
                    ugTourRoomRateChild.Rows(0).Delete(False)
                Next
            End If

            ugTourTransRate.DisplayLayout.Bands(0).Reset()
            If ugTourTransRate.Rows.Count > 0 Then
                For intrCount = 0 To ugTourTransRate.Rows.Count - 1
                    ugTourTransRate.Rows(0).Delete(False)
                Next
            End If
            ugTourTransChildRate.DisplayLayout.Bands(0).Reset()
            If ugTourTransChildRate.Rows.Count > 0 Then
                For intrCount = 0 To ugTourTransChildRate.Rows.Count - 1
                    ugTourTransChildRate.Rows(0).Delete(False)
                Next
            End If
            ugTourFacilityRate.DisplayLayout.Bands(0).Reset()
            If ugTourFacilityRate.Rows.Count > 0 Then
                For intrCount = 0 To ugTourFacilityRate.Rows.Count - 1
                    ugTourFacilityRate.Rows(0).Delete(False)
                Next
            End If
            ugTourSuppRate.DisplayLayout.Bands(0).Reset()
            If ugTourSuppRate.Rows.Count > 0 Then
                For intrCount = 0 To ugTourSuppRate.Rows.Count - 1
                    ugTourSuppRate.Rows(0).Delete(False)
                    Next
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub
    ''' <summary>
    ''' Handles Escape, Enter, Up and Down in the room-rate grid. Any exception is swallowed by the
    ''' empty Catch, so a failed step simply leaves focus where it was.
    ''' </summary>
    Private Sub ugTourRoomRate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ugTourRoomRate.KeyDown
        Try
            If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
                ' Escape only moves focus to Close; the Select Case below has no case for it.
                cmdClose.Focus()
            End If
            If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
                ' Only columns 2 and 3 are formatted. The row and column are kept in form-level
                ' fields, not locals.
                If ugTourRoomRate.ActiveCell.Column.Index = 2 Or ugTourRoomRate.ActiveCell.Column.Index = 3 Then
                    intrCount = ugTourRoomRate.ActiveCell.Row.Index
                    intcCount = ugTourRoomRate.ActiveCell.Column.Index
                    If ugTourRoomRate.ActiveCell.Column.Index = 3 Then
                        ' The text after the last "." is tested. "12.00" gives "00", which is 0,
                        ' so the cell is rewritten as 12.00. "12.5" gives "5" and is left as
                        ' typed. Text with no "." is rewritten the same way, so "12" becomes
                        ' 12.00. With "###.00" a zero becomes ".00", with no
                        ' leading digit.
                        If ugTourRoomRate.Rows(intrCount).Cells(intcCount).Text.ToString.LastIndexOf(".") < 0 OrElse Val(ugTourRoomRate.Rows(intrCount).Cells(intcCount).Text.ToString.Substring(ugTourRoomRate.Rows(intrCount).Cells(intcCount).Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                            ugTourRoomRate.Rows(intrCount).Cells(intcCount).Value = Format(Val(ugTourRoomRate.Rows(intrCount).Cells(intcCount).Text), "###.00")
                        End If
                    Else
                        ' Column 2 is always rewritten: "7" becomes 7.00, and text that Val reads
                        ' as 0, such as "abc", becomes ".00".
                        ugTourRoomRate.Rows(intrCount).Cells(intcCount).Value = Format(Val(ugTourRoomRate.Rows(intrCount).Cells(intcCount).Text), "###.00")
                    End If
                End If
            End If
            ' When both flags are set, each row has two editable cells, columns 2 and 3, and Enter
            ' walks 2 then 3, then on to the next row.
            If blnRateSheetType = True And blnMealPlan = True Then
                If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
                    intrCount = ugTourRoomRate.Rows.Count
                    If intrCount > 0 Then
                        If blnFirst = True Then
                            Dim rowindex As Integer
                            rowindex = ugTourRoomRate.ActiveRow.Index
                            If ugTourRoomRate.ActiveRow.Index <> intrCount - 1 Then
                                ' Moving from column 2 to column 3 within a row exits without
                                ' lowering blnFirst, so the next Enter still navigates.
                                If ugTourRoomRate.ActiveRow.Cells(2).Activated = True Then
                                    ugTourRoomRate.ActiveRow.Cells(3).Activated = True
                                    System.Windows.Forms.SendKeys.Send("{F2}")
                                    Exit Sub
                                ElseIf ugTourRoomRate.ActiveRow.Cells(3).Activated = True Then
                                    ' From column 3 the edit moves to column 2 of the next row,
                                    ' and blnFirst is lowered until the next KeyPress.
                                    ugTourRoomRate.Rows(rowindex + 1).Cells(2).Activated = True
                                    System.Windows.Forms.SendKeys.Send("{F2}")
                                    blnFirst = False
                                End If
                            ElseIf ugTourRoomRate.ActiveRow.Index = intrCount - 1 And ugTourRoomRate.ActiveRow.Cells(3).Activated = False Then
                                If ugTourRoomRate.ActiveRow.Cells(2).Activated = True Then
                                    ugTourRoomRate.ActiveRow.Cells(3).Activated = True
                                    System.Windows.Forms.SendKeys.Send("{F2}")
                                    Exit Sub
                                End If
                            ElseIf ugTourRoomRate.ActiveRow.Cells(3).Activated = True Then
                                ' Column 3 of the last row hands over to the first grid that has
                                ' rows, in a fixed order; the chosen grid's first row, column 2,
                                ' is put into edit.
                                If ugTourRoomRateChild.Rows.Count > 0 Then
                                    ' Only the child room grid is given focus before its cell is
                                    ' activated; the other grids are only activated.
                                    ugTourRoomRateChild.Focus()

                                    ugTourRoomRateChild.Rows(0).Cells(2).Activated = True
                                    System.Windows.Forms.SendKeys.Send("{F2}")
                                    blnFirst = False
                                ElseIf ugTourTransRate.Rows.Count > 0 Then
                                    ugTourTransRate.Rows(0).Cells(2).Activated = True
                                    System.Windows.Forms.SendKeys.Send("{F2}")
                                    blnFirst = False
                                ElseIf ugTourTransChildRate.Rows.Count > 0 Then
                                    ugTourTransChildRate.Rows(0).Cells(2).Activated = True
                                    System.Windows.Forms.SendKeys.Send("{F2}")
                                    blnFirst = False
                                ElseIf ugTourFacilityRate.Rows.Count > 0 Then
                                    ugTourFacilityRate.Rows(0).Cells(2).Activated = True
                                    System.Windows.Forms.SendKeys.Send("{F2}")
                                    blnFirst = False
                                ElseIf ugTourSuppRate.Rows.Count > 0 Then
                                    ugTourSuppRate.Rows(0).Cells(2).Activated = True
                                    System.Windows.Forms.SendKeys.Send("{F2}")
                                    blnFirst = False
                                Else
                                    ' When every following grid is empty, focus goes to OK.
                                    cmdOk.Focus()
                                End If
                            End If
                        End If
                    End If
                End If
            Else
                ' In this mode only column 3 is edited row by row.
                If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
                    intrCount = ugTourRoomRate.Rows.Count
                    If intrCount > 0 Then
                        If blnFirst = True Then
                            Dim rowindex As Integer
                            rowindex = ugTourRoomRate.ActiveRow.Index
                            If ugTourRoomRate.ActiveRow.Index <> intrCount - 1 Then
                                ' On a row other than the last, Enter moves only from column 3, to
                                ' column 3 of the next row; column 2 stays put.
                                If ugTourRoomRate.ActiveRow.Cells(3).Activated = True Then
                                    ugTourRoomRate.Rows(rowindex + 1).Cells(3).Activated = True
                                    System.Windows.Forms.SendKeys.Send("{F2}")
                                    blnFirst = False
                                End If
                            Else
                                ' On the last row, Enter leaves the grid whatever column is
                                ' active, in the same grid order as above.
                                If ugTourRoomRateChild.Rows.Count > 0 Then
                                    ugTourRoomRateChild.Focus()
                                    ugTourRoomRateChild.Rows(0).Cells(2).Activated = True
                                    System.Windows.Forms.SendKeys.Send("{F2}")
                                    blnFirst = False
                                ElseIf ugTourTransRate.Rows.Count > 0 Then
                                    ugTourTransRate.Rows(0).Cells(2).Activated = True
                                    System.Windows.Forms.SendKeys.Send("{F2}")
                                    blnFirst = False
                                ElseIf ugTourTransChildRate.Rows.Count > 0 Then
                                    ugTourTransChildRate.Rows(0).Cells(2).Activated = True
                                    System.Windows.Forms.SendKeys.Send("{F2}")
                                    blnFirst = False
                                ElseIf ugTourFacilityRate.Rows.Count > 0 Then
                                    ugTourFacilityRate.Rows(0).Cells(2).Activated = True
                                    System.Windows.Forms.SendKeys.Send("{F2}")
                                    blnFirst = False
                                ElseIf ugTourSuppRate.Rows.Count > 0 Then
                                    ugTourSuppRate.Rows(0).Cells(2).Activated = True
                                    System.Windows.Forms.SendKeys.Send("{F2}")
                                    blnFirst = False
                                Else
                                    cmdOk.Focus()
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Each arrow key tidies the active cell's amount, then moves the edit one row.
            Select Case eventArgs.KeyValue
                Case System.Windows.Forms.Keys.Up
                    ' Text without a "." makes Substring(-1) throw; the empty Catch then swallows
                    ' it, and the Up move does not happen.
                    If Val(ugTourRoomRate.ActiveCell.Text.ToString.Substring(ugTourRoomRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                        ugTourRoomRate.ActiveCell.Value = Format(Val(ugTourRoomRate.ActiveCell.Text), "###.00")
                    End If
                    ' Edit mode is left before the move and entered again after it, so the cell
                    ' above opens for editing.
                    ugTourRoomRate.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.ExitEditMode, False, False)
                    ugTourRoomRate.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.AboveCell, False, False)
                    ' Marking the key handled stops the grid from also acting on the arrow.
                    eventArgs.Handled = True
                    ugTourRoomRate.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                Case System.Windows.Forms.Keys.Down
                    ' Down on the last row cannot move within the grid, so it goes elsewhere.
                    If ugTourRoomRate.ActiveRow.Index = ugTourRoomRate.Rows.Count - 1 Then
                        If Val(ugTourRoomRate.ActiveCell.Text.ToString.Substring(ugTourRoomRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                            ugTourRoomRate.ActiveCell.Value = Format(Val(ugTourRoomRate.ActiveCell.Text), "###.00")
                        End If
                        If blnRateSheetType = True And blnMealPlan = True Then
                            If ugTourRoomRate.ActiveCell.Column.Index = 2 Then
                                ' With both flags set, column 2 on the last row wraps to column 3
                                ' of the first row.
                                ugTourRoomRate.Rows(0).Cells(3).Activated = True
                                System.Windows.Forms.SendKeys.Send("{F2}")
                            Else
                                ' Column 3 on the last row goes straight to the child room grid,
                                ' with none of the row-count checks of the branch below.
                                ugTourRoomRateChild.Focus()

                                ugTourRoomRateChild.Rows(0).Cells(2).Activated = True
                                System.Windows.Forms.SendKeys.Send("{F2}")
                            End If
                        Else
                            ' The first non-empty grid is entered in the same order as for
                            ' Enter. If all are empty, focus goes to OK.
                            If ugTourRoomRateChild.Rows.Count > 0 Then
                                ugTourRoomRateChild.Focus()

                                ugTourRoomRateChild.Rows(0).Cells(2).Activated = True
                                System.Windows.Forms.SendKeys.Send("{F2}")
                            ElseIf ugTourTransRate.Rows.Count > 0 Then
                                ugTourTransRate.Rows(0).Cells(2).Activated = True
                                System.Windows.Forms.SendKeys.Send("{F2}")
                            ElseIf ugTourTransChildRate.Rows.Count > 0 Then
                                ugTourTransChildRate.Rows(0).Cells(2).Activated = True
                                System.Windows.Forms.SendKeys.Send("{F2}")
                            ElseIf ugTourFacilityRate.Rows.Count > 0 Then
                                ugTourFacilityRate.Rows(0).Cells(2).Activated = True
                                System.Windows.Forms.SendKeys.Send("{F2}")
                            ElseIf ugTourSuppRate.Rows.Count > 0 Then
                                ugTourSuppRate.Rows(0).Cells(2).Activated = True
                                System.Windows.Forms.SendKeys.Send("{F2}")
                            Else
                                cmdOk.Focus()
                            End If
                        End If
                    Else
                        ' On other rows, Down formats the amount the same way, then moves to the
                        ' cell below in edit mode.
                        If Val(ugTourRoomRate.ActiveCell.Text.ToString.Substring(ugTourRoomRate.ActiveCell.Text.ToString.LastIndexOf(".")).Remove(0, 1)) = 0 Then
                            ugTourRoomRate.ActiveCell.Value = Format(Val(ugTourRoomRate.ActiveCell.Text), "###.00")
                        End If
                        ugTourRoomRate.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.ExitEditMode, False, False)
                        ugTourRoomRate.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.BelowCell, False, False)
                        eventArgs.Handled = True
                        ugTourRoomRate.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                    End If
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sets blnFirst for every key press. While column 2 is active, each key blanks that cell and
    ''' the typed character is discarded.
    ''' </summary>
    Private Sub ugTourRoomRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles ugTourRoomRate.KeyPress
        Try
            blnFirst = True
            If ugTourRoomRate.Rows.Count > 0 Then
                If ugTourRoomRate.ActiveRow.Cells(2).IsActiveCell = True Then
                    ' The whole value of column 2 is replaced by an empty string, not just the
                    ' key's character.
                    ugTourRoomRate.ActiveRow.Cells(2).Value = ""
                    eventArgs.Handled = True
                    Exit Sub
                Else
                    ' In any other column the key is left for the grid to handle as usual.
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
