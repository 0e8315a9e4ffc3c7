' Picks and launches reports for the reservation reporting form. The OK button handler checks the
' selection and creates new viewer, spreadsheet and chart controls. It then routes on the selected
' report's label, either to the chart, grid and occupancy helpers or to ReportSelectedTest.
' ReportSelectedTest turns the label and the checked option buttons into a Crystal .rpt path in
' the shared strReportName field, then calls Showreport. LoadReportTest binds a report that has
' rows to a viewer and otherwise removes the tab opened for it. The tab menu handlers close viewer
' tabs, and Generatevoucherno works out the next voucher number from reservationheader.
Option Strict Off
Option Explicit On

Imports CommonModule.basResCommon
Imports CommonModule
Imports System.Configuration.ConfigurationSettings
Imports System.Math

Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTree
Imports System.Data.SqlClient
Imports System.Data
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinToolbars
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmReport
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Returns the next voucher number. The prefixneeded flag of interface 1806 picks the format:
    ''' either a year-suffixed number, or a company prefix followed by a running number.
    ''' </summary>
    Private Function Generatevoucherno() As String
        Dim dtrgenvoucher As SqlClient.SqlDataReader
        Dim strvoucherno, P_strprefix As String
        Dim L_strSQLQuery As String

        ' isnull turns a missing flag into 0, so a null setting takes the year-suffix branch
        ' below.
        dtrgenvoucher = objclsres.fnReturnRecordset("select isnull(prefixneeded,0) prefixneeded from interfaces where  interfaceid = " & 1806)
        If Not CBool(dtrgenvoucher.GetValue(0)) Then
            dtrgenvoucher.Close()
            ' The last three characters of each voucher (a slash and the two-digit year of
            ' GdtProcessdate) are cut off, and the rest is read as an integer. For example, 7/yy
            ' and 41/yy give max 41, so the result is 42/yy. With no matching vouchers, isnull
            ' gives 0 and the first voucher is 1/yy. The IsNumeric filter keeps non-numeric stems
            ' out of the cast.
            strvoucherno = objclsres.fnReturnField("select   cast( isnull(max(cast(rtrim(left(voucherno,len(voucherno)-3)) as int )),0) + 1  as varchar(10)) + '/" & Format(GdtProcessdate, "yy") & "' " & _
                                                    "from reservationheader  " & _
                                                    "where voucherno is not null and IsNumeric(RTrim(Left(voucherno, Len(voucherno) - 3))) = 1  " & _
                                                    "and voucherno like '%" & Format(GdtProcessdate, "yy") & "' ")
        Else
            dtrgenvoucher.Close()
            ' Reads this company's prefix for interface 1806. If there is no row, P_strprefix
            ' stays Nothing, Len gives 0, and the whole voucherNo is treated as the number.
            dtrgenvoucher = objclsres.fnReturnRecordset("SELECT Prefix FROM Prefix WHERE CompanyID = " & CStr(Gintcompanyid) & " AND InterfaceID = 1806 ")
            If dtrgenvoucher.HasRows Then
                P_strprefix = dtrgenvoucher("Prefix") & ""
            End If
            dtrgenvoucher.Close()
            ' Takes the highest numeric tail after the prefix among this company's vouchers that
            ' start with the prefix. For example, with prefix RV and vouchers RV9 and RV15,
            ' right(voucherNo, len-2) gives 9 and 15, so the max is 15. Rows whose tail is not
            ' numeric are filtered out.
            L_strSQLQuery = "SELECT isnull(max(convert(int,right(voucherNo, " & _
                                " len(voucherNo)-" & Len(P_strprefix) & "))),0) FROM reservationheader " & _
                                " WHERE voucherNo like '" & Trim(P_strprefix) & "%'" & _
                                " and CompanyID = " & Gintcompanyid & _
                                " and isnumeric(right(voucherNo,len(voucherNo)-" & Len(P_strprefix) & ")) = 1 "
            strvoucherno = objclsres.fnReturnField(L_strSQLQuery)
            ' A result of "0" means no earlier voucher carries this prefix, so numbering starts at
            ' 1. Option Strict Off lets the integer go straight into the string.
            If strvoucherno = "0" Then
                strvoucherno = 1
            Else
                ' Continuing the RV example, Val("15") + 1 gives 16, and the prefix is added back
                ' below to make RV16.
                strvoucherno = Val(strvoucherno) + 1
            End If
            strvoucherno = P_strprefix & strvoucherno
        End If
        Return strvoucherno
    End Function

