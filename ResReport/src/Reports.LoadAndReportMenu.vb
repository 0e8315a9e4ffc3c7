' Builds the report menu of the Reports form and resets its criteria controls. On load, the form
' hides the criteria controls, fills the resort and tour operator combos for the current company,
' then reads which report interfaces the current user may open and adds groups and items to the
' explorer bar UReports for each recognised interface id. The optAll handler shows the date,
' resort and operator criteria, and the OK button checks the date range before handing control to
' ReportSelected. State is shared through form fields such as strselectedKey, blnTicketing and
' BlnvoucherReprint and through the global company and user ids.
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Infragistics.Win.UltraWinExplorerBar
Imports System.Windows.Forms

Partial Public Class Reports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the criteria panel to a neutral state. The frames, combos, labels and text boxes the
    ''' reports use are hidden, the All option is chosen, and captions and positions are set to
    ''' defaults. Reports_Load calls it first, so none of these criteria show until some handler
    ''' makes them visible.
    ''' </summary>
    Private Sub invisibleAll()
        'all invisible
        fraNewReports.Visible = False

        ' Control in Frame fratorates
        fratorates.Visible = False
        ' Selecting All here means the option group starts on All whenever the panel is reset.
        optAll.Checked = True
        dtpFrom.Visible = False
        dtpTo.Visible = False
        cboTouroperator.Visible = False
        cboresortname.Visible = False


        lblfrom.Visible = False
        lblresName.Visible = False
        lblTo.Visible = False
        lblToName.Visible = False
        fraCriteria.Visible = False
        fraCondition.Visible = False
        fraResOccupancy.Visible = False
        '' Detail and summary frame
        fraOption.Visible = False


        optMpwise.Visible = False
        optPayment.Visible = False
        cboPayment.Visible = False
        lblPayment.Visible = False
        lblFlt.Visible = False
        cboFlight.Visible = False
        lblRoomcategory.Visible = False
        cboRoomcategory.Visible = False
        ' The All category box is left checked but disabled, hidden and out of the tab order. Its
        ' value reads as checked while the user cannot change it.
        chkAllCategory.Text = "All"
        optSummary.Text = "&Summary"
        optDetailed.Text = "&Detailed"
        chkAllCategory.Enabled = False
        chkAllCategory.Checked = True
        chkAllCategory.TabStop = False
        chkAllCategory.Visible = False
        lstRoomcategory.Visible = False
        txtResno.Visible = False
        lblresNo.Visible = False
        lblMp.Visible = False
        fraCriteria.Visible = False
        cboMp.Visible = False
        txtMessage.Visible = False
        ' The message box is cleared as well as hidden, so no text from an earlier report is left
        ' in it.
        txtMessage.Text = ""
        ' The flight label and combo are put back at a fixed position, label at x 7 and combo at x
        ' 83 on the same row, with the caption "Flight:".
        cboFlight.Location = New Point(83, 78)
        lblFlt.Location = New Point(7, 78)
        lblFlt.Text = "Flight:"

    End Sub

    ''' <summary>
    ''' Builds the menu from two queries. The first sets blnTicketing. The second lists the
    ''' interface ids the current user holds for the resR module in this company. Each id selects
    ''' one Case that adds a group and its items to UReports. An id with no Case adds nothing.
    ''' </summary>
    Private Sub SetRootNodes()
        Dim objReader As SqlClient.SqlDataReader
        Dim intInterfaceid As Integer
        ' These flags record whether the shared Bookings, Occupancy and Others groups and the
        ' single Vouchers item already exist. Several ids feed the same group, so whichever id
        ' comes first creates the group and later ids only add items to it.
        Dim blnBookingset As Boolean
        Dim blnOccpSet As Boolean
        Dim blnOtherSet As Boolean
        Dim blnVoucherSet As Boolean
        ' A count query always returns one row, so blnTicketing becomes True when at least one row
        ' exists for interface 1900 in the resR module, and False otherwise.
        objReader = objclsres.fnReturnRecordset("select count(*) from interfaces where modulecode = 'resR' and interfaceid = 1900 ")
        If objReader.HasRows = True Then
            If Val(objReader.GetValue(0)) > 0 Then
                blnTicketing = True
            Else
                blnTicketing = False
            End If
        End If
        ' The first reader is closed before objReader is reused for the rights query.
        objReader.Close()
        ' The ids come back in ascending order. This fixes the order in which groups and items are
        ' added, so groups appear in the order of their lowest id.
        objReader = objclsres.fnReturnRecordset("select InterfaceID from userrightsdetails where companyid = " & Gintcompanyid & " and userid = " & GintuserId & "  and modulecode = 'resR' order by InterfaceID ")
        If objReader.HasRows = True Then
            Do
                ' whether user have rights or not 
                intInterfaceid = Val(objReader("InterfaceID"))
                With UReports
                    Select Case intInterfaceid

                        Case 1801 ' arrivals forecast 
                            .Groups.Add("CArr", "Arrivals")
                            With .Groups("CArr")
                                .Items.Add("cArrivalForecast", "Arrival Forecast")
                                .Items.Add("carrStat", "Arrival Statistics")
                                .Items.Add("cShdArr", "Scheduled Arrival ")
                                .Items.Add("cArrNation", "Nationality Wise Arrival ")
                            End With

                        Case 1802
                            .Groups.Add("CDep", "Departures")
                            With .Groups("CDep")
                                .Items.Add("cDepartureForecast", "Departure Forecast ")
                                .Items.Add("cShdDep", "Scheduled Departure ")
                            End With

                        ' Example: a user with ids 1803 and 1805 gets one Bookings group. 1803
                        ' creates it and adds five items, then 1805 sees blnBookingset True, skips
                        ' the Add and appends Operator Confirmation, giving six items.
                        Case 1803
                            If blnBookingset = False Then
                                .Groups.Add("CBook", "Bookings ")
                            End If
                            blnBookingset = True
                            With .Groups("CBook")
                                .Items.Add("cBookings", "Bookings ")
                                .Items.Add("cConfirm", "Confirmed ")
                                .Items.Add("cCancel", "Cancelled ")
                                .Items.Add("cUnconfirm", "UnConfirmed ")
                                .Items.Add("cRooming", "Rooming List ")
                            End With

                        Case 1804
                            If blnBookingset = False Then
                                .Groups.Add("CBook", "Bookings ")
                            End If
                            blnBookingset = True
                            With .Groups("CBook")
                                .Items.Add("cResortRequest", "Resort Request ")
                            End With

                        Case 1805
                            If blnBookingset = False Then
                                .Groups.Add("CBook", "Bookings ")
                            End If
                            blnBookingset = True
                            With .Groups("CBook")
                                .Items.Add("cToConfirm", "Operator Confirmation ")
                            End With

                        ' Ids 1806 and 1807 share one Vouchers item, guarded by blnVoucherSet.
                        ' With both rights, 1806 comes first and adds the item, and 1807 only sets
                        ' BlnvoucherReprint.
                        Case 1806
                            If blnBookingset = False Then
                                .Groups.Add("CBook", "Bookings ")
                            End If
                            blnBookingset = True
                            If blnVoucherSet = False Then
                                .Groups("CBook").Items.Add("Cvoucher", "Vouchers ")
                            End If
                            blnVoucherSet = True
                        Case 1807
                            If blnBookingset = False Then
                                .Groups.Add("CBook", "Bookings ")
                            End If
                            blnBookingset = True
                            ' BlnvoucherReprint is set only by id 1807. Holding 1806 alone gives
                            ' the Vouchers item without setting this flag.
                            BlnvoucherReprint = True
                            If blnVoucherSet = False Then
                                .Groups("CBook").Items.Add("Cvoucher", "Vouchers ")
                            End If
                            blnVoucherSet = True
                        Case 1808
                            .Groups.Add("CClient", "Client handling ")
                            With .Groups("CClient")
                                .Items.Add("cClientArrival", "Arrival Forecast ")
                                .Items.Add("cClientShdArrival", "Scheduled Arrival ")
                                .Items.Add("CClientDeparture", "Departure Forecast ")
                                .Items.Add("CClientShdDeparture", "Scheduled Departure ")
                            End With
                        Case 1809
                            .Groups.Add("CCon", "Contracts ")
                            With .Groups("CCon")
                                .Items.Add("cResortContract", "Resort ")
                                .Items.Add("cToContract", "Tour Operator ")
                            End With


                        ' Id 1810 creates the Occupancy group without a guard and then sets
                        ' blnOccpSet. Because 1821 and 1822 sort after it, they find the group
                        ' present and only add their items.
                        Case 1810 ' occupancy status 
                            .Groups.Add("Coccp", "Occupancy ")
                            blnOccpSet = True
                            With .Groups("Coccp")
                                .Items.Add("COccpStat", "Occupancy Status ")
                                .Items.Add("cOccpNation", "Nationality Wise Occupancy ")
                                .Items.Add("cResortOccupancyRc", "Occupancy Forecast Resort wise ")
                                .Items.Add("cToOccupancyRc", "Occupancy forecast Tour Operator wise ")
                                .Items.Add("cResortRoomstatus", "Room Status Resort wise ")
                                .Items.Add("cToRoomstatus", "Room Status Operator wise ")
                                .Items.Add("cResortRoomCatstatus", "Room Category Status Resort wise ")
                                .Items.Add("cMonthOccupancy", "Room Category Status T/O wise ")
                                .Items.Add("cOccpancyAnalysis", "Occupancy Analysis ")


                            End With

                        ' Ids 1821 and 1822 create the Occupancy group themselves when the user
                        ' lacks 1810. In that case the group holds only their one or two items.
                        Case 1822
                            If blnOccpSet = False Then
                                .Groups.Add("Coccp", "Occupancy ")
                            End If
                            blnOccpSet = True
                            With .Groups("Coccp")
                                .Items.Add("cCompRoomstatus", "Company Room Status ")
                            End With
                        Case 1821
                            If blnOccpSet = False Then
                                .Groups.Add("Coccp", "Occupancy ")
                            End If
                            blnOccpSet = True
                            With .Groups("Coccp")
                                .Items.Add("cOccupRpt", "Occupancy Report ")

                            End With
                        ' Id 1811 fills the Rates group and also puts a Tour Operator Rates item
                        ' into the Others group. The Others group is created here when no earlier
                        ' id has made it.
                        Case 1811
                            .Groups.Add("CRate", "Rates ")
                            With .Groups("CRate")
                                .Items.Add("CrRate", "Resort ")
                                .Items.Add("CTorate", "Tour operator ")
                                .Items.Add("CrSprate", "Special Offer from Resort ")
                                .Items.Add("cToSpRate", "Special Offer to Operator ")
                            End With
                            If blnOtherSet = False Then
                                .Groups.Add("Cother", "Others ")
                            End If
                            blnOtherSet = True
                            .Groups("Cother").Items.Add("CTorates", "Tour Operator Rates ")
                        Case 1812
                            If blnOtherSet = False Then
                                .Groups.Add("Cother", "Others ")
                            End If
                            blnOtherSet = True
                            .Groups("Cother").Items.Add("cResortProfile", "Resort Profile ")
                        ' Besides the profile item, id 1813 adds the check list, age analysis,
                        ' sales person and reservation status items. All of these appear only for
                        ' users holding this id.
                        Case 1813 ' Tour operator profile 
                            If blnOtherSet = False Then
                                .Groups.Add("Cother", "Others ")
                            End If
                            blnOtherSet = True
                            .Groups("Cother").Items.Add("cToProfile", "Tour Operator Profile ")

                            .Groups("Cother").Items.Add("ctolist", "Tour Operator Check list ")
                            .Groups("Cother").Items.Add("CToPerformance", "Tour Operator Age Analysis ")
                            .Groups("Cother").Items.Add("CResortPerformance", "Resort Age Analysis ")
                            .Groups("Cother").Items.Add("CSalesPersonAmount", "SalesPerson Sales Amount ")
                            .Groups("Cother").Items.Add("CSalesPersonResCount", "SalesPerson Reservastion Count ")
                            .Groups("Cother").Items.Add("CViewStatus", "Reservation Status")

                        Case 1814
                            If blnOtherSet = False Then
                                .Groups.Add("Cother", "Others ")
                            End If
                            blnOtherSet = True
                            .Groups("Cother").Items.Add("CResNotinvoiced", "Reservations not Invoiced ")

                        Case 1815
                            If blnOtherSet = False Then
                                .Groups.Add("Cother", "Others ")
                            End If
                            blnOtherSet = True
                            .Groups("Cother").Items.Add("CTicketDepList", "Ticket Handling Departure List ")


                        Case 1816
                            If blnOtherSet = False Then
                                .Groups.Add("Cother", "Others ")
                            End If
                            blnOtherSet = True
                            .Groups("Cother").Items.Add("CResNotBilled", "Reservations not Billed ")

                        ' Id 1817 only makes sure the Others group exists. It adds no item of its
                        ' own.
                        Case 1817
                            If blnOtherSet = False Then
                                .Groups.Add("Cother", "Others ")
                            End If
                            blnOtherSet = True
                        Case 1819
                            If blnOtherSet = False Then
                                .Groups.Add("Cother", "Others ")
                            End If
                            blnOtherSet = True
                            .Groups("Cother").Items.Add("CResCompRep", "Room Nights Comparison Report ")
                        Case 1820
                            If blnOtherSet = False Then
                                .Groups.Add("Cother", "Others ")
                            End If
                            blnOtherSet = True
                            .Groups("Cother").Items.Add("cStopSales", "Stop Sales Report ")
                    End Select
                End With
                ' The next row is read at the bottom of the loop, and the loop ends as soon as
                ' Read returns False.
                If Not objReader.Read Then Exit Do
            Loop
        End If
        objReader.Close()
    End Sub

    ''' <summary>
    ''' Load order matters: the controls are hidden first, the combos are then filled, and the menu
    ''' is built last from the user's rights.
    ''' </summary>
    Private Sub Reports_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        invisibleAll()
        ' blnfirst is True only while the resort combo is being filled. Code that checks it can
        ' tell this fill apart from a later user choice. blnfirstTO does the same for the tour
        ' operator combo.
        blnfirst = True
        objclsres.PopulateCombo(cboresortname, "Resort", "Name", "Resortid", "Companyid=" & Gintcompanyid & "")
        blnfirst = False
        blnfirstTO = True
        ' The toid > 0 filter keeps rows with an id of zero or below out of the tour operator
        ' list.
        objclsres.PopulateCombo(cboTouroperator, "Touroperator", "toname", "TOID", "Companyid=" & Gintcompanyid & "and toid >0 ")
        blnfirstTO = False
        ' The operator list for the rates frame uses the same filter but is filled without any
        ' bracketing flag.
        objclsres.PopulateCombo(cbotoratesto, "Touroperator", "toname", "TOID", "Companyid=" & Gintcompanyid & " and toid>0")
        'populate the root nodes
        SetRootNodes()

    End Sub

    ''' <summary>
    ''' Shows the criteria that apply to all records: both date pickers, tour operator and resort.
    ''' It hides the payment, flight, room category and meal plan controls that other report options
    ''' use.
    ''' </summary>
    Private Sub optAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAll.Click


        optAll.Checked = True
        dtpFrom.Visible = True
        dtpTo.Visible = True
        cboTouroperator.Visible = True
        cboresortname.Visible = True
        ' The resort combo and its label are placed on one row at y 126 and 130. The label sits 4
        ' pixels lower so its text lines up with the combo.
        cboresortname.Location = New Point(83, 126)
        lblresName.Location = New Point(7, 130)
        lblfrom.Visible = True
        lblresName.Visible = True
        lblTo.Visible = True
        lblToName.Visible = True
        fraCriteria.Visible = True
        fraResOccupancy.Visible = True
        cboPayment.Visible = False
        lblPayment.Visible = False
        lblFlt.Visible = False
        cboFlight.Visible = False
        ' Passes the form field strselectedKey. For the arrival and departure forecast keys this
        ' hides and disables the All category box again.
        TouroperatorNotShow(strselectedKey)

        ChkTOwithRefNo.Visible = False


        lblRoomcategory.Visible = False
        cboRoomcategory.Visible = False
        chkAllCategory.Visible = False
        lblMp.Visible = False
        cboMp.Visible = False


    End Sub

    ''' <summary>
    ''' The parameter has the same name as the form field it is called with. Only the two forecast
    ''' keys cause any change, and any other key leaves the check box as it is.
    ''' </summary>
    Private Sub TouroperatorNotShow(ByVal strselectedKey As String)
        Select Case strselectedKey
            Case "cArrivalForecast", "cDepartureForecast"
                chkAllCategory.Text = "All"
                chkAllCategory.Enabled = False
                chkAllCategory.TabStop = False
                chkAllCategory.Visible = False
        End Select
    End Sub



    ''' <summary>
    ''' Checks the dates and then runs the chosen report through ReportSelected.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        ' The range is checked only when both pickers are visible, since hidden pickers play no
        ' part in the report. Example: a From date one day after the To date shows the message and
        ' returns without running the report. Equal dates pass.
        If dtpFrom.Visible = True And dtpTo.Visible = True Then
            If dtpFrom.Value > dtpTo.Value Then
                MsgBox("From Date should be less than to date ", MsgBoxStyle.Information, GstrMsgboxCaption)
                Exit Sub
            End If
        End If
        ReportSelected()
    End Sub
End Class
