' Maps the report key in strselectedKey to a Crystal Reports .rpt file in the Reports folder
' beside the running executable, then displays it through showReport. Most branches read the
' form's option buttons and check boxes to choose between variants of one report. Each branch that
' shows a report writes the full path into the shared strReportName field before calling
' showReport. CheckEntries uses the same key to check required combo boxes and date ranges, shows
' a message, and moves focus to the field that needs correcting. Option Strict Off permits late
' binding and implicit narrowing conversions throughout the class.
Option Strict Off

Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class Reports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds each path as My.Application.Info.DirectoryPath plus a relative "\Reports\..." file
    ''' name, so the .rpt files must be deployed in a Reports subfolder of the application
    ''' directory.
    ''' </summary>
    Private Sub ReportSelected()
        ' Only one Case runs for a given key, so a key listed in an earlier Case is never handled
        ' by a later Case with the same text.
        Select Case strselectedKey
            Case "cResortRoomCatstatus"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptResortRoomcategorystatus.rpt"
                showReport()
            Case "cResortOccupancyRc", "cToOccupancyRc"
            Case "cResortRoomstatus", "cToRoomstatus", "cCompRoomstatus"
            Case "cResortRequest"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptResortRequest.rpt"
                showReport()
            Case "cToConfirm"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptToreply.rpt"
                showReport()
            Case "cToConfirm"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptToreply.rpt"
                showReport()
            Case "cShdArr"
                ' The option checks are separate If blocks, not an ElseIf chain, so if several are
                ' checked the last match wins. If none of the four is checked, strReportName keeps
                ' the value it had before this call, and showReport still runs with it.
                If optResort.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptScheduledArrival.rpt"
                End If
                If optTO.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptScheduledArrivalTO.rpt"
                End If
                If optFlight.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptScheduledArrivalflt.rpt"
                End If
                If optMpwise.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptbookingMpwise.rpt"
                End If
                ' Runs whether or not an option matched.
                showReport()
            Case "cShdDep"
                If optResort.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptScheduledDep.rpt"
                End If
                If optTO.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptScheduledDepTo.rpt"
                End If

                If optFlight.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptScheduledDepflt.rpt"
                End If
                If optMpwise.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptbookingMpwiseDept.rpt"
                End If
                showReport()
            Case "cArrivalForecast"
                ' Sets a default first: the room-wise forecast when optAll is unchecked, the
                ' date-wise one when it is checked. Any later matching option then overwrites it.
                ' Example: optAll unchecked, optTO and ChkTOwithRefNo checked gives
                ' rptArrivalforecastRoom, then rptArrivalForecasttowithrefNo, and the second path
                ' is the one shown.
                If optAll.Checked = False Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptArrivalforecastRoom.rpt"
                Else
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptArrivalForecastdt.rpt"
                End If
                If optResort.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptArrivalforecast.rpt"
                End If
                ' The reference-number variant is used only when both optTO and ChkTOwithRefNo are
                ' checked. With optTO alone, the Else branch picks the plain tour-operator
                ' forecast.
                If optTO.Checked = True And ChkTOwithRefNo.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptArrivalForecasttowithrefNo.rpt"
                Else
                    If optTO.Checked = True Then
                        strReportName = My.Application.Info.DirectoryPath & "\Reports\rptArrivalForecastto.rpt"
                    End If
                End If
                If optFlight.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptArrivalForecastflt.rpt"
                End If
                If optMpwise.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptbookingMpwise.rpt"
                End If
                ' Payment mode is tested last among the forecast options, so it overrides every
                ' earlier choice when checked.
                If optPayment.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptArrivalForecastPmode.rpt"
                End If

                showReport()
            ' Both the actual and the scheduled client arrival keys use the same set of report
            ' files. The choice depends only on which grouping option is checked, and optAll is
            ' tested last.
            Case "cClientArrival", "cClientShdArrival"
                If optResort.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\reports\rptClientArrivalRes.rpt"
                End If
                If optTO.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\reports\rptClientArrivalTo.rpt"
                End If
                If optFlight.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptClientArrivalFlt.rpt"
                End If
                If optAll.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptClientArrival.rpt"
                End If
                showReport()
            ' Mirrors the client arrival branch with departure report files, under two keys
            ' spelled with a capital C.
            Case "CClientDeparture", "CClientShdDeparture"
                If optResort.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\reports\rptClientdepartureRes.rpt"
                End If
                If optTO.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\reports\rptClientdepartureTo.rpt"
                End If
                If optFlight.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptClientdepartureFlt.rpt"
                End If
                If optAll.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptClientdeparture.rpt"
                End If
                showReport()

            ' optAll and optMpwise are tested after the resort, tour-operator and flight options,
            ' so either of them takes precedence when checked alongside another option.
            Case "cDepartureForecast"
                If optResort.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptDepForecast.rpt"
                End If
                If optTO.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptDepForecastTo.rpt"
                End If

                If optFlight.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptDepForecastflt.rpt"
                End If
                If optAll.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptDepForecastdt.rpt"
                End If
                If optMpwise.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptbookingMpwiseDept.rpt"
                End If
                showReport()
            Case "cBookings"
                ' Any state other than optSummary checked, including no option checked, picks the
                ' reservation-date-wise booking report.
                If optSummary.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptbooking.rpt"
                Else
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptbookingResdateWise.rpt"
                End If

                showReport()
            Case "cConfirm"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptconfirmbooking.rpt"
                showReport()
            Case "cCancel"
                ' Like bookings, the summary option selects the summary report. Otherwise the
                ' report ordered by cancellation date is used.
                If optSummary.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptCancelledbooking.rpt"
                Else
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptCancelledbookingcxldate.rpt"
                End If

                showReport()
            Case "cUnconfirm"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptbookingonRequest.rpt"
                showReport()
            Case "cResortContract"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptResortContract.rpt"
                showReport()
            Case "cToContract"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptTOContract.rpt"
                showReport()
            ' Four rate keys all open the same rptRates.rpt file. Nothing here tells them apart.
            Case "CrRate", "CTorate", "cToSpRate", "CrSprate"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptRates.rpt"
                showReport()
            Case "COccpStat"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptOccupancy.rpt"
                showReport()
            Case "cRooming"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptRoominglist.rpt"
                showReport()
            Case "cToProfile"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptTolist.rpt"
                showReport()
            Case "cResortProfile"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptResortlist.rpt"
                showReport()
            Case "cArrNation"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptArrivalforecastCountrywise.rpt"
                showReport()
            Case "cOccpNation"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptOccupancyNatioanlitywise.rpt"
                showReport()
            Case "carrStat"
                ' Uses an ElseIf chain, so only the first checked grouping among tour operator,
                ' date and resort is used. Tour-operator and resort groupings each split into
                ' summary and detail through optSummary. Date grouping has a single report.
                If optArrTo.Checked = True Then
                    If optSummary.Checked = True Then
                        strReportName = My.Application.Info.DirectoryPath & "\Reports\rptTowiseArrival.rpt"
                    Else
                        strReportName = My.Application.Info.DirectoryPath & "\Reports\rptToArrivaldetail.rpt"
                    End If
                ElseIf optArrDate.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptDatewiseArrivals.rpt"
                ElseIf optArrResort.Checked = True Then
                    If optSummary.Checked = True Then
                        strReportName = My.Application.Info.DirectoryPath & "\Reports\rptResortArrivals.rpt"
                    Else
                        strReportName = My.Application.Info.DirectoryPath & "\Reports\rptresortArrivaldetail.rpt"
                    End If
                End If
                ' Still called when none of the three grouping options is checked, in which case
                ' strReportName is left as before.
                showReport()
            Case "CTicketDepList"
                ' When blnTicketing is False the grouping options are ignored and the general
                ' departure list is always used. When it is True, the nested Else blocks give
                ' priority All, then Resort, then TO, then Flight, and the first checked one
                ' decides.
                If blnTicketing = True Then
                    If optAll.Checked = True Then
                        strReportName = My.Application.Info.DirectoryPath & "\Reports\rptTickethandDept.rpt"
                    Else
                        If optResort.Checked = True Then
                            strReportName = My.Application.Info.DirectoryPath & "\Reports\rptTickethandDeptResort.rpt"
                        Else
                            If optTO.Checked = True Then
                                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptTickethandDeptTo.rpt"
                            Else
                                If optFlight.Checked = True Then
                                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptTickethandDeptflt.rpt"
                                End If
                            End If
                        End If
                    End If
                Else
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptTickethandDept.rpt"
                End If
                showReport()
            Case "CTicketArrList"
                ' Same priority scheme as the ticketing departure list, applied to the arrival
                ' list files.
                If blnTicketing = True Then
                    If optAll.Checked = True Then
                        strReportName = My.Application.Info.DirectoryPath & "\Reports\rptTickethandArrivallist.rpt"
                    Else
                        If optResort.Checked = True Then
                            strReportName = My.Application.Info.DirectoryPath & "\Reports\rptTickethandArrivallistResort.rpt"
                        Else
                            If optTO.Checked = True Then
                                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptTickethandArrivallistto.rpt"
                            Else
                                If optFlight.Checked = True Then
                                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptTickethandArrivallistflt.rpt"
                                End If
                            End If
                        End If
                    End If
                Else
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptTickethandArrivallist.rpt"
                End If
                showReport()
            Case "CTicketArrList"

                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptTickethandDept.rpt"
                showReport()
            Case "CResNotBilled"
                ' The file name begins with "rtp" rather than "rpt", and it must match the
                ' deployed file exactly as written.
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rtpReservationsNotbilled.rpt"
                showReport()
            Case "cStopSales"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptStopSales.rpt"
                showReport()
            Case "cOccupRpt"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptOccupancyReport.rpt"
                showReport()
            Case "CTOCompRep"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptTOComparison.rpt"
                showReport()
            Case "ctolist"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptToChecklist.rpt"
                showReport()
            Case "cMonthOccupancy"
                ' Compares the full DateTime values of the two pickers, so equal dates pass.
                ' Either failure leaves the method through Exit Sub before any report path is set.
                If dtpFrom.Value > dtpTo.Value Then
                    MsgBox("To date should be greater than from date", MsgBoxStyle.Information, GstrMsgboxCaption)
                    Exit Sub
                End If
                ' SelectedIndex is -1 when no resort is chosen in the combo box.
                If cboresortname.SelectedIndex = -1 Then
                    MsgBox("Select resort", MsgBoxStyle.Information, GstrMsgboxCaption)
                    Exit Sub
                End If
            Case "cOccpancyAnalysis"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptToOccupancyMonthly.rpt"
                showReport()
            Case "CToPerformance"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptToPerformance.rpt"
                showReport()
            Case "CResortPerformance"
                strReportName = My.Application.Info.DirectoryPath & "\Reports\rptResortPerformance.rpt"
                showReport()
            Case "CViewStatus"
                ' Each checked status calls showReport on its own. If several are checked, the
                ' confirmed, request and wait-list reports are shown one after another in that
                ' order. If none is checked, nothing is shown.
                If optConfirm.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptConfirmed.rpt"
                    showReport()
                End If
                If optReq.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptRequest.rpt"
                    showReport()
                End If
                If optWait.Checked = True Then
                    strReportName = My.Application.Info.DirectoryPath & "\Reports\rptWaitList.rpt"
                    showReport()
                End If


        End Select
    End Sub
    ''' <summary>
    ''' Checks required inputs for a few report keys. Each failure shows an information message with
    ''' the shared caption, usually focuses the offending control, and returns with Exit Sub. Keys
    ''' with no Case, or a Case with no body, pass without any check.
    ''' </summary>
    Private Sub CheckEntries()
        Select Case strselectedKey
            ' The tour operator must be chosen before the date range is checked, so only the first
            ' problem found is reported.
            Case "CTorates"
                If cbotoratesto.SelectedIndex = -1 Then
                    MsgBox("Select Tour operator", MsgBoxStyle.Information, GstrMsgboxCaption)
                    cbotoratesto.Focus()
                    Exit Sub
                End If
                ' The message concerns the from date, but focus moves to the to-date picker for
                ' correction.
                If dtptoratefrom.Value > dtptorateto.Value Then
                    MsgBox("From Date can not be greater than todate", MsgBoxStyle.Information, GstrMsgboxCaption)
                    dtptorateto.Focus()
                    Exit Sub
                End If
            ' The same tour-operator combo box is required for both the confirmation and the
            ' contract keys.
            Case "cToConfirm"
                If cboTouroperator.SelectedIndex = -1 Then
                    MsgBox("Select Tour Operator", MsgBoxStyle.Information, GstrMsgboxCaption)
                    cboTouroperator.Focus()
                    Exit Sub
                End If
            Case "cResortContract"
            Case "cToContract"
                If cboTouroperator.SelectedIndex = -1 Then
                    MsgBox("Select Tour Operator", MsgBoxStyle.Information, GstrMsgboxCaption)
                    cboTouroperator.Focus()
                    Exit Sub
                End If

            ' The date range is checked before the resort selection. Unlike the date failure, a
            ' missing resort also moves focus to the resort combo box.
            Case "cOccpancyAnalysis"
                If dtpFrom.Value > dtpTo.Value Then
                    MsgBox("To date should be greater than from date", MsgBoxStyle.Information, GstrMsgboxCaption)
                    Exit Sub
                End If
                If cboresortname.SelectedIndex = -1 Then
                    MsgBox("Select resort", MsgBoxStyle.Information, GstrMsgboxCaption)
                    cboresortname.Focus()
                    Exit Sub
                End If

        End Select
    End Sub

End Class
