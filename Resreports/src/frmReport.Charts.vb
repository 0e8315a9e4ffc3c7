' Builds the graph tabs of the report form. Showgraph fills a stacked bar chart with per-status
' pax sums or reservation counts for the tour operators or resorts ticked in lstOperators, limited
' to arrivals between dtpGfrom and dtpGTO. ShowOccupancyChart builds a table with one column per
' day, walks the ticked items and passes each item's resort and room-category id lists to
' ShowOccugraph, then binds that table to a column or line chart. SetTabImage picks the selected
' tab's icon from strselectedtext, the same report name that both chart methods switch on. Both
' chart methods share the form field ds, and on empty input they remove the selected tab and
' reopen dock pane 1 instead of drawing.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Infragistics.UltraChart.Data
Imports Infragistics.UltraChart.Shared.Styles
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.ReportSource
Imports Excel = Microsoft.Office.Interop.Excel
Imports Infragistics.Win.UltraWinExplorerBar

Partial Public Class frmReport
    Inherits System.Windows.Forms.Form
#Region "one parameter"
    ''' <summary>
    ''' Draws one of four stacked bar charts, chosen by strselectedtext. The chart stays hidden
    ''' until its query has been picked.
    ''' </summary>
    Private Sub Showgraph(ByRef Uchart As Infragistics.Win.UltraWinChart.UltraChart)
        Dim Adp As New SqlDataAdapter
        Dim myconn As SqlConnection
        Dim cmd As New SqlCommand
        Uchart.Visible = False
        Dim Values As String = ""
        Dim i As Integer
        ' Collects the ids held in the second column of the ticked rows. Ticks on rows holding "3"
        ' and "7" give "3,7,". Val reads only leading digits, so "12abc" gives 12 and non-numeric
        ' text gives 0.
        For i = 0 To lstOperators.Items.Count - 1
            If lstOperators.Items(i).Checked = True Then
                Values = Values & CInt(Val(lstOperators.Items(i).SubItems(1).Text)) & ","
            End If
        Next
        ' When nothing is ticked, the message asks for a tour operator on the T/O reports and a
        ' resort on the others. The tab opened for this report is then removed, and the panes are
        ' pinned with pane 1 reopened so another choice can be made.
        If Values = "" Then
            If strselectedtext = "Sum of Pax Arrivals by T/O" Or strselectedtext = "Reservation Count by T/O" Then
                FiesMessageBox.FiesMsgBox.Show("Select TourOperator ", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CY_INFORMATION)
            Else
                FiesMessageBox.FiesMsgBox.Show("Select Resort ", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CY_INFORMATION)
            End If
            lstOperators.Focus()
            UtabReportViewer.Tabs.Remove(UtabReportViewer.SelectedTab)
            UDockManager.ControlPanes(0).Pinned = True
            UDockManager.ControlPanes(1).Pinned = True
            UDockManager.ControlPanes(1).Closed = False
            Exit Sub
        Else
            ' Drops the trailing comma, so "3,7," becomes "3,7" for the SQL IN list.
            Values = Values.Remove(Len(Values) - 1, 1)
        End If
        myconn = objclsres.ConString
        ' Calling Open on a connection that is already open throws, so an open connection is
        ' closed first.
        If myconn.State = ConnectionState.Open Then myconn.Close()
        myconn.Open()
        Select Case strselectedtext
            Case "Sum of Pax Arrivals by T/O"
                Uchart.TitleTop.Text = "Sum of Pax Arrivals by Tour Operator"
                Uchart.Border.Raised = True
                Uchart.Tooltips.FormatString = "Tour Operator:<SERIES_LABEL>  Total Pax: <DATA_VALUE:00.##>"
                ' The inner query sums noofadults per operator, status and company, putting the
                ' total in the column for its status and null in the others. The outer query adds
                ' these up per operator name with isnull. Each name therefore gets one row with
                ' four status columns: 10 confirmed and 4 cancelled adults give 10, 4, 0, 0. Only
                ' adults are counted, and arrival dates match inclusively between the two
                ' formatted dates.
                cmd = New SqlCommand("Select  tou.toname,isnull(sum(confirmed),0) as Confirmed ,isnull(sum(cancelled),0) as Cancelled,isnull(sum(BookingRequest),0)as BookingRequest,isnull(sum(WaitList),0) as WaitList from (Select   Distinct Toid,case rh.reservationStatus when 'Confirmed' then sum(noofadults)  end confirmed,case rh.reservationStatus when 'Cancelled' then sum(noofadults) end cancelled,case rh.reservationStatus when 'Booking  Request' then sum(noofadults) end BookingRequest,case rh.reservationStatus when 'Wait List' then sum(noofadults) end WaitList,rh.companyId from reservationHeader rh inner join reservationAccomodationDetails rac on rac.CompanyID= rh.companyID and rac.reservationID = rh.reservationId Where rac.ArrDate Between '" & Format(dtpGfrom.Value, "yyyy/MM/dd") & "' and '" & Format(dtpGTO.Value, "yyyy/MM/dd") & "' group by toid,rh.reservationStatus,rh.companyid)vw inner join TourOperator tou  on tou.toid = vw.toid  and tou.companyID = vw.companyID where vw.toid in (" & Values & ")group by tou.toname", myconn)
            Case "Sum of Pax Arrivals by Resort"
                Uchart.TitleTop.Text = "Sum of Pax Arrivals by Resort"
                Uchart.Border.Raised = True
                Uchart.Tooltips.FormatString = "Resort:<SERIES_LABEL>  Total Pax : <DATA_VALUE:00.##>"
                ' Same shape as the operator query, but grouped by resort and joined to Resort on
                ' id and company, so each row is labelled with the resort name.
                cmd = New SqlCommand("Select  res.[name],isnull(sum(confirmed),0) as Confirmed ,isnull(sum(cancelled),0) as Cancelled,isnull(sum(BookingRequest),0)as BookingRequest,isnull(sum(WaitList),0) as WaitList from (Select   Distinct ResortID,case rh.reservationStatus when 'Confirmed' then sum(noofadults)  end confirmed,case rh.reservationStatus when 'Cancelled' then sum(noofadults) end cancelled,case rh.reservationStatus when 'Booking  Request' then sum(noofadults) end BookingRequest,case rh.reservationStatus when 'Wait List' then sum(noofadults) end WaitList ,rh.companyId from reservationHeader rh inner join reservationAccomodationDetails rac on rac.CompanyID= rh.companyID and rac.reservationID = rh.reservationId Where rac.ArrDate Between '" & Format(dtpGfrom.Value, "yyyy/MM/dd") & "' and '" & Format(dtpGTO.Value, "yyyy/MM/dd") & "' group by resortID,rh.reservationStatus,rh.companyId)vw inner join Resort res on res.resortID = vw.resortID and res.CompanyId = vw.companyID where vw.resortID in (" & Values & ") group by res.[name]", myconn)

            Case "Reservation Count by T/O"
                Uchart.TitleTop.Text = "Reservation Count by Tour Operator"
                ' Counts reservation headers rather than adults. A reservation is counted once if
                ' any of its accommodation lines arrives in range, because it is picked through IN
                ' over distinct ids instead of a join. BookingRequest comes before Cancelled here,
                ' so the series order differs from the pax charts.
                cmd = New SqlCommand("select tou.toname,isnull(sum(confirmed),0) as Confirmed,isnull(sum(BookingRequest),0) as BookingRequest,isnull(sum(Cancelled),0)as Cancelled,isnull(sum(WaitList),0)as WaitList from(Select toid,case reservationStatus when 'Confirmed' then count(Toid)end confirmed,case reservationStatus when 'Booking  Request' then count(Toid)end BookingRequest,case reservationStatus when 'cancelled' then count(Toid)end Cancelled,case reservationStatus when 'Wait List' then count(Toid)end   WaitList,rh.companyid from ReservationHeader rh Where reservationid in (Select Distinct ReservationID from reservationAccomodationDetails Where ArrDate Between '" & Format(dtpGfrom.Value, "yyyy/MM/dd") & "' and '" & Format(dtpGTO.Value, "yyyy/MM/dd") & "') Group by Toid,reservationStatus,rh.companyId)vw inner join TourOperator tou on tou.ToID = vw.Toid and tou.CompanyId = vw.companyId where vw.toid in (" & Values & ") group by tou.toname", myconn)

            Case "Reservation Count by Resort"
                Uchart.TitleTop.Text = "Reservation Count by Resort"
                ' Resort counterpart of the count query, keyed on ResortID and labelled with the
                ' resort name.
                cmd = New SqlCommand("select res.[Name] ,isnull(sum(confirmed),0) as Confirmed,isnull(sum(BookingRequest),0) as BookingRequest,isnull(sum(Cancelled),0)as Cancelled,isnull(sum(WaitList),0)as WaitList from(Select ResortID,case reservationStatus when 'Confirmed' then count(ResortID)end confirmed,case reservationStatus when 'Booking  Request' then count(ResortID)end BookingRequest,case reservationStatus when 'cancelled' then count(ResortID)end Cancelled,case reservationStatus when 'Wait List' then count(ResortID)end   WaitList,rh.companyID from ReservationHeader rh Where reservationid in (Select Distinct ReservationID from reservationAccomodationDetails  Where ArrDate Between '" & Format(dtpGfrom.Value, "yyyy/MM/dd") & "' and '" & Format(dtpGTO.Value, "yyyy/MM/dd") & "') Group by ResortID,reservationStatus,rh.companyID)vw inner join Resort res on res.ResortID = vw.resortID and res.companyID = vw.companyID  where vw.ResortID in (" & Values & ") group by res.[Name]", myconn)
        End Select
        Uchart.Visible = True
        ds = New DataSet
        ' A timeout of 0 lets the query run with no time limit.
        cmd.CommandTimeout = 0
        Adp.SelectCommand = cmd
        ' Fill loads the result into a new DataSet held in the shared ds field. The chart is then
        ' bound to that DataSet, so it must be filled first.
        Adp.Fill(ds)
        Uchart.DataSource = ds
        Uchart.DataBind()
        Uchart.Legend.Visible = True
        ' The chart type, label angle and 3D view are set after binding, and they are the same for
        ' all four reports.
        Uchart.ChartType = ChartType.StackBarChart
        Uchart.Axis.X.Labels.Flip = True
        Uchart.Transform3D.Perspective = 50
        Uchart.Transform3D.Scale = 65
        Uchart.Transform3D.YRotation = 5
        Uchart.Transform3D.XRotation = 116
        Uchart.Axis.X.Labels.Orientation = TextOrientation.Custom
        Uchart.Axis.X.Labels.OrientationAngle = 230
        ' Closes pane 1 once the chart is drawn. This reverses the reopening done on the
        ' empty-selection path.
        UDockManager.ControlPanes(1).Closed = True
    End Sub
    ''' <summary>
    ''' Matches the report name exactly, including trailing spaces, to choose the icon for the tab
    ''' keyed by strselectedKey. A name with no match leaves the tab image unchanged.
    ''' </summary>
    Private Sub SetTabImage()
        Select Case strselectedtext


            Case "Arrival Forecast", "Arrival Statistics", "Scheduled Arrival ", "Nationality Wise Arrival "
                UtabReportViewer.Tabs.Item(strselectedKey).Appearance.Image = My.Resources.flight
            Case "Sum of Pax Arrivals by T/O", "Sum of Pax Arrivals by Resort"
                UtabReportViewer.Tabs.Item(strselectedKey).Appearance.Image = My.Resources.FlightAircraft
            Case "Departure Forecast ", "Scheduled Departure "
                UtabReportViewer.Tabs.Item(strselectedKey).Appearance.Image = My.Resources.Transfer
            Case "Bookings ", "Confirmed ", "Cancelled ", "UnConfirmed ", "Rooming List ", "Resort Request ", "Operator Confirmation ", "Vouchers ", "NoShow ", "Accounts & Airport Remarks"
                UtabReportViewer.Tabs.Item(strselectedKey).Appearance.Image = My.Resources.reserve
            Case "Reservation Count by T/O", "Reservation Count by Resort"
                UtabReportViewer.Tabs.Item(strselectedKey).Appearance.Image = My.Resources.BookingGraph
            Case "Client Arrival Forecast", "Client Scheduled Arrival", "Client Departure Forecast", "Client Scheduled Departure"
                UtabReportViewer.Tabs.Item(strselectedKey).Appearance.Image = My.Resources.clienthandling
            Case "Contracts ", "Resort ", "Tour Operator "
                UtabReportViewer.Tabs.Item(strselectedKey).Appearance.Image = My.Resources.contracts
            Case "Occupancy ", "Occupancy Status ", "Company Room Status ", "Nationality Wise Occupancy ", "Occupancy Forecast Resort wise ", "Occupancy forecast Tour Operator wise ", "Room Status Resort wise ", "Room Status Operator wise ", "Occupancy Report "
                UtabReportViewer.Tabs.Item(strselectedKey).Appearance.Image = My.Resources.chart
            Case "Resort Rates", "T/O Rates", "Special Offer from Resort", "Special Offer to Operator"
                UtabReportViewer.Tabs.Item(strselectedKey).Appearance.Image = My.Resources.rates
            Case "Tour Operator Profile ", "Tour Operator Check list ", "Tour Operator Age Analysis ", "Stop Sales Report ", "Resort Age Analysis ", "SalesPerson Sales Amount ", "SalesPerson Reservation Count ", "Reservation Status", "Reservations not Invoiced ", "Ticket Handling Departure List ", "Reservations not Billed ", "Room Nights Comparison Report "
                UtabReportViewer.Tabs.Item(strselectedKey).Appearance.Image = My.Resources.facilities
        End Select
    End Sub
