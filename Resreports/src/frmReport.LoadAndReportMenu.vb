' Sets up the report form when it opens. It clears the criteria controls, fills the resort and
' tour operator combos for the current company, and builds the report menu from the user's rights.
' frmReport_Load drives the sequence: invisibleAll clears the controls before the combos are
' filled, SetRootNodes builds the menu, and the company settings are read last. SetRootNodes turns
' each permitted interface id into a menu group with its report items. invisibleAll brings the
' criteria controls back to a blank layout. Shared state lives in form and global fields such as
' Gintcompanyid, the blnfirst flags and the voucher settings read at the end.
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmReport

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Runs once when the form opens. The connection is initialized before any query is made,
    ''' including the one inside invisibleAll. Each settings read below takes column 0 of the reader
    ''' without calling Read, so it depends on fnReturnRecordset returning a reader already on its
    ''' first row.
    ''' </summary>
    Private Sub frmReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IntFlagUnable = 4
        intObjVariable = 0
        objClsReports.InitializeConnection() 'Initialize the database variable
        invisibleAll()

        ' blnfirst is True only while this fill runs, so combo changes it causes can be told apart
        ' from later ones.
        blnfirst = True
        ' Fills the resort combo with the company's resorts. It shows Name, is keyed on Resortid,
        ' and is filtered by the where text in the last argument.
        objclsres.PopulateCombo(cboresortname, "Resort", "Name", "Resortid", "Companyid=" & Gintcompanyid & "")
        blnfirst = False
        blnfirstTO = True
        ' The subquery picks the highest BuildId, so the caption is the Version of the newest
        ' Build row. It then becomes the shared message box caption.
        strVersion = objclsres.fnReturnField("select Version from Build where BuildId = (select MAX(BuildId) from Build)")
        GstrMsgboxCaption = strVersion
        ' Only tour operators with toid above 0 are listed. The order by clause travels inside the
        ' filter text, so the list comes sorted by name.
        objclsres.PopulateCombo(cboTouroperator, "Touroperator", "toname", "TOID", "Companyid=" & Gintcompanyid & "and toid >0 order by toname")
        blnfirstTO = False
        ' cbotoratesto gets the same positive-id operators, but unsorted and without a blnfirstTO
        ' guard around the fill.
        objclsres.PopulateCombo(cbotoratesto, "Touroperator", "toname", "TOID", "Companyid=" & Gintcompanyid & " and toid>0")

        SetRootNodes()
        ' Each of these three queries reads one column of the company's settings row, and only the
        ' first row is used.
        dr = objclsres.fnReturnRecordset("select multipleresort from  settings where  companyid=" & Gintcompanyid & "")
        blnMultiresort = dr.GetValue(0)
        ' isnull turns a missing SeperateVoucherNo into 0 and the cast makes it an integer, so
        ' intSepratevoucherno gets a number rather than a DBNull.
        dr = objclsres.fnReturnRecordset("Select cast(isnull(SeperateVoucherNo,0) as integer)  from settings where companyid = " & Gintcompanyid)
        intSepratevoucherno = dr.GetValue(0)

        dr = objclsres.fnReturnRecordset("Select voucherPrefix  from settings where companyid = " & Gintcompanyid)
        ' ToString lets a DBNull prefix come through as text instead of failing the string
        ' assignment.
        strVoucehrPrefix = dr.GetValue(0).ToString

    End Sub
    ''' <summary>
    ''' Puts the criteria area back to its blank layout. It clears the list and combo text, hides
    ''' the criteria frames, labels, date pickers and buttons, and restores captions and positions
    ''' that may have been changed. It ends by refilling cboresortname, whose contents depend on
    ''' strselectedtext.
    ''' </summary>
    Private Sub invisibleAll()
        lstOperators.Items.Clear()
        CboResort1.Text = ""
        cboresortname.Text = ""
        cboTO1.Text = ""
        cboRoomcategory.Text = ""
        cboTouroperator.Text = ""
        ' Under Mono the first -1 on a data-bound combo lands on its first item; the second empties it.
        cboTouroperator.SelectedIndex = -1
        cboTouroperator.SelectedIndex = -1
        cboFlight.Text = ""
        cboPayment.Text = ""
        cboSalesPerson.Text = ""
        cbotoratesto.Text = ""
        fraGraph.Visible = False
        btnOK.Visible = False
        BtnCancel.Visible = False
        fraNewReports.Visible = False
        fratorates.Visible = False
        ' optAll becomes the default choice each time the layout is reset.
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
        fraOption.Visible = False
        optMpwise.Visible = False
        optPayment.Visible = False
        cboPayment.Visible = False
        lblPayment.Visible = False
        lblFlt.Visible = False
        cboFlight.Visible = False
        lblRoomcategory.Visible = False
        cboRoomcategory.Visible = False
        ' Restores the default captions. The ampersands give the Summary and Detailed options
        ' Alt+S and Alt+D access keys.
        chkAllCategory.Text = "All"
        optSummary.Text = "&Summary"
        optDetailed.Text = "&Detailed"
        ' The category checkbox starts checked, disabled and out of the tab order, so all
        ' categories apply until it is turned back on.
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
        txtMessage.Text = ""
        lvwVoucher.Visible = False
        ' cboFlight and lblFlt go back to fixed positions at y 78, and the label goes back to
        ' "Flight :", undoing any earlier move or relabel.
        cboFlight.Location = New System.Drawing.Point(83, 78)
        lblFlt.Location = New System.Drawing.Point(7, 78)
        lblFlt.Text = "Flight :"
        lblToRef.Visible = False
        txtRefNo.Visible = False
        lblInterface.Visible = False
        cboInterface.Visible = False
        lblresName.Text = "Resort Name :"
        chkSelectAllTO.Visible = False
        ChkOneResort.Visible = False
        GrpType.Visible = False
        ' Refills the name combo with resorts on every reset, so an earlier switch to tour
        ' operators does not carry over.
        objclsres.PopulateCombo(cboresortname, "Resort", "Name", "Resortid", "Companyid=" & Gintcompanyid & "")

        ' strselectedtext must match this caption exactly, trailing space included. On a match the
        ' same combo is relabelled and refilled with the company's tour operators keyed on toid,
        ' so its value becomes a tour operator id instead of a resort id.
        If strselectedtext = "Room Category Status T/O wise " Then
            lblresName.Text = "T/O Name :"
            objclsres.PopulateCombo(cboresortname, "Touroperator", "toName", "toid", "Companyid=" & Gintcompanyid & "")
        End If

    End Sub

    ''' <summary>
    ''' Builds the UReports menu from the user's rights in module resR. Each InterfaceID row adds a
    ''' group and its items; Items.Add takes the item key, then its caption. Images are set both on
    ''' the group header and as the default for the group's items. An id not listed in the Select
    ''' Case adds nothing. Rows come ordered by InterfaceID, so a shared group is created by the
    ''' lowest id the user holds: with rights 1804 and 1806, Bookings is created at 1804 and 1806
    ''' only appends Vouchers.
    ''' </summary>
    Private Sub SetRootNodes()
        ' blnBookingSet, blnOccpSet and blnOther record that a shared group already exists, so
        ' later ids reuse it instead of adding it again. As locals they start False on every call.
        Dim blnBookingSet As Boolean
        Dim selectRs As SqlClient.SqlDataReader
        Dim blnOccpSet As Boolean
        Dim blnOther As Boolean
        Dim blnVoucher As Boolean
        ' count(*) always yields one row, so blnTicketing ends True when interface 1900 is
        ' registered for resR and False when it is not.
        selectRs = objclsres.fnReturnRecordset("select count(*) from interfaces where modulecode = 'resR' and interfaceid = 1900 ")
        If selectRs.HasRows = True Then
            If Val(selectRs.GetValue(0)) > 0 Then
                blnTicketing = True
            Else
                blnTicketing = False
            End If
        End If

        ' Reads the interface ids granted to the current user and company for resR, in ascending
        ' order.
        selectRs = objclsres.fnReturnRecordset("select InterfaceID from userrightsdetails where companyid = " & Gintcompanyid & " and userid = " & GintuserId & "  and modulecode = 'resR' order by InterfaceID ")
        If selectRs.HasRows = True Then
            ' Do...Loop While handles the current row before calling Read, so the first row must
            ' already be current when the reader comes back. The loop stops when Read returns
            ' False.
            Do
                Dim valInterfaceid As Integer
                ' Val parses the column as a number, which is then stored as an Integer for the
                ' Select Case.
                valInterfaceid = Val(selectRs("InterfaceID"))
                With UReports

                    Select Case valInterfaceid

                        Case 1801
                            .Groups.Add("CArr", "Arrivals")
                            ' Groups are looked up by the key given to Groups.Add, which is how
                            ' images and items are attached after creation.
                            .Groups("CArr").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.flight
                            .Groups("CArr").Items.Add("cArrivalForecast", "Arrival Forecast")
                            .Groups("CArr").Items.Add("carrStat", "Arrival Statistics")
                            .Groups("CArr").Items.Add("cShdArr", "Scheduled Arrival ")
                            .Groups("CArr").Items.Add("cArrNation", "Nationality Wise Arrival ")
                            ' The two graph items get their own FlightAircraft image, which
                            ' overrides the group-wide item image set at the end of this case.
                            .Groups("CArr").Items.Add("cArrGraphTO", "Sum of Pax Arrivals by T/O")
                            .Groups("CArr").Items("cArrGraphTO").Settings.AppearancesSmall.Appearance.Image = My.Resources.FlightAircraft
                            .Groups("CArr").Items.Add("cArrGraphResort", "Sum of Pax Arrivals by Resort")
                            .Groups("CArr").Items("cArrGraphResort").Settings.AppearancesSmall.Appearance.Image = My.Resources.FlightAircraft
                            .Groups("CArr").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.flight
                        Case 1802
                            .Groups.Add("CDep", "Departures")
                            .Groups("CDep").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.Transfer
                            .Groups("CDep").Items.Add("cDepartureForecast", "Departure Forecast ")
                            .Groups("CDep").Items.Add("cShdDep", "Scheduled Departure ")
                            .Groups("CDep").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.Transfer

                        Case 1803
                            ' blnBookingSet marks that the Bookings group exists. Whichever of 1803 to 1806
                            ' arrives first creates it, and the later ones only add their items to
                            ' it.
                            If Not blnBookingSet Then .Groups.Add("CBook", "Bookings ")
                            .Groups("CBook").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.reserve
                            blnBookingSet = True
                            .Groups("CBook").Items.Add("cBookings", "Bookings ")
                            .Groups("CBook").Items.Add("cConfirm", "Confirmed ")
                            .Groups("CBook").Items.Add("cCancel", "Cancelled ")
                            .Groups("CBook").Items.Add("cNoShow", "NoShow ")
                            .Groups("CBook").Items.Add("cAccountsAndAirportRemarks", "Accounts & Airport Remarks")
                            .Groups("CBook").Items.Add("cUnconfirm", "UnConfirmed ")
                            .Groups("CBook").Items.Add("cRooming", "Rooming List ")
                            .Groups("CBook").Items.Add("cUnabletoConfirm", "Unable to Confirm")
                            .Groups("CBook").Items.Add("cArrivalCntTO", "Reservation Count by T/O")
                            ' The two count items get BookingGraph images of their own; the other
                            ' Bookings items use the group-wide reserve image.
                            .Groups("CBook").Items("cArrivalCntTO").Settings.AppearancesSmall.Appearance.Image = My.Resources.BookingGraph
                            .Groups("CBook").Items.Add("cArrivalCntResort", "Reservation Count by Resort")
                            .Groups("CBook").Items("cArrivalCntResort").Settings.AppearancesSmall.Appearance.Image = My.Resources.BookingGraph
                            .Groups("CBook").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.reserve
                        Case 1804
                            If Not blnBookingSet Then .Groups.Add("CBook", "Bookings ")
                            .Groups("CBook").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.reserve
                            .Groups("CBook").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.reserve
                            blnBookingSet = True
                            .Groups("CBook").Items.Add("cResortRequest", "Resort Request ")
                        Case 1805
                            If Not blnBookingSet Then .Groups.Add("CBook", "Bookings ")
                            .Groups("CBook").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.reserve
                            .Groups("CBook").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.reserve
                            blnBookingSet = True
                            .Groups("CBook").Items.Add("cToConfirm", "Operator Confirmation ")
                        Case 1806
                            If Not blnBookingSet Then .Groups.Add("CBook", "Bookings ")
                            .Groups("CBook").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.reserve
                            blnBookingSet = True
                            .Groups("CBook").Items.Add("Cvoucher", "Vouchers ")
                            blnVoucher = True
                        ' 1807 adds no menu item. It only makes sure Bookings exists and sets
                        ' BlnvoucherReprint. It leaves blnBookingSet alone, which has no effect
                        ' here because, with the ascending order, no other Bookings id follows it.
                        Case 1807
                            If Not blnBookingSet Then .Groups.Add("CBook", "Bookings ")
                            .Groups("CBook").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.reserve
                            .Groups("CBook").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.reserve
                            blnVoucher = True
                            BlnvoucherReprint = True
                            blnVoucher = True
                        ' 1801, 1802, 1808, 1809 and 1831 each own a group that no other id
                        ' touches, so they add it without a guard flag.
                        Case 1808
                            .Groups.Add("CClient", "Client Services")
                            .Groups("CClient").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.clienthandling
                            .Groups("CClient").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.clienthandling
                            .Groups("CClient").Items.Add("cClientArrival", "Client Arrival Forecast")
                            .Groups("CClient").Items.Add("cClientShdArrival", "Client Scheduled Arrival")
                            .Groups("CClient").Items.Add("CClientDeparture", "Client Departure Forecast")
                            .Groups("CClient").Items.Add("CClientShdDeparture", "Client Scheduled Departure")
                        Case 1809
                            .Groups.Add("CCon", "Contracts ")
                            .Groups("CCon").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.contracts
                            .Groups("CCon").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.contracts
                            .Groups("CCon").Items.Add("cResortContract", "Resort ")
                            .Groups("CCon").Items.Add("cToContract", "Tour Operator ")
                        Case 1810
                            ' Occupancy gets its eight standard items here. Raising blnOccpSet
                            ' lets 1821 and 1822, which sort after 1810, reuse the group.
                            .Groups.Add("Coccp", "Occupancy ")
                            .Groups("Coccp").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.chart
                            .Groups("Coccp").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.chart
                            blnOccpSet = True

                            .Groups("Coccp").Items.Add("COccpStat", "Occupancy Status ")
                            .Groups("Coccp").Items.Add("cOccpNation", "Nationality Wise Occupancy ")
                            .Groups("Coccp").Items.Add("cResortOccupancyRc", "Occupancy Forecast Resort wise ")
                            .Groups("Coccp").Items.Add("cToOccupancyRc", "Occupancy forecast Tour Operator wise ")
                            .Groups("Coccp").Items.Add("cResortRoomCatstatus", "Room Category Status Resort wise ")
                            .Groups("Coccp").Items.Add("cOccpancyAnalysis", "Occupancy Analysis ")
                            .Groups("Coccp").Items.Add("cOccpancyGraph", "Occupancy Analysis Graph")
                            .Groups("Coccp").Items.Add("cOccpancyGraphTO", "Occupancy Analysis Graph T/O Wise")

                        Case 1822
                            ' blnOccpSet is shared by 1810, 1821 and 1822, so Occupancy is created
                            ' once whichever of them the user holds.
                            If Not blnOccpSet Then .Groups.Add("Coccp", "Occupancy ")
                            .Groups("Coccp").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.chart
                            .Groups("Coccp").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.chart
                            blnOccpSet = True
                            .Groups("Coccp").Items.Add("cCompRoomstatus", "Company Room Status ")

                        ' 1821 adds no item; it only makes sure Occupancy exists with its chart
                        ' images.
                        Case 1821
                            If Not blnOccpSet Then .Groups.Add("Coccp", "Occupancy ")
                            .Groups("Coccp").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.chart
                            .Groups("Coccp").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.chart
                            blnOccpSet = True

                        ' 1811 creates Rates and also creates or reuses the Others group, though
                        ' it adds nothing to Others itself.
                        Case 1811
                            .Groups.Add("CRate", "Rates ")
                            .Groups("CRate").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.rates
                            .Groups("CRate").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.rates
                            .Groups("CRate").Items.Add("CrRate", "Resort Rates")
                            .Groups("CRate").Items.Add("CTorate", "T/O Rates")
                            .Groups("CRate").Items.Add("CrSprate", "Special Offer from Resort")
                            .Groups("CRate").Items.Add("cToSpRate", "Special Offer to Operator")

                            If Not blnOther Then .Groups.Add("Cother", "Others ")
                            .Groups("Cother").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.facilities
                            .Groups("Cother").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.facilities

                            blnOther = True

                        ' Ids 1812 to 1820 share Others through blnOther, and each creates the
                        ' group only when no earlier id has.
                        Case 1812
                            If Not blnOther Then .Groups.Add("Cother", "Others ")
                            .Groups("Cother").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.facilities
                            .Groups("Cother").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.facilities

                            blnOther = True
                            .Groups("Cother").Items.Add("cResortProfile", "Resort Profile ")
                        Case 1813
                            If Not blnOther Then .Groups.Add("Cother", "Others ")
                            .Groups("Cother").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.facilities
                            .Groups("Cother").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.facilities
                            blnOther = True
                            .Groups("Cother").Items.Add("cToProfile", "Tour Operator Profile ")
                            .Groups("Cother").Items.Add("ctolist", "Tour Operator Check list ")
                            .Groups("Cother").Items.Add("CToPerformance", "Tour Operator Age Analysis ")
                            .Groups("Cother").Items.Add("CResortPerformance", "Resort Age Analysis ")
                            .Groups("Cother").Items.Add("CSalesPersonAmount", "SalesPerson Sales Amount ")
                            .Groups("Cother").Items.Add("CSalesPersonResCount", "SalesPerson Reservation Count ")
                            .Groups("Cother").Items.Add("CViewStatus", "Reservation Status")

                        Case 1814
                            If Not blnOther Then .Groups.Add("Cother", "Others ")
                            .Groups("Cother").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.facilities
                            .Groups("Cother").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.facilities
                            blnOther = True
                            .Groups("Cother").Items.Add("CResNotinvoiced", "Reservations not Invoiced ")

                        Case 1815
                            If Not blnOther Then .Groups.Add("Cother", "Others ")
                            .Groups("Cother").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.facilities
                            .Groups("Cother").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.facilities
                            blnOther = True
                            .Groups("Cother").Items.Add("CTicketDepList", "Ticket Handling Departure List ")

                        Case 1816
                            If Not blnOther Then .Groups.Add("Cother", "Others ")
                            .Groups("Cother").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.facilities
                            .Groups("Cother").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.facilities
                            blnOther = True
                            .Groups("Cother").Items.Add("CResNotBilled", "Reservations not Billed ")
                        ' 1817 and 1819 add no items; they only make sure Others exists with its
                        ' facilities images.
                        Case 1817
                            If Not blnOther Then .Groups.Add("Cother", "Others ")
                            .Groups("Cother").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.facilities
                            .Groups("Cother").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.facilities
                            blnOther = True

                        Case 1819
                            If Not blnOther Then .Groups.Add("Cother", "Others ")
                            .Groups("Cother").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.facilities
                            .Groups("Cother").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.facilities
                            blnOther = True

                        Case 1820
                            If Not blnOther Then .Groups.Add("Cother", "Others ")
                            .Groups("Cother").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.facilities
                            .Groups("Cother").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.facilities
                            blnOther = True
                            .Groups("Cother").Items.Add("cStopSales", "Stop Sales Report ")
                        ' 1831 creates its own Audit group, which reuses the facilities image that
                        ' Others has.
                        Case 1831
                            .Groups.Add("CAudit", "Audit Report")
                            .Groups("CAudit").Items.Add("cAuditReports", "Audit Reports")
                            .Groups("CAudit").Settings.AppearancesSmall.HeaderAppearance.Image = My.Resources.facilities
                            .Groups("CAudit").ItemSettings.AppearancesSmall.Appearance.Image = My.Resources.facilities

                    End Select

                End With
            Loop While selectRs.Read
        End If
    End Sub

End Class
