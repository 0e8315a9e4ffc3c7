' Event handlers for the rate-sheet form's period context menu, close prompt, change tracking and
' a few keyboard shortcuts. Deleting a period reads the From and To dates from the active row of
' ugRoomRateMstr, then removes every row with that date pair from the room, child, tour leader,
' transfer, supplement, facility and cancellation grids. Edit, duplicate and tour-operator markup
' each open another dialog modally. The shared flag blnKeyPress is set by fnCheckKeypress when a
' tracked control changes, and read by the FormClosing handler to decide whether to offer saving;
' blnFormRateFirst turns off both the tracking and the resort-change handling while it is set.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports CaldanixMessageBox

Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs only while chkVerified is unchecked. Any exception, such as a missing active cell or
    ''' row, ends in the "Please select a Period" message instead of a crash.
    ''' </summary>
    Private Sub DeleteGridPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteGridPeriod.Click


        Try
            If chkVerified.Checked = False Then
                Dim intCount, intColCount, intRelIntNum As Integer
                Dim dtFrom, dtTo As Date


                Dim k As Integer

                If ugRoomRateMstr.ActiveCell.Column.Index > 0 Then

                End If
                ' The prompt shows the third cell of the active row. Answering No leaves through
                ' the Else branch's Exit Sub, so the empty-grid check below never runs.
                If CaldanixMsgBox.Show("Are you sure want to delete the Period -" & vbNewLine & ugRoomRateMstr.ActiveRow.Cells(2).Value & " ?", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.YesNo, CaldanixMsgBox.CYIcon.QueIcon) = System.Windows.Forms.DialogResult.Yes Then
                    intCount = 0
                    If ugRoomRateMstr.ActiveCell.Column.Index > 0 Then

                        ' In the room and child grids, the last two columns hold the period's From
                        ' and To dates, so their positions are counted from the column count.
                        intColCount = ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count
                        intRelIntNum = ugRoomRateMstr.ActiveRow.Index
                        dtFrom = CDate(ugRoomRateMstr.Rows(intRelIntNum).Cells(intColCount - 2).Value)
                        dtTo = CDate(ugRoomRateMstr.Rows(intRelIntNum).Cells(intColCount - 1).Value)
                        k = 0
                        ' Counts the matching rows first. The deletion loop below needs that total
                        ' because it cannot rely on its own bound once rows start disappearing.
                        For i = 0 To ugRoomRateMstr.Rows.Count - 1
                            If ugRoomRateMstr.Rows(i).Cells(intColCount - 2).Value = dtFrom And dtTo = ugRoomRateMstr.Rows(i).Cells(intColCount - 1).Value Then
                                k = k + 1
                            End If
                        Next
                        j = 0
                        ' A VB For loop fixes its upper bound when it starts, but each Delete
                        ' shifts the later rows down by one. After a delete, intCount = 1 makes
                        ' the next pass step i back so the row that moved into the same index is
                        ' checked. Exit For at j = k stops the loop before i runs past the
                        ' shrunken collection. Example: rows A, P, P, B where P matches gives k =
                        ' 2. At i = 1 the first P is deleted and j = 1. The next pass has i = 2,
                        ' which steps back to 1, the second P is deleted, j = 2 = k, and the loop
                        ' exits.
                        For i = 0 To ugRoomRateMstr.Rows.Count - 1

                            If intCount = 1 Then
                                i = i - 1
                            End If
                            If ugRoomRateMstr.Rows(i).Cells(intColCount - 2).Value = dtFrom And dtTo = ugRoomRateMstr.Rows(i).Cells(intColCount - 1).Value Then
                                ' Passing False deletes the row without the grid's own
                                ' confirmation prompt, since the user has already confirmed above.
                                ugRoomRateMstr.Rows(i).Delete(False)
                                intCount = 1
                                j = j + 1
                                If j = k Then

                                    Exit For
                                End If
                            Else
                                intCount = 0
                            End If

                        Next
                        ' The column count is re-read because the child grid's date columns sit at
                        ' the end of its own layout.
                        intColCount = ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count
                        k = 0
                        For i = 0 To ugChildRateMstr.Rows.Count - 1
                            If ugChildRateMstr.Rows(i).Cells(intColCount - 2).Value = dtFrom And dtTo = ugChildRateMstr.Rows(i).Cells(intColCount - 1).Value Then
                                k = k + 1
                            End If
                        Next
                        j = 0
                        ' intCount is reset so the step-back state left over from the room grid
                        ' loop does not leak into this one.
                        intCount = 0
                        For i = 0 To ugChildRateMstr.Rows.Count - 1

                            If intCount = 1 Then
                                i = i - 1
                            End If
                            If ugChildRateMstr.Rows(i).Cells(intColCount - 2).Value = dtFrom And dtTo = ugChildRateMstr.Rows(i).Cells(intColCount - 1).Value Then
                                ugChildRateMstr.Rows(i).Delete(False)
                                intCount = 1
                                j = j + 1
                                If j = k Then

                                    Exit For
                                End If
                            Else
                                intCount = 0
                            End If

                        Next

                        ' Only the first tour leader row with the matching dates is removed, so no
                        ' count or step-back is needed here.
                        For i = 0 To ugTourLeader.Rows.Count - 1
                            If ugTourLeader.Rows(i).Cells(2).Value = dtFrom And dtTo = ugTourLeader.Rows(i).Cells(3).Value Then
                                ugTourLeader.Rows(i).Delete(False)

                                Exit For
                            End If
                        Next
                        k = 0
                        For i = 0 To ugTransferDetails.Rows.Count - 1
                            ' In the transfer grid, the period dates are in cells 5 and 6.
                            If ugTransferDetails.Rows(i).Cells(5).Value = dtFrom And dtTo = ugTransferDetails.Rows(i).Cells(6).Value Then
                                k = k + 1
                            End If
                        Next
                        j = 0
                        intCount = 0
                        For i = 0 To ugTransferDetails.Rows.Count - 1

                            If intCount = 1 Then
                                i = i - 1
                            End If
                            If ugTransferDetails.Rows(i).Cells(5).Value = dtFrom And dtTo = ugTransferDetails.Rows(i).Cells(6).Value Then
                                ugTransferDetails.Rows(i).Delete(False)
                                intCount = 1
                                j = j + 1
                                If j = k Then

                                    Exit For
                                End If
                            Else
                                intCount = 0
                            End If

                        Next

                        k = 0
                        For i = 0 To ugSuppleDetails.Rows.Count - 1
                            ' In the supplement grid, the period dates are in cells 4 and 5. The
                            ' same count-then-delete pattern as the room grid applies.
                            If ugSuppleDetails.Rows(i).Cells(4).Value = dtFrom And dtTo = ugSuppleDetails.Rows(i).Cells(5).Value Then
                                k = k + 1
                            End If
                        Next
                        j = 0
                        intCount = 0
                        For i = 0 To ugSuppleDetails.Rows.Count - 1

                            If intCount = 1 Then
                                i = i - 1
                            End If
                            If ugSuppleDetails.Rows(i).Cells(4).Value = dtFrom And dtTo = ugSuppleDetails.Rows(i).Cells(5).Value Then
                                ugSuppleDetails.Rows(i).Delete(False)
                                intCount = 1
                                j = j + 1
                                If j = k Then

                                    Exit For
                                End If
                            Else
                                intCount = 0
                            End If

                        Next

                        k = 0
                        For i = 0 To ugFacilityDetails.Rows.Count - 1
                            ' The facility grid also keeps its period dates in cells 4 and 5.
                            If ugFacilityDetails.Rows(i).Cells(4).Value = dtFrom And dtTo = ugFacilityDetails.Rows(i).Cells(5).Value Then
                                k = k + 1
                            End If
                        Next
                        j = 0
                        intCount = 0
                        For i = 0 To ugFacilityDetails.Rows.Count - 1

                            If intCount = 1 Then
                                i = i - 1
                            End If
                            If ugFacilityDetails.Rows(i).Cells(4).Value = dtFrom And dtTo = ugFacilityDetails.Rows(i).Cells(5).Value Then
                                ugFacilityDetails.Rows(i).Delete(False)
                                intCount = 1
                                j = j + 1
                                If j = k Then

                                    Exit For
                                End If
                            Else
                                intCount = 0
                            End If


                        Next



                        ' Walking the cancellation grid backwards means a deletion only shifts
                        ' rows that have already been checked, so no count or step-back is needed.
                        ' Its dates are in cells 12 and 13.
                        For i = ugCancellationGrid.Rows.Count - 1 To 0 Step -1

                            If ugCancellationGrid.Rows(i).Cells(12).Value = dtFrom And ugCancellationGrid.Rows(i).Cells(13).Value = dtTo Then
                                ugCancellationGrid.Rows(i).Delete(False)

                            End If
                        Next


                    End If


                Else
                    Exit Sub
                End If

                ' Once the last room period is gone, the period menu items are disabled and the
                ' band layout is reset, leaving nothing for them to act on.
                If ugRoomRateMstr.Rows.Count = 0 Then
                    EditGridPeriod.Enabled = False
                    DeleteGridPeriod.Enabled = False
                    DuplicateGridPeriod.Enabled = False
                    ugRoomRateMstr.DisplayLayout.Bands(0).Reset()

                End If
            End If
        Catch ex As Exception
            CaldanixMsgBox.Show("Please select a Period", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.ExcIcon)
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmDuplicateRate modally, but only for an unverified sheet and when the active cell is
    ''' past the second column. Any exception, such as no active cell, shows the select-a-Period
    ''' message.
    ''' </summary>
    Private Sub DuplicateGridPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuplicateGridPeriod.Click
        Try

            If chkVerified.Checked = False Then
                If ugRoomRateMstr.ActiveCell.Column.Index > 1 Then

                    Dim objFrmDup As New frmDuplicateRate
                    objFrmDup.ShowDialog()
                End If
            End If
        Catch ex As Exception

            CaldanixMsgBox.Show("Please select a Period", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.ExcIcon)

        End Try
    End Sub

    ''' <summary>
    ''' Unlike delete and duplicate, this does not check chkVerified. intAccoFlag is set to 2 before
    ''' the popup is built. Any earlier popup instance is disposed, then a fresh one is created.
    ''' </summary>
    Private Sub EditGridPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditGridPeriod.Click
        Try
            If ugRoomRateMstr.ActiveCell.Column.Index > 1 Then

                intAccoFlag = 2
                If objfrmRatesheetPopup IsNot Nothing Then objfrmRatesheetPopup.Dispose()
                objfrmRatesheetPopup = New frmRateSheetPopup


                ' The first-show flag is set before ShowDialog so the popup's own startup code can
                ' see it.
                objfrmRatesheetPopup.blnRateSheetPopupFirst = True

                objfrmRatesheetPopup.ShowDialog()
            End If
        Catch ex As Exception
            CaldanixMsgBox.Show("Please select a Period", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.ExcIcon)
        End Try
    End Sub

    ''' <summary>
    ''' A save prompt appears only when cmdOk is enabled, the second tab of sstRorTo is hidden, and
    ''' blnKeyPress shows unsaved changes. Answering No lets the form close without saving.
    ''' </summary>
    Private Sub frmRates_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If cmdOk.Enabled = True And sstRorTo.Tabs(1).Visible = False Then
            If blnKeyPress = True Then
                Dim intAns As DialogResult
                intAns = CaldanixMsgBox.Show("Do you want to save the changes?", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.YesNoCancel, CaldanixMsgBox.CYIcon.QueIcon)
                If intAns = Windows.Forms.DialogResult.Yes Then
                    ' After the Yes branch runs the OK handler, blnFormClosing is checked. If it
                    ' is still False, closing is cancelled and the form is marked dirty again, so
                    ' the prompt appears on the next attempt.
                    CmdOk_Click(cmdOk, New System.EventArgs)
                    blnKeyPress = False
                    If blnFormClosing = False Then
                        blnKeyPress = True
                        e.Cancel = True
                    End If
                End If
                ' Cancel keeps the form open and the pending changes flagged.
                If intAns = Windows.Forms.DialogResult.Cancel Then
                    blnKeyPress = True
                    e.Cancel = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shared change handler for the resort and market combos, several grids and the text boxes. It
    ''' marks the form dirty so FormClosing will offer to save. Changes are ignored while
    ''' blnFormRateFirst is True.
    ''' </summary>
    Private Sub fnCheckKeypress(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboResort.SelectedIndexChanged _
    , cbomarket.SelectedIndexChanged, ugRoomRateMstr.TextChanged, ugChildRateMstr.TextChanged, ugTourLeader.TextChanged, ugSuppleDetails.TextChanged _
    , ugFacilityDetails.TextChanged, txtRateCode.TextChanged, txtInfentRate.TextChanged, txtDesc.TextChanged, txtNotes.TextChanged
        If blnFormRateFirst = False Then
            blnKeyPress = True
        End If
    End Sub
    Private Sub frmRates_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Forces a garbage collection once the form has closed.
        GC.Collect()
    End Sub

    Private Sub ChangeGridPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeGridPeriod.Click
        fnChangePeriod()
    End Sub

    ''' <summary>
    ''' The Down key with no active row activates and selects the first row. The Enter key on an
    ''' active row opens the markup dialog.
    ''' </summary>
    Private Sub ugTourOprator_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugTourOprator.KeyDown
        If ugTourOprator.Rows.Count > 0 Then
            If e.KeyCode = Keys.Down AndAlso (ugTourOprator.ActiveRow Is Nothing OrElse ugTourOprator.ActiveRow.Index = -1) Then
                ugTourOprator.Rows(0).Activated = True
                ugTourOprator.Rows(0).Selected = True
                Exit Sub
            End If
            If ugTourOprator.ActiveRow IsNot Nothing AndAlso ugTourOprator.ActiveRow.Index <> -1 Then
                If e.KeyCode = Keys.Enter Then
                    ' Lists the company's tour operators with toid above 0 that have no
                    ' ratesheetheader entry for this row's reference number (cell 0) and the
                    ' current intSpRate. An empty result means every operator already has a
                    ' markup.
                    sql = "select Toname, toid from Touroperator where toid not in (select toid from  ratesheetheader where RefNo= " & ugTourOprator.ActiveRow.Cells(0).Value & " and sprate=" & intSpRate & "  and companyid = " & GintCompanyID & " ) and toid > 0 and companyid= " & GintCompanyID & "order by toname"


                    dr = objclsComnRes.fnReturnRecordset(sql)
                    If dr.HasRows() = True Then
                        objfrmMarkup = New frmMarkup
                        ' The markup dialog is opened at a width of 786 and centred on screen.
                        objfrmMarkup.Width = 786
                        objfrmMarkup.StartPosition = FormStartPosition.CenterScreen
                        objfrmMarkup.ShowDialog()
                    Else
                        CaldanixMsgBox.Show("Markup already given to all Tour Operators for this Rate Sheet: " + ugTourOprator.ActiveRow.Cells(1).Value, GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.ExcIcon)

                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ignored while blnFormRateFirst is True. Errors are written to the event log and then shown
    ''' to the user.
    ''' </summary>
    Private Sub cboResort_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboResort.SelectedValueChanged
        If blnFormRateFirst = False Then
            Try
                ' In "Next new period" mode, the first resort change asks before wiping the
                ' entered data. If the user agrees, the grids and date labels are cleared, the
                ' mode becomes "new period", the currency is reloaded, and the handler exits. In
                ' that case it exits before resId, the rate code and the market list below are
                ' updated.
                If Strmode = "Next new period" Then
                    If blnFirstEntry = True Then
                        If CaldanixMsgBox.Show("All the entered data will clear.Do you want to continue?", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.YesNo, CaldanixMsgBox.CYIcon.QueIcon) = System.Windows.Forms.DialogResult.Yes Then
                            blnFirstEntry = False
                            blnMsgFlag1 = False
                            ClearGrids()
                            lblResortCurrencyValue.Text = ""
                            Strmode = "new period"
                            lblFromDate.Text = "--/--/----"
                            lblToDate.Text = "--/--/----"
                            lblResortCurrencyValue.Text = objclsComnAcc.fnReturnField("select cm.CurrencyName from VendorMaster vm inner join currencyMaster cm on cm.CurrencyID=vm.CurrencyID and cm.CompanyID=vm.CompanyID where vm.Resortid=" & cboResort.SelectedValue & "")
                            Exit Sub
                        Else
                            ' If the user declines, the combo is set back to the previously stored
                            ' resId.
                            If cboResort.SelectedIndex <> -1 Then
                                cboResort.SelectedValue = resId
                                Exit Sub
                            Else
                                CaldanixMsgBox.Show("Please select a valid Resort", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.ExcIcon)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                txtDesc.Text = ""
                txtRateCode.Text = ""
                If cboResort.SelectedIndex <> -1 Then
                    ' resId comes from the first column of the selected item's row. The rate code
                    ' and description both start as the resort code followed by " - ". Example: a
                    ' resort code of ABC gives "ABC - ".
                    resId = cboResort.SelectedItem.row(0)
                    txtRateCode.Text = objclsComnRes.fnReturnField("select ResortCode from resort where ResortID= " & resId & " And CompanyID = " & GintCompanyID & "") & " - "
                    txtDesc.Text = txtRateCode.Text
                    ' The market combo is refilled with the company's markets sorted by name, and
                    ' the currency label shows the currency of the selected resort's vendor.
                    objclsComnRes.PopulateCombo(cbomarket, "market", "MarketName", "MarketId", "companyid=" & GintCompanyID & " order by MarketName")
                    lblResortCurrencyValue.Text = objclsComnAcc.fnReturnField("select cm.CurrencyName from VendorMaster vm inner join currencyMaster cm on cm.CurrencyID=vm.CurrencyID and cm.CompanyID=vm.CompanyID where vm.Resortid=" & cboResort.SelectedValue & "")
                Else
                    ' With no resort selected, a warning appears only when blnMsgFlag1 is set.
                    If blnMsgFlag1 = True Then
                        CaldanixMsgBox.Show("Please select a valid Resort", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.ExcIcon)
                        Exit Sub
                    End If
                End If
            Catch ex As Exception
                objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
                objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            End Try

        End If
    End Sub
    Private Sub optSeperate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles optSeperate.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter acts like Tab, moving focus to the next control in tab order.
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub optSame_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles optSame.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtResort_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtResort.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' Enter in the resort box jumps straight to the market combo.
            cbomarket.Focus()
        End If

    End Sub


End Class