#End Region

#Region "Occupancy Graph"
    ' Shows Occupancy Graph 
    Private Sub ShowOccupancyChart(ByRef Uchart As Infragistics.Win.UltraWinChart.UltraChart)
        ' Resets the shared tables on every call so that data from an earlier chart is not carried
        ' over. The table named r becomes the only table of the new ds.
        Mydataset = New DataTable
        drp = New DataTable
        drp.TableName = "r"
        ds = New DataSet
        MyRoomcate = New DataTable
        ds.Tables.Add(drp)
        Dim i, j As Integer
        Dim Values As String = ""
        Dim FinalValueas As String = ""
        Dim diffDays As Integer
        ' One integer column is made per day, counting both ends. From the 1st to the 3rd, Days is
        ' 2, giving columns strdate, "1", "2" and "3". Days truncates, so part of a day in the
        ' span is dropped.
        Dim Span As TimeSpan = dtpGTO.Value - dtpGfrom.Value
        diffDays = Span.Days
        ds.Tables(0).Columns.Add(New DataColumn("strdate", GetType(String)))
        For j = 1 To diffDays + 1
            ds.Tables(0).Columns.Add(New DataColumn(CStr(j), GetType(Integer)))
        Next
        Dim Op As Integer
        Select Case strselectedtext
            Case "Occupancy Analysis Graph", "Room Nights Analysis Graph Resort Wise"
                ' For each ticked resort, its room categories are fetched in DOrder order, and the
                ' comma list is passed to ShowOccugraph together with the resort id. A resort with
                ' no room categories is skipped.
                For i = 0 To lstOperators.Items.Count - 1
                    If lstOperators.Items(i).Checked = True Then
                        Op = CInt(Val(lstOperators.Items(i).SubItems(1).Text))
                        Mydataset = objclsres.fnReturnDataTable("SELECT  Rc.RoomCategoryID,rc.RoomcategoryCode FROM dbo.RoomCategory Rc INNER JOIN dbo.ResortRoomCategory rrc ON Rc.CompanyID = rrc.Companyid AND Rc.RoomCategoryID = rrc.RoomCategoryId WHERE     (Rc.CompanyID =" & CInt(Gintcompanyid) & " ) AND (rrc.ResortID =" & Op & " ) ORDER BY rrc.DOrder")
                        If Mydataset.Rows.Count > 0 Then
                            For j = 0 To Mydataset.Rows.Count - 1
                                Values = Values & Mydataset.Rows(j).Item(0) & ","
                            Next
                            Values = Values.Remove(Len(Values) - 1, 1)
                            ShowOccugraph(Op, Values)
                        End If
                    End If
                    ' Cleared on every pass, ticked or not, so the id lists of two items never
                    ' mix.
                    Values = ""
                Next
            Case "Occupancy Analysis Graph T/O Wise", "Room Nights Analysis Graph T/O Wise"
                For i = 0 To lstOperators.Items.Count - 1
                    If lstOperators.Items(i).Checked = True Then
                        Op = CInt(Val(lstOperators.Items(i).SubItems(1).Text))
                        ' Resorts linked to the operator within the company, either through
                        ' confirmed, uncancelled reservations or through uncancelled contracts.
                        Mydataset = objclsres.fnReturnDataTable("select distinct resortid  from (  select distinct resortid from reservationheader rh  where rh.toid=" & Op & " and rh.companyid = " & CInt(Gintcompanyid) & " and rh.cancelledbit = 0  and rh.ConfirmChk = 1  Union All   select distinct  resortid from tocontractdetail td, tocontractheader  th where  th.TOContractID = td.TOContractID and  th.companyid = td.companyid and th.Cancelled = 0 and  th.toid=" & Op & " and th.companyid =" & CInt(Gintcompanyid) & ")temp1 ")
                        If Mydataset.Rows.Count > 0 Then
                            For j = 0 To Mydataset.Rows.Count - 1
                                Values = Values & Mydataset.Rows(j).Item(0) & ","
                            Next
                            Values = Values.Remove(Len(Values) - 1, 1)
                            ' Room categories from the operator's confirmed reservations at those
                            ' resorts, plus its contract allotments at those resorts. Union all
                            ' keeps an id twice when it appears in both halves.
                            MyRoomcate = objclsres.fnReturnDataTable("Select distinct tad.RoomCategoryID from reservationaccomodationdetails tad, reservationheader rh Where(rh.companyid = tad.companyid And rh.reservationid = tad.reservationid And rh.CancelledBit = 0)and rh.ConfirmChk = 1 and rh.toid =  " & Op & " and rh.resortid in ( " & Values & ")and rh.companyid= " & CInt(Gintcompanyid) & " union all select distinct tad.RoomCategoryID from tocontractallotmentdetail tad ,tocontractdetail td,  tocontractheader  th where th.TOContractID = td.TOContractID and th.companyid = td.companyid and tad.companyid = td.companyid and td.ToContractId = tad.ToContractId and  td.ToContractDetailID= tad.ToContractDetailID and th.toid =" & Op & " and th.companyid =" & CInt(Gintcompanyid) & " and td.resortid in ( " & Values & ")  order by tad.RoomCategoryID")
                            If MyRoomcate.Rows.Count > 0 Then
                                For j = 0 To MyRoomcate.Rows.Count - 1
                                    FinalValueas = FinalValueas & MyRoomcate.Rows(j).Item(0) & ","
                                Next
                                FinalValueas = FinalValueas.Remove(Len(FinalValueas) - 1, 1)
                                ' The three-argument call adds the category list. It is made only
                                ' when both the resort list and the category list are non-empty.
                                ShowOccugraph(Op, Values, FinalValueas)
                            End If
                        End If
                    End If
                    Values = ""
                    FinalValueas = ""
                Next
        End Select
        ' The chart is drawn only if table r holds rows after the ShowOccugraph calls. Otherwise
        ' the same cleanup as in Showgraph removes the tab and reopens pane 1.
        If ds.Tables(0).Rows.Count > 0 Then
            If strselectedtext = "Room Nights Analysis Graph Resort Wise" Then
                ' The room nights graphs swap rows and columns before binding, drawing columns for
                ' resorts and a line for tour operators. The occupancy graphs keep the table's
                ' orientation and use columns.
                Uchart.Data.SwapRowsAndColumns = True
                Uchart.DataSource = ds
                Uchart.DataBind()
                Uchart.Legend.Visible = True
                Uchart.ChartType = ChartType.ColumnChart
            ElseIf strselectedtext = "Room Nights Analysis Graph T/O Wise" Then
                Uchart.Data.SwapRowsAndColumns = True
                Uchart.DataSource = ds
                Uchart.DataBind()
                Uchart.Legend.Visible = True
                Uchart.ChartType = ChartType.LineChart
            Else
                Uchart.Data.SwapRowsAndColumns = False
                Uchart.DataSource = ds
                Uchart.DataBind()
                Uchart.Legend.Visible = True
                Uchart.ChartType = ChartType.ColumnChart
            End If
            UDockManager.ControlPanes(1).Closed = True
        Else
            UtabReportViewer.Tabs.Remove(UtabReportViewer.SelectedTab)
            UDockManager.ControlPanes(0).Pinned = True
            UDockManager.ControlPanes(1).Pinned = True
            UDockManager.ControlPanes(1).Closed = False
        End If
    End Sub
#End Region

End Class
