' Validates the accommodation lines typed into this form's grid when OK is clicked, then copies
' them into the parent reservation form. The checks run in a fixed order: required cells, dates,
' duplicates, stop sales, credit limit, resort and tour-operator contracts, release periods, pax
' capacity and allotments. Most failures show a message, focus the offending cell and leave the
' form open. The method works through objfrmReservationDetails1 and form-level fields such as
' dsetResevation, blnOkClick and strHistory. Only when the local blnflag stays False are the lines
' rebuilt into dsetResevation, bound to the master grid and reconciled with the pax list, and the
' form closed; edit-mode history text is built afterwards.
#Region " Imports  "
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Infragistics.Win.UltraWinGrid
Imports fiesMsgBox = FiesMessageBox.FiesMsgBox
Imports Butons = FiesMessageBox.FiesMsgBox.CYButtons
Imports CYIcon = FiesMessageBox.FiesMsgBox.CYIcon
Imports fiesmsgBoxAdvanced = FiesMessageBox.FiesMsgBoxAdvanced
#End Region

Partial Friend Class FfrmResEntry
    Inherits System.Windows.Forms.Form

#Region " Events "
#Region " Controls Events " 
    ''' <summary>
    ''' ugItemDetails keeps a trailing blank row, so most loops stop at Rows.Count - 2. Cells are
    ''' addressed by index, as the messages show: 0 line id, 1 category, 2 room type, 3 meal plan, 4
    ''' rooms, 5 total pax, 6 adults, 7 children, 8 infants, 9 arrival, 10 departure, 11 free
    ''' nights, 12 tour leaders and 13 same pax. Any exception in the handler reaches the outer
    ''' Catch, which shows its message and ends the click.
    ''' </summary>
    Private Sub cmdOK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' intRowCount becomes the index of the last filled grid row and later bounds the copy into
        ' dsetResevation.
        Dim intRowCount As Integer
        Dim DtpArr As Date
        Dim DtpDep As Date
        Dim CurrArrDate As Date
        Dim CurrDepDate As Date
        ' blnCon records whether the row being processed matched a resort contract allotment.
        Dim blnCon As Boolean
        ' intAllotid first holds the allotted rooms from the resort contract query and is then
        ' reduced to the rooms still free.
        Dim intAllotid As Integer
        Dim strSQL As String
        Dim dateFromDate As Date
        Dim dateToDate As Date
        Dim dtmContractFrom As Date
        Dim dtmContractTo As Date
        Dim dblBalCreditLimit As Double
        Dim dblOutStandingAmt As Double
        Dim drow As DataRow
        Dim dtable As DataTable
        ' daterelease holds the ReleasePeriod company setting. Above 0 it enables the
        ' release-period notices, and the resort check also uses it as its day threshold.
        Dim daterelease As Integer
        Dim intcontrolcount As Integer
        ' blnValidate is set False at the start and not changed in this method, so every block
        ' guarded by Not blnValidate runs.
        Dim blnValidate As Boolean
        Dim count As Integer
        Dim myread As SqlClient.SqlDataReader
        ' intstopsale holds the stop-sales mode read from Settings, from 0 to 2.
        Dim intstopsale As Integer
        ' blnTOIN and blnResortIN keep the tour-operator and resort release checks from repeating
        ' on later rows.
        Dim blnTOIN As Boolean
        Dim blnResortIN As Boolean
        Dim strMessage As String
        Dim noofrooms As Integer

        Dim row As Integer
        Dim Maxpaxcount As Integer

        Dim cntr As Double
        Dim dtblpax As DataTable
        Dim pax As Integer
        Dim count2 As Integer
        Dim blncont As Boolean
        Dim intControlPoint As Integer
        Dim scnt As Integer
        Dim intAdult As Integer
        Dim intCount As Integer
        Dim strPersonType As String
        Dim intPersonType As Integer
        Dim strChildType As String
        Dim intChildType As Integer
        Dim strInfantType As String
        Dim intInfantType As Integer
        Dim msg As String
        Dim adultcount As Integer
        Dim childcount As Integer
        Dim infantcount As Integer
        ' When blnflag is True after the per-row checks, the copy into the parent form and the
        ' Close are skipped. It is later reused to mark a mismatch between pax types and line
        ' totals.
        Dim blnflag As Boolean
        Dim noofadults As Integer
        Dim noofchild As Integer
        Dim noofinfant As Integer
        Dim firstrowid As Integer
        Dim k As Integer

        Try
            ' Resetting blnOkClick first means it reads False on every exit path except the
            ' successful copy near the end.
            blnLostFocus = False
            blnOkClick = False
            blnflag = False
            blnCon = False
            strSQL = vbNullString
            blncont = False
            blnValidate = False

            ' The first row must carry a room category. A DBNull or empty value shows the same
            ' prompt and opens the category drop-down so the user can pick one.
            If Not IsDBNull(ugItemDetails.Rows(0).Cells(1).Value) Then
                If ugItemDetails.Rows(0).Cells(1).Value = Nothing Then
                    fiesMsgBox.Show("Enter Reservation Details", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                    ugItemDetails.Rows(0).Cells(1).Selected = True
                    ugItemDetails.Rows(0).Cells(1).DroppedDown = True
                    Exit Sub
                End If
            Else
                fiesMsgBox.Show("Enter Reservation Details", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                ugItemDetails.Rows(0).Cells(1).Selected = True
                ugItemDetails.Rows(0).Cells(1).DroppedDown = True
                Exit Sub
            End If

            ' Appends a blank row when the last row is filled, so the grid always ends in an empty
            ' placeholder; the loop below stops at Count - 2 to skip it. With three filled rows,
            ' AddNew makes four and the loop checks indexes 0 to 2.
            If ugItemDetails.Rows(ugItemDetails.Rows.Count - 1).Cells(1).Text.ToString() <> "" Then
                ugItemDetails.DisplayLayout.Bands(0).AddNew()
            End If

            ' Each filled row is checked cell by cell: category, room type, meal plan, rooms,
            ' total pax, arrival, departure. The first failure ends the click, so the user fixes
            ' one problem at a time.
            For row = 0 To ugItemDetails.Rows.Count - 2
                If Not IsDBNull(ugItemDetails.Rows(row).Cells(1).Value) Then
                    ' Val turns the stored id into a number, so a category id of 0 counts as not
                    ' chosen, just like DBNull.
                    If Val(ugItemDetails.Rows(row).Cells(1).Value) = 0 Then
                        fiesMsgBox.Show(" Select Room Category.", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                        ugItemDetails.Rows(row).Cells(1).Selected = True
                        ugItemDetails.Rows(row).Cells(1).DroppedDown = True
                        Exit Sub
                    End If
                Else
                    fiesMsgBox.Show(" Select Room Category.", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                    ugItemDetails.Rows(row).Cells(1).Selected = True
                    ugItemDetails.Rows(row).Cells(1).DroppedDown = True
                    Exit Sub
                End If

                If Not IsDBNull(ugItemDetails.Rows(row).Cells(2).Value) Then
                    If Val(ugItemDetails.Rows(row).Cells(2).Value) = 0 Then
                        fiesMsgBox.Show(" Select Room Type", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                        ' From here on, each failure path in this loop calls fnrowchk before focus
                        ' moves to the offending cell.
                        fnrowchk()
                        ugItemDetails.Rows(row).Cells(2).Selected = True
                        ugItemDetails.Rows(row).Cells(2).DroppedDown = True

                        Exit Sub

                    End If
                Else
                    ' A DBNull room type gets the same handling as an id of 0.
                    fiesMsgBox.Show(" Select Room Type", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                    fnrowchk()
                    ugItemDetails.Rows(row).Cells(2).Selected = True
                    ugItemDetails.Rows(row).Cells(2).DroppedDown = True

                    Exit Sub

                End If


                If Not IsDBNull(ugItemDetails.Rows(row).Cells(3).Value) Then
                    If Val(ugItemDetails.Rows(row).Cells(3).Value) = 0 Then
                        fnrowchk()
                        fiesMsgBox.Show(" Select Meal Plan", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                        ugItemDetails.Rows(row).Cells(3).Selected = True
                        ugItemDetails.Rows(row).Cells(3).DroppedDown = True

                        Exit Sub
                    End If
                Else
                    fiesMsgBox.Show(" Select Meal Plan", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                    fnrowchk()
                    ugItemDetails.Rows(row).Cells(3).Selected = True
                    ugItemDetails.Rows(row).Cells(3).DroppedDown = True

                    Exit Sub
                End If


                ' Rooms and total pax are read from the cell text. Empty text, or text that Val
                ' reads as 0, is refused.
                If ugItemDetails.Rows(row).Cells(4).Text = "" Or Val(ugItemDetails.Rows(row).Cells(4).Text) = 0 Then
                    fiesMsgBox.Show("Enter number of Rooms", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                    fnrowchk()
                    ugItemDetails.Focus()
                    ugItemDetails.Rows(row).Cells(4).Activated = True
                    ' Activating the cell and sending F2 puts the cell into edit mode, so the user
                    ' can type the corrected number at once.
                    SendKeys.Send("{F2}")
                    Exit Sub
                End If


                If ugItemDetails.Rows(row).Cells(5).Text = "" Or Val(ugItemDetails.Rows(row).Cells(5).Text) = 0 Then
                    fiesMsgBox.Show("Enter total Pax", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                    fnrowchk()
                    ugItemDetails.Focus()
                    ugItemDetails.Rows(row).Cells(5).Activated = True
                    SendKeys.Send("{F2}")
                    Exit Sub
                End If

                ' Arrival (cell 9) and departure (cell 10) must both parse as dates, because later
                ' steps call CDate on them without checking again.
                If Not IsDate(ugItemDetails.Rows(row).Cells(9).Value) Then
                    fiesMsgBox.Show(" Select Date", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                    fnrowchk()
                    ugItemDetails.Rows(row).Cells(9).Selected = True
                    ugItemDetails.Rows(row).Cells(9).DroppedDown = True
                    Exit Sub
                End If

                If Not IsDate(ugItemDetails.Rows(row).Cells(10).Value) Then
                    fiesMsgBox.Show(" Select Date", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                    fnrowchk()
                    ugItemDetails.Rows(row).Cells(10).Selected = True
                    ugItemDetails.Rows(row).Cells(10).DroppedDown = True
                    Exit Sub

                End If
            Next row

            Try
                ' The header departure date must equal the departure date of the last filled row,
                ' found at Count - 2 because of the trailing blank row. If the cell text cannot be
                ' converted, the Catch shows the same message but does not exit, so processing
                ' continues.
                If DTPDepDate.Value <> CDate(ugItemDetails.Rows(ugItemDetails.Rows.Count - 2).Cells(10).Text) Then
                    fiesMsgBox.Show(" Check Departure Date ", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                    fnrowchk()
                    DTPDepDate.Focus()
                    Exit Sub
                End If

            Catch ex As Exception
                fiesMsgBox.Show(" Check Departure Date ", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
            End Try

            ' Equal header arrival and departure dates mean a zero-night stay, so the user is told
            ' the booking is day use only.
            If DTPArrDate.Value = DTPDepDate.Value Then
                If fiesMsgBox.Show("Day use only", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed) = DialogResult.No Then
                    DTPDepDate.Focus()
                    Exit Sub
                End If
            End If

            ' The company's stopsaleschk setting selects the stop-sales mode. 0 skips the check, 1
            ' ends the click when fnCheckStopSales returns True, and 2 calls fnCheckStopSales but
            ' does not act on its result. As with the other fnReturnRecordset calls in this
            ' method, the reader is used directly through GetValue.
            myread = objclscommRes.fnReturnRecordset("select stopsaleschk from settings where companyID=" & GintCompanyID)
            intstopsale = Val(myread.GetValue(0))
            If intstopsale = 0 Then
            ElseIf intstopsale = 1 Then
                If (fnCheckStopSales()) Then Exit Sub
            ElseIf intstopsale = 2 Then
                If fnCheckStopSales() Then
                End If
            End If


            ' Passes the chosen day-use id to the parent form, or 0 when nothing is selected in
            ' cboDayuse.
            If cboDayuse.SelectedIndex > -1 Then
                objfrmReservationDetails1.intdayuseId = cboDayuse.SelectedValue
            Else
                objfrmReservationDetails1.intdayuseId = 0
            End If

            With ugItemDetails
                ' intRowCount ends as the index of the last filled row. With four rows whose last
                ' is blank, it becomes 2.
                intRowCount = ugItemDetails.Rows.Count - 1
                If .Rows(intRowCount).Cells(1).Text = vbNullString Then
                    intRowCount = intRowCount - 1
                End If
                For i As Integer = 0 To intRowCount
                    ' Adults are mandatory. A DBNull cell and a value of 0 or less are both
                    ' refused with the same prompt.
                    If IsDBNull(ugItemDetails.Rows(i).Cells(6).Value) Then

                        fiesMsgBox.Show("Enter Number of Adults", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                        fnrowchk()
                        ugItemDetails.Focus()
                        ugItemDetails.Rows(i).Cells(6).Activated = True
                        SendKeys.Send("{F2}")
                        Exit Sub
                    End If

                    If Val(ugItemDetails.Rows(i).Cells(6).Value) <= 0 Then
                        fiesMsgBox.Show("Enter Number of Adults", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                        fnrowchk()
                        ugItemDetails.Focus()
                        ugItemDetails.Rows(i).Cells(6).Activated = True
                        SendKeys.Send("{F2}")
                        Exit Sub
                    End If

                    ' For each row, total pax must equal adults plus children plus infants, all
                    ' read from cell text. With 2 adults, 1 child and 0 infants the total must be
                    ' 3, so a total of 4 is refused.
                    If Val(.Rows(i).Cells(6).Text) + Val(.Rows(i).Cells(7).Text) + Val(.Rows(i).Cells(8).Text) <> Val(.Rows(i).Cells(5).Text) Then
                        fiesMsgBox.Show("Total pax should be sum of adult,child,infant", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                        fnrowchk()
                        ugItemDetails.Focus()
                        .Rows(i).Cells(5).Activated = True
                        SendKeys.Send("{F2}")
                        Exit Sub
                    End If

                    ' For group bookings (OptG checked), the tour leader count in cell 12 may not
                    ' exceed the adults in cell 6.
                    If objfrmReservationDetails1.OptG.Checked = True Then
                        If Val(.Rows(i).Cells(6).Text) < Val(.Rows(i).Cells(12).Text) Then

                            fiesMsgBox.Show("Tour Leader should not greater than No of Adults", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                            fnrowchk()
                            ugItemDetails.Focus()
                            .Rows(i).Cells(12).Activated = True
                            SendKeys.Send("{F2}")
                            Exit Sub
                        End If
                    End If
                Next
            End With

            ' Header dates are checked after the row checks. A departure earlier than arrival
            ' re-enables the departure picker and focuses it.
            If DTPDepDate.Value < DTPArrDate.Value Then
                fiesMsgBox.Show("Departure Date should be larger than the Arrival Date", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                DTPDepDate.Enabled = True
                DTPDepDate.Focus()
                Exit Sub
            End If

            Dim intFlag As Integer
            intFlag = 0
            ' Row dates are checked by column key rather than by index. Each row whose departure
            ' precedes its arrival increments intFlag, and any non-zero count blocks the click
            ' without pointing at a particular row.
            For roww As Integer = 0 To ugItemDetails.Rows.Count - 1
                If (CDate(ugItemDetails.Rows(roww).Cells("Dep Date").Value) < CDate(ugItemDetails.Rows(roww).Cells("Arr Date").Value)) Then

                    intFlag = intFlag + 1
                End If
            Next

            If intFlag > 0 Then
                fiesMsgBox.Show("Departure Date should be larger than the Arrival Date", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                ugItemDetails.Focus()
                Exit Sub
            End If

            If Val(TxtOffDays.Text) > Val(LblBedNights.Text) Then
            End If


            If DTPArrDate.Value > DTPDepDate.Value Then
                fiesMsgBox.Show("Departure Date should be greater than Arrival Date", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                DTPDepDate.Enabled = True
                DTPDepDate.Focus()
                Exit Sub
            End If

            If CmbRoomCategory.Text = vbNullString Then
            End If

            ' Compares every pair of rows (su and a later t) and refuses two lines that share
            ' arrival, departure, category, room type, meal plan and same-pax flag. Two rows with
            ' the same category, type and meal plan on identical dates trigger the message and
            ' reopen the meal-plan drop-down of the earlier row.
            For su As Integer = 0 To ugItemDetails.Rows.Count - 1

                For t As Integer = su + 1 To ugItemDetails.Rows.Count - 2

                    If CDate(ugItemDetails.Rows(su).Cells(10).Value) = CDate(ugItemDetails.Rows(t).Cells(10).Value) And CDate(ugItemDetails.Rows(su).Cells(9).Value) = CDate(ugItemDetails.Rows(t).Cells(9).Value) And ugItemDetails.Rows(su).Cells(1).Value = ugItemDetails.Rows(t).Cells(1).Value And ugItemDetails.Rows(su).Cells(2).Value = ugItemDetails.Rows(t).Cells(2).Value And ugItemDetails.Rows(su).Cells(3).Value = ugItemDetails.Rows(t).Cells(3).Value And ugItemDetails.Rows(su).Cells(13).Value = ugItemDetails.Rows(t).Cells(13).Value Then

                        ' When the matched rows have an empty category value, a different prompt
                        ' is shown and focus is not moved.
                        If ugItemDetails.Rows(su).Cells(1).Value = "" Then
                            fiesMsgBox.Show("Enter Room Type", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                            Exit Sub
                        End If

                        fiesMsgBox.Show("Duplication exists for Room Type, Room Category, Meal Plan exist in same date, Since same pax is in these Room Category", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                        fnrowchk()
                        ugItemDetails.Rows(su).Cells(3).Selected = True
                        ugItemDetails.Rows(su).Cells(3).DroppedDown = True
                        Exit Sub
                    End If
                Next

            Next

            ' The second duplicate rule: two rows with identical arrival and departure dates may
            ' not both be marked same pax in cell 13, whatever their category, type or meal plan.
            For su As Integer = 0 To ugItemDetails.Rows.Count - 1

                For t As Integer = su + 1 To ugItemDetails.Rows.Count - 2
                    If CDate(ugItemDetails.Rows(su).Cells(10).Value) = CDate(ugItemDetails.Rows(t).Cells(10).Value) And CDate(ugItemDetails.Rows(su).Cells(9).Value) = CDate(ugItemDetails.Rows(t).Cells(9).Value) Then
                        If ugItemDetails.Rows(su).Cells(13).Value = True And ugItemDetails.Rows(t).Cells(13).Value = True Then

                            If ugItemDetails.Rows(su).Cells(1).Value = "" Then
                                fiesMsgBox.Show("Enter Room Type", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                                Exit Sub
                            End If
                            fiesMsgBox.Show("Duplication cannot be exists for same pax on same period.", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                            fnrowchk()
                            ugItemDetails.Rows(su).Cells(3).Selected = True
                            ugItemDetails.Rows(su).Cells(3).DroppedDown = True
                            Exit Sub
                        End If
                    End If
                Next
            Next
            ' The third rule is looser. Rows that only share an arrival date are refused when both
            ' carry the same-pax flag, even if their departures differ.
            For su As Integer = 0 To ugItemDetails.Rows.Count - 1
                For t As Integer = su + 1 To ugItemDetails.Rows.Count - 2
                    If CDate(ugItemDetails.Rows(su).Cells(9).Value) = CDate(ugItemDetails.Rows(t).Cells(9).Value) Then
                        If ugItemDetails.Rows(su).Cells(13).Value = True And ugItemDetails.Rows(t).Cells(13).Value = True Then
                            fiesMsgBox.Show("Duplication cannot be exists for same pax on same period.", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                            fnrowchk()
                            Exit Sub
                        End If
                    End If
                Next
            Next
            ' Rows with a non-zero id in cell 0 are checked again for room type, meal plan, rooms
            ' and adults. The first three report through the status bar instead of a message box,
            ' and rows whose id is 0 are skipped.
            For i As Integer = 0 To ugItemDetails.Rows.Count - 1
                If Val(ugItemDetails.Rows(i).Cells(0).Value) = 0 Then
                Else
                    If ugItemDetails.Rows(i).Cells(2).Value = Nothing Then
                        StatusBar1.Panels(0).Text = " Select Room type"
                        fnrowchk()
                        ugItemDetails.Rows(i).Cells(2).Selected = True
                        ugItemDetails.Rows(i).Cells(2).DroppedDown = True
                        Exit Sub
                    End If

                    If ugItemDetails.Rows(i).Cells(3).Value = Nothing Then
                        StatusBar1.Panels(0).Text = " Select Meal Plan type"
                        fnrowchk()
                        ugItemDetails.Rows(i).Cells(3).Selected = True
                        ugItemDetails.Rows(i).Cells(3).DroppedDown = True
                        Exit Sub
                    End If

                    If Val(ugItemDetails.Rows(i).Cells(4).Value) = 0 Then
                        StatusBar1.Panels(0).Text = " Enter Number of Rooms"

                        fnrowchk()
                        ugItemDetails.Rows(i).Cells(4).Selected = True
                        ugItemDetails.Rows(i).Cells(4).DroppedDown = True
                        Exit Sub
                    End If

                    If Val(ugItemDetails.Rows(i).Cells(6).Value) <= 0 Then
                        fiesMsgBox.Show("Enter  Number of  Adults", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)

                        fnrowchk()
                        ugItemDetails.Rows(i).Cells(6).Selected = True
                        ugItemDetails.Rows(i).Cells(6).DroppedDown = True
                        Exit Sub
                    End If

                End If
            Next

            DtpArr = DTPArrDate.Value
            DtpDep = DTPDepDate.Value


            ' When pax are entered separately (blnseperatePaxEntry), the header total in
            ' txtTotalPax must be at least 1.
            If blnseperatePaxEntry AndAlso Val(txtTotalPax.Text) < 1 Then
                fiesMsgBox.Show("Enter Total Number of Adult", gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                fnrowchk()
                txtTotalPax.Focus()
                Exit Sub
            End If

            ' Header totals are copied into form-level fields; Val turns empty text into 0.
            dblTotalPax = Val(txtTotalPax.Text)
            dblTotalChild = Val(txtTotalchild.Text)
            dblTotalInfant = Val(txtTotalInfant.Text)

            '******************************* credit limt  **********************************************
            dblBalCreditLimit = 0.0
            dblOutStandingAmt = 0.0
            cntr = 0

            ' Credit check: finds the customer linked to the selected tour operator and reads its
            ' credit limit and customer id. The id is kept in intControlPoint for the ledger
            ' query.
            myread = objclscommAcc.fnReturnRecordset("select Creditlimit, CustomerID  from customermaster  where Toid=" & objfrmReservationDetails1.cmbTOName.SelectedValue & "  And companyid = " & GintCompanyID)
            If myread.HasRows Then
                dblBalCreditLimit = Val(myread.GetValue(0))
                intControlPoint = Val(myread.GetValue(1))

                ' The outstanding amount is total invoiced minus total paid from the ledger view,
                ' with isnull turning missing sums into 0. With a limit of 5000, invoices of 12000
                ' and payments of 5000 give 7000 outstanding. That exceeds the limit and builds
                ' the summary table. The check only informs; the click continues after the
                ' message.
                myread = objclscommAcc.fnReturnRecordset("select isnull(sum(cinvamt),0),isnull(sum(cpmtamt),0) from vwcustomerledgerdetailed where customerid=" & intControlPoint & " And companyid = " & GintCompanyID)
                If myread.HasRows Then
                    dblOutStandingAmt = Val(myread.GetValue(0)) - Val(myread.GetValue(1))
                    If dblOutStandingAmt > dblBalCreditLimit Then
                        ' The summary is a two-column DataTable handed to the advanced message
                        ' box. Its first row is a heading pair, which is removed again when no
                        ' uninvoiced rates are found.
                        dtable = New DataTable()
                        dtable.Clear()
                        dtable.Columns.Add()
                        dtable.Columns(0).ColumnName = "Criteria"
                        dtable.Columns.Add()
                        dtable.Columns(1).ColumnName = " "
                        drow = dtable.NewRow
                        drow.Item(0) = "Uninvoiced Reservation"
                        drow.Item(1) = "Outstanding Resevation "
                        dtable.Rows.Add(drow)

                        Dim intRate As Long = 0
                        '****************************** for Uninvoiced bookings

                        myread = objclscommRes.fnReturnRecordset("GetTotalRates " & GintCompanyID & "," & objfrmReservationDetails1.cmbTOName.SelectedValue)

                        ' Do...Loop While handles the reader's current row before the first Read,
                        ' so the row that fnReturnRecordset left the reader on is included. Each
                        ' non-null, non-zero TotalRates becomes a row labelled with the first
                        ' column and is added to intRate.
                        Do
                            If (myread.HasRows = True) Then
                                If myread("TotalRates") IsNot DBNull.Value Then
                                    If Val(myread("TotalRates")) <> 0 Then
                                        intRate = intRate + Val(myread("TotalRates"))
                                        drow = dtable.NewRow
                                        drow.Item(0) = myread.GetValue(0).ToString
                                        drow.Item(1) = myread("TotalRates").ToString
                                        dtable.Rows.Add(drow)
                                    End If
                                End If
                            End If
                        Loop While myread.Read()

                        ' A Total row follows when any rate was found. Otherwise the heading row
                        ' is deleted; because that row is still in the Added state, Delete removes
                        ' it from the table outright.
                        If intRate <> 0 Then

                            drow = dtable.NewRow
                            drow.Item(0) = "Total"
                            drow.Item(1) = intRate
                            dtable.Rows.Add(drow)

                        Else
                            dtable.Rows(0).Delete()
                        End If

                        ' The number of reservations without rates becomes the last line of the
                        ' summary, taken from the first column of the CountUninvoicedReservation
                        ' result.
                        myread = objclscommRes.fnReturnRecordset("CountUninvoicedReservation " & GintCompanyID & "," & objfrmReservationDetails1.cmbTOName.SelectedValue)

                        drow = dtable.NewRow
                        drow.Item(0) = "No: Reservations without Rates "
                        drow.Item(1) = myread.GetValue(0).ToString
                        dtable.Rows.Add(drow)

                        ' The box only offers OK, so the credit warning never ends the click.
                        fiesmsgBoxAdvanced.Show(objfrmReservationDetails1.cmbTOName.Text + "  has exceeded the credit limit", gstrMsgBoxCaption, fiesmsgBoxAdvanced.CYButtons.OKOnly, fiesmsgBoxAdvanced.CYIcon.Info_Renamed, dtable)
                    End If

                End If
            End If

            ' First contract pass. For each filled row, it looks for a non-cancelled resort
            ' contract allotment for the selected resort and the row's category. The detail period
            ' must cover the whole stay: fromdate on or before arrival and todate on or after
            ' departure.
            strMessage = " "
            CurrArrDate = DTPArrDate.Value
            CurrDepDate = DTPDepDate.Value
            intcontrolcount = 0
            For count = 0 To ugItemDetails.Rows.Count - 2
                ' The row dates are formatted as dd/MM/yyyy, assigned back to Date variables, and
                ' formatted again as yyyy/MM/dd when they are spliced into the SQL text.
                dateFromDate = Format(CDate(ugItemDetails.Rows(count).Cells(9).Value), "dd/MM/yyyy")
                dateToDate = Format(CDate(ugItemDetails.Rows(count).Cells(10).Value), "dd/MM/yyyy")

                strSQL = "select  rcl.Noofrooms,rc.fromdate,rc.todate  from ResortContractAllotmentDetail  rcl   inner " & _
                        " join ResortContractDetail rc on rc.Companyid = rcl.Companyid and  rcl.ResContractid=rc.ResContractid " & _
                        " and rcl.ResContractDetailID=rc.ResortContractDetailID inner join ResortContractHeader " & _
                        "rh  on  rh.ResContractid = rcl.ResContractid  where rh.ResortID= " & objfrmReservationDetails1.cmbResortName.SelectedValue & _
                    "and  rcl.roomcategoryid=" & Val(ugItemDetails.Rows(count).Cells(1).Value) & _
                    "  and rc.fromdate<= '" & Format(dateFromDate, "yyyy/MM/dd") & "' and rc.todate>='" & Format(dateToDate, "yyyy/MM/dd") & "' and Cancelled=0"

                ' A contract spanning days 1 to 90 matches a stay from day 40 to day 45, but not
                ' one from day 88 to day 92.
                myread = objclscommRes.fnReturnRecordset(strSQL)
                If myread.HasRows = False Then
                    ' If no contract matches, the user is asked whether to continue. Yes moves on
                    ' to the next row, and No ends the click.
                    If fiesMsgBox.Show("Contract does not exist for " & ugItemDetails.Rows(count).Cells(1).Text & " during this period." & "Do you want to continue?", gstrMsgBoxCaption, Butons.YesNo, CYIcon.ExclamationRed) = DialogResult.Yes Then

                    Else
                        fnrowchk()
                        Exit Sub
                    End If
                Else
                    ' On a match, the allotted rooms and the contract period are stored.
                    ' dtmContractFrom and dtmContractTo are set only here, so the occupancy query
                    ' later uses the period of the last row that matched in this pass.
                    blnCon = True
                    intAllotid = myread.GetValue(0)
                    dtmContractFrom = myread.GetValue(1)
                    dtmContractTo = myread.GetValue(2)
                    intcontrolcount = intcontrolcount + 1
                End If

            Next

            '************** if any one contract exists then only RESORT -IN check box enabled for mantis 0000598
            If intcontrolcount > 0 Then
                ' The resort check box on the parent form is enabled only when at least one row
                ' matched a resort contract.
                objfrmReservationDetails1.chkResortIN.Enabled = True
            Else
                objfrmReservationDetails1.chkResortIN.Enabled = False
            End If

            ' The second pass does the same for tour-operator contracts, filtered by tour
            ' operator, resort and category. It never prompts; it only counts matches to enable or
            ' disable chkTOIN.
            intcontrolcount = 0
            For count = 0 To ugItemDetails.Rows.Count - 2
                dateFromDate = Format(CDate(ugItemDetails.Rows(count).Cells(9).Value), "dd/MM/yyyy")
                dateToDate = Format(CDate(ugItemDetails.Rows(count).Cells(10).Value), "dd/MM/yyyy")

                strSQL = "select ch.tocontractid,cd.fromdate,cd.todate from TOcontractheader ch inner" & _
                        " join TOcontractDetail cd on cd.tocontractid=ch.tocontractid and cd.companyid=ch.companyid " & _
                        "inner join TOContractAllotmentDetail cad on cad.tocontractid=cd.tocontractid and cad.tocontractdetailid=cd.tocontractdetailid  and cad.companyid=ch.companyid " & _
                        " where ch.toid= " & objfrmReservationDetails1.cmbTOName.SelectedValue & " and cd.ResortID= " & objfrmReservationDetails1.cmbResortName.SelectedValue & " and  cad.roomcategoryid=" & Val(ugItemDetails.Rows(count).Cells(1).Value) & _
                " " & " and cd.fromdate<= '" & Format(dateFromDate, "yyyy/MM/dd") & "' and cd.todate>='" & Format(dateToDate, "yyyy/MM/dd") & "' and ch.Cancelled=0"
                myread = objclscommRes.fnReturnRecordset(strSQL)
                If myread.HasRows = True Then
                    intcontrolcount = intcontrolcount + 1
                End If
            Next

            '************** if any one contract exists then only TO -IN check box enabled for mantis 0000598
            If intcontrolcount > 0 Then
                objfrmReservationDetails1.chkTOIN.Enabled = True
            Else
                objfrmReservationDetails1.chkTOIN.Enabled = False
            End If

            ' These flags confine the release-period notices to the first row processed. Both
            ' checks use the header arrival date rather than the row's own dates.
            blnTOIN = False
            blnResortIN = False

            ' Main per-row pass: release-period notices, pax capacity against the room type,
            ' tour-operator allotment and resort availability, in that order. Exit For leaves the
            ' pass with blnflag set, while Exit Sub ends the click at once.
            For count = 0 To ugItemDetails.Rows.Count - 2

                'the release period control related codes
                If Not blnValidate Then


                    myread = objclscommRes.fnReturnRecordset(" Select ReleasePeriod from Settings where companyid=" & GintCompanyID)

                    ' The setting is read before HasRows is tested. Any value above 0 enables the
                    ' notices, and modes 1 and 2 differ only in message wording.
                    daterelease = Val(myread("ReleasePeriod"))
                    If myread.HasRows = True Then

                        If daterelease > 0 Then
                            dateFromDate = Format(CDate(ugItemDetails.Rows(count).Cells(9).Value), "dd/MM/yyyy")
                            dateToDate = Format(CDate(ugItemDetails.Rows(count).Cells(10).Value), "dd/MM/yyyy")

                            If Not blnTOIN Then
                                If objfrmReservationDetails1.cmbResortName.SelectedIndex > -1 And objfrmReservationDetails1.cmbTOName.SelectedIndex > -1 Then
                                    ' Looks for a tour-operator contract for this tour operator
                                    ' and resort whose detail period contains the header arrival
                                    ' date. If the contract's own ReleasePeriod exceeds the days
                                    ' from dtmProductDateR to arrival, a notice is shown. For
                                    ' example, a release period of 14 with 10 days to arrival
                                    ' gives 10 < 14, so the notice appears. It does not stop the
                                    ' click.
                                    myread = objclscommRes.fnReturnRecordset(" Select Th.*, Tc.* from ToContractHEader th ,ToContractDetail tc  where th.companyid=tc.companyId and th.ToContractId=tc.TocontractId and th.companyid = " & GintCompanyID & " And " & " th.Cancelled = 0 and th.TOId= " & objfrmReservationDetails1.cmbTOName.SelectedValue & " and " & " tc.ResortId=" & objfrmReservationDetails1.cmbResortName.SelectedValue & "  and " & "('" & Format(CurrArrDate, "yyyy/MM/dd") & "' between tc.FromDate  and   tc.TODate ) Or ('" & Format(CurrArrDate, "yyyy/MM/dd") & "' between  tc.FromDate  and tc.ToDate) ")
                                    If myread.HasRows = True Then
                                        If Not IsDBNull(myread("ReleasePeriod")) Then
                                            If DateDiff("d", dtmProductDateR, CurrArrDate) < Val(myread("ReleasePeriod")) Then
                                                If daterelease = 1 Then
                                                    fiesMsgBox.Show("Contract Release Period has exceeded the Arrival Date for   " & objfrmReservationDetails1.cmbTOName.Text, gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                                                End If
                                                If daterelease = 2 Then
                                                    If Not blnTOIN Then
                                                        fiesMsgBox.Show("Contract Release Period has exceeds the Arrival Date for   " & objfrmReservationDetails1.cmbTOName.Text, gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' blnTOIN is set after the first attempt whether or not a
                                    ' notice was shown, so the tour-operator check runs once per
                                    ' click.
                                    blnTOIN = True
                                End If

                                If Not blnResortIN Then
                                    ' Resort contracts are matched on resort and header arrival
                                    ' date alone.
                                    myread = objclscommRes.fnReturnRecordset(" Select Th.*, Tc.*" & _
                                                                            " from REsortContractHEader th ,ResortContractDetail tc " & _
                                                                            " where th.companyid=tc.companyId and th.ResContractId=tc.RescontractId and th.companyid = " & GintCompanyID & " and " & _
                                                                            " th.Cancelled= 0 and th.ResortId=" & objfrmReservationDetails1.cmbResortName.SelectedValue & "  and " & "('" & Format(CurrArrDate, "yyyy/MM/dd") & "' between tc.FromDate  and   tc.TODate )")
                                    If myread.HasRows = True Then
                                        If Not IsDBNull(daterelease) Then
                                            ' Here the threshold is daterelease itself rather than
                                            ' a contract column, so one value serves as both mode
                                            ' and day count. With a setting of 2 and 1 day to
                                            ' arrival, the notice appears.
                                            If DateDiff("d", dtmProductDateR, CurrArrDate) < Val(daterelease) Then
                                                If daterelease = 1 Then
                                                    If blnResortIN = False Then
                                                        fiesMsgBox.Show("Contract Release Period has exceeded the Arrival Date for   " & objfrmReservationDetails1.cmbResortName.Text.ToString, "Albatros2008", Butons.OKOnly, CYIcon.Info_Renamed)
                                                        blnResortIN = True
                                                    End If
                                                End If

                                                If daterelease = 2 Then
                                                    If Not blnResortIN Then
                                                        fiesMsgBox.Show("Contract Release Period has exceeds the Arrival Date for   " & objfrmReservationDetails1.cmbResortName.Text, "Albatros2008", Butons.OKOnly, CYIcon.Info_Renamed)
                                                        blnResortIN = True
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Because blnResortIN is forced True after the first row, the resort release
                    ' check never runs for later rows.
                    blnResortIN = True

                End If



                ' When the resort's ValidatePax flag is set, the row's pax are compared with the
                ' capacity of its room type.
                myread = objclscommRes.fnReturnRecordset(" Select isnull(ValidatePax,0) ValidatePax from REsort where companyId=" & GintCompanyID & " and ResortID=" & objfrmReservationDetails1.cmbResortName.SelectedValue)
                If Not IsDBNull(myread("ValidatePax")) Then
                    If CBool(myread("ValidatePax")) Then
                        If Val(ugItemDetails.Rows(count).Cells(6).Value) > 0 Then
                            ' The room type is found by its code text, with single quotes doubled
                            ' so the code fits inside the SQL literal.
                            myread = objclscommRes.fnReturnRecordset("Select NoOfPAx,   NoOfAdult    from RoomType where RoomTypeCode='" & Replace(ugItemDetails.Rows(count).Cells(2).Text, "'", "''") & "' and companyid = " & GintCompanyID)
                            If myread.HasRows Then
                                Maxpaxcount = Val(myread("noofPax").ToString)
                                ' The adult limit is NoOfAdult times rooms. With NoOfAdult 2 and 3
                                ' rooms, up to 6 adults pass and 7 ends the click.
                                If Val(ugItemDetails.Rows(count).Cells(6).Value) > (Val(myread("NoOfAdult")) * Val(ugItemDetails.Rows(count).Cells(4).Value)) Then
                                    fiesMsgBox.Show("Maximum number of Adult allowed  " & Val(myread("NoOfAdult")) * Val(ugItemDetails.Rows(count).Cells(4).Value), gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                                    blnflag = True
                                    Exit Sub
                                End If
                                ' Fewer adults than the limit asks for confirmation. No sets
                                ' blnflag and leaves the row loop, so later rows and the copy are
                                ' skipped.
                                If Val(ugItemDetails.Rows(count).Cells(6).Value) < (myread("NoOfAdult") * Val(ugItemDetails.Rows(count).Cells(4).Value)) Then
                                    If fiesMsgBox.Show("Number of Adult is less than maximum allowed adults " & vbCrLf & " Do you want to continue ? ", gstrMsgBoxCaption, Butons.YesNo, CYIcon.Info_Renamed) = DialogResult.No Then
                                        blnflag = True
                                        Exit For
                                    End If
                                End If

                                ' Total pax may not exceed NoOfPax times rooms. An excess shows
                                ' the limit and sets blnflag, but the loop carries on with the
                                ' remaining checks.
                                If Val(ugItemDetails.Rows(count).Cells(6).Text) + Val(ugItemDetails.Rows(count).Cells(7).Text) + Val(ugItemDetails.Rows(count).Cells(8).Text) > Maxpaxcount * Val(ugItemDetails.Rows(count).Cells(4).Value) Then
                                    fiesMsgBox.Show("Maximum number of Pax allowed is  " & Val(myread("noofPax")) * Val(ugItemDetails.Rows(count).Cells(4).Value), gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
                                    blnflag = True
                                End If

                            End If
                        End If
                    End If
                End If


                If Not blnValidate Then
                    ' Reads the tour-operator allotment for the row's category from the first row
                    ' of a join that has no date filter.
                    myread = objclscommRes.fnReturnRecordset(" Select ta.noofrooms from ToContractHeader th  left outer join   Tocontractdetail td  on th.tocontractid= td.tocontractid and   th.companyid=td.companyid    left outer join   TocontractallotmentDetail ta  on th.tocontractid= ta.tocontractid and th.companyid=ta.companyid  Where Roomcategoryid = " & Val(ugItemDetails.Rows(count).Cells(1).Value) & "  And  " & " th.toid = " & objfrmReservationDetails1.cmbTOName.SelectedValue & " And " & " th.Cancelled = 0 and th.companyid = " & GintCompanyID)
                    If myread.HasRows Then
                        If IsDBNull(myread.GetValue(0)) = False Then


                            ' Asking for more rooms than allotted asks for confirmation. No writes
                            ' the allotted number back into the rooms cell, sets blnflag and
                            ' leaves the loop.
                            If Val(ugItemDetails.Rows(count).Cells(4).Value) > myread.GetValue(0) Then
                                strMessage = "Number of rooms available for the room category : " & ugItemDetails.Rows(count).Cells(1).Text & "  in this period as per T/O Contract is :  " & myread.GetValue(0) & " .Do you want to continue ?"
                                If fiesMsgBox.Show(strMessage, gstrMsgBoxCaption, Butons.YesNo, CYIcon.Info_Renamed) = DialogResult.No Then
                                    ugItemDetails.Rows(count).Cells(4).Value = myread.GetValue(0)
                                    blnflag = True
                                    Exit For
                                End If
                            End If
                        End If
                    End If
                End If
                ' CopyFlag is a form-level value set for each processed row. The same allotment
                ' query then runs without confirmation, so a row with more rooms than the
                ' allotment sets blnflag here even after the user answered Yes above.
                CopyFlag = 1
                myread = objclscommRes.fnReturnRecordset(" Select ta.noofrooms from ToContractHeader th  left outer join   Tocontractdetail td  on th.tocontractid= td.tocontractid and   th.companyid=td.companyid   left outer join   TocontractallotmentDetail ta  on th.tocontractid= ta.tocontractid and th.companyid=ta.companyid  Where Roomcategoryid = " & Val(ugItemDetails.Rows(count).Cells(1).Value) & "  And  " & " th.Cancelled = 0 and th.toid = " & objfrmReservationDetails1.cmbTOName.SelectedValue & " And " & " th.companyid = " & GintCompanyID)
                If myread.HasRows Then
                    If IsDBNull(myread.GetValue(0)) = False Then
                        If Val(ugItemDetails.Rows(count).Cells(4).Value) > myread.GetValue(0) Then
                            'max pax&Adult Assignment  --------------------------------------------------- 09th March2006
                            blnflag = True

                        End If

                    End If
                End If


                ' The second pair of assignments replaces the first, leaving the dd/MM/yyyy form
                ' that the query below formats again.
                dateFromDate = Format(CDate(ugItemDetails.Rows(count).Cells(9).Value), "yyyy/MM/dd")
                dateToDate = Format(CDate(ugItemDetails.Rows(count).Cells(10).Value), "yyyy/MM/dd")
                dateFromDate = Format(CDate(ugItemDetails.Rows(count).Cells(9).Value), "dd/MM/yyyy")
                dateToDate = Format(CDate(ugItemDetails.Rows(count).Cells(10).Value), "dd/MM/yyyy")

                ' Repeats the first pass's resort allotment query for this row. blnCon records
                ' whether it matched, and intAllotid receives the allotted rooms.
                strSQL = "select  rcl.Noofrooms,rc.fromdate,rc.todate  from ResortContractAllotmentDetail  rcl   inner " & _
                    " join ResortContractDetail rc on rc.Companyid = rcl.Companyid and  rcl.ResContractid=rc.ResContractid " & _
                    " and rcl.ResContractDetailID=rc.ResortContractDetailID inner join ResortContractHeader " & _
                    "rh  on  rh.ResContractid = rcl.ResContractid  where rh.ResortID= " & objfrmReservationDetails1.cmbResortName.SelectedValue & _
                "and  rcl.roomcategoryid=" & Val(ugItemDetails.Rows(count).Cells(1).Value) & _
                "  and rc.fromdate<= '" & Format(dateFromDate, "yyyy/MM/dd") & "' and rc.todate>='" & Format(dateToDate, "yyyy/MM/dd") & "' and Cancelled=0"

                myread = objclscommRes.fnReturnRecordset(strSQL)

                If myread.HasRows = True Then
                    blnCon = True
                    intAllotid = myread.GetValue(0)
                Else
                    blnCon = False

                End If

                If blnCon = True Then
                    ' Sums the rooms already booked in non-cancelled reservations for the same
                    ' resort and category whose arrival and departure both fall between
                    ' dtmContractFrom and dtmContractTo.
                    strSQL = "select isnull(sum(ra.NoOfRooms),0)  As NoofAllow " & _
                                                         " from Reservationheader  rh, ReservationAccomodationDetails ra  " & _
                                                         " where   rh.reservationid=ra.reservationid  and   rh.companyid=ra.companyid " & _
                                                         " and (ra.ArrDate between '" & Format(dtmContractFrom, "yyyy/MM/dd") & "' and '" & Format(dtmContractTo, "yyyy/MM/dd") & "')   " & _
                                                         "  and ra.roomcategoryid=" & Val(ugItemDetails.Rows(count).Cells(1).Value) & _
                                                         "  and (ra.DepDate between '" & Format(dtmContractFrom, "yyyy/MM/dd") & "'   and '" & Format(dtmContractTo, "yyyy/MM/dd") & "')    and  rh.cancelledbit=0" & _
                                                         " and rh.ResortID=" & objfrmReservationDetails1.cmbResortName.SelectedValue & " " & _
                                                        " and rh.companyid=" & GintCompanyID & " and ra.RoomCategoryID=" & Val(ugItemDetails.Rows(count).Cells(1).Value) & " group by rh.ResortID "

                    ' When no reservation matches, noofrooms stays 0 and the full allotment counts
                    ' as free.
                    myread = objclscommRes.fnReturnRecordset(strSQL)
                    noofrooms = 0
                    If myread.HasRows Then
                        If myread.GetValue(0) Is DBNull.Value = False Then
                            noofrooms = myread.GetValue(0)
                        End If
                    End If
                    ' Free rooms are the allotment minus the rooms booked; an allotment of 10 with
                    ' 7 booked leaves 3. Zero or fewer free rooms brings a prompt that nothing is
                    ' available. No ends the click, while Yes clears blnflag, including a flag set
                    ' earlier in this pass.
                    intAllotid = intAllotid - noofrooms
                    If intAllotid <= 0 Then
                        msg = "No rooms are available in this period for the resort :" & objfrmReservationDetails1.cmbResortName.Text & "  .Do you want to continue ?"
                        If fiesMsgBox.Show(msg, gstrMsgBoxCaption, Butons.YesNo, CYIcon.Info_Renamed) = DialogResult.No Then
                            Exit Sub
                        End If
                        blnflag = False

                    Else
                        ' With 3 rooms free, a row asking for 4 gets this prompt and a row asking
                        ' for 2 does not. Answering Yes clears blnflag here as well.
                        msg = "Only " & intAllotid & " rooms are unoccupied as per Resort Contract for the room category " & ugItemDetails.Rows(count).Cells(1).Text & " of the resort : " & objfrmReservationDetails1.cmbResortName.Text & " . Do you want to continue ?"
                        If intAllotid < Val(ugItemDetails.Rows(count).Cells(4).Value) Then
                            If fiesMsgBox.Show(msg, gstrMsgBoxCaption, Butons.YesNo, CYIcon.Info_Renamed) = DialogResult.No Then
                                Exit Sub
                            End If
                            blnflag = False
                        End If
                    End If

                End If

            Next count

            ' Leaves firstrowid holding the id of the last row, from index 1 on, whose first cell
            ' is not empty.
            For count = 1 To ugItemDetails.Rows.Count - 1
                If ugItemDetails.Rows(count).Cells(0).Value <> Nothing Then
                    firstrowid = Val(ugItemDetails.Rows(count).Cells(0).Value)
                End If
            Next


            ' The form-level counters intAdd_Pax and intDel_Pax start at 0 for this click.
            intAdd_Pax = 0
            intDel_Pax = 0

            'max pax&Adult Assignment  --------------------------------------------------- 09th March2006
            If Not blnflag Then

                ' The copy runs only when no check left blnflag set. Checking the row at
                ' intRowCount once more keeps a blank line out of dsetResevation.
                If (ugItemDetails.Rows(intRowCount).Cells(1).Text = vbNullString) Then
                    intRowCount = intRowCount - 1
                End If
                ' dsetResevation is cleared and refilled from scratch, one DataRow per filled grid
                ' row, so the master grid shows only the current entry.
                dsetResevation.Clear()
                For row = 0 To intRowCount
                    drow = dsetResevation.NewRow
                    noofadults = 0
                    noofchild = 0
                    noofinfant = 0
                    ' Column 12 of the copy holds the people beyond the room type's adult
                    ' capacity: adults plus children, compared with NoOfAdult times rooms. With 3
                    ' adults, 2 children, NoOfAdult 2 and 2 rooms, the result is 5 - 4 = 1. When
                    ' everyone fits, it stays 0.
                    noofadults = Val(ugItemDetails.Rows(row).Cells(6).Text) + Val(ugItemDetails.Rows(row).Cells(7).Text)
                    myread = objclscommRes.fnReturnRecordset("Select NoOfPAx,   NoOfAdult    from RoomType where RoomTypeCode='" & Replace(ugItemDetails.Rows(row).Cells(2).Text, "'", "''") & "' and companyid = " & GintCompanyID)
                    noofinfant = (myread.GetValue(1)) * Val(ugItemDetails.Rows(row).Cells(4).Text)
                    If (noofadults > noofinfant) Then
                        noofchild = noofadults - noofinfant
                    End If
                    ' Column 0 is the 1-based line number that pax rows refer to in their cell 12.
                    ' Columns 1 to 3 take display text, and columns 13 to 15 take the matching
                    ' ids.
                    drow(0) = row + 1
                    drow(1) = ugItemDetails.Rows(row).Cells(1).Text
                    drow(2) = ugItemDetails.Rows(row).Cells(2).Text
                    drow(3) = ugItemDetails.Rows(row).Cells(3).Text
                    drow(4) = ugItemDetails.Rows(row).Cells(4).Text
                    drow(5) = ugItemDetails.Rows(row).Cells(6).Text
                    drow(6) = ugItemDetails.Rows(row).Cells(7).Text
                    drow(7) = ugItemDetails.Rows(row).Cells(8).Text
                    ' Dates are stored as dd/MM/yyyy text. Column 10 holds the night count from
                    ' DateDiff in days, so arrival on day 3 and departure on day 7 gives 4.
                    drow(8) = Format(ugItemDetails.Rows(row).Cells(9).Value, "dd/MM/yyyy")
                    drow(9) = Format(ugItemDetails.Rows(row).Cells(10).Value, "dd/MM/yyyy")
                    drow(10) = DateDiff("d", CDate(ugItemDetails.Rows(row).Cells(9).Value), CDate(ugItemDetails.Rows(row).Cells(10).Value))
                    ' Column 11 copies the free-nights text as typed.
                    drow(11) = ugItemDetails.Rows(row).Cells(11).Text
                    drow(12) = noofchild
                    drow(13) = ugItemDetails.Rows(row).Cells(1).Value
                    drow(14) = ugItemDetails.Rows(row).Cells(2).Value
                    drow(15) = ugItemDetails.Rows(row).Cells(3).Value

                    ' Tour leaders are copied only for group bookings; otherwise column 16 is left
                    ' unset.
                    If objfrmReservationDetails1.OptG.Checked = True Then
                        drow(16) = Val(ugItemDetails.Rows(row).Cells(12).Value)
                    End If

                    ' Column 17: a same-pax row gets 1 only when it is the first row, and 0
                    ' otherwise. Rows without same pax always get 1.
                    If CBool(ugItemDetails.Rows(row).Cells(13).Text) Then
                        If row = 0 Then
                            drow(17) = 1
                        Else
                            drow(17) = 0
                        End If
                    Else
                        drow(17) = 1
                    End If
                    ' Column 18 is rooms × (adults + children + infants) × nights, so 2 rooms, 3
                    ' people and 4 nights give 24.
                    drow(18) = ((Val(ugItemDetails.Rows(row).Cells(4).Text)) * ((Val(ugItemDetails.Rows(row).Cells(6).Text) + (Val(ugItemDetails.Rows(row).Cells(7).Text)) + (Val(ugItemDetails.Rows(row).Cells(8).Text))) * (DateDiff("d", CDate(ugItemDetails.Rows(row).Cells(9).Value), CDate(ugItemDetails.Rows(row).Cells(10).Value)))))
                    dsetResevation.Rows.Add(drow)

                Next


                ' Binding the rebuilt table shows it on the parent form. The ids in columns 0 and
                ' 13 to 15 are hidden, and the count and date columns get fixed widths.
                objfrmReservationDetails1.ugMasterGrid.DataSource = dsetResevation
                If objfrmReservationDetails1.OptG.Checked = True Then
                    objfrmReservationDetails1.ToorLdrClr()
                End If
                objfrmReservationDetails1.blnverify = False

                objfrmReservationDetails1.ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
                objfrmReservationDetails1.ugMasterGrid.DisplayLayout.Bands(0).Columns(13).Hidden = True
                objfrmReservationDetails1.ugMasterGrid.DisplayLayout.Bands(0).Columns(14).Hidden = True
                objfrmReservationDetails1.ugMasterGrid.DisplayLayout.Bands(0).Columns(15).Hidden = True

                objfrmReservationDetails1.ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Width = 65
                objfrmReservationDetails1.ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Width = 65
                objfrmReservationDetails1.ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Width = 65
                objfrmReservationDetails1.ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Width = 65
                objfrmReservationDetails1.ugMasterGrid.DisplayLayout.Bands(0).Columns(8).Width = 85
                objfrmReservationDetails1.ugMasterGrid.DisplayLayout.Bands(0).Columns(9).Width = 85
                objfrmReservationDetails1.ugMasterGrid.DisplayLayout.Bands(0).Columns(10).Width = 75
                objfrmReservationDetails1.ugMasterGrid.DisplayLayout.Bands(0).Columns(11).Width = 75
                objfrmReservationDetails1.ugMasterGrid.DisplayLayout.Bands(0).Columns(12).Width = 75

                ' strdeleterowid is a comma-separated list of line numbers removed from the
                ' accommodation grid. For each non-zero id, pax rows whose AID equals that id are
                ' deleted.
                If strdeleterowid <> "" Then
                    Dim strDeleteRowIds() As String
                    strDeleteRowIds = strdeleterowid.Split(","c)
                    For k = 0 To strDeleteRowIds.Length - 1
                        intDeleteRowid = strDeleteRowIds(k)
                        If intDeleteRowid <> 0 Then
                            If objfrmReservationDetails1.UgpaxDetails.Rows.Count > 0 Then
                                ' Line id 1 also deletes the last pax row before the matching rows
                                ' are removed.
                                If intDeleteRowid = 1 Then
                                    objfrmReservationDetails1.UgpaxDetails.Rows(objfrmReservationDetails1.UgpaxDetails.Rows.Count - 1).Delete(False)
                                End If
                                ' The scan runs from the bottom, so deleting a row does not shift
                                ' the indexes still to be visited.
                                For i As Integer = objfrmReservationDetails1.UgpaxDetails.Rows.Count - 1 To 0 Step -1
                                    If Val(objfrmReservationDetails1.UgpaxDetails.Rows(i).Cells("AID").Value) = intDeleteRowid Then
                                        objfrmReservationDetails1.UgpaxDetails.Rows(i).Delete(False)
                                    End If
                                Next i
                                ' AIDs are renumbered to run from 1 without gaps, while rows that
                                ' shared an AID keep sharing one; 1,1,3,3,4 becomes 1,1,2,2,3.
                                ' scnt remembers the previous row's original AID, to tell a new
                                ' group from the same one.
                                For i As Integer = 0 To objfrmReservationDetails1.UgpaxDetails.Rows.Count - 1
                                    If i = 0 Then
                                        If Val(objfrmReservationDetails1.UgpaxDetails.Rows(i).Cells("AID").Text) <> 1 Then
                                            scnt = CInt(objfrmReservationDetails1.UgpaxDetails.Rows(i).Cells("AID").Value)
                                            objfrmReservationDetails1.UgpaxDetails.Rows(i).Cells("AID").Value = 1
                                        Else
                                            scnt = 1
                                        End If
                                    Else
                                        If Val(objfrmReservationDetails1.UgpaxDetails.Rows(i).Cells("AID").Value) <> scnt Then
                                            scnt = Val(objfrmReservationDetails1.UgpaxDetails.Rows(i).Cells("AID").Value)
                                            objfrmReservationDetails1.UgpaxDetails.Rows(i).Cells("AID").Value = Val(objfrmReservationDetails1.UgpaxDetails.Rows(i - 1).Cells("AID").Value) + 1
                                        Else
                                            scnt = Val(objfrmReservationDetails1.UgpaxDetails.Rows(i).Cells("AID").Value)
                                            objfrmReservationDetails1.UgpaxDetails.Rows(i).Cells("AID").Value = Val(objfrmReservationDetails1.UgpaxDetails.Rows(i - 1).Cells("AID").Value)
                                        End If
                                    End If
                                Next i
                            End If
                        End If
                    Next
                End If

                ' For each master line, counts the pax rows whose cell 12 equals the line number
                ' and keeps the index of the last one in intAdult. The count is then compared with
                ' the line's adults plus children plus infants.
                If objfrmReservationDetails1.UgpaxDetails.Rows.Count > 0 Then
                    For row = 0 To objfrmReservationDetails1.ugMasterGrid.Rows.Count - 1
                        pax = 0
                        intAdult = 0
                        For intCount = 0 To objfrmReservationDetails1.UgpaxDetails.Rows.Count - 1
                            If Val(objfrmReservationDetails1.UgpaxDetails.Rows(intCount).Cells(12).Text) = Val(objfrmReservationDetails1.ugMasterGrid.Rows(row).Cells(0).Text) Then
                                pax = pax + 1
                                intAdult = intCount
                            End If
                        Next
                        ' Surplus pax rows are removed through Delete_PaxDeatils. A shortfall is
                        ' added through Add_PaxDetails at index intAdult, so a line of 3 adults
                        ' and 1 child with 2 pax rows gets 2 added. The tour leader display is
                        ' refreshed after either change.
                        If pax > (Val(objfrmReservationDetails1.ugMasterGrid.Rows(row).Cells(5).Text) + Val(objfrmReservationDetails1.ugMasterGrid.Rows(row).Cells(6).Text) + Val(objfrmReservationDetails1.ugMasterGrid.Rows(row).Cells(7).Text)) Then
                            'count2 is the quantity to be removed from pax list
                            count2 = pax - (Val(objfrmReservationDetails1.ugMasterGrid.Rows(row).Cells(5).Text) + Val(objfrmReservationDetails1.ugMasterGrid.Rows(row).Cells(6).Text) + Val(objfrmReservationDetails1.ugMasterGrid.Rows(row).Cells(7).Text))
                            Delete_PaxDeatils(Val(objfrmReservationDetails1.ugMasterGrid.Rows(row).Cells(0).Text), count2)
                            objfrmReservationDetails1.ToorLdrClr()
                        ElseIf pax < (Val(objfrmReservationDetails1.ugMasterGrid.Rows(row).Cells(5).Text) + Val(objfrmReservationDetails1.ugMasterGrid.Rows(row).Cells(6).Text) + Val(objfrmReservationDetails1.ugMasterGrid.Rows(row).Cells(7).Text)) Then
                            'the quantity to be added to the pax list
                            scnt = (Val(objfrmReservationDetails1.ugMasterGrid.Rows(row).Cells(5).Text) + Val(objfrmReservationDetails1.ugMasterGrid.Rows(row).Cells(6).Text) + Val(objfrmReservationDetails1.ugMasterGrid.Rows(row).Cells(7).Text)) - pax
                            'intAdult is postion of adult before adding the child form pax list
                            Add_PaxDetails(scnt, intAdult, row + 1)
                            objfrmReservationDetails1.ToorLdrClr()
                        End If
                    Next row
                    dtblpax = objfrmReservationDetails1.UgpaxDetails.DataSource

                    If objfrmReservationDetails1.ugMasterGrid.Rows.Count <> 0 Then
                        ' Fiil_Search is called with 0 whenever the master grid has rows.
                        objfrmReservationDetails1.Fiil_Search(0)
                    End If

                    adultcount = 0
                    childcount = 0
                    infantcount = 0
                    blnflag = False
                    ' Reads the company's person type label and id for each of the types A, C and
                    ' I; these are used below to relabel pax rows.
                    myread = objclscommRes.fnReturnRecordset("select PersonTypeDetails,PersonTypeID from  PersonType where  CompanyId=" & GintCompanyID & "  and Type='A'")
                    If myread.HasRows Then
                        strPersonType = myread.GetValue(0)
                        intPersonType = myread.GetValue(1)
                    End If

                    myread = objclscommRes.fnReturnRecordset("select PersonTypeDetails,PersonTypeID from  PersonType where  CompanyId=" & GintCompanyID & "  and Type='C'")
                    If myread.HasRows Then
                        strChildType = myread.GetValue(0)
                        intChildType = myread.GetValue(1)
                    End If

                    myread = objclscommRes.fnReturnRecordset("select PersonTypeDetails,PersonTypeID from  PersonType where  CompanyId=" & GintCompanyID & "  and Type='I'")
                    If myread.HasRows Then
                        strInfantType = myread.GetValue(0)
                        intInfantType = myread.GetValue(1)
                    End If
                    adultcount = 0
                    childcount = 0
                    infantcount = 0
                    ' Sums adults, children and infants over all master lines, to compare with the
                    ' types found in the pax list.
                    For row = 0 To objfrmReservationDetails1.ugMasterGrid.Rows.Count - 1
                        adultcount = adultcount + CDbl(objfrmReservationDetails1.ugMasterGrid.Rows(row).Cells(5).Text)
                        childcount = childcount + Val(objfrmReservationDetails1.ugMasterGrid.Rows(row).Cells(6).Text)
                        infantcount = infantcount + Val(objfrmReservationDetails1.ugMasterGrid.Rows(row).Cells(7).Text)
                    Next
                    noofadults = 0
                    noofchild = 0
                    noofinfant = 0
                    For row = 0 To objfrmReservationDetails1.UgpaxDetails.Rows.Count - 1

                        myread = objclscommRes.fnReturnRecordset("select Type,PersonTypeID,PersonTypeDetails from  PersonType where  CompanyId=" & GintCompanyID & " And PersonTypeID = " & Val(objfrmReservationDetails1.UgpaxDetails.Rows(row).Cells(20).Value))
                        If myread.HasRows Then
                            If Trim(myread.GetValue(0)) = "A" Then
                                noofadults = noofadults + 1
                                intPersonType = myread.GetValue(1)
                                strPersonType = myread.GetValue(2)
                            ElseIf Trim(myread.GetValue(0)) = "C" Then
                                noofchild = noofchild + 1
                                strChildType = myread.GetValue(2)
                                intChildType = myread.GetValue(1)
                            ElseIf Trim(myread.GetValue(0)) = "I" Then
                                noofinfant = noofinfant + 1
                                intInfantType = myread.GetValue(1)
                                strInfantType = myread.GetValue(2)
                            End If

                        End If

                    Next

                    ' Any difference between the master totals and the pax type counts sets
                    ' blnflag. At this point that only triggers the reassignment below, because
                    ' the copy has already happened.
                    If adultcount <> noofadults Then
                        blnflag = True
                    End If
                    If childcount <> noofchild Then
                        blnflag = True
                    End If
                    If infantcount <> noofinfant Then
                        blnflag = True
                    End If

                    If blnflag Then
                        ' Reassigns types line by line. The first adultcount pax rows of the line
                        ' become adults, the next childcount rows after the last adult become
                        ' children, and then infants follow. With 2 adults and 1 child in pax rows
                        ' 0 to 2, rows 0 and 1 become adults, firstrowid is 1, and row 2 becomes a
                        ' child.
                        For count = 0 To objfrmReservationDetails1.ugMasterGrid.Rows.Count - 1

                            adultcount = Val(objfrmReservationDetails1.ugMasterGrid.Rows(count).Cells(5).Text)
                            childcount = Val(objfrmReservationDetails1.ugMasterGrid.Rows(count).Cells(6).Text)
                            infantcount = Val(objfrmReservationDetails1.ugMasterGrid.Rows(count).Cells(7).Text)
                            firstrowid = 0
                            noofadults = 0
                            firstrowid = 0
                            noofchild = 0
                            noofinfant = 0
                            For row = 0 To objfrmReservationDetails1.UgpaxDetails.Rows.Count - 1
                                ' The pax row's cell 12 is compared with count + 1 because master
                                ' line numbers are 1-based.
                                If adultcount > noofadults And objfrmReservationDetails1.UgpaxDetails.Rows(row).Cells(12).Value = (count + 1) Then
                                    objfrmReservationDetails1.UgpaxDetails.Rows(row).Cells(20).Value = intPersonType
                                    objfrmReservationDetails1.UgpaxDetails.Rows(row).Cells(2).Value = strPersonType
                                    noofadults = noofadults + 1
                                    firstrowid = row
                                End If
                            Next

                            ' The child scan starts just after the last adult found, and each
                            ' child moves firstrowid on, so infants start after the last child.
                            ' The positions follow firstrowid, so this order holds when a line's
                            ' pax rows are contiguous.
                            k = firstrowid + 1
                            For row = k To objfrmReservationDetails1.UgpaxDetails.Rows.Count - 1
                                If childcount > noofchild And objfrmReservationDetails1.UgpaxDetails.Rows(row).Cells(12).Value = (count + 1) Then
                                    objfrmReservationDetails1.UgpaxDetails.Rows(row).Cells(20).Value = intChildType
                                    objfrmReservationDetails1.UgpaxDetails.Rows(row).Cells(2).Value = strChildType
                                    noofchild = noofchild + 1
                                    firstrowid = firstrowid + 1
                                End If
                            Next

                            k = firstrowid + 1
                            For row = k To objfrmReservationDetails1.UgpaxDetails.Rows.Count - 1
                                If infantcount > noofinfant And objfrmReservationDetails1.UgpaxDetails.Rows(row).Cells(12).Value = (count + 1) Then
                                    objfrmReservationDetails1.UgpaxDetails.Rows(row).Cells(20).Value = intInfantType
                                    objfrmReservationDetails1.UgpaxDetails.Rows(row).Cells(2).Value = strInfantType
                                    noofinfant = noofinfant + 1
                                    firstrowid = firstrowid + 1
                                End If
                            Next

                        Next

                    End If
                End If

                ' Logs a COPY activity for this user and interface before focus moves to the first
                ' master row.
                objUserActivity.LogActivity(GintCompanyID, GintUserID, gintInterfaceID, CommonModule.ClsCommonDB.Activity.COPY, Me, "None", "None")
                keyprv = False
                If objfrmReservationDetails1.ugMasterGrid.Rows.Count > 0 Then
                    objfrmReservationDetails1.ugMasterGrid.Focus()
                    objfrmReservationDetails1.ugMasterGrid.Rows(0).Activated = True
                End If
                ' blnOkClick tells the opener that the lines were accepted. The form closes, but
                ' execution carries on into the history code below.
                blnOkClick = True
                keyprv = False

                Me.Close()
            End If

            ' This part runs whether or not the copy above ran. In edit mode ("E"), each line is
            ' compared with its original values in ugdummy, whose columns sit one position to the
            ' left of the entry grid. Each difference is appended to strHistory as old value
            ' changed to new value.
            objfrmReservationDetails1.intx = 0
            If objfrmReservationDetails1.strAction = "E" Then
                Try

                    For inti As Integer = 0 To objfrmReservationDetails1.ugMasterGrid.Rows.Count - 1

                        ' The loop exits on its first pass when the entry grid and ugdummy have
                        ' the same row count, so comparisons happen only when the counts differ.
                        ' Any exception, such as an index past ugdummy's last row, is swallowed
                        ' and the history built so far is kept.
                        If ugItemDetails.Rows.Count = ugdummy.Rows.Count Then

                            Exit For
                        End If
                        If ugItemDetails.Rows(inti).Cells(1).Text <> ugdummy.Rows(inti).Cells(0).Value Then
                            strHistory = strHistory + "Room catageory " + ugdummy.Rows(inti).Cells(0).Value + " changed to " + ugItemDetails.Rows(inti).Cells(1).Text + " - "
                        End If
                        If ugItemDetails.Rows(inti).Cells(2).Text <> ugdummy.Rows(inti).Cells(1).Value Then
                            strHistory = strHistory + "  " + "Room type " + ugdummy.Rows(inti).Cells(1).Value + " changed to " + ugItemDetails.Rows(inti).Cells(2).Text + " - "
                        End If
                        If ugItemDetails.Rows(inti).Cells(3).Text <> ugdummy.Rows(inti).Cells(2).Value Then
                            strHistory = strHistory + "  " + "Meal plan " + ugdummy.Rows(inti).Cells(2).Value + " changed to " + ugItemDetails.Rows(inti).Cells(3).Text + " - "
                        End If
                        ' Rooms, pax counts, dates and free nights are compared by cell value,
                        ' while category, type and meal plan compare the entry text with the
                        ' stored value.
                        If ugItemDetails.Rows(inti).Cells(4).Value <> ugdummy.Rows(inti).Cells(3).Value Then
                            strHistory = strHistory + "  " + "Number of Rooms " + ugdummy.Rows(inti).Cells(3).Value + " changed to " + ugItemDetails.Rows(inti).Cells(4).Text + " - "
                        End If
                        If ugItemDetails.Rows(inti).Cells(6).Value <> ugdummy.Rows(inti).Cells(5).Value Then
                            strHistory = strHistory + "  " + " Number of Adults " + ugdummy.Rows(inti).Cells(5).Value + " changed to " + ugItemDetails.Rows(inti).Cells(6).Text + " - "
                        End If
                        If ugItemDetails.Rows(inti).Cells(7).Value <> ugdummy.Rows(inti).Cells(6).Value Then
                            strHistory = strHistory + "  " + "Number of Child " + ugdummy.Rows(inti).Cells(6).Value + " changed to " + ugItemDetails.Rows(inti).Cells(7).Text + " - "
                        End If
                        If ugItemDetails.Rows(inti).Cells(8).Value <> ugdummy.Rows(inti).Cells(7).Value Then
                            strHistory = strHistory + "  " + " Number of Infant " + ugdummy.Rows(inti).Cells(7).Value + " changed to " + ugItemDetails.Rows(inti).Cells(8).Text + " - "
                        End If
                        If ugItemDetails.Rows(inti).Cells(9).Value <> ugdummy.Rows(inti).Cells(8).Value Then
                            strHistory = strHistory + "  " + "Arrival date " + ugdummy.Rows(inti).Cells(8).Value + " changed to " + ugItemDetails.Rows(inti).Cells(9).Text + " - "
                        End If
                        If ugItemDetails.Rows(inti).Cells(10).Value <> ugdummy.Rows(inti).Cells(9).Value Then
                            strHistory = strHistory + "  " + " Departure date " + ugdummy.Rows(inti).Cells(9).Value + " changed to " + ugItemDetails.Rows(inti).Cells(10).Text + " - "
                        End If
                        If ugItemDetails.Rows(inti).Cells(11).Value <> ugdummy.Rows(inti).Cells(10).Value Then
                            strHistory = strHistory + "  " + " Free nights " + ugdummy.Rows(inti).Cells(10).Value + " changed to " + ugItemDetails.Rows(inti).Cells(11).Text + " - "
                        End If
                        ' The same-pax cell is set in place to 1 or 0 before it is compared with
                        ' ugdummy column 11.
                        If ugItemDetails.Rows(inti).Cells("Same Pax").Value = True Then
                            ugItemDetails.Rows(inti).Cells("Same Pax").Value = 1
                        Else
                            ugItemDetails.Rows(inti).Cells("Same Pax").Value = 0
                        End If

                        If ugItemDetails.Rows(inti).Cells("Same Pax").Value <> ugdummy.Rows(inti).Cells(11).Value Then
                            Dim strSamepax As String

                            If ugItemDetails.Rows(inti).Cells("Same Pax").Value = 0 Then
                                strSamepax = " Same Pax option deselected "
                            Else
                                strSamepax = " Same Pax option selected "
                            End If

                            ' ConvertNum receives the 1-based line number for the message text.
                            strHistory = strHistory & "  " & strSamepax & "for room category " & ConvertNum(inti + 1) & ". "
                        End If
                        ' Tour leader changes are recorded only for group bookings.
                        If objfrmReservationDetails1.OptG.Checked = True Then
                            If ugItemDetails.Rows(inti).Cells("TL").Value <> ugdummy.Rows(inti).Cells("TL").Value Then
                                strHistory = strHistory + "  " + " Number of Tour Leader " + ugdummy.Rows(inti).Cells("TL").Value + " changed to " + ugItemDetails.Rows(inti).Cells("TL").Value + " . "
                            End If
                        End If
                    Next
                Catch ex As Exception

                End Try

                Try
                    ' Lines beyond ugdummy's row count are new, and their full details are
                    ' appended to the history. Errors here are also swallowed.
                    If objfrmReservationDetails1.ugMasterGrid.Rows.Count > ugdummy.Rows.Count Then
                        For inti As Integer = ugdummy.Rows.Count To objfrmReservationDetails1.ugMasterGrid.Rows.Count - 1
                            strHistory = strHistory & " New Accomadation is added " & "Room catageory " & ugItemDetails.Rows(inti).Cells(1).Text & " - "
                            strHistory = strHistory & "  " & "Room type " & ugItemDetails.Rows(inti).Cells(2).Text & " - "
                            strHistory = strHistory & "  " & "Number of Rooms " & ugItemDetails.Rows(inti).Cells(4).Text & " - "
                            strHistory = strHistory & "  " & " Number of Adults " & ugItemDetails.Rows(inti).Cells(6).Text & " - "
                            strHistory = strHistory & "  " & "Number of Child " & ugItemDetails.Rows(inti).Cells(7).Text & " - "
                            strHistory = strHistory & "  " & " Number of Infant " & ugItemDetails.Rows(inti).Cells(8).Text & " - "
                            strHistory = strHistory & "  " & "Arrival date " & ugItemDetails.Rows(inti).Cells(9).Text & " - "
                            strHistory = strHistory & "  " & " Departure date " & ugItemDetails.Rows(inti).Cells(10).Text & " - "
                            strHistory = strHistory & "  " & " Free nights " & ugItemDetails.Rows(inti).Cells(11).Text & " - "
                        Next
                    End If
                Catch ex As Exception

                End Try

                ' A day-use change is recorded by comparing trimmed text with strdayuse. The
                ' message is shorter when there was no previous day use.
                If Trim(strdayuse) <> Trim(cboDayuse.Text) Then
                    If Trim(strdayuse) = "" Then
                        strHistory = strHistory & " Day Use changed to  - " & cboDayuse.Text
                    Else
                        strHistory = strHistory & " Day Use " & strdayuse & " changed to - " & cboDayuse.Text
                    End If

                End If

            End If
            ' Selecting the first master row throws when the grid is empty, and the outer Catch
            ' then shows the exception message.
            objfrmReservationDetails1.firsttime = False
            objfrmReservationDetails1.ugMasterGrid.Rows(0).Selected = True

        Catch ex As Exception
            ' Any unexpected error is shown as its message and ends the click, leaving whatever
            ' state the earlier steps had set.
            fiesMsgBox.Show(ex.Message, gstrMsgBoxCaption, Butons.OKOnly, CYIcon.Info_Renamed)
        End Try
    End Sub
#End Region
#End Region
End Class
