' Loads one reservation's saved accommodation lines and passengers from SQL Server into the form's
' two grids. Fill_pax first reads the accommodation rows, computes each row's nights, resolves
' room and meal codes, and appends one ugMasterGrid row per record with a computed total. It then
' reads the passenger rows, resolves flight, transfer and resort texts, and appends them to
' UgpaxDetails. Both grids are filled by adding rows and then addressing them by loop index, so
' each grid must start empty. The company filter comes from GintCompanyID, and transfer lookups
' use the form-level resort RID.
Imports System.Data.SqlClient

Partial Friend Class frmReservationDetails
    Inherits System.Windows.Forms.Form

#Region "Accomodation-Fill Pax"
    ''' <summary>
    ''' Each numbered loop below fills one column of an in-memory DataTable before the table is
    ''' copied into a grid, so the column positions in the two SELECT statements are the indexes
    ''' used throughout.
    ''' </summary>
    Private Sub Fill_pax(ByVal intresId As Integer)
        Dim intr As Integer
        Dim K As Integer
        Dim strDepFlightSql As String
        Dim sdr1 As SqlDataReader
        Dim dtPax As DataTable
        Dim dtPaxLast As DataTable

        dtPaxLast = New DataTable
        ' Column positions: 0 ResAccID, 1–3 empty code slots, 4 rooms, 5–7
        ' adults/children/infants, 8–9 dates, 10 nights, 11 off days, 12 extra person, 13–15
        ' category/type/meal IDs, 16 SamePax; rows come in ResAccId order.
        dtPaxLast = objclscommRes.fnReturnDataTable("Select ResAccID,'' as [Room Category] ,'' [Room Type],''  as [Meal Plan] , NoOfRooms as Rooms  ,NoOfAdults as Adult ,NoOfChild as Child,NoOfInfants as Infant,arrDate as [Arr Date],DepDate as [Dep Date],dayuseid AS [B Nights],OffDays as [Off Days],NoOfChildSupplement AS [Extra Person] ,RoomCategoryID AS RCategoryID,RoomTypeID AS TypeID,MealPlanID AS RMPlanID,SamePaxBit as SamePax  from  ReservationAccomodationDetails WHERE     (dbo.ReservationAccomodationDetails.CompanyID = " & GintCompanyID & " ) AND (dbo.ReservationAccomodationDetails.ReservationID = " & intresId & ") order by ResAccId")
        Dim intrLastCout As Integer = dtPaxLast.Rows.Count - 1

        For K = 0 To intrLastCout
            If dtPaxLast.Rows(K).Item(10).ToString = Nothing Then
                dtPaxLast.Rows(K).Item(10) = 0
            End If
            ' Nights are the whole-day gap between the arrival and departure dates, for example
            ' arrival 10 March and departure 14 March gives 4.
            dtPaxLast.Rows(K).Item(10) = DateDiff("d", CDate(dtPaxLast.Rows(K).Item(8).ToString), CDate(dtPaxLast.Rows(K).Item(9).ToString))
            ' A same-day stay gives 0 and is counted as one night, so the total in cell 18 is
            ' never zeroed by the night count.
            If dtPaxLast.Rows(K).Item(10) = 0 Then
                dtPaxLast.Rows(K).Item(10) = 1
            End If
        Next
        For K = 0 To intrLastCout
            Try
                ' If the lookup throws, the Catch leaves the empty string from the query in the
                ' Room Category column.
                sdr1 = objclscommRes.fnReturnRecordset("SELECT     RoomCategoryCode  from RoomCategory where Companyid= " & GintCompanyID & " and RoomCategoryid=" & Val(dtPaxLast.Rows(K).Item(13)))
                dtPaxLast.Rows(K).Item(1) = sdr1.GetValue(0)
            Catch ex As Exception
            End Try
        Next
        For K = 0 To intrLastCout
            Try
                ' Same pattern for the room type code, keyed by the type ID in column 14.
                sdr1 = objclscommRes.fnReturnRecordset("SELECT     RoomTypeCode  from RoomType where Companyid= " & GintCompanyID & " and Roomtypeid=" & Val(dtPaxLast.Rows(K).Item(14)))
                dtPaxLast.Rows(K).Item(2) = sdr1.GetValue(0)
            Catch ex As Exception
            End Try
        Next
        For K = 0 To intrLastCout
            Try
                ' Same pattern for the meal plan code, keyed by the meal plan ID in column 15.
                sdr1 = objclscommRes.fnReturnRecordset("SELECT     MealCode  from MealPlans  where Companyid= " & GintCompanyID & " and Mealid=" & Val(dtPaxLast.Rows(K).Item(15)))
                dtPaxLast.Rows(K).Item(3) = sdr1.GetValue(0)
            Catch ex As Exception
            End Try
        Next
        For K = 0 To intrLastCout
            ' The new row is then addressed as Rows(K), which only matches the added row when the
            ' grid held no rows before this call.
            ugMasterGrid.DisplayLayout.Bands(0).AddNew()
            ugMasterGrid.Rows(K).Cells(0).Value = CStr(dtPaxLast.Rows(K).Item(0))
            ugMasterGrid.Rows(K).Cells(1).Value = dtPaxLast.Rows(K).Item(1).ToString
            ugMasterGrid.Rows(K).Cells(2).Value = dtPaxLast.Rows(K).Item(2).ToString
            ugMasterGrid.Rows(K).Cells(3).Value = CStr(dtPaxLast.Rows(K).Item(3))
            ugMasterGrid.Rows(K).Cells(4).Value = CStr(dtPaxLast.Rows(K).Item(4))
            ugMasterGrid.Rows(K).Cells(5).Value = CStr(dtPaxLast.Rows(K).Item(5))
            ugMasterGrid.Rows(K).Cells(6).Value = CStr(dtPaxLast.Rows(K).Item(6))
            ugMasterGrid.Rows(K).Cells(7).Value = CStr(dtPaxLast.Rows(K).Item(7))
            ' Both date cells take the form-level MarrDate and MDepDate values rather than each
            ' record's own dates, formatted day first.
            ugMasterGrid.Rows(K).Cells(8).Value = Format(MarrDate, "dd/MM/yyyy")
            ugMasterGrid.Rows(K).Cells(9).Value = Format(MDepDate, "dd/MM/yyyy")
            ugMasterGrid.Rows(K).Cells(10).Value = CStr(dtPaxLast.Rows(K).Item(10))
            ugMasterGrid.Rows(K).Cells(11).Value = CStr(dtPaxLast.Rows(K).Item(11))
            ugMasterGrid.Rows(K).Cells(12).Value = CStr(dtPaxLast.Rows(K).Item(12))
            ugMasterGrid.Rows(K).Cells(13).Value = CStr(dtPaxLast.Rows(K).Item(13))
            ugMasterGrid.Rows(K).Cells(14).Value = CStr(dtPaxLast.Rows(K).Item(14))
            ugMasterGrid.Rows(K).Cells(15).Value = CStr(dtPaxLast.Rows(K).Item(15))
            ' SamePax becomes 1 or 0 in cell 17; cell 16 is not written here.
            If CBool(CStr(dtPaxLast.Rows(K).Item(16))) = True Then
                ugMasterGrid.Rows(K).Cells(17).Value = 1
            Else
                ugMasterGrid.Rows(K).Cells(17).Value = 0
            End If
            ' Total is rooms × (adults + children + infants) × nights, for example 2 rooms with 2
            ' adults, 1 child, 0 infants over 3 nights gives 2 × 3 × 3 = 18.
            ugMasterGrid.Rows(K).Cells(18).Value = (CDbl(CStr(dtPaxLast.Rows(K).Item(4))) * (Val(CStr(dtPaxLast.Rows(K).Item(5))) + Val(CStr(dtPaxLast.Rows(K).Item(6))) + Val(CStr(dtPaxLast.Rows(K).Item(7)))) * CDbl(dtPaxLast.Rows(K).Item(10).ToString))
        Next
        dtPax = New DataTable
        ' The inner joins drop any passenger whose type or country has no matching row. TL reads
        ' '1' for a null tour leader flag and Ticket reads '' for a null ticket flag. Columns
        ' 13–21 hold the raw IDs behind the empty text slots in 3–6, 8 and 9.
        dtPax = objclscommRes.fnReturnDataTable("SELECT     dbo.ReservationPaxDetails.RoomSlNo as Sharing, dbo.ReservationPaxDetails.PaxName as [Pax Name], dbo.PersonType.PersonTypeDetails as [PersonType],   ''  AS [Arr Flight],                     ''  AS [Dep Flight], '' AS [Arr Transfer],             '' AS [Dep Transfer], dbo.Country.Nationality AS [Nationality], '' AS [Arr Resort],'' as [Dep Resort], CASE WHEN dbo.ReservationPaxDetails.TourLeader  = 1 THEN '1' WHEN  dbo.ReservationPaxDetails.TourLeader = 0 THEN '0' ELSE '1' END AS TL ,                       dbo.ReservationPaxDetails.PaxRemarks as [Remarks], dbo.ReservationPaxDetails.ResAccID, dbo.ReservationPaxDetails.ArrFlightNo,                       dbo.ReservationPaxDetails.ArrTransfer, dbo.ReservationPaxDetails.ArrResortID, dbo.ReservationPaxDetails.DepFlightNo,                       dbo.ReservationPaxDetails.CountryID, dbo.ReservationPaxDetails.DepTransfer, dbo.ReservationPaxDetails.DepResortID,             dbo.ReservationPaxDetails.PaxTypeID,    CASE WHEN dbo.ReservationPaxDetails.TicketHandling = 1 THEN '1' WHEN  dbo.ReservationPaxDetails.TicketHandling= 0 THEN '0' ELSE '' END AS Ticket  FROM         dbo.ReservationPaxDetails INNER JOIN                      dbo.PersonType ON dbo.ReservationPaxDetails.CompanyID = dbo.PersonType.CompanyID AND                      dbo.ReservationPaxDetails.PaxTypeID = dbo.PersonType.PersonTypeID  INNER JOIN                      dbo.Country ON dbo.ReservationPaxDetails.CompanyID = dbo.Country.CompanyId AND             dbo.ReservationPaxDetails.CountryID = dbo.Country.CountryID WHERE     (dbo.ReservationPaxDetails.CompanyID =" & GintCompanyID & ") AND (dbo.ReservationPaxDetails.ReservationID =" & Val(intresId) & " )")
        Dim intrCout As Integer = dtPax.Rows.Count - 1
        Dim strDayName As String = Nothing

        ' Reads the arrival date of the first master row, so at least one accommodation row must
        ' exist or Rows(0) throws.
        Select Case CDate(ugMasterGrid.Rows(0).Cells(8).Value).DayOfWeek
            Case DayOfWeek.Sunday
                strDayName = "Sunday"
            Case DayOfWeek.Monday
                strDayName = "Monday"
            Case DayOfWeek.Tuesday
                strDayName = "Tuesday"
            Case DayOfWeek.Wednesday
                strDayName = "Wednesday"
            Case DayOfWeek.Thursday
                strDayName = "Thursday"
            Case DayOfWeek.Friday
                strDayName = "Friday"
            Case DayOfWeek.Saturday
                strDayName = "Saturday"
        End Select
        For intr = 0 To intrCout
            Try
                ' Style 114 yields hh:mi:ss:mmm and varchar(8) cuts it to hh:mi:ss, so the cell
                ' reads as the flight number, a space and the time.
                sdr1 = objclscommRes.fnReturnRecordset("select (ArrFltNo   +' ' + CONVERT(varchar(8), isnull(ArrTime,''), 114)) as [pp] from FlightSchedules where  FlightsheduleID = " & Val(dtPax.Rows(intr).Item(13)) & "  and  Companyid = " & GintCompanyID)
                dtPax.Rows(intr).Item(3) = sdr1.GetValue(0)
            Catch ex As Exception
            End Try
        Next
        ' Builds a departure-flight query for schedules flying on the arrival weekday whose
        ' validity range contains the departure date of the first row on
        ' objfrmReservationDetails1, or whose range is open.
        strDepFlightSql = " select FlightsheduleID,(DepFltNo   +' ' + CONVERT(varchar(8), isnull(DepTime,''), 114)) as [pp] from FlightSchedules where  Companyid = " & GintCompanyID & " and  DepFltDay='" & strDayName & "' and ('" & Format(CDate(objfrmReservationDetails1.ugMasterGrid.Rows(0).Cells(9).Value), "yyyy/MM/dd") & "'  between ValidFrom    and   ValidTo  or ( ValidFrom is null or validTo is null) and  DepFltNo is not null ) order by DepTime"
        For intr = 0 To intrCout
            Try
                ' Departure flight text is built the same way from the departure schedule ID in
                ' column 16 into column 4.
                sdr1 = objclscommRes.fnReturnRecordset("select (DepFltNo   +' ' + CONVERT(varchar(8), isnull(DepTime,''), 114)) as [pp] from FlightSchedules where   FlightsheduleID=" & Val(dtPax.Rows(intr).Item(16)) & "  and  Companyid = " & GintCompanyID)
                dtPax.Rows(intr).Item(4) = sdr1.GetValue(0)
            Catch ex As Exception
            End Try
        Next
        For intr = 0 To intrCout
            Try
                ' Departure resort code from column 19 into column 9; failures leave the cell
                ' empty.
                sdr1 = objclscommRes.fnReturnRecordset("SELECT     ResortCOde from Resort where (Companyid = " & GintCompanyID & " ) AND  (ResortID=" & Val(dtPax.Rows(intr).Item(19)) & ")")
                dtPax.Rows(intr).Item(9) = sdr1.GetValue(0)
            Catch ex As Exception
            End Try
        Next
        For intr = 0 To intrCout
            Try
                ' A transfer description is found only if that transfer type is linked to the
                ' resort of the row being opened (RID). Otherwise the cell stays blank.
                sdr1 = objclscommRes.fnReturnRecordset("SELECT      dbo.TransferType.TransferDescription, dbo.ResortTransferTypes.ResortID fROM         dbo.TransferType INNER JOIN      dbo.ResortTransferTypes ON dbo.TransferType.TransferTypeID = dbo.ResortTransferTypes.TransferTypeID AND   dbo.TransferType.CompanyID = dbo.ResortTransferTypes.Companyid WHERE     (dbo.TransferType.CompanyID = " & GintCompanyID & " ) AND (dbo.ResortTransferTypes.ResortID =" & RID & " ) and (dbo.TransferType.TransferTypeID=" & Val(dtPax.Rows(intr).Item(14)) & ")")
                dtPax.Rows(intr).Item(5) = sdr1.GetValue(0)
            Catch ex As Exception
            End Try
        Next
        For intr = 0 To intrCout
            Try
                ' Departure transfer ID comes from column 18 and its description goes into column
                ' 6, under the same RID filter.
                sdr1 = objclscommRes.fnReturnRecordset("SELECT      dbo.TransferType.TransferDescription, dbo.ResortTransferTypes.ResortID fROM         dbo.TransferType INNER JOIN      dbo.ResortTransferTypes ON dbo.TransferType.TransferTypeID = dbo.ResortTransferTypes.TransferTypeID AND   dbo.TransferType.CompanyID = dbo.ResortTransferTypes.Companyid WHERE     (dbo.TransferType.CompanyID = " & GintCompanyID & " ) AND (dbo.ResortTransferTypes.ResortID =" & RID & " ) and (dbo.TransferType.TransferTypeID=" & Val(dtPax.Rows(intr).Item(18)) & ")")
                dtPax.Rows(intr).Item(6) = sdr1.GetValue(0)
            Catch ex As Exception
            End Try
        Next
        For intr = 0 To intrCout
            ' Turns the TL text into a number, so '1' becomes 1 and '0' becomes 0.
            dtPax.Rows(intr).Item(10) = Val(dtPax.Rows(intr).Item(10).ToString)
        Next
        For intr = 0 To intrCout
            ' Unlike the earlier lookups, this loop has no Try, so a failing query here stops the
            ' whole fill. The code is written only when HasRows is true.
            sdr1 = objclscommRes.fnReturnRecordset("select ResortCOde from  Resort  where   Companyid = " & GintCompanyID & "  And ResortID =" & Val(dtPax.Rows(intr).Item(15).ToString))
            If sdr1.HasRows Then
                dtPax.Rows(intr).Item(8) = sdr1.GetValue(0)
            End If
            ' Repeats the departure resort lookup from column 19, overwriting column 9 when a row
            ' is found.
            sdr1 = objclscommRes.fnReturnRecordset("select ResortCOde from  Resort  where   Companyid = " & GintCompanyID & "  And ResortID =" & Val(dtPax.Rows(intr).Item(19).ToString))
            If sdr1.HasRows Then
                dtPax.Rows(intr).Item(9) = sdr1.GetValue(0)
            End If
            ' Sets the ticket selector on objfrmReservationDetails1 once per passenger, so after
            ' the loop it holds the last passenger's value. An empty Ticket gives Val("") = 0.
            objfrmReservationDetails1.chkTicketCheck.SelectedValue = CInt(Val(dtPax.Rows(intr).Item(21).ToString))
        Next
        For intr = 0 To intrCout
            ' Like the master grid, this relies on the pax grid being empty so that the new row's
            ' index equals intr.
            UgpaxDetails.DisplayLayout.Bands(0).AddNew()
            ' All 22 DataTable columns are copied as text, one grid cell per column in the same
            ' order.
            UgpaxDetails.Rows(intr).Cells(0).Value = dtPax.Rows(intr).Item(0).ToString
            UgpaxDetails.Rows(intr).Cells(1).Value = dtPax.Rows(intr).Item(1).ToString
            UgpaxDetails.Rows(intr).Cells(2).Value = dtPax.Rows(intr).Item(2).ToString
            UgpaxDetails.Rows(intr).Cells(3).Value = dtPax.Rows(intr).Item(3).ToString
            UgpaxDetails.Rows(intr).Cells(4).Value = dtPax.Rows(intr).Item(4).ToString
            UgpaxDetails.Rows(intr).Cells(5).Value = dtPax.Rows(intr).Item(5).ToString
            UgpaxDetails.Rows(intr).Cells(6).Value = dtPax.Rows(intr).Item(6).ToString
            UgpaxDetails.Rows(intr).Cells(7).Value = dtPax.Rows(intr).Item(7).ToString
            UgpaxDetails.Rows(intr).Cells(8).Value = dtPax.Rows(intr).Item(8).ToString
            UgpaxDetails.Rows(intr).Cells(9).Value = dtPax.Rows(intr).Item(9).ToString
            UgpaxDetails.Rows(intr).Cells(10).Value = dtPax.Rows(intr).Item(10).ToString
            UgpaxDetails.Rows(intr).Cells(11).Value = dtPax.Rows(intr).Item(11).ToString
            UgpaxDetails.Rows(intr).Cells(12).Value = dtPax.Rows(intr).Item(12).ToString
            UgpaxDetails.Rows(intr).Cells(13).Value = dtPax.Rows(intr).Item(13).ToString
            UgpaxDetails.Rows(intr).Cells(14).Value = dtPax.Rows(intr).Item(14).ToString
            UgpaxDetails.Rows(intr).Cells(15).Value = dtPax.Rows(intr).Item(15).ToString
            UgpaxDetails.Rows(intr).Cells(16).Value = dtPax.Rows(intr).Item(16).ToString
            UgpaxDetails.Rows(intr).Cells(17).Value = dtPax.Rows(intr).Item(17).ToString
            UgpaxDetails.Rows(intr).Cells(18).Value = dtPax.Rows(intr).Item(18).ToString
            UgpaxDetails.Rows(intr).Cells(19).Value = dtPax.Rows(intr).Item(19).ToString
            UgpaxDetails.Rows(intr).Cells(20).Value = dtPax.Rows(intr).Item(20).ToString
            UgpaxDetails.Rows(intr).Cells(21).Value = dtPax.Rows(intr).Item(21).ToString
        Next
        ' After loading, every master row has its category, type and meal code cells and their ID
        ' cells cleared. Counts, dates, nights, SamePax and the total keep their values.
        For intr = 0 To ugMasterGrid.Rows.Count - 1
            ugMasterGrid.Rows(intr).Cells(1).Value = ""
            ugMasterGrid.Rows(intr).Cells(2).Value = ""
            ugMasterGrid.Rows(intr).Cells(3).Value = ""
            ugMasterGrid.Rows(intr).Cells(13).Value = ""
            ugMasterGrid.Rows(intr).Cells(14).Value = ""
            ugMasterGrid.Rows(intr).Cells(15).Value = ""
        Next
        ' Every pax row has its flight, transfer and resort text cleared, along with the flight,
        ' transfer and departure resort ID cells. Sharing, name, type, nationality, TL, remarks,
        ' ResAccID, arrival resort ID, country, pax type and ticket keep their values.
        For intr = 0 To UgpaxDetails.Rows.Count - 1
            UgpaxDetails.Rows(intr).Cells(3).Value = ""
            UgpaxDetails.Rows(intr).Cells(4).Value = ""
            UgpaxDetails.Rows(intr).Cells(5).Value = ""
            UgpaxDetails.Rows(intr).Cells(6).Value = ""
            UgpaxDetails.Rows(intr).Cells(8).Value = ""
            UgpaxDetails.Rows(intr).Cells(9).Value = ""
            UgpaxDetails.Rows(intr).Cells(13).Value = ""
            UgpaxDetails.Rows(intr).Cells(14).Value = ""
            UgpaxDetails.Rows(intr).Cells(16).Value = ""
            UgpaxDetails.Rows(intr).Cells(18).Value = ""
            UgpaxDetails.Rows(intr).Cells(19).Value = ""
        Next
    End Sub
#End Region
End Class
