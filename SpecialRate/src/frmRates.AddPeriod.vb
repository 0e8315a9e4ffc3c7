' Adds a rate sheet period for one contract period, and stops transfer grid data errors from
' showing the grid's own error message. The click handler first resets the grid layouts when no
' period exists yet. It then checks the required fields in order and, through griddateValidation,
' rejects a date range that overlaps a period already in the room rate grid. Only after that does
' it open the rate sheet popup modally. Strmode is shared state: "new period" skips the overlap
' check, and "edit" or "duplicate" are changed so the check runs.
Imports CrystalDecisions.CrystalReports.Engine
Imports Infragistics.Shared
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Imports Infragistics.Win
Imports System.IO

Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form

#Region "VariableDeclaration"
#End Region

    Private Sub cmdPeriod_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPeriod.Click
        'This event is to add different rate sheet period from seasonal chart for one contract period.

        Try
            ' Both flags are reset before validation, so they stay reset even when a check below
            ' exits early.
            intF2Flag = False
            intAccoFlag = 0
            'If there is no rate sheet added 
            If ugRoomRateMstr.Rows.Count = 0 Then
                ' With no periods yet, band 0 of all seven grids is reset to its default layout,
                ' and the mode becomes "new period", so griddateValidation has nothing to compare.
                ugRoomRateMstr.DisplayLayout.Bands(0).Reset()
                ugChildRateMstr.DisplayLayout.Bands(0).Reset()
                ugTourLeader.DisplayLayout.Bands(0).Reset()
                ugFacilityDetails.DisplayLayout.Bands(0).Reset()
                ugSuppleDetails.DisplayLayout.Bands(0).Reset()
                ugTransferDetails.DisplayLayout.Bands(0).Reset()
                ugCancellationGrid.DisplayLayout.Bands(0).Reset()
                Strmode = "new period"
                lblBlockedCells.Visible = False
                PictureBoxColor.Visible = False
            End If
            ' Each check shows a message, focuses the control only if it is enabled, and exits, so
            ' the first missing field stops the handler.
            If cboResort.SelectedIndex = -1 Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Select a Resort ", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information)
                If cboResort.Enabled = True Then cboResort.Focus()
                Exit Sub
            End If
            If cbomarket.SelectedIndex = -1 Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Select Market Name ", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information)
                If cbomarket.Enabled = True Then cbomarket.Focus()
                Exit Sub
            End If
            If Trim(txtDesc.Text) = "" Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter Rate Description ", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information)
                If txtDesc.Enabled = True Then txtDesc.Focus()
                Exit Sub
            End If
            If cboResort.SelectedIndex = -1 Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Select Resort Name ", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information)
                If cboResort.Enabled = True Then cboResort.Focus()
                Exit Sub
            End If
            If Trim(txtInfentRate.Text) = "" Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter Infant Rate ", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information)
                If txtInfentRate.Enabled = True Then txtInfentRate.Focus()
                Exit Sub
            End If
            If cboCrrency.SelectedIndex = -1 Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Select Currency", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information)
                If cboCrrency.Enabled = True Then cboCrrency.Focus()
                Exit Sub
            End If
            ' The market id is read from the second column of the selected market row.
            marketId = cbomarket.SelectedItem.row(1)
            ' This compares full date and time values, while griddateValidation compares dates
            ' only.
            If dtpFrmDt.Value > dtpToDt.Value Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Start date should be less than end date", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information)
                Exit Sub
            End If
            If Strmode = "edit" Or Strmode = "duplicate" Then
                Strmode = "Next new period"
            End If

            ' True means an overlap was found, or the check could not be completed, and this was
            ' already reported to the user.
            If griddateValidation() = True Then Exit Sub
            ' Any earlier popup is disposed before a new one is made. The first-time flag is set
            ' before ShowDialog so the popup can read it while it loads.
            If objfrmRatesheetPopup IsNot Nothing Then objfrmRatesheetPopup.Dispose()
            objfrmRatesheetPopup = New frmRateSheetPopup
            objfrmRatesheetPopup.blnRateSheetPopupFirst = True
            objfrmRatesheetPopup.ShowDialog()
            ugMstrTab.Focus()
            ' Selecting tab 1 and then tab 0 makes the first tab active through a real selection
            ' change, even if it was already active.
            ugMstrTab.Tabs.Item(1).Selected = True
            ugMstrTab.Tabs.Item(0).Selected = True
        Catch ex As Exception
            ' Any exception is logged with the current user and company ids and then shown to the
            ' user.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True on the first overlapping row found or on any exception, and False otherwise.
    ''' </summary>
    Private Function griddateValidation() As Boolean
        'Checks whether the selected period overlaps a period already in the grid

        Try
            If Strmode <> "new period" Then
                intrCount = ugRoomRateMstr.Rows.Count
                intcCount = ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count
                For i = 0 To intrCount - 1
                    ' The last two columns of band 0 are read as a row's start and end dates, so
                    ' this depends on that column order.
                    sDate = ugRoomRateMstr.Rows(i).Cells(intcCount - 2).Value
                    eDate = ugRoomRateMstr.Rows(i).Cells(intcCount - 1).Value


                    ' Each clause catches one kind of overlap: the new range lies inside the row,
                    ' its start lies inside, its end lies inside, or it covers the whole row. For
                    ' example, a row for 1 Jan to 31 Jan and a new range of 15 Jan to 10 Feb match
                    ' through the second clause.
                    If (dtpFrmDt.Value.Date >= CDate(sDate) And dtpToDt.Value.Date <= CDate(eDate)) Or (dtpFrmDt.Value.Date >= CDate(sDate) And dtpFrmDt.Value.Date <= CDate(eDate)) Or (dtpToDt.Value.Date >= CDate(sDate) And dtpToDt.Value.Date <= CDate(eDate)) Or (dtpFrmDt.Value.Date < CDate(sDate) And dtpToDt.Value.Date > CDate(eDate)) Then
                        CaldanixMessageBox.CaldanixMsgBox.Show("Period " & sDate & "-" & eDate & " already selected", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information)
                        griddateValidation = True
                        Exit Function
                    End If

                Next
            End If
        Catch ex As Exception
            ' The result is set to True before logging, so a failed check blocks the period the
            ' same way an overlap does.
            griddateValidation = True
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Function

    Private Sub btnResMealPlan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' The popup instance created in cmdPeriod_Click is reused here; no new one is made.
        objfrmRatesheetPopup.ShowDialog()
    End Sub

    Private Sub ugTransferDetails_Error(ByVal eventSender As System.Object, ByVal eventArgs As Infragistics.Win.UltraWinGrid.ErrorEventArgs) Handles ugTransferDetails.Error

        ' Only data errors are cancelled, which stops the grid's default error display for them;
        ' other error types are not changed.
        If eventArgs.ErrorType = Infragistics.Win.UltraWinGrid.ErrorType.Data Then
            eventArgs.Cancel = True
        End If
    End Sub
End Class
