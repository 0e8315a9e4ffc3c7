' Shows one reservation, chosen by the shared GintReservationID and GintCompanyID, as read-only
' fields, labels and three grids. Load_Reservation_Details fills the header fields from the
' booking view and takes dates and bed nights from the accommodation rows. It picks a flight or a
' resort for arrival and departure from the pax rows, reads the transfer providers from the
' reservation header, and binds the rooms, supplements and facilities grids. The load runs when
' the form opens, and again when the reservation number box changes to a known number once intFlag
' is 1. Most lookups go through objclsComnRes. Fields are read right after HasRows with no Read
' call, so each returned reader must already be on its first row. fnParamField uses objclsComnRes1
' so that it can run while that first reader is open. The buttons log an activity before they act.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine.ReportDocument

Public Class frmView
    Inherits System.Windows.Forms.Form

    Dim CGen, CDB As Object
    ''' <summary>
    ''' ArrFlightNo and DeptFlightNo hold the booking's flight numbers. They are shown unless the
    ''' pax row names a transfer resort.
    ''' </summary>
    Dim ArrResortID, DeptResortID, ArrFlightNo, DeptFlightNo As String
    ''' <summary>
    ''' Cleared to 0 on each load, so a booking row with a null UserID looks up user 0 rather than
    ''' the previous reservation's user.
    ''' </summary>
    Dim UserID As Integer
    Dim dr As SqlDataReader
    Public Arr_Adte, dep_Adte As Date
    Dim strUserName, strCompany, strAddress1, strAddress2, strAddress3 As String
    ''' <summary>
    ''' Set to 1 when the pax row's arrival or departure resort ID is non-zero. That switches the
    ''' matching label from flight to resort.
    ''' </summary>
    Dim intArrFlag, intDepFlag As Integer
    ''' <summary>
    ''' Voucher prefix from settings. It is not cleared on reload, so if settings has no row for the
    ''' company, the prefix from an earlier load stays.
    ''' </summary>
    Dim strVoucherNo As String


    Private Sub frmView_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Compares the key's character code with the Escape key value (27), so only Escape closes
        ' the form.
        If Asc(e.KeyChar) = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmView_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        cmdEmail.Focus()
        ' The whole form is filled from the current GintReservationID. Nothing is shown until this
        ' call returns.
        Load_Reservation_Details()

    End Sub

    ''' <summary>
    ''' The first value of a query whose values travel as parameters (@p0, @p1, ...), as text, on the
    ''' second connection, so the reader open on the first one stays readable.
    ''' </summary>
    Private Function fnParamField(ByVal sql As String, ByVal ParamArray values() As Object) As String
        Dim con As SqlConnection = objclsComnRes1.ConString()
        ' SqlConnection.Open throws on a connection that is already open, so an open one is closed
        ' first. This lets the shared connection be reused on every call.
        If con.State = ConnectionState.Open Then con.Close()
        con.Open()
        Using cmd As New SqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                ' Each value becomes @p plus its position, so the SQL must name them in the same
                ' order. For example, GintCompanyID becomes @p0 and the transfer ID becomes @p1.
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            ' Convert.ToString turns a missing row (Nothing) or a DBNull into an empty string, so
            ' the caller gets "" instead of an exception.
            Return Convert.ToString(cmd.ExecuteScalar())
        End Using
    End Function

    ''' <summary>
    ''' Each step only fills controls and locals, in this order. Booking view fields are loaded
    ''' first, and the dates, user, flight or resort, transfers and grids follow. Some later steps
    ''' overwrite earlier ones: off days, departure flight and departure transfer. On any exception
    ''' the remaining steps are skipped, and fields already filled keep their new values.
    ''' </summary>
    Public Sub Load_Reservation_Details()

        Dim dr1, dr2, dr3, dr4, drTransfer As SqlDataReader
        Dim Resort, ArrResort, DepResort As Integer
        Dim DataTable1 As System.Data.DataTable
        Dim StrTransfer1, StrSQL2, StrSql3 As String
        Dim ArrAirpotradio, DepAirpotradio As Integer
        Try
            ' Fields are cleared so that null columns in the next reservation do not show old
            ' values. txtreservationno is not cleared here.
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
            txtBookdate.Text = Nothing
            txtPayment.Text = Nothing
            txtAirportRemarks.Text = Nothing
            txtAccRemarks.Text = Nothing
            ' Flight numbers and the user ID are reset with the text fields, so null columns in
            ' this reservation fall back to blank or 0 and not to the previous one's values.
            ArrFlightNo = Nothing
            DeptFlightNo = Nothing
            UserID = 0

            ' The company's voucher prefix is read before the booking row so it can be joined to
            ' the reservation number below.
            dr = objclsComnRes.fnReturnRecordset(" Select voucherprefix from settings where companyID=" & GintCompanyID)
            If dr.HasRows = True Then
                strVoucherNo = dr.GetValue(0)
            End If

            ' One row from the booking view for this company and reservation. If there is none,
            ' every field stays cleared.
            dr = objclsComnRes.fnReturnRecordset(" Select * from vwBookingList where companyID=" & GintCompanyID & "  and  ReservationID=" & GintReservationID)
            If dr.HasRows = True Then
                If IsDBNull(dr("DepFlightno")) = False Then
                    DeptFlightNo = dr("DepFlightno")
                End If
                If IsDBNull(dr("ResortID")) = False Then
                    Resort = dr("ResortID")
                End If
                If IsDBNull(dr("ArrFlightNo")) = False Then
                    ArrFlightNo = dr("ArrFlightNo")
                End If
                If IsDBNull(dr("UserID")) = False Then
                    UserID = dr("UserID")
                End If

                If IsDBNull(dr("ReservationNo")) = False Then
                    txtreservationno.Text = dr("ReservationNo")
                End If
                If IsDBNull(dr("ResortName")) = False Then
                    txtResort.Text = dr("ResortName")
                End If
                ' A null agent is shown as the word None, not left blank like the other null
                ' fields.
                If IsDBNull(dr("AgentName")) = True Then
                    txtAgent.Text = "None"
                Else
                    txtAgent.Text = dr("AgentName")
                End If
                If IsDBNull(dr("ToName")) = False Then
                    txtTO.Text = dr("ToName")
                End If
                If IsDBNull(dr("PaxName")) = False Then
                    txtPax.Text = dr("PaxName")
                End If
                If IsDBNull(dr("ArrTransfer")) = False Then
                    ' ArrTransfer is an ID turned into its description for this company.
                    ' DepTransfer below is shown as stored and may be replaced later from the pax
                    ' data.
                    txtArrTransfer.Text = fnParamField("select TransferDescription from TransferType where CompanyID = @p0 and TransferTypeID = @p1", GintCompanyID, dr("ArrTransfer"))
                End If
                If IsDBNull(dr("DepTransfer")) = False Then
                    txtDepTransfer.Text = dr("DepTransfer")
                End If
                If IsDBNull(dr("CountryName")) = False Then
                    txtNationality.Text = dr("CountryName")
                End If
                If IsDBNull(dr("SpecialRequest")) = False Then
                    txtSpecialreq.Text = dr("SpecialRequest")
                End If
                If IsDBNull(dr("ResortRemarks")) = False Then
                    txtRemarks.Text = dr("ResortRemarks")
                End If
                If IsDBNull(dr("ResortStatus")) = False Then
                    txtResortstatus.Text = dr("ResortStatus")
                End If
                If IsDBNull(dr("OffDays")) = False Then
                    ' This per-booking value is replaced below by the sum of off days over all
                    ' accommodation rows.
                    txtOff.Text = Val(dr("OffDays"))
                End If
                If IsDBNull(dr("ReservationDAte")) = False Then
                    ' Dates are shown day first, for example 05/03/2024 for the fifth of March.
                    txtBookdate.Text = Format(dr("ReservationDAte"), "dd/MM/yyyy")
                End If
                If IsDBNull(dr("TORemarks")) = False Then
                    txtTORemarks.Text = dr("TORemarks")
                End If
                If IsDBNull(dr("ToReqNo")) = False Then
                    txtTORef.Text = dr("ToReqNo")
                End If
                ' The voucher number is the settings prefix followed by the reservation number.
                ' For example, prefix V and number 1234 give V1234.
                txtVoucherno.Text = strVoucherNo + dr("ReservationNo")
                If IsDBNull(dr("ReservationStatus")) = False Then
                    txtSunstatus.Text = dr("ReservationStatus")
                End If
                If IsDBNull(dr("TOStatus")) = False Then
                    txtoperatorstatus.Text = dr("TOStatus")
                End If
                If IsDBNull(dr("InternalREmarks")) = False Then
                    ' History is the internal remarks with the user remarks appended directly
                    ' after them, with no separator. When only user remarks exist, the field was
                    ' cleared, so it holds just those.
                    txtHistory.Text = dr("InternalREmarks")
                End If
                If IsDBNull(dr("UserRemarks")) = False Then
                    txtHistory.Text = txtHistory.Text + dr("UserRemarks")
                End If
                If IsDBNull(dr("modeofpayments")) = False Then
                    ' modeofpayments holds a mode ID, which is looked up for this company to get
                    ' its display name.
                    txtPayment.Text = fnParamField("select PaymentMode from PaymentMode where CompanyID = @p0 and ModeID = @p1", GintCompanyID, dr("modeofpayments"))
                End If
                If IsDBNull(dr("dayUseCriteria")) = False Then
                    txtDayuse.Text = dr("dayUseCriteria")
                End If
                If IsDBNull(dr("Airportremaks")) = False Then
                    txtAirportRemarks.Text = dr("Airportremaks")
                End If
                If IsDBNull(dr("AccountsRemarks")) = False Then
                    txtAccRemarks.Text = dr("AccountsRemarks")
                End If

            End If
            ' Total off days over every accommodation line of the reservation. It overwrites the
            ' value taken from the booking view.
            txtOff.Text = objclsComnRes.fnReturnField(" select sum(offdays) as offdays from reservationaccomodationdetails where reservationid=" & GintReservationID & "  and companyid=" & GintCompanyID)
            ' An aggregate with no GROUP BY always returns one row, so HasRows is true even with
            ' no accommodation lines. In that case both values are null and the dates stay blank.
            dr2 = objclsComnRes.fnReturnRecordset("select min(ArrDate),max(DepDate) from reservationaccomodationdetails where reservationid=" & GintReservationID & "  and companyid=" & GintCompanyID)
            If dr2.HasRows = True Then
                If IsDBNull(dr2.GetValue(0)) = False Then
                    txtArrDate.Text = Format(dr2.GetValue(0), "dd/MM/yyyy")
                End If
                If IsDBNull(dr2.GetValue(1)) = False Then
                    txtDepDate.Text = Format(dr2.GetValue(1), "dd/MM/yyyy")
                End If
                If IsDBNull(dr2.GetValue(0)) = False And IsDBNull(dr2.GetValue(1)) = False Then
                    ' Bed nights run from the earliest arrival to the latest departure, for
                    ' example 01/03 to 08/03 gives 7. Off days are not taken off here, unlike the
                    ' BN column in the rooms grid.
                    txtBednights.Text = Val(DateDiff("d", dr2.GetValue(0), dr2.GetValue(1)))
                End If
            End If
            ' If no user row matches, as when UserID stayed 0, txtUser stays empty.
            dr2 = objclsComnRes.fnReturnRecordset("Select UserName from UserHeader where UserID=" & UserID & " and companyid=" & GintCompanyID)
            If dr2.HasRows = True Then
                txtUser.Text = dr2("UserName")
            End If
            ' Only the pax row the reader is on decides this. A non-zero ArrREsortID or
            ' DepREsortID means the guest transfers from or to another resort, so its code is
            ' shown in place of a flight. If there are no pax rows, the flight numbers are shown.
            dr3 = objclsComnRes1.fnReturnRecordset("Select * from ReservationPaxDetails where REservationId=" & GintReservationID & " and companyId=" & GintCompanyID)
            ' Both flags start at 0 on every load, so a null resort ID falls back to the flight
            ' number.
            If dr3.HasRows = True Then
                intArrFlag = 0
                intDepFlag = 0
                If IsDBNull(dr3("ArrREsortID")) = False Then
                    ArrResort = dr3("ArrREsortID")
                    ' A resort ID of 0 counts as no resort, so the flight number is shown.
                    If ArrResort = 0 Then
                        intArrFlag = 0
                    Else
                        intArrFlag = 1
                    End If
                End If
                If IsDBNull(dr3("DepREsortID")) = False Then
                    DepResort = dr3("DepREsortID")
                    If DepResort = 0 Then
                        intDepFlag = 0
                    Else
                        intDepFlag = 1
                    End If
                End If
                If intArrFlag = 1 Then
                    lblArr.Text = "Arr Resort:"
                    ' The resort code is looked up by the pax row's arrival resort ID. The numeric
                    ' ID is written as a quoted literal in the SQL.
                    txtArrFlight.Text = objclsComnRes.fnReturnField("select ResortCode from Resort where ResortId='" & ArrResort & "'")
                Else
                    lblArr.Text = "Arr Flight:"
                    txtArrFlight.Text = ArrFlightNo
                End If
                If intDepFlag = 1 Then
                    lblDep.Text = "Dep Resort:"
                    txtDepFlight.Text = objclsComnRes.fnReturnField("select ResortCode from Resort where ResortId='" & DepResort & "'")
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
            dr4 = objclsComnRes.fnReturnRecordset(" Select * from reservationaccomodationdetails where companyID=" & GintCompanyID & "  and  ReservationID=" & GintReservationID)
            If dr4.HasRows = True Then
                Do
                Loop While dr4.Read()
            End If

            DataTable1 = New System.Data.DataTable
            ' The pax list lists columns by position. Index 16 is DepFlightNo and index 18 is
            ' DepTransfer, and both are read below. Rows are sorted by ResAccID descending, so row
            ' 0 belongs to the highest accommodation line. The inner joins drop pax with no
            ' matching person type or country. TL shows '1' for a null tour leader flag, and
            ' Ticket shows '' for a null one.
            StrTransfer1 = "SELECT      dbo.ReservationPaxDetails.RoomSlNo as Sharing, dbo.ReservationPaxDetails.PaxName as [Pax Name], dbo.PersonType.PersonTypeDetails as [PersonType],   ''  AS [Arr Flight]," & _
                            "                     ''  AS [Dep Flight], '' AS [Arr Transfer]," & _
                            "             '' AS [Dep Transfer], dbo.Country.Nationality AS [Nationality], '' AS [Arr Resort],'' as [Dep Resort], CASE WHEN dbo.ReservationPaxDetails.TourLeader  = 1 THEN '1' WHEN  dbo.ReservationPaxDetails.TourLeader = 0 THEN '0' ELSE '1' END AS TL ," & _
                            "                       dbo.ReservationPaxDetails.PaxRemarks as [Remarks], dbo.ReservationPaxDetails.ResAccID, dbo.ReservationPaxDetails.ArrFlightNo," & _
                            "                       dbo.ReservationPaxDetails.ArrTransfer, dbo.ReservationPaxDetails.ArrResortID, dbo.ReservationPaxDetails.DepFlightNo," & _
                            "                       dbo.ReservationPaxDetails.CountryID, dbo.ReservationPaxDetails.DepTransfer, dbo.ReservationPaxDetails.DepResortID," & _
                            "             dbo.ReservationPaxDetails.PaxTypeID," & _
                            "    CASE WHEN dbo.ReservationPaxDetails.TicketHandling = 1 THEN '1' WHEN  dbo.ReservationPaxDetails.TicketHandling= 0 THEN '0' ELSE '' END AS Ticket " & _
                            " FROM         dbo.ReservationPaxDetails INNER JOIN" & _
                            "                      dbo.PersonType ON dbo.ReservationPaxDetails.CompanyID = dbo.PersonType.CompanyID AND" & _
                            "                      dbo.ReservationPaxDetails.PaxTypeID = dbo.PersonType.PersonTypeID  INNER JOIN" & _
                            "                      dbo.Country ON dbo.ReservationPaxDetails.CompanyID = dbo.Country.CompanyId AND" & _
                            "             dbo.ReservationPaxDetails.CountryID = dbo.Country.CountryID WHERE     (dbo.ReservationPaxDetails.CompanyID =" & GintCompanyID & ") AND (dbo.ReservationPaxDetails.ReservationID =" & Val(GintReservationID) & " ) order by  ResAccID desc "
            DataTable1 = objclsComnRes.fnReturnDataTable(StrTransfer1)
            Try
                ' The pax DepFlightNo is used as a FlightSchedules ID. The result is the flight
                ' number, a space and the time cut to hh:mi:ss, for example "XY123 14:30:00". A
                ' null DepTime becomes midnight. When there are no pax rows, Rows(0) throws, the
                ' catch swallows it, and the earlier departure flight text stays.
                drTransfer = objclsComnRes.fnReturnRecordset("select (DepFltNo   +' ' + CONVERT(varchar(8), isnull(DepTime,''), 114)) as [pp] from FlightSchedules where   FlightsheduleID=" & Val(DataTable1.Rows(0).Item(16)) & "  and  Companyid = " & GintCompanyID)
                If drTransfer.HasRows = True Then
                    txtDepFlight.Text = drTransfer.GetValue(0)
                End If
            Catch exp As Exception
            End Try
            Try
                ' The pax row's departure transfer type is shown only if that type is linked to
                ' the booking's resort for this company. Otherwise the value read from the booking
                ' view stays.
                drTransfer = objclsComnRes.fnReturnRecordset("SELECT      dbo.TransferType.TransferDescription, dbo.ResortTransferTypes.ResortID fROM         dbo.TransferType INNER JOIN " & _
                                                         "     dbo.ResortTransferTypes ON dbo.TransferType.TransferTypeID = dbo.ResortTransferTypes.TransferTypeID AND  " & _
                                                          " dbo.TransferType.CompanyID = dbo.ResortTransferTypes.Companyid WHERE     (dbo.TransferType.CompanyID = " & GintCompanyID & " ) AND (dbo.ResortTransferTypes.ResortID =" & Resort & " ) and (dbo.TransferType.TransferTypeID=" & Val(DataTable1.Rows(0).Item(18)) & ")")
                If drTransfer.HasRows = True Then
                    txtDepTransfer.Text = drTransfer.GetValue(0)
                End If
            Catch exp As Exception
            End Try
            ' The transfer company codes decide the arrival and departure labels: 0 is By Resort,
            ' 1 is the company's own name and 2 is None. A null column reads as "" and Val gives
            ' 0, so it shows By Resort. Any other value leaves the label as it was.
            dr2 = objclsComnRes.fnReturnRecordset("Select ArrTransferCompany,DepTransferCompany  from ReservationHeader where ReservationID=" & GintReservationID & " and CompanyID=" & GintCompanyID)
            If dr2.HasRows = True Then
                ArrAirpotradio = Val(dr2("ArrTransferCompany").ToString())
                DepAirpotradio = Val(dr2("DepTransferCompany").ToString())

                'arr trasfer

                If ArrAirpotradio = 2 Then
                    lblAArr.Text = "None"
                End If
                If ArrAirpotradio = 0 Then
                    lblAArr.Text = "By Resort"

                End If
                If ArrAirpotradio = 1 Then
                    ' For code 1 the label shows the name of the current company from the Company
                    ' table.
                    dr1 = objclsComnRes.fnReturnRecordset("Select CompanyName from Company where companyID=" & GintCompanyID)
                    lblAArr.Text = dr1("CompanyName")
                End If
                'dep transfer
                If DepAirpotradio = 2 Then
                    lblDArr.Text = "None"
                End If
                If DepAirpotradio = 0 Then
                    lblDArr.Text = "By Resort"
                End If
                If DepAirpotradio = 1 Then
                    dr1 = objclsComnRes.fnReturnRecordset("Select CompanyName from Company where companyID=" & GintCompanyID)
                    lblDArr.Text = dr1("CompanyName")
                End If


            End If


            ' Column order must match the captions set in ugmfgAccDetails_settings, indexes 0 to
            ' 10. BN is the days between the line's dates minus its off days, for example 7 days
            ' with 2 off days gives 5. The WHERE test on rad.companyid rejects header rows with no
            ' accommodation line, so such a reservation shows an empty grid.
            StrSQL2 = " select  rad.noofrooms,rc.RoomCategoryDescription , rt.RoomDescription,mp.MealDescription, rad.NoOfAdults , rad.NoOfChild , rad.NoOfInfants,rad.arrdate,rad.depdate, " _
                    & "    rad.NoOfTourLeaders, '' as  ExtraChild , DATEDIFF(day,rad.arrdate,rad.depdate)-offdays BN ,offdays " _
                    & "  from  reservationheader rh " _
                    & "     left outer join reservationaccomodationdetails rad on rh.reservationid = rad.reservationid and rh.companyid=rad.companyid " _
                    & "     left outer join roomcategory rc on rad.roomcategoryid=rc.roomcategoryid and rh.companyid=rc.companyid " _
                    & "     left outer join roomtype rt on rad.roomtypeid = rt.roomtypeid and rh.companyid=rt.companyid " _
                    & "     left outer join mealplans mp on rad.mealplanid = mp.mealid and rh.companyid=mp.companyid " _
                    & "     left outer join TourOperator T on RH.TOID= T.TOID and rh.companyid=T.companyid " _
                    & "  Where rh.companyid = rad.companyid and rh.companyid=" & GintCompanyID & " and rh.ReservationID= '" & GintReservationID & "' order by rad.ResAccID "
            ugmfgAccDetails.DataSource = objclsComnRes.fnReturnDataTable(StrSQL2)
            ' Layout is applied after binding because the band's columns exist only once the
            ' DataSource is set.
            ugmfgAccDetails_settings()

            '  Suppliment Grid
            StrSql3 = " Select  SupplementDetails , rsd.SupplementType  from  Supplements s, REservationsupDetails rsd  where   rsd.CompanyId=s.CompanyId and rsd.supplementid =  s.supplementid and s.companyid = " & GintCompanyID & " and rsd.REservationId=" & GintReservationID
            ugmsfSup.DataSource = objclsComnRes.fnReturnDataTable(StrSql3)
            ugmsfSup_settings()

            '  Facilities Grid
            StrSql3 = " Select  s.FsDescription, rsd.NoOfTimes , isnull(rsd.FacilityRate,0) as FacilityRate , isnull(rsd.FacilityBillRate,0) as FacilityBillRate  from  Facilities s , REservationFacDetails rsd  where     rsd.CompanyId=s.CompanyId and rsd.FacilityID =  s.FSID and s.companyid = " & GintCompanyID & " and rsd.REservationId=" & GintReservationID
            ugmsfFac.DataSource = objclsComnRes.fnReturnDataTable(StrSql3)
            ugmsfFac_settings()

            ' txtreservationno_TextChanged acts only when intFlag is 1. It is set only after a
            ' load gets this far, so text set while the form first loads does not start another
            ' load.
            intFlag = 1
        Catch ex As Exception
            ' The error is logged with the current company, user and interface, then shown.
            ' Controls filled before the failure keep their new values.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)

        End Try
    End Sub
    Private Sub ugmfgAccDetails_settings()
        Try
            ' Reset clears the band's earlier layout so each reload starts from defaults before
            ' the captions and widths are set again.
            ugmfgAccDetails.DisplayLayout.Bands(0).Reset()

            ' Captions are set by column index and follow the SELECT order of the rooms query. BN
            ' and offdays (indexes 11 and 12) keep their default headers.
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(0).Header.Caption = "# Rooms"
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(0).Width = 60
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Room Category"
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(1).Width = 265
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Room Type"
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(2).Width = 130
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Meal Plan"
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(3).Width = 170
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(4).Header.Caption = "# Adult"
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(4).Width = 60
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(5).Header.Caption = "# Child"
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(5).Width = 60
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(6).Header.Caption = "# Infant"
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(6).Width = 60
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(7).Header.Caption = "ArrDate"
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(7).Width = 80
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(8).Header.Caption = "DepDate"
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(8).Width = 80
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(9).Header.Caption = "# TL"
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(9).Width = 40
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(10).Header.Caption = "# Extra Child"
            ugmfgAccDetails.DisplayLayout.Bands(0).Columns(10).Width = 80

            ' With auto-fit off, the fixed widths above apply and the grid scrolls sideways when
            ' they exceed its width.
            ugmfgAccDetails.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.None
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)

        End Try
    End Sub
    Private Sub ugmsfSup_settings()
        ' Indexes follow the supplement query: SupplementDetails is column 0 and SupplementType is
        ' column 1.
        ugmsfSup.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Supplement"
        ugmsfSup.DisplayLayout.Bands(0).Columns(0).Width = 200

        ugmsfSup.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Event Type"
        ugmsfSup.DisplayLayout.Bands(0).Columns(1).Width = 80

    End Sub
    Private Sub ugmsfFac_settings()
        ' Indexes follow the facilities query: description, times, then the two rates.
        ugmsfFac.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Facilities"
        ugmsfFac.DisplayLayout.Bands(0).Columns(0).Width = 200

        ugmsfFac.DisplayLayout.Bands(0).Columns(1).Header.Caption = "# Events"
        ugmsfFac.DisplayLayout.Bands(0).Columns(1).Width = 50

        ugmsfFac.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Inv Rate"
        ugmsfFac.DisplayLayout.Bands(0).Columns(2).Width = 50

        ugmsfFac.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Bill Rate"
        ugmsfFac.DisplayLayout.Bands(0).Columns(3).Width = 50
    End Sub

    Private Sub txtreservationno_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtreservationno.TextChanged

        Try

            ' A lookup runs on every change of the text, such as each keystroke. A reload happens
            ' only when the trimmed text matches a whole reservation number for this company.
            If Trim(txtreservationno.Text) <> "" And intFlag = 1 Then
                ' Single quotes are doubled so a typed quote stays inside the SQL string literal.
                dr = objclsComnRes.fnReturnRecordset(" Select ReservationID from ReservationHeader where CompanyID=" & GintCompanyID & " and  ReservationNO='" & Replace(Trim(txtreservationno.Text), "'", "''") & "'")
                If dr.HasRows = True Then
                    ' The shared ID is set to 0 first so a null ID does not keep the previous
                    ' reservation. Other code that reads GintReservationID then sees the new one.
                    GintReservationID = 0
                    If IsDBNull(dr("reservationid")) = False Then
                        GintReservationID = dr("reservationid")
                    End If
                    Load_Reservation_Details()
                Else
                    ' On no match, the currently shown reservation stays and focus returns to the
                    ' box for more typing.
                    txtreservationno.Enabled = True
                    txtreservationno.Focus()
                    Exit Sub
                End If
            End If
        Catch exp As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)

        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' The close is logged as a Terminate activity before the form closes.
        objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.Terminate, Me, "None", "None")
        Me.Close()

    End Sub

    Private Sub cmdHistory_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHistory.Click
        objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.ViewReservation, Me, "None", "None")
        ' Only the caption is switched between its two states. The logged activity is the same
        ' either way.
        If cmdHistory.Text = "&History" Then
            cmdHistory.Text = "     Close &History"
        Else
            cmdHistory.Text = "&History"
        End If
    End Sub

    Private Sub cmdPriview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPriview.Click
        objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.ViewReports, Me, "None", "None")
        ' The report form opens modally, so this form waits until it closes.
        objfrmReport.ShowDialog()

    End Sub

    Private Sub cmdEmail_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEmail.Click
        Try

            objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.SendEMail, Me, "None", "None")
            Me.Cursor = Cursors.WaitCursor
            ' A new email window is made on each click. Above this modal view it opens modal, so the
            ' wait cursor is reset when it closes.
            Dim objclsdatabase As New EmailClient.Clsdatabase
            ' The email window gets the company, reservation, message caption and process date
            ' before it is shown, so it works on the reservation currently loaded here.
            objclsdatabase.Companyid = GintCompanyID
            objclsdatabase.Reservationid = GintReservationID
            objclsdatabase.Messageboxcaption = gstrMsgBoxCaption
            objclsdatabase.Processdate = dtmProductDateR
            objclsdatabase.Show()

            ' The cursor is restored here. If an exception occurs before this line, it stays as
            ' the wait cursor.
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)

        End Try
    End Sub

    Private Sub btnViewHistory_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnViewHistory.Click
        ' The caption holds the toggle state. It is trimmed because the close caption starts with
        ' spaces, so the open and close states compare correctly.
        If Trim(btnViewHistory.Text) = "&History" Then
            ' Expanding the group box shows the history area and collapsing it hides it again. The
            ' caption always matches the action of the next click.
            UltraExpandableGroupBox1.Expanded = True
            btnViewHistory.Text = "     Close &History"
        Else
            UltraExpandableGroupBox1.Expanded = False
            btnViewHistory.Text = "&History"
        End If
        ' The view is logged on every click, both when opening and when closing the history.
        objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.ViewReservation, Me, "None", "None")
    End Sub
End Class