#Region "Viewer Tabs"


    ''' <summary>
    ''' A right click on the viewer tab strip opens the tab context menu at the pointer position.
    ''' </summary>
    Private Sub UtabReportViewer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UtabReportViewer.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            TabMenu.Show(Me.UtabReportViewer, e.X, e.Y)
        End If
    End Sub
    Private Sub TSClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSClose.Click
        Me.UtabReportViewer.Tabs.Remove(Me.UtabReportViewer.SelectedTab)
    End Sub
    ''' <summary>
    ''' Keeps only the selected tab. While the scan index is 0, the first tab is removed until the
    ''' selected tab moves to index 0. The index then moves to 1, and the tab after the selected one
    ''' is removed until one tab is left. For example, with tabs A, B (selected) and C, A is
    ''' removed, then C is removed.
    ''' </summary>
    Private Sub TSCloseOthers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSCloseOthers.Click
        Dim i As Integer = 0
        Do While Me.UtabReportViewer.Tabs.Count > 1
            If Me.UtabReportViewer.Tabs.Item(i).Key = Me.UtabReportViewer.SelectedTab.Key Then
                i = 1
            Else
                Me.UtabReportViewer.Tabs.RemoveAt(i)
            End If
        Loop
    End Sub
    Private Sub TSCloseAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSCloseAll.Click
        Me.UtabReportViewer.Tabs.Clear()
    End Sub

#End Region

#Region "Selection of Report"
    ''' <summary>
    ''' Maps the selected report label in strselectedtext, together with the checked options, to an
    ''' .rpt file under Reports\&lt;template folder&gt;, stores it in strReportName, and calls
    ''' Showreport with the given viewer. Many labels end in a trailing space, and must match
    ''' exactly.
    ''' </summary>
    Private Sub ReportSelectedTest(ByVal Objrptvw As CrystalDecisions.Windows.Forms.CrystalReportViewer)
        Dim Dirpath As String
        Dim blnsep As Boolean
        Dim Reportpath As String
        Dirpath = (My.Application.Info.DirectoryPath & "\Reports\")
        ' The template folder is the company's ReportTemplate setting, so each company can keep
        ' its own set of report files with the same names.
        Reportpath = Dirpath & objclsres.fnReturnField("select distinct(ReportTemplate) from Settings where companyid=" & Gintcompanyid)
        Select Case strselectedtext
            Case "Accounts & Airport Remarks"
                strReportName = Reportpath & "\rptResAccRemarks.rpt"
                Showreport(Objrptvw)
            Case "Audit Reports"
                strReportName = Reportpath & "\rptUserActivity.rpt"
                Showreport(Objrptvw)
            Case "Arrival Forecast"
                ' The If blocks below run in order, and each one can overwrite strReportName, so
                ' the last matching option wins. For example, with optResort and ChkOneResort
                ' checked, the first block sets rptArrivalforecastRoom, and the resort block then
                ' replaces it with rptArrivalforecast_Single.
                If optAll.Checked = False Then
                    strReportName = Reportpath & "\rptArrivalforecastRoom.rpt"
                ElseIf ChkOneResort.Checked = True Then
                    strReportName = Reportpath & "\rptArrivalForecastdt_Single.rpt"
                Else
                    strReportName = Reportpath & "\rptArrivalForecastdt.rpt"
                End If
                If optResort.Checked = True Then
                    If ChkOneResort.Checked = True Then
                        strReportName = Reportpath & "\rptArrivalforecast_Single.rpt"
                    Else
                        strReportName = Reportpath & "\rptArrivalforecast.rpt"
                    End If
                End If
                ' A tour operator grouping with reference numbers ignores the single-resort
                ' checkbox.
                If optTO.Checked = True And ChkTOwithRefNo.Checked = True Then
                    strReportName = Reportpath & "\rptArrivalForecasttowithrefNo.rpt"
                ElseIf optTO.Checked = True Then
                    If ChkOneResort.Checked = True Then
                        strReportName = Reportpath & "\rptArrivalForecastto_Single.rpt"
                    Else
                        strReportName = Reportpath & "\rptArrivalForecastto.rpt"
                    End If
                End If
                If optFlight.Checked = True Then
                    If ChkOneResort.Checked = True Then
                        strReportName = Reportpath & "\rptArrivalForecastflt_Single.rpt"
                    Else
                        strReportName = Reportpath & "\rptArrivalForecastflt.rpt"
                    End If
                End If
                If optMpwise.Checked Then
                    strReportName = Reportpath & "\rptbookingMpwise.rpt"
                End If
                If optPayment.Checked Then
                    strReportName = Reportpath & "\rptArrivalForecastPmode.rpt"
                End If
                Showreport(Objrptvw)
            Case "Arrival Statistics"
                If optArrTo.Checked = True Then
                    If optSummary.Checked Then
                        strReportName = Reportpath & "\rptTowiseArrival.rpt"
                    Else
                        strReportName = Reportpath & "\rptToArrivaldetail.rpt"
                    End If
                ElseIf optArrDate.Checked = True Then
                    strReportName = Reportpath & "\rptDatewiseArrivals.rpt"
                ElseIf optArrResort.Checked = True Then
                    If optSummary.Checked Then
                        strReportName = Reportpath & "\rptResortArrivals.rpt"
                    Else
                        ' The detailed resort breakdown uses the company's sepPaxEntry setting to
                        ' choose the layout that includes per-pax details.
                        blnsep = objclsres.fnReturnField("select sepPaxEntry from settings where companyid=" & Gintcompanyid)
                        If blnsep = True Then
                            strReportName = Reportpath & "\rptresortArrivaldetailwithPax.rpt"
                        Else
                            strReportName = Reportpath & "\rptresortArrivaldetail.rpt"
                        End If
                    End If
                End If
                Showreport(Objrptvw)
            ' If none of the tested options is checked, strReportName keeps whatever value it held
            ' before, and Showreport is still called. The same applies to the other cases that
            ' have no Else.
            Case "Scheduled Arrival "
                If optTO.Checked = True Then
                    strReportName = Reportpath & "\rptScheduledArrivalTO.rpt"
                End If
                If optMpwise.Checked = True Then
                    strReportName = Reportpath & "\rptShdArrMpwise.rpt"
                End If
                If optResort.Checked = True Then
                    If ChkOneResort.Checked = True Then
                        strReportName = Reportpath & "\rptScheduledArrival_Single.rpt"
                    Else
                        strReportName = Reportpath & "\rptScheduledArrival.rpt"
                    End If
                End If
                If optFlight.Checked = True Then
                    If ChkOneResort.Checked = True Then
                        strReportName = Reportpath & "\rptScheduledArrivalflt_Single.rpt"
                    Else
                        strReportName = Reportpath & "\rptScheduledArrivalflt.rpt"
                    End If
                End If
                Showreport(Objrptvw)
            Case "Nationality Wise Arrival "
                If optSummary.Checked Then
                    strReportName = Reportpath & "\rptArrivalforecastCountrywise.rpt"
                End If
                If optDetailed.Checked Then
                    strReportName = Reportpath & "\rptArrivalforecastNationalityWise.rpt"
                End If
                Showreport(Objrptvw)
            Case "Departure Forecast "
                If optResort.Checked = True Then
                    strReportName = Reportpath & "\rptDepForecast.rpt"
                End If
                If optTO.Checked = True Then
                    strReportName = Reportpath & "\rptDepForecastTo.rpt"
                End If
                If optFlight.Checked = True Then
                    strReportName = Reportpath & "\rptDepForecastflt.rpt"
                End If
                If optAll.Checked = True Then
                    strReportName = Reportpath & "\rptDepForecastdt.rpt"
                End If
                If optMpwise.Checked Then
                    strReportName = Reportpath & "\rptbookingMpwiseDept.rpt"
                End If
                Showreport(Objrptvw)

            Case "Scheduled Departure "
                If optResort.Checked = True Then
                    strReportName = Reportpath & "\rptScheduledDep.rpt"
                End If
                If optTO.Checked = True Then
                    strReportName = Reportpath & "\rptScheduledDepTo.rpt"
                End If
                If optFlight.Checked = True Then
                    strReportName = Reportpath & "\rptScheduledDepflt.rpt"
                End If
                If optMpwise.Checked Then
                    strReportName = Reportpath & "\rptShdDepMpWise.rpt"
                End If
                Showreport(Objrptvw)


            Case "Bookings "
                If optSummary.Checked = True Then
                    strReportName = Reportpath & "\rptbooking.rpt"
                Else
                    strReportName = Reportpath & "\rptbookingResdateWise.rpt"
                End If
                Showreport(Objrptvw)
            Case "Confirmed "
                strReportName = Reportpath & "\rptconfirmbooking.rpt"
                Showreport(Objrptvw)
            Case "Cancelled "
                If optSummary.Checked = True Then
                    strReportName = Reportpath & "\rptCancelledbooking.rpt"
                Else
                    strReportName = Reportpath & "\rptCancelledbookingcxldate.rpt"
                End If

                Showreport(Objrptvw)
            Case "NoShow "
                ' No-show uses the same template as the summary cancelled-bookings report.
                strReportName = Reportpath & "\rptCancelledbooking.rpt"
                Showreport(Objrptvw)
            Case "UnConfirmed "
                strReportName = Reportpath & "\rptbookingonRequest.rpt"
                Showreport(Objrptvw)
            Case "Rooming List "
                strReportName = Reportpath & "\rptRoominglist.rpt"
                Showreport(Objrptvw)
            Case "Resort Request "
                strReportName = Reportpath & "\rptresortRequest.rpt"
                Showreport(Objrptvw)
            Case "Tour Operator Check list "
                strReportName = Reportpath & "\rptToChecklist.rpt"
                Showreport(Objrptvw)
            Case "Operator Confirmation "
                strReportName = Reportpath & "\rptToreply.rpt"
                Showreport(Objrptvw)
            ' Both client arrival labels share the same templates. chkAllCategory chooses between
            ' the full layout and the layout without accommodation, for each grouping option.
            Case "Client Arrival Forecast", "Client Scheduled Arrival"
                If optResort.Checked = True Then
                    If chkAllCategory.Checked Then
                        strReportName = Reportpath & "\rptClientArrivalRes.rpt"
                    Else
                        strReportName = Reportpath & "\rptClientArrivalRes_WithoutAccommodation.rpt"
                    End If
                End If
                If optTO.Checked = True Then
                    If chkAllCategory.Checked Then
                        strReportName = Reportpath & "\rptClientArrivalTo.rpt"
                    Else
                        strReportName = Reportpath & "\rptClientArrivalTo_Without Accommodation.rpt"
                    End If
                End If

                ' Marks a client arrival run in the shared flag. btnOK_Click clears this flag at
                ' the start of every run.
                blclientArrival = True
                If optFlight.Checked = True Then
                    If chkAllCategory.Checked Then
                        strReportName = Reportpath & "\rptClientArrivalFlt.rpt"
                    Else
                        strReportName = Reportpath & "\rptClientArrivalFlt_WithoutAccommodation.rpt"
                    End If
                End If

                If optAll.Checked Then
                    If chkAllCategory.Checked Then
                        strReportName = Reportpath & "\rptClientArrival.rpt"
                    Else
                        strReportName = Reportpath & "\rptClientArrival_WithoutAccommodation.rpt"
                    End If
                End If
                Showreport(Objrptvw)
            Case "Client Departure Forecast", "Client Scheduled Departure"
                If optResort.Checked = True Then
                    If chkAllCategory.Checked Then
                        strReportName = Reportpath & "\rptClientdepartureRes.rpt"
                    Else
                        strReportName = Reportpath & "\rptClientdepartureRes_WithoutAccommodation.rpt"
                    End If
                End If
                If optTO.Checked = True Then

                    If chkAllCategory.Checked Then
                        strReportName = Reportpath & "\rptClientdepartureTo.rpt"
                    Else
                        strReportName = Reportpath & "\rptClientdepartureto_WithoutAccommmodation.rpt"
                    End If

                End If

                If optFlight.Checked = True Then
                    If chkAllCategory.Checked Then
                        strReportName = Reportpath & "\rptClientdepartureFlt.rpt"
                    Else
                        strReportName = Reportpath & "\rptClientdepartureflt_WithoutAccommodation.rpt"
                    End If
                End If

                If optAll.Checked = True Then
                    If chkAllCategory.Checked Then
                        strReportName = Reportpath & "\rptClientdeparture.rpt"
                    Else
                        strReportName = Reportpath & "\rptClientdeparture_WithoutAccommodation.rpt"
                    End If
                End If
                Showreport(Objrptvw)
            Case "Resort "
                strReportName = Reportpath & "\rptResortContract.rpt"
                Showreport(Objrptvw)
            Case "Tour Operator "
                strReportName = Reportpath & "\rptTOContract.rpt"
                Showreport(Objrptvw)
            Case "Occupancy Report "
                strReportName = Reportpath & "\rptOccupancyReport.rpt"
                Showreport(Objrptvw)
            Case "Occupancy Status "
                strReportName = Reportpath & "\rptOccupancy.rpt"
                Showreport(Objrptvw)
            Case "Nationality Wise Occupancy "
                strReportName = Reportpath & "\rptOccupancyNatioanlitywise.rpt"
                Showreport(Objrptvw)
            Case "Room Category Status Resort wise "
                strReportName = Reportpath & "\rptResortRoomcategorystatus.rpt"
                Showreport(Objrptvw)
            Case "Occupancy Analysis "
                strReportName = Reportpath & "\rptToOccupancyMonthly.rpt"
                Showreport(Objrptvw)
            ' All four rate and special-offer labels are shown through the single rptRates
            ' template.
            Case "Resort Rates", "T/O Rates", "Special Offer from Resort", "Special Offer to Operator"
                strReportName = Reportpath & "\rptRates.rpt"
                Showreport(Objrptvw)
            Case "Resort Profile "
                strReportName = Reportpath & "\rptResortlist.rpt"
                Showreport(Objrptvw)
            Case "Tour Operator Profile "
                strReportName = Reportpath & "\rptTolist.rpt"
                Showreport(Objrptvw)
            Case "Ticket Handling Departure List "
                ' Per-grouping ticket handling layouts are used only when blnTicketing is set.
                ' Otherwise the plain departure list is always used.
                If blnTicketing Then
                    If optAll.Checked Then
                        strReportName = Reportpath & "\rptTickethandDept.rpt"
                    ElseIf optResort.Checked Then
                        strReportName = Reportpath & "\rptTickethandDeptResort.rpt"
                    ElseIf optTO.Checked Then
                        strReportName = Reportpath & "\rptTickethandDeptTo.rpt"
                    ElseIf optFlight.Checked Then
                        strReportName = Reportpath & "\rptTickethandDeptflt.rpt"
                    End If
                Else
                    strReportName = Reportpath & "\rptTickethandDept.rpt"
                End If


                Showreport(Objrptvw)
            Case "Reservations not Billed "
                strReportName = Reportpath & "\rtpReservationsNotbilled.rpt"
                Showreport(Objrptvw)
            Case "Reservations not Invoiced "
                strReportName = Reportpath & "\rtpReservationsNotInvoiced.rpt"
                Showreport(Objrptvw)
            Case "Stop Sales Report "
                strReportName = Reportpath & "\rptStopSales.rpt"
                Showreport(Objrptvw)
            Case "Tour Operator Age Analysis "
                strReportName = Reportpath & "\rptToPerformance.rpt"
                Showreport(Objrptvw)
            Case "Resort Age Analysis "
                strReportName = Reportpath & "\rptResortPerformance.rpt"
                Showreport(Objrptvw)
            Case "Reservation Status"
                ' Showreport is called inside each branch, so nothing is shown when none of the
                ' three status options is checked.
                If optConfirm.Checked Then
                    strReportName = Reportpath & "\rptConfirmed.rpt"
                    Showreport(Objrptvw)
                End If
                If optReq.Checked Then
                    strReportName = Reportpath & "\rptRequest.rpt"
                    Showreport(Objrptvw)
                End If
                If optWait.Checked Then
                    strReportName = Reportpath & "\rptWaitList.rpt"
                    Showreport(Objrptvw)
                End If
            Case "SalesPerson Sales Amount "
                strReportName = Reportpath & "\rptsalespersonsalesamount.rpt"
                Showreport(Objrptvw)
            Case "SalesPerson Reservation Count "
                strReportName = Reportpath & "\rptsalespersonreservationcount.rpt"
                Showreport(Objrptvw)
            Case "Unable to Confirm"

                ' IntFlagUnable records which grouping was chosen, set alongside the template.
                ' Resort is 1, tour operator is 2, and by date is the fallback, 3.
                If optArrResort.Checked Then
                    strReportName = Reportpath & "\rptUnabletoConfirmbooking.rpt"
                    IntFlagUnable = 1
                ElseIf optArrTo.Checked Then
                    strReportName = Reportpath & "\rptUnabletoConfirmbookingAgent.rpt"
                    IntFlagUnable = 2
                Else
                    strReportName = Reportpath & "\rptUnabletoConfirmbookingDate.rpt"
                    IntFlagUnable = 3
                End If
                Showreport(Objrptvw)
            Case "Vouchers "
                ' Vouchers do not use the Reports\template folder. Their folder is the application
                ' directory plus up to 25 characters of the company's voucherpath setting,
                ' starting at the eighth character.
                Dirpath = My.Application.Info.DirectoryPath
                Dim strvoucherPath As String

                strvoucherPath = objclsres.fnReturnField("select voucherpath from settings where companyid=" & Gintcompanyid)
                Dirpath = My.Application.Info.DirectoryPath & Mid(strvoucherPath, 8, 25)


                ' Nothing is opened until at least one reservation is listed for voucher printing.
                ' The method exits here before any report path is set.
                If lvwVoucher.Items.Count = 0 Then
                    CaldanixMessageBox.CaldanixMsgBox.Show("Select reservations", GstrMsgboxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information)
                    Exit Sub
                End If
                Dim dtrNoofVouchers As SqlDataReader
                ' The noofvouchers setting picks the 1-, 2- or 3-copy voucher layout. Any other
                ' value, or a missing settings row, falls back to rptVouchers.rpt.
                dtrNoofVouchers = objclsres.fnReturnRecordset(" Select noofvouchers from settings where companyid=" & Gintcompanyid)
                If dtrNoofVouchers.HasRows Then
                    If dtrNoofVouchers.GetValue(0) = 1 Then
                        strReportName = Dirpath & "\rptVouchers.rpt"
                    ElseIf dtrNoofVouchers.GetValue(0) = 2 Then
                        strReportName = Dirpath & "\rptVouchers2.rpt"
                    ElseIf dtrNoofVouchers.GetValue(0) = 3 Then
                        strReportName = Dirpath & "\rptVouchers3.rpt"
                    Else
                        strReportName = Dirpath & "\rptVouchers.rpt"
                    End If
                Else
                    strReportName = Dirpath & "\rptVouchers.rpt"
                End If
                dtrNoofVouchers.Close()

                ' If the chosen layout file does not exist in the voucher folder, rptVouchers.rpt
                ' is used instead.
                If Dir(strReportName) = "" Then
                    strReportName = Dirpath & "\rptVouchers.rpt"
                End If
                Showreport(Objrptvw)
        End Select
    End Sub


#End Region

#Region "Function LoadReport()  "
    'Description : Function to check and print the reports

    Sub LoadReportTest(ByVal objrpt As CrystalDecisions.Windows.Forms.CrystalReportViewer)
        ' A report with no rows shows a message and removes the tab that was opened for it. In
        ' both cases the two dock panes are pinned and pane 1 is reopened, so the selection panel
        ' stays visible.
        If objReport.Rows.Count > 0 Then
            objrpt.ReportSource = objReport
            ' The formatted viewer is assigned only to the local ByVal parameter. The caller keeps
            ' its own reference.
            objrpt = crystalvwerformat.formatviewer.format(objrpt)
            UDockManager.ControlPanes(0).Pinned = True
            UDockManager.ControlPanes(1).Pinned = True
            UDockManager.ControlPanes(1).Closed = False

        Else
            CaldanixMessageBox.CaldanixMsgBox.Show("No Data To Print", GstrMsgboxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information)
            UtabReportViewer.Tabs.Remove(UtabReportViewer.SelectedTab)
            UDockManager.ControlPanes(0).Pinned = True
            UDockManager.ControlPanes(1).Pinned = True
            UDockManager.ControlPanes(1).Closed = False
        End If
    End Sub
#End Region


    ''' <summary>
    ''' Runs the selected report. It first checks the inputs, then creates new output controls and
    ''' sends the work to the handler that matches the report label.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Cleared on every run, so only the client arrival case in ReportSelectedTest turns it
        ' back on.
        blclientArrival = False
        ' Operator Confirmation needs a tour operator. Without one, the viewer tabs are hidden and
        ' cleared, and focus returns to the combo box. The cursor has not yet been changed at this
        ' point.
        If cboTouroperator.SelectedIndex = -1 And strselectedtext = "Operator Confirmation " Then
            CaldanixMessageBox.CaldanixMsgBox.Show("Select Tour Operator", GstrMsgboxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information)
            UtabReportViewer.Visible = False
            UtabReportViewer.Tabs.Clear()
            cboTouroperator.Focus()
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' The date range is checked only when both date pickers are shown, so reports without a
        ' date range skip this check.
        If dtpFrom.Visible = True And dtpTo.Visible = True Then
            If dtpFrom.Value > dtpTo.Value Then
                CaldanixMessageBox.CaldanixMsgBox.Show("From Date should be less than to date ", GstrMsgboxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

        End If


        ' The client arrival and departure keys always check the date order, even when the pickers
        ' are hidden.
        Select Case strselectedKey
            Case "cClientArrival", "CClientDeparture"


                If dtpFrom.Value > dtpTo.Value Then
                    CaldanixMessageBox.CaldanixMsgBox.Show("From Date should be less than to date ", GstrMsgboxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
        End Select

        blntouroprator = False

        ' Each run gets a new report viewer, spreadsheet and chart, so an earlier tab keeps its
        ' own control. The viewer's group tree, drill-down and refresh features are turned off.
        rptVw = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        axExcel = New AxOWC10.AxSpreadsheet
        UChart = New Infragistics.Win.UltraWinChart.UltraChart
        rptVw.ShowGroupTreeButton = False
        rptVw.EnableDrillDown = False
        rptVw.DisplayGroupTree = False
        rptVw.ShowRefreshButton = False
        UtabReportViewer.Visible = True
        CreateReportObject()
        SetTabImage()

        ' Chart, spreadsheet and occupancy labels go to their own helpers. Every other label goes
        ' to ReportSelectedTest, which shows the result in the new Crystal viewer.
        Select Case strselectedtext

            Case "Occupancy Analysis Graph", "Occupancy Analysis Graph T/O Wise", "Room Nights Analysis Graph Resort Wise", "Room Nights Analysis Graph T/O Wise"
                ShowOccupancyChart(UChart)

            Case "Sum of Pax Arrivals by T/O", "Sum of Pax Arrivals by Resort", "Reservation Count by T/O", "Reservation Count by Resort"
                Showgraph(UChart)

            Case "Room Category Status T/O wise ", "Room Status Operator wise ", "Room Status Resort wise "
                ExcelReport(axExcel)

            Case "Occupancy Forecast Resort wise ", "Occupancy forecast Tour Operator wise "
                OccupancyTOWise()

            Case "Company Room Status "
                OccupancyResortWise()

            Case Else
                ReportSelectedTest(rptVw)
        End Select
        ' The cursor is restored only here and on the validation exits above. The early Operator
        ' Confirmation exit returns before the cursor is changed.
        Me.Cursor = Cursors.Default
        GroupBox1.Visible = True


    End Sub
End Class
