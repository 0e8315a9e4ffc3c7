''' <summary>
''' Copies one rate period on objfrmRates into a new period chosen on this dialog. On load the two
''' date pickers take the dates currently set on objfrmRates. On OK the new range is first tested
''' for overlap against every period row of the room-rate grid, and any clash stops the whole copy.
''' Otherwise the from and to dates of the room-rate grid's active row name the source period. Each
''' of seven grids on objfrmRates then gets one appended copy of every row carrying that period,
''' with its period text and dates replaced by the new ones, and the dialog closes.
''' </summary>
Public Class frmDuplicateRate


    ''' <summary>
    ''' Closes the dialog without touching any grid on objfrmRates.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the overlap check, then copies grid by grid in a fixed order: room rate, child rate,
    ''' tour leader, transfers, supplements, facilities, cancellation. Nothing is undone in the
    ''' Catch, so a failure part way leaves rows already added to earlier grids in place.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try
            Dim dteFrom As Date
            Dim dteTo As Date
            Dim intCount As Integer
            Dim intColumnCount As Integer
            Dim intRow As Integer
            Dim intColumn As Integer
            ' Starts at 0, so when the cancellation grid is empty the id worked out further down
            ' becomes 1.
            Dim intCancelPeriodId As Integer

            '-------------------CHECKS IF THE SELECTED PERIOD IS ALREADY ADDED --------------------------------------
            intCount = objfrmRates.ugRoomRateMstr.Rows.Count
            ' In the room-rate grid the last two columns hold a row's from and to dates. Both the
            ' overlap check and the source lookup rely on that layout.
            intColumnCount = objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count
            For intRow = 0 To intCount - 1
                ' The cell values are converted implicitly to Date. A cell that cannot convert
                ' throws, and the Catch then ends the whole copy before any row is added.
                dteFrom = objfrmRates.ugRoomRateMstr.Rows(intRow).Cells(intColumnCount - 2).Value
                dteTo = objfrmRates.ugRoomRateMstr.Rows(intRow).Cells(intColumnCount - 1).Value
                ' Any overlap counts as a clash, not only an exact match. With an existing row
                ' spanning days 10 to 20, a new range of 12 to 18 meets the first clause, 15 to 25
                ' the second, 5 to 15 the third and 5 to 25 the fourth, while 21 to 30 passes all
                ' four. Only the room-rate grid is checked; the other grids are never tested.
                If (dtpFrmDt.Value.Date >= dteFrom And dtpToDt.Value.Date <= dteTo) Or (dtpFrmDt.Value.Date >= dteFrom And dtpFrmDt.Value.Date <= dteTo) Or (dtpToDt.Value.Date >= dteFrom And dtpToDt.Value.Date <= dteTo) Or ((dtpFrmDt.Value.Date < dteFrom) And (dtpToDt.Value.Date > dteTo)) Then
                    CaldanixMessageBox.CaldanixMsgBox.Show("Period" & CStr(dteFrom) & "-" & CStr(dteTo) & "already selected", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                    ' Leaving here keeps the dialog open, so the dates can be changed and OK
                    ' pressed again.
                    Exit Sub
                End If
            Next
            'ROOM RATE MASTER 
            dteFrom = objfrmRates.ugRoomRateMstr.ActiveRow.Cells(intColumnCount - 2).Value
            dteTo = objfrmRates.ugRoomRateMstr.ActiveRow.Cells(intColumnCount - 1).Value
            ' A For loop reads its upper bound only once, so rows appended inside the loop are not
            ' visited again. Every row with the same from and to dates is duplicated, not just the
            ' active one.
            For intRow = 0 To objfrmRates.ugRoomRateMstr.Rows.Count - 1
                If objfrmRates.ugRoomRateMstr.Rows(intRow).Cells(intColumnCount - 2).Value = dteFrom And objfrmRates.ugRoomRateMstr.Rows(intRow).Cells(intColumnCount - 1).Value = dteTo Then
                    ' AddNew appends the new row at the end, and the next line takes the last
                    ' index as that row. From here on intCount is the index of the target row, not
                    ' a count.
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).AddNew()
                    intCount = objfrmRates.ugRoomRateMstr.Rows.Count - 1
                    ' Column 2 gets the new period as display text: the two dates, each written as
                    ' day/abbreviated month/year, joined by " to ". The last two columns get the
                    ' new dates. Every other column copies the source cell's displayed Text and
                    ' its Appearance.
                    For intColumn = 0 To objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count - 1
                        If intColumn = 2 Then
                            objfrmRates.ugRoomRateMstr.Rows(intCount).Cells(intColumn).Value = Format(dtpFrmDt.Value, "dd/MMM/yyy") & " to " & Format(dtpToDt.Value, "dd/MMM/yyy")
                        ElseIf intColumn = objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count - 2 Then
                            ' This writes the picker's full Value, time of day included, while the
                            ' overlap check above compared only its Date part.
                            objfrmRates.ugRoomRateMstr.Rows(intCount).Cells(intColumn).Value = dtpFrmDt.Value

                        ElseIf intColumn = objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count - 1 Then
                            objfrmRates.ugRoomRateMstr.Rows(intCount).Cells(intColumn).Value = dtpToDt.Value
                        Else
                            ' Text is the cell's displayed form, so the new cell receives that
                            ' string rather than the underlying value.
                            objfrmRates.ugRoomRateMstr.Rows(intCount).Cells(intColumn).Value = objfrmRates.ugRoomRateMstr.Rows(intRow).Cells(intColumn).Text
                            objfrmRates.ugRoomRateMstr.Rows(intCount).Cells(intColumn).Appearance = objfrmRates.ugRoomRateMstr.Rows(intRow).Cells(intColumn).Appearance
                        End If
                    Next
                End If
            Next

            '------------------------------------ CHILD RATE MASTER -------------------------------------------------
            intCount = objfrmRates.ugChildRateMstr.Rows.Count
            ' The child-rate grid follows the room-rate pattern but keeps its period text in
            ' column 1. It is matched on the source period taken from the room-rate grid.
            intColumnCount = objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count
            For intRow = 0 To objfrmRates.ugChildRateMstr.Rows.Count - 1
                If objfrmRates.ugChildRateMstr.Rows(intRow).Cells(intColumnCount - 2).Value = dteFrom And objfrmRates.ugChildRateMstr.Rows(intRow).Cells(intColumnCount - 1).Value = dteTo Then
                    objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).AddNew()
                    ' As above, the row just added by AddNew is taken to be the last row.
                    intCount = objfrmRates.ugChildRateMstr.Rows.Count - 1
                    For intColumn = 0 To objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count - 1
                        If intColumn = 1 Then
                            objfrmRates.ugChildRateMstr.Rows(intCount).Cells(intColumn).Value = Format(dtpFrmDt.Value, "dd/MMM/yyy") & " to " & Format(dtpToDt.Value, "dd/MMM/yyy")
                        ElseIf intColumn = objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count - 2 Then
                            objfrmRates.ugChildRateMstr.Rows(intCount).Cells(intColumn).Value = dtpFrmDt.Value

                        ElseIf intColumn = objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count - 1 Then
                            objfrmRates.ugChildRateMstr.Rows(intCount).Cells(intColumn).Value = dtpToDt.Value
                        Else
                            objfrmRates.ugChildRateMstr.Rows(intCount).Cells(intColumn).Value = objfrmRates.ugChildRateMstr.Rows(intRow).Cells(intColumn).Text
                            objfrmRates.ugChildRateMstr.Rows(intCount).Cells(intColumn).Appearance = objfrmRates.ugChildRateMstr.Rows(intRow).Cells(intColumn).Appearance
                        End If
                    Next
                End If
            Next

            '------------------------------------TOUR LEADER-----------------------------------------------------------
            intCount = objfrmRates.ugTourLeader.Rows.Count
            ' The tour-leader grid keeps its period text in column 0 and is otherwise handled like
            ' the room-rate grid.
            intColumnCount = objfrmRates.ugTourLeader.DisplayLayout.Bands(0).Columns.Count
            For intRow = 0 To objfrmRates.ugTourLeader.Rows.Count - 1
                If objfrmRates.ugTourLeader.Rows(intRow).Cells(intColumnCount - 2).Value = dteFrom And objfrmRates.ugTourLeader.Rows(intRow).Cells(intColumnCount - 1).Value = dteTo Then
                    objfrmRates.ugTourLeader.DisplayLayout.Bands(0).AddNew()
                    intCount = objfrmRates.ugTourLeader.Rows.Count - 1
                    For intColumn = 0 To objfrmRates.ugTourLeader.DisplayLayout.Bands(0).Columns.Count - 1
                        If intColumn = 0 Then
                            objfrmRates.ugTourLeader.Rows(intCount).Cells(intColumn).Value = Format(dtpFrmDt.Value, "dd/MMM/yyy") & " to " & Format(dtpToDt.Value, "dd/MMM/yyy")
                        ElseIf intColumn = objfrmRates.ugTourLeader.DisplayLayout.Bands(0).Columns.Count - 2 Then
                            objfrmRates.ugTourLeader.Rows(intCount).Cells(intColumn).Value = dtpFrmDt.Value

                        ElseIf intColumn = objfrmRates.ugTourLeader.DisplayLayout.Bands(0).Columns.Count - 1 Then
                            objfrmRates.ugTourLeader.Rows(intCount).Cells(intColumn).Value = dtpToDt.Value
                        Else
                            objfrmRates.ugTourLeader.Rows(intCount).Cells(intColumn).Value = objfrmRates.ugTourLeader.Rows(intRow).Cells(intColumn).Text
                            objfrmRates.ugTourLeader.Rows(intCount).Cells(intColumn).Appearance = objfrmRates.ugTourLeader.Rows(intRow).Cells(intColumn).Appearance
                        End If
                    Next
                End If
            Next

            '------------------------------------ TRANSFERS ----------------------------------------------------
            intCount = objfrmRates.ugTransferDetails.Rows.Count
            ' Transfers are matched on the fixed columns 5 and 6, yet the new dates go to the
            ' third- and second-last columns. Both places must be kept in step if this grid's
            ' layout changes.
            intColumnCount = objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns.Count
            For intRow = 0 To objfrmRates.ugTransferDetails.Rows.Count - 1
                If objfrmRates.ugTransferDetails.Rows(intRow).Cells(5).Value = dteFrom And objfrmRates.ugTransferDetails.Rows(intRow).Cells(6).Value = dteTo Then
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).AddNew()
                    intCount = objfrmRates.ugTransferDetails.Rows.Count - 1
                    For intColumn = 0 To objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns.Count - 1
                        If intColumn = 1 Then
                            objfrmRates.ugTransferDetails.Rows(intCount).Cells(intColumn).Value = Format(dtpFrmDt.Value, "dd/MMM/yyy") & " to " & Format(dtpToDt.Value, "dd/MMM/yyy")
                        ElseIf intColumn = objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns.Count - 3 Then       'IF "From" has changed to DISP From (by giving A DESCRIPTION) THEN CHANGE THE VALUE FROM "-4" to "-3"
                            objfrmRates.ugTransferDetails.Rows(intCount).Cells(intColumn).Value = dtpFrmDt.Value

                        ElseIf intColumn = objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns.Count - 2 Then     'IF "To" has changed to DISP To (by giving A DESCRIPTION) THEN CHANGE THE VALUE FROM "-3" to "-2"
                            objfrmRates.ugTransferDetails.Rows(intCount).Cells(intColumn).Value = dtpToDt.Value

                        ElseIf intColumn = 2 Then
                            ' Column 2 copies the underlying Value instead of the displayed Text
                            ' used for the other copied columns.
                            objfrmRates.ugTransferDetails.Rows(intCount).Cells(intColumn).Value = objfrmRates.ugTransferDetails.Rows(intRow).Cells(intColumn).Value
                            objfrmRates.ugTransferDetails.Rows(intCount).Cells(intColumn).Appearance = objfrmRates.ugTransferDetails.Rows(intRow).Cells(intColumn).Appearance
                        Else
                            objfrmRates.ugTransferDetails.Rows(intCount).Cells(intColumn).Value = objfrmRates.ugTransferDetails.Rows(intRow).Cells(intColumn).Text
                            objfrmRates.ugTransferDetails.Rows(intCount).Cells(intColumn).Appearance = objfrmRates.ugTransferDetails.Rows(intRow).Cells(intColumn).Appearance

                        End If
                    Next
                End If
            Next

            '------------------------------------ SUPPLEMENT GRID-----------------------------------------------------
            intCount = objfrmRates.ugSuppleDetails.Rows.Count
            ' Supplements follow the same pattern, with column 2 copied by Value together with its
            ' Appearance. The Else branch copies Text only, so those new cells keep their default
            ' Appearance.
            intColumnCount = objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns.Count
            For intRow = 0 To objfrmRates.ugSuppleDetails.Rows.Count - 1
                If objfrmRates.ugSuppleDetails.Rows(intRow).Cells(intColumnCount - 2).Value = dteFrom And objfrmRates.ugSuppleDetails.Rows(intRow).Cells(intColumnCount - 1).Value = dteTo Then
                    objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).AddNew()
                    intCount = objfrmRates.ugSuppleDetails.Rows.Count - 1
                    For intColumn = 0 To objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns.Count - 1
                        If intColumn = 1 Then
                            objfrmRates.ugSuppleDetails.Rows(intCount).Cells(intColumn).Value = Format(dtpFrmDt.Value, "dd/MMM/yyy") & " to " & Format(dtpToDt.Value, "dd/MMM/yyy")
                        ElseIf intColumn = objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns.Count - 2 Then
                            objfrmRates.ugSuppleDetails.Rows(intCount).Cells(intColumn).Value = dtpFrmDt.Value

                        ElseIf intColumn = objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns.Count - 1 Then
                            objfrmRates.ugSuppleDetails.Rows(intCount).Cells(intColumn).Value = dtpToDt.Value
                        ElseIf intColumn = 2 Then   'HARD CODED
                            objfrmRates.ugSuppleDetails.Rows(intCount).Cells(intColumn).Value = objfrmRates.ugSuppleDetails.Rows(intRow).Cells(intColumn).Value
                            objfrmRates.ugSuppleDetails.Rows(intCount).Cells(intColumn).Appearance = objfrmRates.ugSuppleDetails.Rows(intRow).Cells(intColumn).Appearance
                        Else
                            objfrmRates.ugSuppleDetails.Rows(intCount).Cells(intColumn).Value = objfrmRates.ugSuppleDetails.Rows(intRow).Cells(intColumn).Text
                        End If
                    Next
                End If
            Next

            '------------------------------------ FACILITY GRID-----------------------------------------------------
            intCount = objfrmRates.ugFacilityDetails.Rows.Count
            ' Facilities are handled exactly like supplements: column 2 is copied by Value with
            ' its Appearance, and the other copied columns get Text only.
            intColumnCount = objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns.Count
            For intRow = 0 To objfrmRates.ugFacilityDetails.Rows.Count - 1
                If objfrmRates.ugFacilityDetails.Rows(intRow).Cells(intColumnCount - 2).Value = dteFrom And objfrmRates.ugFacilityDetails.Rows(intRow).Cells(intColumnCount - 1).Value = dteTo Then
                    objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).AddNew()
                    intCount = objfrmRates.ugFacilityDetails.Rows.Count - 1
                    For intColumn = 0 To objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns.Count - 1
                        If intColumn = 1 Then
                            objfrmRates.ugFacilityDetails.Rows(intCount).Cells(intColumn).Value = Format(dtpFrmDt.Value, "dd/MMM/yyy") & " to " & Format(dtpToDt.Value, "dd/MMM/yyy")
                        ElseIf intColumn = objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns.Count - 2 Then
                            objfrmRates.ugFacilityDetails.Rows(intCount).Cells(intColumn).Value = dtpFrmDt.Value

                        ElseIf intColumn = objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns.Count - 1 Then
                            objfrmRates.ugFacilityDetails.Rows(intCount).Cells(intColumn).Value = dtpToDt.Value
                        ElseIf intColumn = 2 Then   'HARD CODED
                            objfrmRates.ugFacilityDetails.Rows(intCount).Cells(intColumn).Value = objfrmRates.ugFacilityDetails.Rows(intRow).Cells(intColumn).Value
                            objfrmRates.ugFacilityDetails.Rows(intCount).Cells(intColumn).Appearance = objfrmRates.ugFacilityDetails.Rows(intRow).Cells(intColumn).Appearance
                        Else
                            objfrmRates.ugFacilityDetails.Rows(intCount).Cells(intColumn).Value = objfrmRates.ugFacilityDetails.Rows(intRow).Cells(intColumn).Text
                        End If
                    Next
                End If
            Next

            '-----------------------------------------------CANCELLATION-----------------------------------------------------------
            intCount = objfrmRates.ugCancellationGrid.Rows.Count - 1
            ' Cell 11 of the new rows continues from the last row of the grid; an empty grid has
            ' no rows to copy. If the last row holds 4, every row copied in this run gets 5,
            ' because the number is worked out once before the loop.
            If intCount >= 0 Then intCancelPeriodId = CInt(objfrmRates.ugCancellationGrid.Rows(intCount).Cells(11).Value)
            ' CInt raises an error on an empty or non-numeric cell 11 in the last row. The Catch
            ' then stops the run before any cancellation row is added.
            intCancelPeriodId = intCancelPeriodId + 1
            For intRow = 0 To objfrmRates.ugCancellationGrid.Rows.Count - 1
                ' Cancellation rows hold their period in columns 12 and 13. These are compared
                ' against the dates read from the room-rate grid.
                If objfrmRates.ugCancellationGrid.Rows(intRow).Cells(12).Value = dteFrom And objfrmRates.ugCancellationGrid.Rows(intRow).Cells(13).Value = dteTo Then
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).AddNew()
                    intCount = objfrmRates.ugCancellationGrid.Rows.Count - 1
                    ' The columns are fixed at 0 to 13 instead of being read from the band. Column
                    ' 0 gets the period text and column 11 the new id. Columns 12 and 13 get the
                    ' new dates as formatted strings, not Date values.
                    For intColumn = 0 To 13
                        Select Case intColumn
                            Case 0
                                objfrmRates.ugCancellationGrid.Rows(intCount).Cells(intColumn).Value = Format(dtpFrmDt.Value, "dd/MMM/yyy") & " to " & Format(dtpToDt.Value, "dd/MMM/yyy")
                            Case 11
                                objfrmRates.ugCancellationGrid.Rows(intCount).Cells(intColumn).Value = intCancelPeriodId
                            Case 12
                                objfrmRates.ugCancellationGrid.Rows(intCount).Cells(intColumn).Value = Format(dtpFrmDt.Value, "dd/MMM/yyy")
                            Case 13
                                objfrmRates.ugCancellationGrid.Rows(intCount).Cells(intColumn).Value = Format(dtpToDt.Value, "dd/MMM/yyy")
                            Case 3
                                objfrmRates.ugCancellationGrid.Rows(intCount).Cells(intColumn).Value = objfrmRates.ugCancellationGrid.Rows(intRow).Cells(intColumn).Value
                                ' Columns 3, 4, 9 and 10 copy the PeachPuff background only when
                                ' the source cell has it. Any other background is not carried over
                                ' to the new row.
                                If objfrmRates.ugCancellationGrid.Rows(intRow).Cells(intColumn).Appearance.BackColor = Drawing.Color.PeachPuff Then
                                    objfrmRates.ugCancellationGrid.Rows(intCount).Cells(intColumn).Appearance.BackColor = Drawing.Color.PeachPuff
                                End If
                            Case 4
                                objfrmRates.ugCancellationGrid.Rows(intCount).Cells(intColumn).Value = objfrmRates.ugCancellationGrid.Rows(intRow).Cells(intColumn).Value
                                If objfrmRates.ugCancellationGrid.Rows(intRow).Cells(intColumn).Appearance.BackColor = Drawing.Color.PeachPuff Then
                                    objfrmRates.ugCancellationGrid.Rows(intCount).Cells(intColumn).Appearance.BackColor = Drawing.Color.PeachPuff
                                End If
                            Case 9
                                objfrmRates.ugCancellationGrid.Rows(intCount).Cells(intColumn).Value = objfrmRates.ugCancellationGrid.Rows(intRow).Cells(intColumn).Value
                                If objfrmRates.ugCancellationGrid.Rows(intRow).Cells(intColumn).Appearance.BackColor = Drawing.Color.PeachPuff Then
                                    objfrmRates.ugCancellationGrid.Rows(intCount).Cells(intColumn).Appearance.BackColor = Drawing.Color.PeachPuff
                                End If
                            Case 10
                                objfrmRates.ugCancellationGrid.Rows(intCount).Cells(intColumn).Value = objfrmRates.ugCancellationGrid.Rows(intRow).Cells(intColumn).Value
                                If objfrmRates.ugCancellationGrid.Rows(intRow).Cells(intColumn).Appearance.BackColor = Drawing.Color.PeachPuff Then
                                    objfrmRates.ugCancellationGrid.Rows(intCount).Cells(intColumn).Appearance.BackColor = Drawing.Color.PeachPuff
                                End If
                            Case Else
                                ' The remaining columns copy the Value alone, with no Appearance.
                                objfrmRates.ugCancellationGrid.Rows(intCount).Cells(intColumn).Value = objfrmRates.ugCancellationGrid.Rows(intRow).Cells(intColumn).Value
                        End Select
                    Next intColumn
                End If
            Next
            ' The dialog closes only after every grid is done, so an error above leaves it open.
            Me.Close()

        Catch ex As Exception
            ' Logs the exception with the global company, user and interface ids, then shows the
            ' error to the user. Rows appended before the error stay in the grids.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub
    Private Sub frmDuplicateRate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A GintMode of 0 gives the rates icon; any other value gives the special-rate icon.
        If GintMode = 0 Then
            Me.Icon = My.Resources.rates1
        Else
            Me.Icon = My.Resources.special_rate
        End If
        ' Both pickers start on the dates currently set on objfrmRates, which the user then edits
        ' to the new period.
        dtpFrmDt.Value = objfrmRates.dtpFrmDt.Value
        dtpToDt.Value = objfrmRates.dtpToDt.Value
        ' Focus goes to the from-date picker so the user can start typing at once.
        dtpFrmDt.Select()
    End Sub

    Private Sub dtpFrmDt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFrmDt.KeyDown
        ' Enter is turned into Tab, so the keyboard moves the user from the from date on to the
        ' next control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
        End If
    End Sub
    Private Sub dtpToDt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpToDt.KeyDown
        ' Same Enter-to-Tab handling for the to date, moving focus onward after the last date is
        ' entered.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

End Class
