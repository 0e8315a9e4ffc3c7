' Loads one stored reservation back into the reservation details form so that it can be viewed or
' edited. The header row sets the text boxes, option buttons and status combos. Only when the
' header carries a rate sheet are the accommodation rows, pax rows, supplements and facilities
' read into DataTables. Their ID columns are then turned into display codes by one lookup query
' per row, and the results are copied or bound into the grids. The pax section depends on the
' accommodation grid already holding a row, and every query is limited to GintCompanyID.
#Region " Imports "
Imports System.Data.SqlClient
Imports System.Math
Imports VelraLia
Imports CommonModule.ClsCommonDB

#End Region

Partial Friend Class frmReservationDetails
    Inherits System.Windows.Forms.Form


#Region " Public Method "


    ''' <summary>
    ''' Reads ReservationHeader for intresId and the current company, then fills the controls
    ''' section by section. Later steps read earlier results: the pax step takes its weekday from
    ''' ugMasterGrid row 0, so the accommodation grid must be filled first. It reads the form-level
    ''' values blnMresort, blnverify, MarrDate and MDepDate, and it sets intdayuseId. intresId is
    ''' only read here.
    ''' </summary>
    Public Sub Same_Records(ByRef intresId As Integer)
        Dim rs As SqlDataReader
        Dim intI As Integer
        Dim blnMarketChange As Boolean
        Dim rsT1 As SqlDataReader

        blnMarketChange = False
        Dim dt As DataTable
        Dim intLastFacility, intLastRow As Integer
        ' Columns are read from rs with no Read call in this method, so the reader returned by
        ' fnReturnRecordset must already be on the header row. rs is later reused for other
        ' queries, so every header field is consumed before the multi-resort query replaces it.
        rs = objclscommres1.fnReturnRecordset("Select * from ReservationHeader  where companyid=" + CStr(GintCompanyID) + " and Reservationid=" + CStr(intresId))


        'Reservation Request Info details
        txtTORefNo.Text = IIf(IsDBNull(rs("TOReqNo")), 0, rs("TOReqNo"))
        ' Null invoice numbers show as empty text, while a null TOReqNo shows 0.
        txtArrInvoice.Text = IIf(IsDBNull(rs("FltArrinvoiceNo")), "", rs("FltArrinvoiceNo"))
        txtDepInvoice.Text = IIf(IsDBNull(rs("FltdepinvoiceNo")), "", rs("FltdepinvoiceNo"))
        txtAccountsRemarks.Text = IIf(IsDBNull(rs("AccountsRemarks")), "", rs("AccountsRemarks"))
        If Not (rs("RequestDate") Is DBNull.Value) Then
            dtpstatus.Value = rs("RequestDate")
        End If
        ' GroupChk chooses between the group and other options. The group name box is shown, and
        ' filled further down, only for a group booking.
        If rs("GroupChk") Then
            optG.Checked = True
            txtGroupName.Visible = True
        Else
            OptO.Checked = True
            txtGroupName.Visible = False
        End If

        txtPaytoResort.Text = rs("PayabletoResort").ToString

        ' Val turns non-numeric text into 0, so the resort combo receives an integer SelectedValue
        ' either way.
        cmbResortName.SelectedValue = CInt(Val(Rs("resortid")))

        If optG.Checked = True Then
            txtGroupName.Text = rs("GroupName") & " "
        End If

        If Not IsDBNull(rs("ResortStatus")) Then
            cboResortStatus.Text = rs("ResortStatus")
        End If
        If Not IsDBNull(rs("TOStatus")) Then
            cboToStatus.Text = rs("TOStatus")
        End If
        ' intdayuseId comes from Val of the text, and Val of empty text is 0, so an empty dayuseid
        ' ends up as 0.
        If IsDBNull(rs("dayuseid").ToString) Then
            intdayuseId = 0
        Else
            intdayuseId = Val(rs("dayuseid").ToString)
        End If
        If Not IsDBNull(rs("ReservationNo")) Then

            lblRes.Text = rs("ReservationNo")
        End If


        ' The status text is matched exactly, including the double space inside "Booking
        ' Request". In multi-resort mode the request date is also shown in meWaitDate as
        ' dd/MM/yyyy.
        If rs("ReservationStatus") = "Booking  Request" Then
            optBooking.Checked = True
            If blnMresort = True Then
                If Not (IsDBNull(rs("RequestDate"))) Then
                    meWaitDate.Text = Format(CDate(rs("RequestDate")), "dd/MM/yyyy")
                End If
            End If
        End If


        If rs("ReservationStatus") = "Confirmed" Then
            optConfirm.Checked = True
        End If
        ' KeyMsg shows the raw status text, whatever value it holds.
        If Not IsDBNull(rs("ReservationStatus")) Then
            KeyMsg.Text = rs("ReservationStatus")
        End If

        'Payment Type in Reservation Request
        cboPayment.SelectedValue = CInt(Val(rs("ModeOfPayments")))

        If Not IsDBNull(rs("ReservationStatus")) Then
            ' A wait-listed reservation is recognised by comparing the status with the caption of
            ' optWaitList. Its WaitDate, when present, overwrites meWaitDate.
            If rs("ReservationStatus") = optWaitList.Text Then
                optWaitList.Checked = True
                If Not IsDBNull(rs("WaitDate")) Then
                    meWaitDate.Text = Format(CDate(rs("WaitDate")), "dd/MM/yyyy")
                End If
            End If
        End If
        Try
            ' A null or unconvertible ReservationDate makes CDate throw, and the empty Catch
            ' leaves dtpSystemDate unchanged.
            dtpSystemDate = Format(CDate(rs("ReservationDate")), "dd/MM/yyyy")
        Catch
        End Try
        If IsDBNull(rs("BookingReqBit")) = True Then

            optBooking.Checked = True
        End If
        ' The status combo starts with nothing selected, and each later check overrides the
        ' earlier one: ConfirmChk gives 0, BookingReqBit gives 1, a checked wait-list option gives
        ' 2, and "Unable to Confirm" finally sets the text. For example, a header with both
        ' ConfirmChk and BookingReqBit set ends on index 1.
        cboStatus.SelectedIndex = -1
        If rs("ConfirmChk") Then

            cboStatus.SelectedIndex = 0
        End If
        If rs("BookingReqBit") Then

            cboStatus.SelectedIndex = 1
        End If
        If optWaitList.Checked = True Then
            cboStatus.SelectedIndex = 2
        End If
        If rs("CancelledBit") Then

        End If
        If rs("ReservationStatus") = "Unable to Confirm" Then
            optUnabletoConfirm.Checked = True
            cboStatus.Text = "Unable to Confirm"
        End If
        ' Each remark field is copied only when it is not null, so a null leaves whatever text the
        ' box already had.
        If Not IsDBNull(rs.Item("Airportremaks")) Then
            txtAirport.Text = rs.Item("Airportremaks")
        End If
        If Not IsDBNull(rs.Item("TORemarks")) Then
            TxtTORemarks.Text = rs.Item("TORemarks")

        End If
        If Not IsDBNull(rs.Item("ResortRemarks")) Then
            TxtResortRemarks.Text = rs.Item("ResortRemarks")

        End If
        If Not IsDBNull(rs.Item("SpecialRequest")) Then
            txtSpecialRequest.Text = rs.Item("SpecialRequest")

        End If
        If Not IsDBNull(rs.Item("InternalRemarks")) Then
            txtIURemarks.Text = rs.Item("InternalRemarks")

        End If

        'Room Accomodation Details
        If Not IsDBNull(rs.Item("ratesheetid")) Then
            ' Everything from here to the facilities grid runs only when ratesheetid is not null;
            ' otherwise none of the grids are filled. The query fixes the column positions used by
            ' index below: 0 ResAccID, 1-3 blank code placeholders, 4 rooms, 5-7 adults, children
            ' and infants, 8-9 arrival and departure, 10 bill nights, 11 off days, 12 extra
            ' person, 13-15 category, type and meal IDs, and 16 the same-pax flag.
            dt = New DataTable
            dt = objclscommRes.fnReturnDataTable("Select ResAccID,'' as [Room Category] ,'' [Room Type],''  as [Meal Plan] , NoOfRooms as Rooms  ,NoOfAdults as Adult ,NoOfChild as Child,NoOfInfants as Infant,arrDate as [Arr Date],DepDate as [Dep Date],dayuseid AS [B Nights],OffDays as [Off Days],NoOfChildSupplement AS [Extra Person] ,RoomCategoryID AS RCategoryID,RoomTypeID AS TypeID,MealPlanID AS RMPlanID,SamePaxBit as SamePax   from  ReservationAccomodationDetails WHERE     (dbo.ReservationAccomodationDetails.CompanyID = " & GintCompanyID & " ) AND (dbo.ReservationAccomodationDetails.ReservationID = " & intresId & ") order by ResAccId")

            intLastRow = dt.Rows.Count - 1

            ' With blnverify set, bill nights are recomputed as the day difference between arrival
            ' and departure, with a minimum of 1. Arriving on the 10th and leaving on the 14th
            ' gives 4, while arriving and leaving on the same day gives 0, which is raised to 1.
            If blnverify = True Then
                For intI = 0 To intLastRow
                    If dt.Rows(intI).Item(10).ToString = Nothing Then
                        dt.Rows(intI).Item(10) = 0
                    End If
                    dt.Rows(intI).Item(10) = DateDiff("d", CDate(dt.Rows(intI).Item(8).ToString), CDate(dt.Rows(intI).Item(9).ToString))
                    If dt.Rows(intI).Item(10) = 0 Then
                        dt.Rows(intI).Item(10) = 1
                    End If
                Next
            End If


            For intI = 0 To intLastRow
                ' One lookup per row turns RoomCategoryID into its code. An empty result or error
                ' is swallowed and leaves the placeholder blank. The type and meal loops below
                ' work the same way.
                Try
                    rsT1 = objclscommRes.fnReturnRecordset("SELECT     RoomCategoryCode  from RoomCategory where Companyid= " & GintCompanyID & " and RoomCategoryid=" & Val(dt.Rows(intI).Item(13)))
                    dt.Rows(intI).Item(1) = rsT1.GetValue(0)
                Catch ex As Exception
                End Try
            Next

            For intI = 0 To intLastRow
                Try
                    rsT1 = objclscommRes.fnReturnRecordset("SELECT     RoomTypeCode  from RoomType where Companyid= " & GintCompanyID & " and Roomtypeid=" & Val(dt.Rows(intI).Item(14)))
                    dt.Rows(intI).Item(2) = rsT1.GetValue(0)
                Catch ex As Exception
                End Try
            Next
            For intI = 0 To intLastRow
                Try
                    rsT1 = objclscommRes.fnReturnRecordset("SELECT     MealCode  from MealPlans  where Companyid= " & GintCompanyID & " and Mealid=" & Val(dt.Rows(intI).Item(15)))
                    dt.Rows(intI).Item(3) = rsT1.GetValue(0)
                Catch ex As Exception
                End Try
            Next
            If blnMresort = True Then
                ' In multi-resort mode, the grouped query returns the earliest arrival and latest
                ' departure for this reservation, and rs now holds this result rather than the
                ' header. Because arrtime and deptime are grouped as well, several rows can come
                ' back, and only the first in arrival order is compared.
                rs = objclscommRes.fnReturnRecordset(" select rh.reservationid , marketid , rh.resortid ,r.name , rh.toid,  rh.reservationno , min(rad.arrdate) as arrdate ,max(rad.depdate) as depdate , rad.arrtime,rad.deptime ,clienthandling,clienthandlingonly  from reservationheader rh,  reservationaccomodationdetails rad (nolock), resort r (nolock) where rh.companyid = rad.companyid and rh.reservationid = rad.reservationid and r.resortid = rh.resortid And  r.companyid = rh.companyid  and rh.companyid = " & GintCompanyID & " and rh.reservationid = '" & Val(intresId) & "' group by rh.ReservationID,marketid, rh.ResortID,name ,toid,reservationno , arrtime ,deptime, clienthandling,clienthandlingonly  order by arrdate ")
                ' blnMarketChange is set when either date differs from the form-level MarrDate or
                ' MDepDate.
                If MarrDate <> CDate(rs("arrdate")) Then
                    blnMarketChange = True
                End If
                If MDepDate <> CDate(rs("depdate")) Then
                    blnMarketChange = True
                End If
                If blnMarketChange = True Then

                End If
            End If
            For intI = 0 To intLastRow
                ' AddNew appends a row, and the next lines address it as Rows(intI), so the grid
                ' must start empty for grid rows to line up with dt rows.
                ugMasterGrid.DisplayLayout.Bands(0).AddNew()

                ugMasterGrid.Rows(intI).Cells(0).Value = CStr(dt.Rows(intI).Item(0))
                ' Cell 1 gets blank text and cells 13 and 14 are blank, while the type and meal
                ' columns take the looked-up codes.
                ugMasterGrid.Rows(intI).Cells(1).Value = ""
                ugMasterGrid.Rows(intI).Cells(2).Value = dt.Rows(intI).Item(2).ToString
                ugMasterGrid.Rows(intI).Cells(3).Value = CStr(dt.Rows(intI).Item(3))
                ugMasterGrid.Rows(intI).Cells(4).Value = CStr(dt.Rows(intI).Item(4))
                ugMasterGrid.Rows(intI).Cells(5).Value = CStr(dt.Rows(intI).Item(5))
                ugMasterGrid.Rows(intI).Cells(6).Value = CStr(dt.Rows(intI).Item(6))
                ugMasterGrid.Rows(intI).Cells(7).Value = CStr(dt.Rows(intI).Item(7))
                ' Every row shows the form-level MarrDate and MDepDate in dd/MM/yyyy, not the
                ' row's own arrival and departure columns.
                ugMasterGrid.Rows(intI).Cells(8).Value = Format(MarrDate, "dd/MM/yyyy")
                ugMasterGrid.Rows(intI).Cells(9).Value = Format(MDepDate, "dd/MM/yyyy")

                'Bill Nights
                ugMasterGrid.Rows(intI).Cells(10).Value = CStr(dt.Rows(intI).Item(10))

                ugMasterGrid.Rows(intI).Cells(11).Value = CStr(dt.Rows(intI).Item(11))
                ugMasterGrid.Rows(intI).Cells(12).Value = CStr(dt.Rows(intI).Item(12))
                ugMasterGrid.Rows(intI).Cells(13).Value = ""
                ugMasterGrid.Rows(intI).Cells(14).Value = ""
                ugMasterGrid.Rows(intI).Cells(15).Value = CStr(dt.Rows(intI).Item(15))
                ' The same-pax flag goes to cell 17 as 1 or 0; cell 16 is not set here.
                If CBool(CStr(dt.Rows(intI).Item(16))) = True Then
                    ugMasterGrid.Rows(intI).Cells(17).Value = 1
                Else
                    ugMasterGrid.Rows(intI).Cells(17).Value = 0
                End If

                ' Cell 18 is rooms times the total of adults, children and infants, times bill
                ' nights. For example, 2 rooms with 2 adults, 1 child and no infants for 3 nights
                ' gives 2 × 3 × 3 = 18.
                ugMasterGrid.Rows(intI).Cells(18).Value = ((CDbl(CStr(dt.Rows(intI).Item(4))) * (Val(CStr(dt.Rows(intI).Item(5))) + Val(CStr(dt.Rows(intI).Item(6))) + Val(CStr(dt.Rows(intI).Item(7))))) * dt.Rows(intI).Item(10).ToString)
            Next

            Dim dtpaxDetails As New DataTable
            Dim intpax, introw As Integer
            Dim strDaywise As String = Nothing


        ' The pax query fixes positions used by index below: 0-2 sharing, name and person type,
        ' 3-6 blank flight and transfer placeholders, 7 nationality, 8-9 blank resort
        ' placeholders, 10 TL, 11 remarks, 12 ResAccID, 13 arrival flight ID, 14 arrival transfer,
        ' 15 arrival resort, 16 departure flight ID, 17 country, 18 departure transfer, 19
        ' departure resort, 20 pax type and 21 ticket. The inner joins drop pax with no matching
        ' person type or country. A null TourLeader becomes '1' and a null TicketHandling becomes
        ' ''.
        dtpaxDetails = objclscommRes.fnReturnDataTable("SELECT     dbo.ReservationPaxDetails.RoomSlNo as Sharing, dbo.ReservationPaxDetails.PaxName as [Pax Name], dbo.PersonType.PersonTypeDetails as [PersonType], " & _
   "  ''  AS [Arr Flight], " & _
   "                    ''  AS [Dep Flight], '' AS [Arr Transfer], " & _
   "            '' AS [Dep Transfer], dbo.Country.Nationality AS [Nationality], '' AS [Arr Resort],'' as [Dep Resort], CASE WHEN dbo.ReservationPaxDetails.TourLeader  = 1 THEN '1' WHEN  dbo.ReservationPaxDetails.TourLeader = 0 THEN '0' ELSE '1' END AS TL , " & _
   "                       dbo.ReservationPaxDetails.PaxRemarks as [Remarks], dbo.ReservationPaxDetails.ResAccID, dbo.ReservationPaxDetails.ArrFlightNo, " & _
   "                      dbo.ReservationPaxDetails.ArrTransfer, dbo.ReservationPaxDetails.ArrResortID, dbo.ReservationPaxDetails.DepFlightNo, " & _
   "                       dbo.ReservationPaxDetails.CountryID, dbo.ReservationPaxDetails.DepTransfer, dbo.ReservationPaxDetails.DepResortID, " & _
   "            dbo.ReservationPaxDetails.PaxTypeID,    CASE WHEN dbo.ReservationPaxDetails.TicketHandling = 1 THEN '1' WHEN  dbo.ReservationPaxDetails.TicketHandling= 0 THEN '0' ELSE '' END AS Ticket " & _
   " FROM         dbo.ReservationPaxDetails INNER JOIN " & _
   "                     dbo.PersonType ON dbo.ReservationPaxDetails.CompanyID = dbo.PersonType.CompanyID AND " & _
   "                      dbo.ReservationPaxDetails.PaxTypeID = dbo.PersonType.PersonTypeID  INNER JOIN " & _
   "                      dbo.Country ON dbo.ReservationPaxDetails.CompanyID = dbo.Country.CompanyId AND " & _
   "            dbo.ReservationPaxDetails.CountryID = dbo.Country.CountryID WHERE     (dbo.ReservationPaxDetails.CompanyID =" & GintCompanyID & ") AND (dbo.ReservationPaxDetails.ReservationID =" & Val(intresId) & " )")

        intpax = dtpaxDetails.Rows.Count - 1
        ' The weekday name of the arrival date in ugMasterGrid row 0 goes into strDaywise, which
        ' needs at least one accommodation row in the grid.
        Select Case CDate(ugMasterGrid.Rows(0).Cells(8).Value).DayOfWeek
            Case DayOfWeek.Sunday
                strDaywise = "Sunday"
            Case DayOfWeek.Monday
                strDaywise = "Monday"
            Case DayOfWeek.Tuesday
                strDaywise = "Tuesday"
            Case DayOfWeek.Wednesday
                strDaywise = "Wednesday"
            Case DayOfWeek.Thursday
                strDaywise = "Thursday"
            Case DayOfWeek.Friday
                strDaywise = "Friday"
            Case DayOfWeek.Saturday
                strDaywise = "Saturday"
        End Select

        For introw = 0 To intpax

            Try
                ' The arrival flight text is the flight number, a space and the time cut to the
                ' first eight characters of style 114, which is hh:mi:ss, as in "AB101 14:30:00".
                ' A missing schedule makes GetValue throw, and the cell stays blank.
                rs = objclscommRes.fnReturnRecordset("select (ArrFltNo   +' ' + CONVERT(varchar(8), isnull(ArrTime,''), 114)) as [pp] from FlightSchedules where  FlightsheduleID = " & Val(dtpaxDetails.Rows(introw).Item(13)) & "  and  Companyid = " & GintCompanyID)
                dtpaxDetails.Rows(introw).Item(3) = rs.GetValue(0)

            Catch ex As Exception
            End Try

        Next

        Dim strrs As String


        ' strrs selects departure flights flying on strDaywise whose validity window holds the
        ' departure date from objfrmReservationDetails1's grid row 0. SQL gives AND priority over
        ' OR, so a flight with either validity date null also qualifies, provided DepFltNo is set.
        strrs = " select FlightsheduleID,(DepFltNo   +' ' + CONVERT(varchar(8), isnull(DepTime,''), 114)) as [pp] from FlightSchedules where  Companyid = " & GintCompanyID & " and  DepFltDay='" & strDaywise & "' and ('" & Format(CDate(objfrmReservationDetails1.ugMasterGrid.Rows(0).Cells(9).Value), "yyyy/MM/dd") & "'  between ValidFrom  " & _
       "  and   ValidTo  or ( ValidFrom is null or validTo is null) and  DepFltNo is not null ) order by DepTime"
        For introw = 0 To intpax

            Try
                ' The departure flight text is built the same way from DepFlightNo in column 16.
                rs = objclscommRes.fnReturnRecordset("select (DepFltNo   +' ' + CONVERT(varchar(8), isnull(DepTime,''), 114)) as [pp] from FlightSchedules where   FlightsheduleID=" & Val(dtpaxDetails.Rows(introw).Item(16)) & "  and  Companyid = " & GintCompanyID)
                dtpaxDetails.Rows(introw).Item(4) = rs.GetValue(0)
            Catch ex As Exception
            End Try

        Next

        For introw = 0 To intpax

            Try

                ' Column 9 gets the resort code for DepResortID; the later resort loop writes the
                ' same column again.
                rs = objclscommRes.fnReturnRecordset("SELECT     ResortCOde from Resort where (Companyid = " & GintCompanyID & " ) AND  (ResortID=" & Val(dtpaxDetails.Rows(introw).Item(19)) & ")")
                dtpaxDetails.Rows(introw).Item(9) = rs.GetValue(0)
            Catch ex As Exception
            End Try

        Next

        For introw = 0 To intpax

            Try

                ' The transfer description is searched for only among transfer types linked to the
                ' resort selected in objfrmReservationDetails1.cmbResortName. A type not linked to
                ' that resort returns no row and leaves the cell blank. The departure loop below
                ' does the same from column 18 into column 6.
                rs = objclscommRes.fnReturnRecordset("SELECT      dbo.TransferType.TransferDescription, dbo.ResortTransferTypes.ResortID fROM         dbo.TransferType INNER JOIN " & _
                                               "      dbo.ResortTransferTypes ON dbo.TransferType.TransferTypeID = dbo.ResortTransferTypes.TransferTypeID AND " & _
                "  dbo.TransferType.CompanyID = dbo.ResortTransferTypes.Companyid WHERE     (dbo.TransferType.CompanyID = " & GintCompanyID & " ) AND (dbo.ResortTransferTypes.ResortID =" & Val(objfrmReservationDetails1.cmbResortName.SelectedValue) & " ) and (dbo.TransferType.TransferTypeID=" & Val(dtpaxDetails.Rows(introw).Item(14)) & ")")
                dtpaxDetails.Rows(introw).Item(5) = rs.GetValue(0)
            Catch ex As Exception
            End Try
        Next

        For introw = 0 To intpax

            Try
                rs = objclscommRes.fnReturnRecordset("SELECT      dbo.TransferType.TransferDescription, dbo.ResortTransferTypes.ResortID fROM         dbo.TransferType INNER JOIN " & _
                                               "      dbo.ResortTransferTypes ON dbo.TransferType.TransferTypeID = dbo.ResortTransferTypes.TransferTypeID AND " & _
                "  dbo.TransferType.CompanyID = dbo.ResortTransferTypes.Companyid WHERE     (dbo.TransferType.CompanyID = " & GintCompanyID & " ) AND (dbo.ResortTransferTypes.ResortID =" & Val(objfrmReservationDetails1.cmbResortName.SelectedValue) & " ) and (dbo.TransferType.TransferTypeID=" & Val(dtpaxDetails.Rows(introw).Item(18)) & ")")
                dtpaxDetails.Rows(introw).Item(6) = rs.GetValue(0)
            Catch ex As Exception
            End Try
        Next

        For introw = 0 To intpax

            ' The TL text becomes a number through Val, so '1' becomes 1 and '0' becomes 0.
            dtpaxDetails.Rows(introw).Item(10) = Val(dtpaxDetails.Rows(introw).Item(10).ToString)
        Next

        For introw = 0 To intpax
            ' Here HasRows guards the lookup instead of a Try, so an unknown resort ID leaves the
            ' code column as it was. Column 8 comes from ArrResortID and column 9 from
            ' DepResortID.
            rs = objclscommRes.fnReturnRecordset("select ResortCOde from  Resort  where   Companyid = " & GintCompanyID & "  And ResortID =" & Val(dtpaxDetails.Rows(introw).Item(15).ToString))
            If rs.HasRows Then
                dtpaxDetails.Rows(introw).Item(8) = rs.GetValue(0)
            End If

            rs = objclscommRes.fnReturnRecordset("select ResortCOde from  Resort  where   Companyid = " & GintCompanyID & "  And ResortID =" & Val(dtpaxDetails.Rows(introw).Item(19).ToString))
            If rs.HasRows Then
                dtpaxDetails.Rows(introw).Item(9) = rs.GetValue(0)
            End If

            ' chkTicketCheck is set on each pass, so after the loop it holds the last pax's ticket
            ' flag. An empty flag gives Val 0.
            chkTicketCheck.SelectedValue = CInt(Val(dtpaxDetails.Rows(introw).Item(21).ToString))

            If Val(dtpaxDetails.Rows(introw).Item(10).ToString) = 1 Then

            End If

        Next


        For introw = 0 To intpax
            ' As with the accommodation grid, rows are appended and addressed by index, so
            ' UgpaxDetails must start empty. All 22 columns are copied as text in the same order.
            UgpaxDetails.DisplayLayout.Bands(0).AddNew()

            UgpaxDetails.Rows(introw).Cells(0).Value = dtpaxDetails.Rows(introw).Item(0).ToString
            UgpaxDetails.Rows(introw).Cells(1).Value = dtpaxDetails.Rows(introw).Item(1).ToString
            UgpaxDetails.Rows(introw).Cells(2).Value = dtpaxDetails.Rows(introw).Item(2).ToString
            UgpaxDetails.Rows(introw).Cells(3).Value = dtpaxDetails.Rows(introw).Item(3).ToString
            UgpaxDetails.Rows(introw).Cells(4).Value = dtpaxDetails.Rows(introw).Item(4).ToString
            UgpaxDetails.Rows(introw).Cells(5).Value = dtpaxDetails.Rows(introw).Item(5).ToString
            UgpaxDetails.Rows(introw).Cells(6).Value = dtpaxDetails.Rows(introw).Item(6).ToString
            UgpaxDetails.Rows(introw).Cells(7).Value = dtpaxDetails.Rows(introw).Item(7).ToString

            UgpaxDetails.Rows(introw).Cells(8).Value = dtpaxDetails.Rows(introw).Item(8).ToString
            UgpaxDetails.Rows(introw).Cells(9).Value = dtpaxDetails.Rows(introw).Item(9).ToString
            UgpaxDetails.Rows(introw).Cells(10).Value = dtpaxDetails.Rows(introw).Item(10).ToString

            UgpaxDetails.Rows(introw).Cells(11).Value = dtpaxDetails.Rows(introw).Item(11).ToString
            UgpaxDetails.Rows(introw).Cells(12).Value = dtpaxDetails.Rows(introw).Item(12).ToString
            UgpaxDetails.Rows(introw).Cells(13).Value = dtpaxDetails.Rows(introw).Item(13).ToString

            UgpaxDetails.Rows(introw).Cells(14).Value = dtpaxDetails.Rows(introw).Item(14).ToString
            UgpaxDetails.Rows(introw).Cells(15).Value = dtpaxDetails.Rows(introw).Item(15).ToString
            UgpaxDetails.Rows(introw).Cells(16).Value = dtpaxDetails.Rows(introw).Item(16).ToString

            UgpaxDetails.Rows(introw).Cells(17).Value = dtpaxDetails.Rows(introw).Item(17).ToString
            UgpaxDetails.Rows(introw).Cells(18).Value = dtpaxDetails.Rows(introw).Item(18).ToString
            UgpaxDetails.Rows(introw).Cells(19).Value = dtpaxDetails.Rows(introw).Item(19).ToString
            UgpaxDetails.Rows(introw).Cells(20).Value = dtpaxDetails.Rows(introw).Item(20).ToString
            UgpaxDetails.Rows(introw).Cells(21).Value = dtpaxDetails.Rows(introw).Item(21).ToString

        Next

        'TourLeader and client chargeable

        Call ToorLdrClr()
        Call UltraSupplmtts.Refresh()
            Dim dtSupplements As New DataTable
            ' Supplement rows carry the ID, a blank name, the stored type as Event and a blank
            ' apply placeholder. Two lookups per row then fill the name from SupplementDetails and
            ' the apply column from SupType.
            dtSupplements = objclscommRes.fnReturnDataTable(" select supplementid as id , '' as Supplements,  supplementtype as Event,''  cApply   from ReservationSupDetails where CompanyID = " & GintCompanyID & " AND ReservationID =" & Val(intresId))

            intLastRow = dtSupplements.Rows.Count - 1

            For intI = 0 To intLastRow
                Try
                    rsT1 = objclscommRes.fnReturnRecordset("select  SupplementDetails from Supplements where Companyid = " & GintCompanyID & "  AND  SupplementID=" & Val(dtSupplements.Rows(intI).Item(0)))
                    dtSupplements.Rows(intI).Item(1) = rsT1.GetValue(0)
                Catch ex As Exception
                End Try
            Next

            For intI = 0 To intLastRow
                Try
                    rsT1 = objclscommRes.fnReturnRecordset("select SupType from   Supplements where  companyid = " & GintCompanyID & " and SupplementID = " & Val(dtSupplements.Rows(intI).Item(0)))
                    dtSupplements.Rows(intI).Item(3) = rsT1.GetValue(0)
                Catch ex As Exception
                End Try
            Next
            ' The table is bound rather than copied cell by cell, and AddNew afterwards adds one
            ' new row to the grid.
            UltraSupplmtts.DataSource = dtSupplements

            UltraSupplmtts.DisplayLayout.Bands(0).AddNew()

            Call ultraFecilites.Refresh()
            Dim dtFacilities As New DataTable
            ' Facilities follow the same pattern: ID, a blank name filled from FsDescription,
            ' count, invoice rate and bill rate. A failed lookup leaves the name blank.
            dtFacilities = objclscommRes.fnReturnDataTable("select FacilityId as id ,'' as Facility, NoOfTimes as Times , FacilityRate as [Invoice Rate]  ,FacilityBillRate as [Bill Rate] from ReservationFacDetails where CompanyID = " & GintCompanyID & " AND ReservationID =" & Val(intresId))

            intLastFacility = dtFacilities.Rows.Count - 1
            For intI = 0 To intLastFacility
                Try
                    rsT1 = objclscommRes.fnReturnRecordset("select   FsDescription from Facilities where  companyid = " & GintCompanyID & "  And FsID = " & Val(dtFacilities.Rows(intI).Item(0)))
                    dtFacilities.Rows(intI).Item(1) = rsT1.GetValue(0)
                Catch ex As Exception
                End Try
            Next

            ultraFecilites.DataSource = dtFacilities

            ' Another row is added after binding, as for supplements.
            ultraFecilites.DisplayLayout.Bands(0).AddNew()

        End If
    End Sub


#End Region


End Class
