' Handles editing and duplicating rate sheets from the master grid, and keeps the grid's selection
' state current when a row is clicked. An Edit click, a Duplicate click or a row double-click
' checks that rows are visible and expands a group row instead of acting on it. For a single
' selected leaf row it sets the shared form-level fields (MasterID, intTourOpID, Strmode,
' intEditFlag, intDuplicateFlag, strClick) and only then opens the rates or markup form modally.
' After that dialog closes, populateGrid reloads the master grid, and after an edit the last
' search filter is applied again.
Imports Microsoft.Office
Imports ObjExcel = Microsoft.Office.Interop.Excel
Imports Infragistics.Win.UltraWinGrid
Partial Friend Class frmMaster
    Inherits System.Windows.Forms.Form


    Private Sub CmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEdit.Click

        ' With no rows at all the user is warned; when rows exist but the filter hides every one
        ' of them, the handler does nothing and shows no message.
        If ugMasterGrid.Rows.Count = 0 Then
            FiesMessageBox.FiesMsgBox.Show("No row selected for Editing.", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOk, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
            Exit Sub
        End If
        If ugMasterGrid.Rows.FilteredInRowCount > 0 Then
            ' A row with an expansion indicator is a parent row: the first click only expands it
            ' and a click on an already expanded one is ignored, so the editor opens only for a
            ' leaf row.
            If ugMasterGrid.ActiveRow.HasExpansionIndicator = True Then
                If ugMasterGrid.ActiveRow.Expanded = True Then
                    Exit Sub
                End If
                ugMasterGrid.ActiveRow.Expanded = True
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            strClick = "edit"

            ' A new frmRates is built for each edit; editGrid shows it modally and it is disposed
            ' once the dialog returns, so no edit state carries into the next edit.
            objfrmRates = New frmRates
            objfrmRates.blnFormRateFirst = True
            objfrmRates.Width = 981
            blnActivate = True
            objfrmRates.blnFormRateFirst = True


            ' editGrid opens objfrmRates in every mode, so it has to be created before this call.
            editGrid()
            objfrmRates.Dispose()

            populateGrid()
            ' populateGrid reloads the grid and drops the user's filter, so the last search is put
            ' back on column intCol. A trailing "*" makes it a prefix
            ' match, so O'Neil becomes O'Neil*.
            If searchText <> "" And cboSearch.SelectedIndex <> -1 Then
                ' Clearing first leaves exactly one filter condition on the search column, rather
                ' than stacking a new one on top of filters that are still there.
                ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(intCol).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "" & "*")
                ' The count label shows how many rows match the filter, and the position label is
                ' put back to the index saved by the last grid click.
                UltraLblCount2.Text = ugMasterGrid.Rows.FilteredInRowCount
                UltraLblCount1.Text = intSelIndex
            End If

            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Empties the detail grids of the dialog form that was just created for duplication, so it
    ''' starts with no rows. Each grid first has its band 0 layout reset. Its rows are then removed
    ''' by deleting row 0 once for each row counted at the start: the For bound is read only once,
    ''' and the remaining rows shift down after each delete. For example, 3 rows means 3 deletes of
    ''' the first row. Delete(False) suppresses the confirmation prompt.
    ''' </summary>
    Private Sub clearUltraGrids()
        Try
            Dim irow1 As Integer
            Dim irow2 As Integer
            Dim irow3 As Integer
            Dim irow4 As Integer
            Dim irow5 As Integer
            Dim irow7 As Integer
            Dim irow8 As Integer
            Dim irow9 As Integer
            Dim irow10 As Integer
            Dim irow11 As Integer
            Dim irow6 As Integer
            Dim irow12 As Integer
            Dim irow13 As Integer


            ' The string comparisons are exact and case-sensitive; a mode other than "resort" or
            ' "Tour Operator" clears nothing.
            If strSelectedMode = "resort" Then
                objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Reset()
                objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Reset()
                objfrmRates.ugTourLeader.DisplayLayout.Bands(0).Reset()
                objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Reset()
                objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Reset()
                objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Reset()
                If objfrmRates.ugRoomRateMstr.Rows.Count > 0 Then
                    For irow1 = 0 To objfrmRates.ugRoomRateMstr.Rows.Count - 1
                        objfrmRates.ugRoomRateMstr.Rows(0).Delete(False)
                    Next
                End If
                If objfrmRates.ugChildRateMstr.Rows.Count > 0 Then
                    For irow2 = 0 To objfrmRates.ugChildRateMstr.Rows.Count - 1
                        objfrmRates.ugChildRateMstr.Rows(0).Delete(False)
                    Next
                End If
                If objfrmRates.ugTourLeader.Rows.Count > 0 Then
                    For irow3 = 0 To objfrmRates.ugTourLeader.Rows.Count - 1
                        objfrmRates.ugTourLeader.Rows(0).Delete(False)
                    Next
                End If
                If objfrmRates.ugSuppleDetails.Rows.Count > 0 Then
                    For irow4 = 0 To objfrmRates.ugSuppleDetails.Rows.Count - 1
                        objfrmRates.ugSuppleDetails.Rows(0).Delete(False)
                    Next
                End If
                If objfrmRates.ugFacilityDetails.Rows.Count > 0 Then
                    For irow5 = 0 To objfrmRates.ugFacilityDetails.Rows.Count - 1
                        objfrmRates.ugFacilityDetails.Rows(0).Delete(False)
                    Next
                End If
                If objfrmRates.ugTransferDetails.Rows.Count > 0 Then
                    For irow7 = 0 To objfrmRates.ugTransferDetails.Rows.Count - 1
                        objfrmRates.ugTransferDetails.Rows(0).Delete(False)
                    Next
                End If
                ' The tour operator grid is reset and cleared after the other resort grids, using
                ' the same delete-first-row loop.
                objfrmRates.ugTourOprator.DisplayLayout.Bands(0).Reset()
                If objfrmRates.ugTourOprator.Rows.Count > 0 Then
                    For irow8 = 0 To objfrmRates.ugTourOprator.Rows.Count - 1
                        objfrmRates.ugTourOprator.Rows(0).Delete(False)
                    Next
                End If
            End If

            ' In Tour Operator mode the markup form's list view is cleared, followed by six rate
            ' grids, using the same reset-then-delete pattern.
            If strSelectedMode = "Tour Operator" Then
                If objfrmMarkup.lvwTourOp.Items.Count > 0 Then
                    objfrmMarkup.lvwTourOp.Items.Clear()
                End If
                objfrmMarkup.ugTourRoomRate.DisplayLayout.Bands(0).Reset()
                If objfrmMarkup.ugTourRoomRate.Rows.Count > 0 Then
                    For irow9 = 0 To objfrmMarkup.ugTourRoomRate.Rows.Count - 1
                        objfrmMarkup.ugTourRoomRate.Rows(0).Delete(False)
                    Next
                End If

                objfrmMarkup.ugTourRoomRateChild.DisplayLayout.Bands(0).Reset()
                If objfrmMarkup.ugTourRoomRateChild.Rows.Count > 0 Then
                    For irow10 = 0 To objfrmMarkup.ugTourRoomRateChild.Rows.Count - 1
                        objfrmMarkup.ugTourRoomRateChild.Rows(0).Delete(False)
                    Next
                End If

                objfrmMarkup.ugTourTransRate.DisplayLayout.Bands(0).Reset()
                If objfrmMarkup.ugTourTransRate.Rows.Count > 0 Then
                    For irow11 = 0 To objfrmMarkup.ugTourTransRate.Rows.Count - 1
                        objfrmMarkup.ugTourTransRate.Rows(0).Delete(False)
                    Next
                End If

                objfrmMarkup.ugTourTransChildRate.DisplayLayout.Bands(0).Reset()
                If objfrmMarkup.ugTourTransChildRate.Rows.Count > 0 Then
                    For irow6 = 0 To objfrmMarkup.ugTourTransChildRate.Rows.Count - 1
                        objfrmMarkup.ugTourTransChildRate.Rows(0).Delete(False)
                    Next
                End If

                objfrmMarkup.ugTourFacilityRate.DisplayLayout.Bands(0).Reset()
                If objfrmMarkup.ugTourFacilityRate.Rows.Count > 0 Then
                    For irow13 = 0 To objfrmMarkup.ugTourFacilityRate.Rows.Count - 1
                        objfrmMarkup.ugTourFacilityRate.Rows(0).Delete(False)
                    Next
                End If

                objfrmMarkup.ugTourSuppRate.DisplayLayout.Bands(0).Reset()
                If objfrmMarkup.ugTourSuppRate.Rows.Count > 0 Then
                    For irow12 = 0 To objfrmMarkup.ugTourSuppRate.Rows.Count - 1
                        objfrmMarkup.ugTourSuppRate.Rows(0).Delete(False)
                    Next
                End If
            End If
        Catch ex As Exception
            ' On any failure the error is logged and shown, and grids after the failing one are
            ' left as they were.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    ''' <summary>
    ''' Records the selected row's ID and opens the rates form in edit mode.
    ''' </summary>
    Private Sub editGrid()
        Try
            If ugMasterGrid.Rows.FilteredInRowCount > 0 Then

                blnActivate = True
                MasterID = 0
                Dim row As UltraGridRow
                Dim rows As Infragistics.Win.UltraWinGrid.Selected
                rows = ugMasterGrid.Selected
                ' Each selected row overwrites MasterID, so the last one wins. The per-row Try
                ' swallows errors, so a failed read leaves MasterID at 0 or at an earlier row's
                ' value.
                For Each row In rows.Rows
                    Try
                        MasterID = row.Cells(0).Value

                        intGridIndex = row.Index
                        If strSelectedMode = "Tour Operator" Then
                            ' In Tour Operator mode, Refno and toid are looked up from
                            ' RateSheetHeader for this sheet and company. Val turns an empty or
                            ' non-numeric result into 0.
                            intTourOpID = Val(objclsComnRes.fnReturnField("select Refno from RateSheetHeader where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & ""))
                            intToId = Val(objclsComnRes.fnReturnField("select toid from RateSheetHeader where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & ""))
                        End If
                    Catch ex As Exception
                    End Try
                Next
                ' The dialog opens only when exactly one row is selected; with zero or several
                ' selected, the IDs are set but nothing is shown.
                If ugMasterGrid.Selected.Rows.Count <> 1 Then
                    Exit Sub
                End If

                rows = Nothing
                ' Mode string and flags are set just before ShowDialog so they are already in
                ' place when the modal form opens; edit and duplicate flags are kept mutually
                ' exclusive.
                Strmode = "edit"
                intEditFlag = 1
                intDuplicateFlag = 0

                objfrmRates.ShowDialog()
            Else
                ' When the filter hides every row, the search text is cleared.
                txtsearch.Text = ""
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same checks as Edit: no rows, no visible rows, or a parent row that needs
    ''' expanding.
    ''' </summary>
    Private Sub cmdDuplicate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDuplicate.Click

        If ugMasterGrid.Rows.Count = 0 Then
            FiesMessageBox.FiesMsgBox.Show("No row selected for Duplication.", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOk, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
            Exit Sub
        End If
        If ugMasterGrid.Rows.FilteredInRowCount > 0 Then
            If ugMasterGrid.ActiveRow.HasExpansionIndicator = True Then
                If ugMasterGrid.ActiveRow.Expanded = True Then
                    Exit Sub
                End If
                ugMasterGrid.ActiveRow.Expanded = True
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            strClick = "duplicate"
            ' A resort duplicate uses a new frmRates and any other mode uses a new frmMarkup. The
            ' form is created before clearUltraGrids because that method works on these form
            ' fields.
            If strSelectedMode = "resort" Then

                objfrmRates = New frmRates
                objfrmRates.blnFormRateFirst = True

            Else

                objfrmMarkup = New frmMarkup

            End If

            clearUltraGrids()


            duplicateGrid()
            ' The grid is reloaded after the dialog closes; unlike Edit, the search filter is not
            ' applied again here.
            populateGrid()
            Me.Cursor = Cursors.Default
        Else
            ' When the filter hides every row, the search text is cleared and the grid is
            ' reloaded.
            txtsearch.Text = ""
            populateGrid()
        End If
    End Sub



    ''' <summary>
    ''' Duplicate counterpart of editGrid: it takes MasterID from the selection and, in Tour
    ''' Operator mode, only Refno (not toid), then opens the form in duplicate mode.
    ''' </summary>
    Private Sub duplicateGrid()
        Try
            MasterID = 0
            Dim row As UltraGridRow
            Dim rows As Infragistics.Win.UltraWinGrid.Selected
            rows = ugMasterGrid.Selected
            ' As in editGrid, the last selected row decides MasterID, and per-row errors are
            ' silently skipped.
            For Each row In rows.Rows
                Try
                    blnActivate = True
                    MasterID = row.Cells(0).Value
                    If strSelectedMode = "Tour Operator" Then

                        intTourOpID = Val(objclsComnRes.fnReturnField("select Refno from RateSheetHeader where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & ""))

                    End If
                Catch ex As Exception
                End Try
            Next
            ' Only a single selection goes on to open a dialog.
            If ugMasterGrid.Selected.Rows.Count <> 1 Then
                Exit Sub
            End If

            rows = Nothing
            Strmode = "duplicate"
            intDuplicateFlag = 1
            intEditFlag = 0
            ' Tour Operator mode shows the markup form 457 pixels wide and centred on screen;
            ' other modes show the rates form.
            If strSelectedMode = "Tour Operator" Then
                objfrmMarkup.Width = 457
                objfrmMarkup.StartPosition = FormStartPosition.CenterScreen
                objfrmMarkup.ShowDialog()
            Else

                objfrmRates.ShowDialog()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the clicked row's position and ID for Edit and Duplicate to use, and enables or
    ''' disables delete according to the row's active flag.
    ''' </summary>
    Private Sub ugMasterGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugMasterGrid.Click
        Try
            If ugMasterGrid.Rows.Count > 0 Then

                ' VisibleIndex is zero-based, so the third visible row gives 2: the label shows
                ' "3", intSelIndex becomes 3 and intGridIndex becomes 2. The label text is
                ' converted back to a number by implicit conversion.
                UltraLblCount1.Text = ugMasterGrid.ActiveRow.VisibleIndex + 1
                intSelIndex = UltraLblCount1.Text
                intGridIndex = UltraLblCount1.Text - 1

                MasterID = 0
                Dim row As UltraGridRow
                Dim rows As Infragistics.Win.UltraWinGrid.Selected
                rows = ugMasterGrid.Selected
                For Each row In rows.Rows
                    Try
                        MasterID = row.Cells(0).Value
                        ' Column 0 holds the sheet ID, column 3 the rate code and column 9 the
                        ' active flag.
                        blnRowActive = row.Cells(9).Value
                        strRateCode = row.Cells(3).Value
                        ' Delete buttons are changed only when intRights is 0; otherwise they keep
                        ' whatever state they already had.
                        If intRights = 0 Then

                            ' A row counts as active only when its flag reads exactly "True".
                            ' Active rows cannot be deleted, and any other value enables all three
                            ' delete controls.
                            Dim blnActive As Boolean = (blnRowActive = "True")
                            If blnActive = True Then
                                CmdDelete.Enabled = False
                                ToolStripDelete.Enabled = False
                                ToolStripBtndelete.Enabled = False

                            Else
                                CmdDelete.Enabled = True
                                ToolStripDelete.Enabled = True
                                ToolStripBtndelete.Enabled = True
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                Next
                If ugMasterGrid.Selected.Rows.Count <> 1 Then
                    Exit Sub
                End If
                rows = Nothing


            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    ''' <summary>
    ''' Double-click follows the edit path only while the Edit button is enabled, so anything that
    ''' disables Edit also blocks this route.
    ''' </summary>
    Private Sub ugMasterGrid_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugMasterGrid.DoubleClickRow
        If CmdEdit.Enabled = True Then

            If ugMasterGrid.ActiveRow.HasExpansionIndicator = True Then
                If ugMasterGrid.ActiveRow.Expanded = True Then
                    Exit Sub
                End If
                ugMasterGrid.ActiveRow.Expanded = True
                Exit Sub
            End If
            ' Unlike CmdEdit_Click, this path shows no wait cursor and does not set the form width
            ' or blnActivate before editGrid runs.
            strClick = "edit"
            objfrmRates = New frmRates
            objfrmRates.blnFormRateFirst = True
            editGrid()
            objfrmRates.Dispose()
            populateGrid()
            ' The last search filter is applied again after the reload, just as after an Edit
            ' click.
            If searchText <> "" And cboSearch.SelectedIndex <> -1 Then
                ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(intCol).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "" & "*")
                UltraLblCount2.Text = ugMasterGrid.Rows.FilteredInRowCount

                UltraLblCount1.Text = intSelIndex
            End If
        End If
    End Sub

End Class
