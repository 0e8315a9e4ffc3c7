' Shows one reservation read-only. The reservation is picked by the company and reservation IDs
' held in mReservation. On load, Load_Reservation_Details clears the fields, fills them from the
' vwBookingList row and looks up the user, the pax resort IDs and the transfer companies. It then
' binds three Infragistics grids and captions their columns by position. At the end it sets
' mReservation.intFlag to 1, and only after that does typing a reservation number look up that
' reservation's ID, store it in mReservation.GintReservationID and reload the whole form.
Option Strict Off
Option Explicit On

Friend Class frmView
	Inherits System.Windows.Forms.Form
    Dim CGen As Object
    Dim CDB As Object

    Dim ArrResortID As String
    Dim DeptResortID As String
    ''' <summary>
    ''' Flight numbers are kept from the booking row so they can be shown when the pax details give
    ''' no resort for that leg.
    ''' </summary>
    Dim ArrFlightNo As String
    Dim DeptFlightNo As String
    ''' <summary>
    ''' Used to look up the booking user's name. It is reset to 0 on every load, so a null UserID
    ''' queries user 0.
    ''' </summary>
    Dim UserID As Integer
    ''' <summary>
    ''' This reader field is shared by the load routine and the reservation-number lookup, and each
    ''' one overwrites it.
    ''' </summary>
    Dim dr As SqlClient.SqlDataReader
    Dim strUserName As String
    Dim strCompany As String
    Dim strAddress1 As String
    Dim strAddress2 As String
    Dim strAddress3 As String
    ''' <summary>
    ''' Set to 1 when the pax row has an arrival or departure resort ID. They decide whether each
    ''' leg shows a resort code or a flight number.
    ''' </summary>
    Dim intArrFlag As Integer
    Dim intDepFlag As Integer

    Private Sub frmView_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Escape is character code 27, the same value as Keys.Escape, so pressing it closes the
        ' form.
        If Asc(e.KeyChar()) = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
    End Sub


    Private Sub frmView_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        Load_Reservation_Details()
    End Sub
    ''' <summary>
    ''' Fills every field from several queries keyed on mReservation.GintCompanyID and
    ''' GintReservationID. The grids are loaded whether or not the booking row exists, and intFlag
    ''' is set last.
    ''' </summary>
    Sub Load_Reservation_Details()
        ' Most assignments below are skipped when the column is null, so clearing first stops
        ' values from a previously shown reservation from staying on screen.
        txtResort.Text = Nothing
        txtAgent.Text = Nothing
        txtTO.Text = Nothing
        txtPax.Text = Nothing
        txtArrDate.Text = Nothing
        txtDepDate.Text = Nothing
        txtArrFlight.Text = Nothing
        txtDepFlight.Text = Nothing
        txtArrTransfer.Text = Nothing
        txtDepTransfer.Text = Nothing
        txtNationality.Text = Nothing
        txtSpecialreq.Text = Nothing
        txtRemarks.Text = Nothing
        txtResortstatus.Text = Nothing
        txtBednights.Text = Nothing
        txtVoucherno.Text = Nothing
        txtSunstatus.Text = Nothing
        txtoperatorstatus.Text = Nothing
        txtUser.Text = Nothing
        txtTORemarks.Text = Nothing
        txtHistory.Text = Nothing
        txtTORef.Text = Nothing
        txtDayuse.Text = Nothing
        txtOff.Text = Nothing
        txtBookdate.Text = Nothing
        txtPayment.Text = Nothing
        ArrFlightNo = Nothing
        DeptFlightNo = Nothing
        UserID = 0

        ' The IDs are concatenated into the SQL. Only the current row of the reader is used.
        dr = mReservation.objclsComnRes.fnReturnRecordset(" Select * from vwBookingList where companyID=" & mReservation.GintCompanyID & "  and  ReservationID=" & mReservation.GintReservationID)
        Dim drInfo As SqlClient.SqlDataReader
        Dim drCompany As SqlClient.SqlDataReader
        Dim drPax As SqlClient.SqlDataReader
        ' With no booking row, every header field stays cleared, but the three grids below are
        ' still queried.
        If dr.HasRows Then

            If Not IsDBNull(dr("DepFlightno")) Then DeptFlightNo = dr("DepFlightno")
            If Not IsDBNull(dr("ArrFlightNo")) Then ArrFlightNo = dr("ArrFlightNo")
            If Not IsDBNull(dr("UserID")) Then UserID = dr("UserID")
            ' txtreservationno is not cleared above. Assigning a different number here while
            ' intFlag is already 1 raises TextChanged, which runs the lookup and a nested reload.
            If Not IsDBNull(dr("ReservationNo")) Then txtreservationno.Text = dr("ReservationNo")
            If Not IsDBNull(dr("ResortName")) Then txtResort.Text = dr("ResortName")
            ' A null agent shows the word None instead of a blank box.
            If IsDBNull(dr("AgentName")) Then
                txtAgent.Text = "None"
            Else
                txtAgent.Text = dr("AgentName")
            End If


            If Not IsDBNull(dr("ToName")) Then txtTO.Text = dr("ToName")
            If Not IsDBNull(dr("PaxName")) Then txtPax.Text = dr("PaxName")
            If Not IsDBNull(dr("arrDate")) Then txtArrDate.Text = Format(dr("arrDate"), "dd/MM/yyyy")
            If Not IsDBNull(dr("depDate")) Then txtDepDate.Text = Format(dr("depDate"), "dd/MM/yyyy")

            If Not IsDBNull(dr("ArrTransfer")) Then txtArrTransfer.Text = dr("ArrTransfer")
            If Not IsDBNull(dr("DepTransfer")) Then txtDepTransfer.Text = dr("DepTransfer")
            If Not IsDBNull(dr("CountryName")) Then txtNationality.Text = dr("CountryName")
            If Not IsDBNull(dr("SpecialRequest")) Then txtSpecialreq.Text = dr("SpecialRequest")
            If Not IsDBNull(dr("ResortRemarks")) Then txtRemarks.Text = dr("ResortRemarks")
            If Not IsDBNull(dr("ResortStatus")) Then txtResortstatus.Text = dr("ResortStatus")
            ' Bed nights is only computed when both dates exist. DateDiff with "d" counts day
            ' boundaries, so arriving on the 10th and leaving on the 14th gives 4, and a same-day
            ' stay gives 0.
            If Not IsDBNull(dr("arrDate")) AndAlso Not IsDBNull(dr("depDate")) Then txtBednights.Text = Val(DateDiff("d", dr("arrDate"), dr("depDate")))
            ' Val turns the value into a number, so text that does not start with a digit shows as
            ' 0.
            If Not IsDBNull(dr("OffDays")) Then txtOff.Text = Val(dr("OffDays"))

            If Not IsDBNull(dr("ReservationDAte")) Then txtBookdate.Text = Format(dr("ReservationDAte"), "dd/MM/yyyy")
            If Not IsDBNull(dr("TORemarks")) Then txtTORemarks.Text = dr("TORemarks")
            If Not IsDBNull(dr("ToReqNo")) Then txtTORef.Text = dr("ToReqNo")
            ' When there is no voucher number, the reservation number is shown in its place.
            If Not IsDBNull(dr("VoucherNo")) Then txtVoucherno.Text = dr("VoucherNo") Else txtVoucherno.Text = dr("ReservationNo")
            If Not IsDBNull(dr("ReservationStatus")) Then txtSunstatus.Text = dr("ReservationStatus")
            If Not IsDBNull(dr("TOStatus")) Then txtoperatorstatus.Text = dr("TOStatus")
            If Not IsDBNull(dr("InternalREmarks")) Then txtHistory.Text = dr("InternalREmarks")
            If Not IsDBNull(dr("modeofpayments")) Then txtPayment.Text = dr("modeofpayments")
            If Not IsDBNull(dr("dayUseCriteria")) Then txtDayuse.Text = dr("dayUseCriteria")

            ' UserID comes from the booking row, or stays 0 if that column was null.
            drInfo = mReservation.objclsComnRes.fnReturnRecordset("Select UserName from UserHeader where UserID=" & UserID & " and companyid=" & mReservation.GintCompanyID)
            If drInfo.HasRows Then
                txtUser.Text = drInfo("UserName")
            End If

            Dim intArrResort As Integer
            Dim intDepResort As Integer

            ' This goes through objclsComnRes1 while drInfo is still open on objclsComnRes.
            drPax = mReservation.objclsComnRes1.fnReturnRecordset("Select * from ReservationPaxDetails where REservationId=" & mReservation.GintReservationID & " and companyId=" & mReservation.GintCompanyID)
            ' With no pax row, both legs fall back to the flight numbers from the booking row.
            If drPax.HasRows Then
                ' The flags are form fields, so they are reset here on each load before being set
                ' from this pax row.
                intArrFlag = 0
                intDepFlag = 0
                If Not IsDBNull(drPax("ArrREsortID")) Then
                    intArrResort = drPax("ArrREsortID")
                    intArrFlag = 1
                End If
                If Not IsDBNull(drPax("DepREsortID")) Then
                    intDepResort = drPax("DepREsortID")
                    intDepFlag = 1
                End If

                ' A non-null arrival resort ID changes the label to Arr Resort: and shows that
                ' resort's ResortCode instead of the flight number. The departure leg below works
                ' the same way.
                If intArrFlag = 1 Then
                    lblArr.Text = "Arr Resort:"
                    txtArrFlight.Text = mReservation.objclsComnRes.fnReturnField("select ResortCode from Resort where ResortId='" & intArrResort & "'")

                Else
                    lblArr.Text = "Arr Flight:"
                    txtArrFlight.Text = ArrFlightNo
                End If
                If intDepFlag = 1 Then
                    lblDep.Text = "Dep Resort:"
                    txtDepFlight.Text = mReservation.objclsComnRes.fnReturnField("select ResortCode from Resort where ResortId='" & intDepResort & "'")

                Else
                    lblDep.Text = "Dep Flight:"
                    txtDepFlight.Text = DeptFlightNo
                End If


            Else
                lblArr.Text = "Arr Flight:"
                txtArrFlight.Text = ArrFlightNo
                lblDep.Text = "Dep Flight:"
                txtDepFlight.Text = DeptFlightNo
            End If
            ' Transfer company codes decide the two transfer labels. 1 shows this company's name,
            ' 2 shows None, and any other value shows By Resort.
            drInfo = mReservation.objclsComnRes.fnReturnRecordset("Select ArrTransferCompany,DepTransferCompany  from ReservationHeader where ReservationID=" & mReservation.GintReservationID & " and CompanyID=" & mReservation.GintCompanyID)
            If drInfo.HasRows Then
                Dim intArrivalTransport As Integer
                ' A null code leaves intArrivalTransport at 0, which falls through to By Resort.
                If Not IsDBNull(drInfo("ArrTransferCompany")) Then intArrivalTransport = drInfo("ArrTransferCompany")
                If intArrivalTransport = 1 Then
                    ' The second connection, so drInfo stays open for DepTransferCompany below.
                    drCompany = mReservation.objclsComnRes1.fnReturnRecordset("Select CompanyName from Company where companyID=" & mReservation.GintCompanyID)
                    If Not IsDBNull(drCompany("CompanyName")) Then lblAArr.Text = drCompany("CompanyName")
                Else
                    If intArrivalTransport = 2 Then
                        lblAArr.Text = " None"
                    Else
                        lblAArr.Text = "By Resort"
                    End If
                End If
                Dim intDepTransport As Integer
                ' Same mapping as the arrival leg. A null code again gives By Resort.
                If Not IsDBNull(drInfo("DepTransferCompany")) Then intDepTransport = drInfo("DepTransferCompany")

                If intDepTransport = 1 Then

                    drCompany = mReservation.objclsComnRes.fnReturnRecordset("Select CompanyName from Company where companyID=" & mReservation.GintCompanyID)
                    If Not IsDBNull(drCompany("CompanyName")) Then lblDArr.Text = drCompany("CompanyName")

                Else
                    If intDepTransport = 2 Then
                        lblDArr.Text = " None"

                    Else
                        lblDArr.Text = "By Resort"

                    End If
                End If

            End If
        End If

        ' The select list order must match the column indexes captioned in
        ' ugmfgAccDetails_settings. ExtraChild is always an empty string. The WHERE condition on
        ' rad.companyid drops headers with no accommodation row, so such a reservation shows an
        ' empty grid.
        ugmfgAccDetails.DataSource = mReservation.objclsComnRes.fnReturnDataTable(" select  rad.noofrooms,rc.RoomCategoryDescription , rt.RoomDescription,mp.MealDescription, rad.NoOfAdults , rad.NoOfChild , rad.NoOfInfants,     rad.NoOfTourLeaders, '' as  ExtraChild from  reservationheader rh      left outer join reservationaccomodationdetails rad on rh.reservationid = rad.reservationid and rh.companyid=rad.companyid      left outer join roomcategory rc on rad.roomcategoryid=rc.roomcategoryid and rh.companyid=rc.companyid      left outer join roomtype rt on rad.roomtypeid = rt.roomtypeid and rh.companyid=rt.companyid      left outer join mealplans mp on rad.mealplanid = mp.mealid and rh.companyid=mp.companyid      left outer join TourOperator T on RH.TOID= T.TOID and rh.companyid=T.companyid   Where rh.companyid = rad.companyid and rh.companyid=" & mReservation.GintCompanyID & " and rh.ReservationID= '" & mReservation.GintReservationID & "'")

        ' The settings index columns by position, so they must run after the DataSource is
        ' assigned.
        ugmfgAccDetails_settings()


        ' The comma join keeps only supplement rows that match a Supplements record for the same
        ' company.
        ugmsfSup.DataSource = mReservation.objclsComnRes.fnReturnDataTable(" Select  SupplementDetails , rsd.SupplementType  from  Supplements s, REservationsupDetails rsd  where   rsd.CompanyId=s.CompanyId and rsd.supplementid =  s.supplementid and s.companyid = " & mReservation.GintCompanyID & " and rsd.REservationId=" & mReservation.GintReservationID)
        ugmsfSup_settings()

        ' isnull turns missing rates into 0, so the rate columns never show blanks.
        ugmsfFac.DataSource = mReservation.objclsComnRes.fnReturnDataTable(" Select  s.FsDescription , rsd.NoOfTimes , isnull(rsd.FacilityRate,0) as FacilityRate , isnull(rsd.FacilityBillRate,0) as FacilityBillRate  from  Facilities s , REservationFacDetails rsd  where     rsd.CompanyId=s.CompanyId and rsd.FacilityID =  s.FSID and s.companyid = " & mReservation.GintCompanyID & " and rsd.REservationId=" & mReservation.GintReservationID)


        ugmsfFac_settings()

        ' Setting this shared flag turns on the reservation-number lookup in
        ' txtreservationno_TextChanged.
        mReservation.intFlag = 1

    End Sub
    ''' <summary>
    ''' The band is reset before captions and widths are applied, so layout changes from an earlier
    ''' binding do not carry over. AutoFitStyle None keeps the fixed widths instead of stretching
    ''' the columns.
    ''' </summary>
    Private Sub ugmfgAccDetails_settings()


        ugmfgAccDetails.DisplayLayout.Bands(0).Reset()



        ugmfgAccDetails.DisplayLayout.Bands(0).Columns(0).Header.Caption = "# Rooms"
        ugmfgAccDetails.DisplayLayout.Bands(0).Columns(0).Width = 75

        ugmfgAccDetails.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Room Category"
        ugmfgAccDetails.DisplayLayout.Bands(0).Columns(1).Width = 200

        ugmfgAccDetails.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Room Type"
        ugmfgAccDetails.DisplayLayout.Bands(0).Columns(2).Width = 200

        ugmfgAccDetails.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Meal Plan"
        ugmfgAccDetails.DisplayLayout.Bands(0).Columns(3).Width = 200

        ugmfgAccDetails.DisplayLayout.Bands(0).Columns(4).Header.Caption = "# Adult"
        ugmfgAccDetails.DisplayLayout.Bands(0).Columns(4).Width = 75

        ugmfgAccDetails.DisplayLayout.Bands(0).Columns(5).Header.Caption = "# Child"
        ugmfgAccDetails.DisplayLayout.Bands(0).Columns(5).Width = 75

        ugmfgAccDetails.DisplayLayout.Bands(0).Columns(6).Header.Caption = "# Infant"
        ugmfgAccDetails.DisplayLayout.Bands(0).Columns(6).Width = 75

        ugmfgAccDetails.DisplayLayout.Bands(0).Columns(7).Header.Caption = "# TL"
        ugmfgAccDetails.DisplayLayout.Bands(0).Columns(7).Width = 75

        ugmfgAccDetails.DisplayLayout.Bands(0).Columns(8).Header.Caption = "# Extra Child"
        ugmfgAccDetails.DisplayLayout.Bands(0).Columns(8).Width = 100

        ugmfgAccDetails.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.None

    End Sub
    Private Sub ugmsfSup_settings()
        ' The two captions follow the order of the supplement query: SupplementDetails, then
        ' SupplementType.
        ugmsfSup.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Supplement"
        ugmsfSup.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Event Type"

    End Sub
    Private Sub ugmsfFac_settings()
        ' The four captions follow the facility query's select order: description, count, then the
        ' two rates.
        ugmsfFac.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Facilities"
        ugmsfFac.DisplayLayout.Bands(0).Columns(1).Header.Caption = "# Events"
        ugmsfFac.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Inv Rate"
        ugmsfFac.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Bill Rate"

    End Sub

    ''' <summary>
    ''' This runs on every keystroke. A reload only happens once the trimmed text equals an existing
    ''' ReservationNo for the current company.
    ''' </summary>
    Private Sub txtreservationno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtreservationno.TextChanged

        ' Until the first load has set intFlag to 1, text changes are ignored.
        If Trim(txtreservationno.Text) <> "" And mReservation.intFlag = 1 Then
            ' Single quotes are doubled so the typed number stays inside the SQL string literal.
            dr = mReservation.objclsComnRes.fnReturnRecordset(" Select ReservationID from ReservationHeader where CompanyID=" & mReservation.GintCompanyID & " and  ReservationNO='" & Replace(Trim(txtreservationno.Text), "'", "''") & "'")
            If dr.HasRows Then
                ' The ID is zeroed first, so a null reservationid reloads reservation 0 rather
                ' than keeping the old ID.
                mReservation.GintReservationID = 0
                If Not IsDBNull(dr("reservationid")) Then mReservation.GintReservationID = CLng(dr("reservationid"))
                Load_Reservation_Details()

            Else
                ' When no reservation matches, the box stays enabled and keeps focus so typing can
                ' continue.
                txtreservationno.Enabled = True
                txtreservationno.Focus()
            End If
        Else
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdHistory_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHistory.Click
        ' The caption itself holds the toggle state. Trim removes the leading spaces of the Close
        ' caption, so changing either caption string breaks the toggle.
        If Trim(cmdHistory.Text) = "&History" Then
            cmdHistory.Text = "     Close &History"
            fraHistory.Visible = True
        Else
            cmdHistory.Text = "&History"
            fraHistory.Visible = False
        End If
    End Sub

    Private Sub cmdPriview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPriview.Click
        ' The shared report form from mReservation is shown modally, so this form waits until it
        ' closes.
        mReservation.objfrmReport.ShowDialog()
    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub
End Class
