' Loads one existing resort contract for editing and fills the header controls, the
' period/allotment grid and the rate-sheet grid from database queries. It also labels the grid
' columns and opens the periods dialog when a period row is double-clicked. Edit_Resort_Contract
' reads the contract key resconid and sets resid from the header row, and its later queries depend
' on resid. Grid setup addresses columns by position, so it has to run after each DataSource is
' bound. Each method handles a failure the same way: it writes the exception to the event log,
' shows a message and closes the form.
Imports CommonModule
Imports CommonModule.ClsCommonDB
Imports System.Data.DataTable
Partial Friend Class frmResortContract
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes an activity-log entry before doing anything else. If the save prompt appears and the
    ''' user answers Yes, the OK handler runs and the method returns without closing the form.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, ClsCommonDB.Activity.INSERT, Me, "None", "None")
            If CmdOK.Enabled Then
                If ugPeriodDetails.Rows.Count < 0 Then
                    If CaldanixMessageBox.CaldanixMsgBox.Show("Save changes ?", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.QUESTIONMARK) = Windows.Forms.DialogResult.Yes Then
                        If CmdOK.Enabled = True Then
                            CmdOK_Click(CmdOK, New System.EventArgs())
                        End If
                        Return
                    End If
                End If
            End If
            Me.Close()

        Catch ex As Exception
            ' The form closes even when logging or prompting fails.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the header row first because it sets resid, which the resort lookup and the rate-sheet
    ''' query both use. If the header query returns no rows, no control changes and blnformkeypress
    ''' keeps its previous value.
    ''' </summary>
    Public Sub Edit_Resort_Contract()
        Try
            Dim icount As Integer
            Dim dtcr As DataTable
            Dim index As Integer
            Dim counter As Integer
            dr = objclsComnRes.fnReturnRecordset("Select  * from ResortContractHeader where CompanyId=" & GintCompanyID & "and ResContractID = " & resconid & "")
            If dr.HasRows Then
                ' A null credit limit is shown as 0.
                txtCreditLimit.Text = IIf(IsDBNull(dr.Item("CreditLimit")), 0, dr.Item("CreditLimit")) ' Credit limit
                resid = dr("ResortID")
                txtContractNo.Text = dr.Item("ContractNo")
                dtpdate.Value = dr.Item("contractdate")

                If dr.Item("ModeOfPayment") = "A" Then
                    optAdvance.Checked = True
                End If
                If dr.Item("ModeOfPayment") = "I" Then
                    optInvoice.Checked = True
                End If
                If dr.Item("ModeOfPayment") = "D" Then
                    optDirect.Checked = True
                End If
                If Not IsDBNull(dr.Item("remarks")) Then
                    txtRem.Text = dr.Item("remarks")
                End If
                txtSignedBy.Text = dr.Item("signedby")

                ' Finds the resort again by company and ID, so the combo is only set from a resort
                ' row that belongs to this company.
                CboResortList.SelectedValue = CInt(Val(objclsComnRes.fnReturnField("Select ResortID from Resort where CompanyId=" & GintCompanyID & "and ResortID =" & resid & "")))

                ' Returns one row for each room-category allotment in each contract period. The
                ' order of the columns matters because the grid setup below uses indices: 1
                ' (contract ID), 2 (company ID) and 9 (room category ID) are hidden.
                dt = objclsComnRes.fnReturnDataTable("Select rcd.ResortContractDetailID ,rca.ResContractID,rcd.companyid,rcd.Fromdate,rcd.Todate,rcd.Releaseperiod,rcd.MinBedNights,rc.RoomCategoryCode,rca.NoofRooms,rc.RoomCategoryID  From ResortContractAllotmentDetail  rca inner join ResortContractDetail rcd on rca.Rescontractid = rcd.Rescontractid and rca.ResContractDetailID = rcd.ResortContractDetailID and rca.companyid=rcd.companyid inner join RoomCategory rc on rc.RoomCategoryID = rca.roomcategoryID and rca.companyid=rc.companyid Where rca.companyid = " & GintCompanyID & "  and rca.ResContractID =" & resconid & "")
                counter = dt.Rows.Count
                ugPeriodDetails.DataSource = dt
                ugPeriodDetails.DisplayLayout.Bands(0).Columns(1).Hidden = True
                ugPeriodDetails.DisplayLayout.Bands(0).Columns(2).Hidden = True
                ugPeriodDetails.DisplayLayout.Bands(0).Columns(9).Hidden = True
                ugPeriodDetails.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Sl No"
                ugPeriodDetails.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Start Period"
                ugPeriodDetails.DisplayLayout.Bands(0).Columns(4).Header.Caption = "End Period"
                ugPeriodDetails.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Release Peroid"
                ugPeriodDetails.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Bed Nights"
                ugPeriodDetails.DisplayLayout.Bands(0).Columns(7).Header.Caption = "Room Category"
                ugPeriodDetails.DisplayLayout.Bands(0).Columns(8).Header.Caption = "No Of Rooms"

                ' Column 0 arrives holding ResortContractDetailID, and its displayed values are
                ' replaced with a running number in grid order. For example, three rows show 1, 2
                ' and 3.
                index = 1
                For icount = 0 To ugPeriodDetails.Rows.Count - 1
                    ugPeriodDetails.Rows(icount).Cells(0).Value = index
                    index = index + 1
                Next
                txtGeneralremarks.Text = objclsComnRes.fnReturnField("Select Details from ResortcontractTandC where CompanyId=" & GintCompanyID & " and ResContractID =" & resconid & "")

                dtcr = New DataTable
                ' Returns the non-deleted rate sheets (tobit <> 1) linked to this contract for
                ' this resort. There is one row per rate-sheet detail period, so a sheet with two
                ' detail rows appears twice.
                dtcr = objclsComnRes.fnReturnDataTable("Select tr.RateSheetId ,mk.MarketName, rh.RatesheetCode ,rh.RateSheetDesc ,rs.StartDate ,rs.EndDate from RateSheetHeader rh,ResortcontractRateSheet tr , Market mk,RateSheetDetail rs  Where rh.CompanyId = " & GintCompanyID & " And tr.ResortContractID = " & resconid & " and rh.companyid=tr.companyid   and rh.companyid=rs.companyid  and rh.Resortid=" & resid & " and rs.ratesheetid= rh.ratesheetid and  rh.ratesheetid = tr.ratesheetid and rh.companyid=tr.companyid and  rh.companyid = mk.companyid and rh.marketid=mk.marketid and  rh.tobit <> 1 ")

                ' Both branches bind the grid and apply the settings, so an empty result still
                ' gets hidden IDs and readable headers.
                If dtcr.Rows.Count > 0 Then

                    UgRates.DataSource = dtcr
                    Call Gridsettings()


                Else

                    UgRates.DataSource = dtcr
                    Call Gridsettings()
                End If
                ' Selects the first period row after loading when the grid has any rows.
                If ugPeriodDetails.Rows.Count > 0 Then
                    ugPeriodDetails.Rows(0).Selected = True
                End If
                blnformkeypress = False
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The column indices follow the select order of the rate-sheet query: 0 is RateSheetId, which
    ''' is hidden, and then market, code, description, start date and end date. Calling this before
    ''' UgRates is bound would fail on the column lookups.
    ''' </summary>
    Private Sub Gridsettings()
        UgRates.DisplayLayout.Bands(0).Columns(0).Hidden = True
        UgRates.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Market"
        UgRates.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Rate Code"
        UgRates.DisplayLayout.Bands(0).Columns(3).Header.Caption = "RateSheet Description"
        UgRates.DisplayLayout.Bands(0).Columns(3).Width = 250
        UgRates.DisplayLayout.Bands(0).Columns(4).Header.Caption = "From Date"
        UgRates.DisplayLayout.Bands(0).Columns(5).Header.Caption = "End Date"
    End Sub

    ''' <summary>
    ''' Writes the text to the first status-bar panel; the ByRef argument is never modified.
    ''' </summary>
    Public Sub StatusBarMessage(ByRef Msg As String)

        StatusBar.Panels(0).Text = Msg
    End Sub

    ''' <summary>
    ''' A resort has to be chosen before periods can be opened. The dialog opens only when the
    ''' double-clicked row is selected: in Edit mode with i reset to 0 when the grid has rows, and
    ''' in New mode otherwise.
    ''' </summary>
    Private Sub Open_PeriodsEntry(ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs)
        Try
            If CboResortList.SelectedIndex <= -1 Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Select Resort Name", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.INFORMATION)
                CboResortList.Focus()
                Exit Sub
            End If

            If e.Row.Selected Then
                If ugPeriodDetails.Rows.Count > 0 Then
                    objfrmperiods.Tag = "Edit"
                    objfrmperiods.i = 0
                    Call objfrmperiods.ShowDialog()
                Else
                    objfrmperiods.Tag = "New"
                    Call objfrmperiods.ShowDialog()
                End If
            End If

        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
End Class
