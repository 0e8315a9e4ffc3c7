' Code-behind for the reservation entry form that vets keystrokes typed into the item-details grid
' and loads a reservation's passengers into the pax grid on the reservation details form. The
' KeyPress handler finds the active cell, applies a single-quote check to every key, and adds a
' numeric check for the count columns. FillPax reads one reservation's pax rows into a DataTable
' and fills the display columns with one lookup query per row for flights, transfers and resort
' codes. It then copies all 22 table columns, by position, into new rows of UgpaxDetails. Both
' methods rely on shared objects such as objclscommRes, objfrmReservationDetails1 and
' GintCompanyID.
Imports System.Resources
Imports System.Data.SqlClient
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports FiesMessageBox

Partial Class FfrmResEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filters keys typed into ugItemDetails; the handlers it calls receive the same
    ''' KeyPressEventArgs, so they act on the key before the grid sees it.
    ''' </summary>
    Private Sub ugItemDetails_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugItemDetails.KeyPress
        Try
            Dim I1, J1 As Integer
            Dim blnCellActive As Boolean
            blnCellActive = False

            ' Scans every band-0 cell for the activated one, so the column checks below run only
            ' when a cell really has focus and ActiveCell can be used.
            For I1 = 0 To ugItemDetails.Rows.Count - 1
                For J1 = 0 To ugItemDetails.DisplayLayout.Bands(0).Columns.Count - 1
                    If ugItemDetails.Rows(I1).Cells(J1).Activated Then
                        blnCellActive = True
                        ' Leaves only the inner column loop; the outer loop stops through the flag
                        ' test below.
                        Exit For
                    Else
                        blnCellActive = False
                    End If
                Next
                ' blnCellActive is reset to False for each inactive cell, so it is still True here
                ' only if this row held the active cell.
                If blnCellActive Then
                    Exit For

                End If
            Next


            keyprv = True
            ' Applied to every key whether or not a cell is active, before the column-specific
            ' checks.
            obclscommGen.NoSingleQuotesValidation(e, Nothing)

            If blnCellActive = True Then

                ' Infant, Child, Adult, Total Pax, Rooms, TL and Free Nights all get the same
                ' numeric check; keys in any other column get only the single-quote check.
                If ugItemDetails.ActiveCell.Column.Key = "Infant" Then

                    IsDataNumeric(e)

                End If

                If ugItemDetails.ActiveCell.Column.Key = "Child" Then

                    IsDataNumeric(e)
                End If

                If ugItemDetails.ActiveCell.Column.Key = "Adult" Then

                    IsDataNumeric(e)
                End If

                If ugItemDetails.ActiveCell.Column.Key = "Total Pax" Then

                    IsDataNumeric(e)

                End If

                If ugItemDetails.ActiveCell.Column.Key = "Rooms" Then

                    IsDataNumeric(e)
                End If
                If ugItemDetails.ActiveCell.Column.Key = "TL" Then

                    IsDataNumeric(e)
                End If

                If ugItemDetails.ActiveCell.Column.Key = "Free Nights" Then

                    IsDataNumeric(e)
                End If

            End If


        Catch ex As Exception
            ' Any error is shown, and focus then goes to row 0, cell 1 with its dropdown opened.
            FiesMsgBox.Show(ex.Message, gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Critical)
            Me.ugItemDetails.Rows(0).Cells(1).Selected = True
            Me.ugItemDetails.Rows(0).Cells(1).DroppedDown = True


        End Try
    End Sub






    ''' <summary>
    ''' Loads the pax of reservation intresId into objfrmReservationDetails1.UgpaxDetails. Cell
    ''' positions in that grid must match the column order of the query below.
    ''' </summary>
    Private Sub FillPax(ByVal intresId As Integer)

        Dim dtblResPax As New DataTable
        Dim intCount, intCnt1 As Integer
        Dim dtrFSchd As SqlDataReader
        Dim k As Integer
        Dim strDay As String


        ' Columns by position: 0 Sharing, 1 Pax Name, 2 PersonType, 3–6 blank display text for
        ' flights and transfers, 7 Nationality, 8–9 blank resort codes, 10 TL, 11 Remarks, 12
        ' ResAccID, 13 ArrFlightNo, 14 ArrTransfer, 15 ArrResortID, 16 DepFlightNo, 17 CountryID,
        ' 18 DepTransfer, 19 DepResortID, 20 PaxTypeID, 21 Ticket. A null TourLeader gives TL '1';
        ' a null TicketHandling gives ''.
        dtblResPax = objclscommRes.fnReturnDataTable("SELECT     dbo.ReservationPaxDetails.RoomSlNo as Sharing, dbo.ReservationPaxDetails.PaxName as [Pax Name], dbo.PersonType.PersonTypeDetails as [PersonType],   ''  AS [Arr Flight], " & _
                                        "                    ''  AS [Dep Flight], '' AS [Arr Transfer], " & _
                                        "            '' AS [Dep Transfer], dbo.Country.Nationality AS [Nationality], '' AS [Arr Resort],'' as [Dep Resort], CASE WHEN dbo.ReservationPaxDetails.TourLeader  = 1 THEN '1' WHEN  dbo.ReservationPaxDetails.TourLeader = 0 THEN '0' ELSE '1' END AS TL , " & _
                                        "                      dbo.ReservationPaxDetails.PaxRemarks as [Remarks], dbo.ReservationPaxDetails.ResAccID, dbo.ReservationPaxDetails.ArrFlightNo, " & _
                                        "                      dbo.ReservationPaxDetails.ArrTransfer, dbo.ReservationPaxDetails.ArrResortID, dbo.ReservationPaxDetails.DepFlightNo, " & _
                                        "                      dbo.ReservationPaxDetails.CountryID, dbo.ReservationPaxDetails.DepTransfer, dbo.ReservationPaxDetails.DepResortID, " & _
                                        "            dbo.ReservationPaxDetails.PaxTypeID,    CASE WHEN dbo.ReservationPaxDetails.TicketHandling = 1 THEN '1' WHEN  dbo.ReservationPaxDetails.TicketHandling= 0 THEN '0' ELSE '' END AS Ticket " & _
                                        " FROM         dbo.ReservationPaxDetails INNER JOIN " & _
                                        "                     dbo.PersonType ON dbo.ReservationPaxDetails.CompanyID = dbo.PersonType.CompanyID AND " & _
                                        "                     dbo.ReservationPaxDetails.PaxTypeID = dbo.PersonType.PersonTypeID  INNER JOIN " & _
                                        "                     dbo.Country ON dbo.ReservationPaxDetails.CompanyID = dbo.Country.CompanyId AND             dbo.ReservationPaxDetails.CountryID = dbo.Country.CountryID" & _
                                        " WHERE     (dbo.ReservationPaxDetails.CompanyID =" & GintCompanyID & ") AND (dbo.ReservationPaxDetails.ReservationID =" & Val(intresId) & " )")

        ' Last row index; with no pax rows it is -1, so none of the loops below run and the grid
        ' gets no rows.
        intCount = dtblResPax.Rows.Count - 1

        Dim strDayn As String

        strDayn = Nothing


        ' DayOfWeek numbers run from 0 for Sunday to 6 for Saturday, so a departure date that
        ' falls on a Tuesday gives 2 and "Tuesday".
        Select Case CType(objfrmReservationDetails1.ugMasterGrid.Rows(0).Cells(8).Value, Date).DayOfWeek

            Case 0
                strDayn = "Sunday"
            Case 1
                strDayn = "Monday"
            Case 2
                strDayn = "Tuesday"
            Case 3
                strDayn = "Wednesday"
            Case 4
                strDayn = "Thursday"
            Case 5
                strDayn = "Friday"
            Case 6
                strDayn = "Saturday"
        End Select


        For intCnt1 = 0 To intCount

            Try
                ' Builds the arrival text as flight number plus time; style 114 cut to varchar(8)
                ' leaves hh:mi:ss. For example, 12:05:30 is shown as "12:05:30" after the flight
                ' number.
                dtrFSchd = objclscommRes.fnReturnRecordset("select (ArrFltNo   +' ' + CONVERT(varchar(8), isnull(ArrTime,''), 114)) as [pp] from FlightSchedules where  FlightsheduleID = " & Val(dtblResPax.Rows(intCnt1)(13)) & "  and  Companyid = " & GintCompanyID)
                ' Any failed lookup or read is swallowed, so that row's Arr Flight stays blank and
                ' the loop goes on.
                dtblResPax.Rows(intCnt1)(3) = dtrFSchd.GetValue(0)
            Catch ex As Exception
            End Try

        Next

        strDay = " select FlightsheduleID,(DepFltNo   +' ' + CONVERT(varchar(8), isnull(DepTime,''), 114)) as [pp] from FlightSchedules where  Companyid = " & GintCompanyID & " and  DepFltDay='" & strDayn & "' and ('" & Format(CType(objfrmReservationDetails1.ugMasterGrid.Rows(0).Cells(9).Value, Date), "yyyy/MM/dd") & "'  between ValidFrom    and   ValidTo  or ( ValidFrom is null or validTo is null) and  DepFltNo is not null ) order by DepTime"

        For intCnt1 = 0 To intCount
            Try
                ' Same lookup for departure, using DepFlightNo from column 16; the result goes to
                ' Dep Flight in column 4.
                dtrFSchd = objclscommRes.fnReturnRecordset("select (DepFltNo   +' ' + CONVERT(varchar(8), isnull(DepTime,''), 114)) as [pp] from FlightSchedules where   FlightsheduleID=" & Val(dtblResPax.Rows(intCnt1)(16)) & "  and  Companyid = " & GintCompanyID)
                dtblResPax.Rows(intCnt1)(4) = dtrFSchd.GetValue(0)
            Catch ex As Exception
            End Try
        Next

        For intCnt1 = 0 To intCount
            Try


                ' Fills Dep Resort from DepResortID; the later loop sets this column again, but
                ' only when a row is found.
                dtrFSchd = objclscommRes.fnReturnRecordset("SELECT     ResortCOde from Resort where (Companyid = " & GintCompanyID & " ) AND  (ResortID=" & Val(dtblResPax.Rows(intCnt1)(19)) & ")")
                dtblResPax.Rows(intCnt1)(9) = dtrFSchd.GetValue(0)
            Catch ex As Exception
            End Try

        Next

        'Arrival Transfer
        For intCnt1 = 0 To intCount

            Try
                ' Arrival transfer description for transfer type column 14. The resort filter uses
                ' the form's selected resort, cmbResortName, not the pax's own resort IDs.
                dtrFSchd = objclscommRes.fnReturnRecordset("SELECT      dbo.TransferType.TransferDescription, dbo.ResortTransferTypes.ResortID " & _
                                          "fROM         dbo.TransferType INNER JOIN     " & _
                                          " dbo.ResortTransferTypes ON dbo.TransferType.TransferTypeID = dbo.ResortTransferTypes.TransferTypeID AND   dbo.TransferType.CompanyID = dbo.ResortTransferTypes.Companyid " & _
                                          "WHERE     (dbo.TransferType.CompanyID = " & GintCompanyID & " ) AND (dbo.ResortTransferTypes.ResortID =" & objfrmReservationDetails1.cmbResortName.SelectedValue & " ) and (dbo.TransferType.TransferTypeID=" & Val(dtblResPax.Rows(intCnt1)(14)) & ")")
                dtblResPax.Rows(intCnt1)(5) = dtrFSchd.GetValue(0)
            Catch ex As Exception

            End Try

        Next

        For intCnt1 = 0 To intCount

            Try
                ' Departure transfer, keyed on column 18, written to column 6.
                dtrFSchd = objclscommRes.fnReturnRecordset("SELECT      dbo.TransferType.TransferDescription, dbo.ResortTransferTypes.ResortID " & _
                                          "fROM         dbo.TransferType INNER JOIN     " & _
                                          " dbo.ResortTransferTypes ON dbo.TransferType.TransferTypeID = dbo.ResortTransferTypes.TransferTypeID AND   dbo.TransferType.CompanyID = dbo.ResortTransferTypes.Companyid " & _
                                          "WHERE     (dbo.TransferType.CompanyID = " & GintCompanyID & " ) AND (dbo.ResortTransferTypes.ResortID =" & objfrmReservationDetails1.cmbResortName.SelectedValue & " ) and (dbo.TransferType.TransferTypeID=" & Val(dtblResPax.Rows(intCnt1)(18)) & ")")
                dtblResPax.Rows(intCnt1)(6) = dtrFSchd.GetValue(0)
            Catch ex As Exception

            End Try
        Next


        For intCnt1 = 0 To intCount
            ' Passes TL through Val before it is written back; with the query's CASE, the value is
            ' always 0 or 1.
            dtblResPax.Rows(intCnt1)(10) = Val(dtblResPax.Rows(intCnt1)(10).ToString)
        Next
        ' Sets Arr Resort from column 15 and Dep Resort from column 19 only when the Resort lookup
        ' returns rows, so the display text keeps its earlier value otherwise. Each reader is
        ' closed before the next query.
        For k = 0 To intCount
            dtrFSchd = objclscommRes.fnReturnRecordset("select ResortCOde from  Resort  where   Companyid = " & GintCompanyID & "  And ResortID =" & Val(dtblResPax.Rows(k)(15).ToString))
            If dtrFSchd.HasRows Then
                dtblResPax.Rows(k)(8) = dtrFSchd.GetValue(0)
            End If
            dtrFSchd.Close()

            dtrFSchd = objclscommRes.fnReturnRecordset("select ResortCOde from  Resort  where   Companyid = " & GintCompanyID & "  And ResortID =" & Val(dtblResPax.Rows(k)(19).ToString))
            If dtrFSchd.HasRows Then
                dtblResPax.Rows(k)(9) = dtrFSchd.GetValue(0)
            End If
            dtrFSchd.Close()
            ' Overwritten on each pass, so the check control ends up with the last pax's Ticket
            ' value; a blank Ticket gives Val("") = 0.
            objfrmReservationDetails1.chkTicketCheck.SelectedValue = Val(dtblResPax.Rows(k)(21).ToString)
        Next


        For intCnt1 = 0 To intCount

            ' The new row is then addressed by intCnt1, which lines up with it only while
            ' UgpaxDetails starts this loop with no rows.
            objfrmReservationDetails1.UgpaxDetails.DisplayLayout.Bands(0).AddNew()
            ' Copies the 22 table columns into cells 0 to 21 as text, keeping the hidden ID
            ' columns beside the display columns.
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(0).Value = dtblResPax.Rows(intCnt1)(0).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(1).Value = dtblResPax.Rows(intCnt1)(1).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(2).Value = dtblResPax.Rows(intCnt1)(2).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(3).Value = dtblResPax.Rows(intCnt1)(3).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(4).Value = dtblResPax.Rows(intCnt1)(4).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(5).Value = dtblResPax.Rows(intCnt1)(5).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(6).Value = dtblResPax.Rows(intCnt1)(6).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(7).Value = dtblResPax.Rows(intCnt1)(7).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(8).Value = dtblResPax.Rows(intCnt1)(8).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(9).Value = dtblResPax.Rows(intCnt1)(9).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(10).Value = dtblResPax.Rows(intCnt1)(10).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(11).Value = dtblResPax.Rows(intCnt1)(11).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(12).Value = dtblResPax.Rows(intCnt1)(12).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(13).Value = dtblResPax.Rows(intCnt1)(13).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(14).Value = dtblResPax.Rows(intCnt1)(14).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(15).Value = dtblResPax.Rows(intCnt1)(15).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(16).Value = dtblResPax.Rows(intCnt1)(16).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(17).Value = dtblResPax.Rows(intCnt1)(17).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(18).Value = dtblResPax.Rows(intCnt1)(18).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(19).Value = dtblResPax.Rows(intCnt1)(19).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(20).Value = dtblResPax.Rows(intCnt1)(20).ToString
            objfrmReservationDetails1.UgpaxDetails.Rows(intCnt1).Cells(21).Value = dtblResPax.Rows(intCnt1)(21).ToString
        Next
    End Sub

End Class
