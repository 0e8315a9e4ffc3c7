' Loads one saved reservation into this form for editing, using the reservation id passed in. It
' reads the ReservationHeader row first and copies it into the form's controls and form-level
' fields. Depending on the invoice, bill and proforma settlement state, it then locks controls,
' works out the rate type, and records the starting values that are later compared when the user
' updates. After that it builds the accommodation grid, the pax grid, the supplements grid and the
' facilities grid. Each of these reads a child table and then fills in codes and descriptions with
' one lookup query per row. Every column read straight after fnReturnRecordset is taken without
' calling Read, so the code expects the returned reader to already sit on its first row.
Imports System.Data.SqlClient
Partial Friend Class frmReservationDetails
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' intresId is passed ByRef but is only read here. The same id selects the header row, the
    ''' accommodation rows, the pax rows, the supplements and the facilities.
    ''' </summary>
    Public Sub Edit_Records(ByRef intresId As Integer)

        Dim Recordset As SqlDataReader
        Dim Strsql As String
        ' These two flags come straight from the header's InvoiceChk and BillChk columns. They
        ' decide whether the invoice checks and the billing lock run further down.
        Dim mblnBilled As Boolean, mblnInvoiced As Boolean
        Dim mintCount As Integer
        Dim intUser As Integer
        ' Becomes True when the header dates differ from MarrDate or MDepDate. That triggers the
        ' date warning and overwrites every accommodation row's dates.
        Dim MResortArr As Boolean
        MResortArr = False
        ' The invoice boxes are cleared before loading so that a failed header read does not leave
        ' another reservation's invoice numbers on screen.
        txtDepInvoice.Text = "" : txtArrInvoice.Text = ""
        ' Val of a zero id skips all loading. The form then keeps its current contents, apart from
        ' the two invoice boxes cleared above.
        If Val(intresId) <> 0 Then

            Try

                ' The header is read for the current company (GintCompanyID) and this reservation
                ' id. Every later query is also filtered by GintCompanyID.
                Recordset = mReservation.objclscommres1.fnReturnRecordset("Select * from ReservationHeader  where companyid=" & GintCompanyID & " and Reservationid=" & intresId)
                ' A null TO request number shows as 0 rather than as an empty box.
                txtTORefNo.Text = IIf(IsDBNull(Recordset("TOReqNo")), 0, Recordset("TOReqNo"))
                ' A failure on the CancellationNotes column shows a message and leaves the whole
                ' method, so none of the grids get loaded. A null value shows as 0.
                Try
                    TXTCancellationNotes.Text = IIf(IsDBNull(Recordset("CancellationNotes")), 0, Recordset("CancellationNotes"))
                Catch objException As Exception

                    FiesMessageBox.FiesMsgBox.Show("Cancellation Notes update is missing.Please contact Examplesoft.", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOk, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                    Exit Sub
                End Try
                ' Both columns are taken as Booleans with no null check. If a conversion fails,
                ' control jumps to the outer Catch, which skips the rest of the header section.
                mblnInvoiced = Recordset("InvoiceChk")
                mblnBilled = Recordset("BillChk")
                ' Each null pax total is stored as 0, so the three totals are always numbers after
                ' a successful header read.
                If Not IsDBNull(Recordset("totalpax")) Then
                    dblTotalPax = Recordset("totalpax")
                Else
                    dblTotalPax = 0
                End If
                If Not IsDBNull(Recordset("totalchild")) Then
                    dblTotalChild = Recordset("totalchild")
                Else
                    dblTotalChild = 0
                End If
                If Not IsDBNull(Recordset("totalinfant")) Then
                    dblTotalInfant = Recordset("totalinfant")
                Else
                    dblTotalInfant = 0
                End If
                ' Keeps the id of the reservation now on screen in a form-level field.
                inttempReservationid = intresId

                ' The same toid ends up in four places: the combo's selected value, the combo's
                ' Tag, intToid and intoperatorid.
                cmbTOName.SelectedValue = Recordset("toid")
                cmbTOName.Tag = Recordset("toid")
                intToid = Recordset("toid")
                intoperatorid = Recordset("toid")
                ' A null market is stored as 0.
                IntMarket = IIf(IsDBNull(Recordset("marketid")), 0, Recordset("marketid"))
                txtArrInvoice.Text = IIf(IsDBNull(Recordset("FltArrinvoiceNo")), "", Recordset("FltArrinvoiceNo"))
                txtDepInvoice.Text = IIf(IsDBNull(Recordset("FltdepinvoiceNo")), "", Recordset("FltdepinvoiceNo"))
                txtAccountsRemarks.Text = IIf(IsDBNull(Recordset("AccountsRemarks")), "", Recordset("AccountsRemarks"))

                ' RequestDate only replaces dtpstatus when it is present, so a null keeps the
                ' picker's existing date.
                If Not Recordset("RequestDate") Is System.DBNull.Value Then
                    dtpstatus.Value = Recordset("RequestDate")
                End If

                ' The user id is kept so the status bar can show who last modified the
                ' reservation.
                intUser = Recordset("UserID")
                ' GroupChk picks the group or the ordinary option. The group name box is shown
                ' only for group bookings.
                If Recordset("GroupChk") Then
                    OptG.Checked = True
                    txtGroupName.Visible = True
                Else
                    OptO.Checked = True
                    txtGroupName.Visible = False
                End If

                ' ToString turns a null payable amount into an empty string.
                txtPaytoResort.Text = Recordset("PayabletoResort").ToString
                ' Val turns a null or non-numeric resortid into 0 before it becomes the combo's
                ' selected value.
                cmbResortName.SelectedValue = CInt(Val(Recordset("resortid")))

                ' A space is appended to the group name, so a group name read as "Alpha" shows as
                ' "Alpha ".
                If OptG.Checked = True Then txtGroupName.Text = Recordset("GroupName") & " "

                ' A transfer company of 0 selects item 0 and 1 selects item 1. Any other number,
                ' such as 2, selects item 2, so both lists need at least three items.
                If Val(Recordset("ArrTransferCompany")) = 1 Then
                    lstAt.Text = lstAt.Items(1)
                ElseIf Val(Recordset("ArrTransferCompany")) = 0 Then
                    lstAt.Text = lstAt.Items(0)
                Else
                    lstAt.Text = lstAt.Items(2)
                End If
                If Val(Recordset("DepTransferCompany")) = 1 Then
                    lstDt.Text = lstDt.Items(1)
                ElseIf Val(Recordset("DepTransferCompany")) = 0 Then
                    lstDt.Text = lstDt.Items(0)
                Else
                    lstDt.Text = lstDt.Items(2)
                End If

                ' The two status combos keep their previous text when the header value is null.
                If Not IsDBNull(Recordset("ResortStatus")) Then cboResortStatus.Text = Recordset("ResortStatus")
                If Not IsDBNull(Recordset("TOStatus")) Then cboToStatus.Text = Recordset("TOStatus")
                ' A null dayuseid still ends up as 0. ToString gives an empty string, which is
                ' never DBNull, so the Else branch runs and Val returns 0.
                If IsDBNull(Recordset("dayuseid").ToString()) Then
                    intdayuseId = 0
                Else
                    intdayuseId = Val(Recordset("dayuseid").ToString())
                End If

                ' The reservation number label is left unchanged when the number is null.
                If Not IsDBNull(Recordset("ReservationNo")) Then lblRes.Text = Recordset("ReservationNo")

                'To set the Radio Button based on the record
                If Recordset("ReservationStatus") = "Booking  Request" Then
                    ' The match is exact, including the two spaces inside "Booking  Request". A
                    ' status stored with one space does not select the booking option.
                    optBooking.Checked = True
                    ' Only when blnMresort is set, the request date is also shown in the wait-date
                    ' box, formatted as dd/MM/yyyy.
                    If (blnMresort AndAlso (Not IsDBNull(Recordset("RequestDate")))) Then
                        Me.meWaitDate.Text = Format(CDate(Recordset("RequestDate")), "dd/MM/yyyy")
                    End If
                End If
                ' Confirmed reservations select the confirm option. The status text itself is
                ' echoed into KeyMsg on the next line when it is not null.
                If Recordset("ReservationStatus") = "Confirmed" Then optConfirm.Checked = True
                If Not IsDBNull(Recordset("ReservationStatus")) Then KeyMsg.Text = Recordset("ReservationStatus")
                ' Val maps a null or non-numeric payment mode to 0 for the payment combo.
                cboPayment.SelectedValue = CInt(Val(Recordset("ModeOfPayments")))

                ' The wait-list status is matched against the caption of optWaitList. Changing
                ' that caption therefore changes which stored status counts as wait-listed.
                If Not IsDBNull(Recordset("ReservationStatus")) Then
                    ' Only a wait-listed reservation puts WaitDate into the wait-date box, and
                    ' only when that date is present.
                    If Recordset("ReservationStatus") = optWaitList.Text Then
                        optWaitList.Checked = True
                        If Not IsDBNull(Recordset("WaitDate")) Then
                            Me.meWaitDate.Text = Format(CDate(Recordset("WaitDate")), "dd/MM/yyyy")
                        End If
                    End If
                End If
                Try
                    ' The reservation date goes into dtpSystemDate as a dd/MM/yyyy string. A null
                    ' or bad date is swallowed, and dtpSystemDate keeps its previous value.
                    dtpSystemDate = Format(CDate(Recordset("ReservationDate")), "dd/MM/yyyy")
                    Exit Try
                Catch objException As Exception
                End Try
                ' A null BookingReqBit forces the booking option, on top of any option already
                ' chosen from the status text.
                If IsDBNull(Recordset("BookingReqBit")) Then optBooking.Checked = True

                ' The status combo's index is reset and then set in order. Each later true test
                ' overrides the earlier one. For example, ConfirmChk and BookingReqBit both true
                ' gives index 1, and a wait-listed reservation always ends at index 2.
                cboStatus.SelectedIndex = -1
                If Recordset("ConfirmChk") Then cboStatus.SelectedIndex = 0
                If Recordset("BookingReqBit") Then cboStatus.SelectedIndex = 1
                If optWaitList.Checked = True Then cboStatus.SelectedIndex = 2

                ' The "Cancelled" item is added to the combo, and index 4 is selected. Index 4 is
                ' that new item only when the list held four items before the Add.
                If Recordset("CancelledBit") Then
                    cboStatus.Items.Add("Cancelled")
                    cboStatus.SelectedIndex = 4
                    Me.lblCancelDate.Visible = True
                    Me.lblCancelDate.Text = "Date of Cancellation:" & Format(CDate(Recordset("cancellationdate")), "dd/MM/yyyy")
                    ' A cancelled reservation cannot be saved. Any other reservation re-enables
                    ' OK, so the button state from the previously loaded reservation is not
                    ' carried over.
                    Me.cmdOK.Enabled = False
                Else

                    Me.cmdOK.Enabled = True
                End If

                ' This runs after the index choices above, so the "Unable to Confirm" text
                ' replaces whatever they selected.
                If Recordset("ReservationStatus") = "Unable to Confirm" Then
                    Me.optUnabletoConfirm.Checked = True
                    Me.cboStatus.Text = "Unable to Confirm"
                End If
                ' Each remarks box keeps its previous text when its column is null.
                If Not IsDBNull(Recordset("Airportremaks")) Then txtAirport.Text = Recordset("Airportremaks") 'Airport Remarks
                If Not IsDBNull(Recordset("TORemarks")) Then TxtTORemarks.Text = Recordset("TORemarks") 'TO Remarks
                If Not IsDBNull(Recordset("ResortRemarks")) Then TxtResortRemarks.Text = Recordset("ResortRemarks") 'Resort Remarks
                ' In a single-line If, both statements after Then belong to the condition.
                ' strSpecialRequest is therefore only updated when the special request is not
                ' null.
                If Not IsDBNull(Recordset("SpecialRequest")) Then txtSpecialRequest.Text = Recordset("SpecialRequest") : strSpecialRequest = Recordset("SpecialRequest") 'Special Request
                If Not IsDBNull(Recordset("InternalRemarks")) Then txtIURemarks.Text = Recordset("InternalRemarks") 'Internal Use
                ' The allotment boxes, the invoice and bill locking and the rate type are only
                ' handled when the reservation has a rate sheet. Without one, intratesheet becomes
                ' 0.
                If Not IsDBNull(Recordset("ratesheetid")) Then

                    ' set the checkbox valuse when user open reservastion record
                    If IsDBNull(Recordset("ResortAllot")) Then
                        ' A null allotment flag leaves its checkbox unchecked instead of failing
                        ' the Boolean assignment.
                        chkResortIN.Checked = False
                    Else
                        chkResortIN.Checked = Recordset("ResortAllot")
                    End If
                    If IsDBNull(Recordset("TOAllot")) Then
                        chkTOIN.Checked = False

                    Else
                        chkTOIN.Checked = Recordset("TOAllot")
                    End If
                    ' The rate sheet id is kept for the RateSheetHeader lookup further down.
                    intratesheet = Val(Recordset("ratesheetid"))

                    ' The invoice checks run only when the header's InvoiceChk flag is set.
                    If Not (mblnInvoiced = False) Then
                        mintCount = 0
                        ' Counts final invoices for this reservation, linked through its
                        ' accommodation rates. Proforma and cancelled invoices are not counted.
                        Strsql = "select count(ih.invoiceid)  from  resaccomodationrates ra (nolock), resaccountsinvoice ih (nolock) " & _
                                "where  ra.companyid = ih.companyid And ra.invoiceid = ih.invoiceid And  ih.proforma = 0 and ih.cancelled=0 and ra. reservationid = " & Val(intresId) & _
                                " and ih.companyid = " & GintCompanyID
                        Recordset = objclscommAcc.fnReturnRecordset(Strsql)
                        ' Val of the first column gives the count. It stays 0 when no final
                        ' invoice exists.
                        mintCount = Val(Recordset.GetValue(0))

                        If mintCount > 0 Then
                            ' The "invoiced" Tag is set before the controls are locked. The
                            ' billing and proforma branches set the same marker.
                            Me.cmdOK.Tag = "invoiced"
                            Dim bln_Settled As Boolean
                            bln_Settled = False
                            Recordset = objclscommAcc.fnReturnRecordset("select * from vwinvoicereservations where companyid= " & GintCompanyID & "  and reservationid=" & intresId)
                            If (Recordset.HasRows) Then

                                ' The first column of vwinvoicereservations is taken as the
                                ' invoice id for the settlement lookups.
                                Dim LintinvoiceId As Integer = Recordset.GetValue(0)
                                Recordset = objclscommAcc.fnReturnRecordset(" select * from  resaccountsinvoice where       invoiceid = " & LintinvoiceId & " and companyid=" & GintCompanyID)
                                If Recordset.HasRows Then
                                    bln_Settled = True
                                End If
                                Recordset = objclscommAcc.fnReturnRecordset(" select * from  CustomerSettlementDetail where invoiceID=" & LintinvoiceId & " and  companyid=" & GintCompanyID)
                                If Recordset.HasRows Then
                                    bln_Settled = True
                                End If
                            End If
                            ' Once a final invoice exists, the status, resort, operator, payment,
                            ' status combos, status date, facilities, supplements and transfer
                            ' lists are all locked.
                            cboStatus.Enabled = False
                            cmbResortName.Enabled = False
                            cmbTOName.Enabled = False
                            cboPayment.Enabled = False
                            cboToStatus.Enabled = False
                            cboResortStatus.Enabled = False
                            dtpstatus.Enabled = False
                            ultraFecilites.Enabled = False
                            UltraSupplmtts.Enabled = False
                            lstAt.Enabled = False
                            lstDt.Enabled = False
                            ' The message and disableControlsinEditMode only run while OK is still
                            ' enabled. A cancelled reservation, whose OK was disabled above, is
                            ' locked without a message.
                            If cmdOK.Enabled = True Then

                                FiesMessageBox.FiesMsgBox.Show("Reservation invoiced,can modify only flight schedule", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOk, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                                disableControlsinEditMode()
                                cmbTOName.Enabled = False
                            End If

                        End If
                        ' This query is filtered by the form field intReservationid, not the
                        ' intresId argument. It relies on that field already holding the same
                        ' reservation. It also runs when the final-invoice count is 0, so a
                        ' proforma invoice can be found here.
                        Recordset = objclscommAcc1.fnReturnRecordset("select  ih.InvoiceID,ih.Proforma from  resaccomodationrates iaR ,  " & _
                                                                     " resaccountsinvoice Ih where  " & _
                                                                     "iar.companyid = ih.companyid and " & _
                                                                     "iar.InvoiceID = ih.invoiceid and  " & _
                                                                     " iar.reservationid = " & intReservationid & _
                                                                     " and iar.companyid= " & GintCompanyID & _
                                                                     "")
                        ' The first row decides the proforma path. If no invoice row is found,
                        ' reading the column throws, and the outer Catch skips the rest of the
                        ' header section.
                        Dim v_blnProforma As Boolean = Recordset("proforma")
                        Dim invc_ID As Long = Recordset("invoiceid")

                        If v_blnProforma = True Then
                            ' Whether proforma editing is blocked is a per-company setting, read
                            ' from Miscsettings in the accounts database.
                            Recordset = objclscommRes.fnReturnRecordset("select blockProformaEditing from accounts.dbo.Miscsettings where  companyid  = " & GintCompanyID)
                            Dim v_blnProformaediting As Boolean = Recordset.GetValue(0)
                            Dim v_intCount As Integer
                            If v_blnProformaediting = True Then

                                Dim Recordset2 As SqlDataReader
                                ' Counts the settlement detail lines that use this proforma
                                ' invoice, but only those whose settlement header is not
                                ' cancelled.
                                Recordset2 = (objclscommAcc1.fnReturnRecordset("select count(CD.ResInvoiceID)  from accounts.dbo.CustomerPISettlementDetail CD inner join accounts.dbo.CustomerPISettlementHeader CH on CD.CompanyID=CH.CompanyID and CD.CSID=CH.CSID where CD.companyid = " & GintCompanyID & _
                                "  and CH.cancelled = 0 and CD.ResInvoiceID = " & invc_ID))

                                v_intCount = Recordset2.GetValue(0)
                                ' A proforma invoice already used in a live settlement locks the
                                ' same controls as a final invoice. Unlike the final-invoice
                                ' branch, it does not call disableControlsinEditMode.
                                If v_intCount > 0 Then

                                    ' Set tag value is equal to invoice to disable status and remarks control
                                    Me.cmdOK.Tag = "invoiced"


                                    FiesMessageBox.FiesMsgBox.Show("Reservation proforma invoice used in settlement,can modify only flight schedule", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOk, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)

                                    cboStatus.Enabled = False
                                    cmbResortName.Enabled = False
                                    cmbTOName.Enabled = False
                                    cboPayment.Enabled = False
                                    cboToStatus.Enabled = False
                                    cboResortStatus.Enabled = False
                                    dtpstatus.Enabled = False
                                    ultraFecilites.Enabled = False
                                    UltraSupplmtts.Enabled = False
                                    lstAt.Enabled = False
                                    lstDt.Enabled = False

                                End If
                            End If
                        End If


                    End If

                    ' Billing is checked after the invoice checks, so a reservation that is both
                    ' invoiced and billed shows both messages, and the billing lock is applied
                    ' last.
                    If mblnBilled <> False Then

                        Me.cmdOK.Tag = "invoiced"

                        FiesMessageBox.FiesMsgBox.Show("Reservation billed,can modify only flight schedule", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOk, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)

                        ' After disableControlsinEditMode, the resort, operator and transfer lists
                        ' are disabled explicitly as well.
                        disableControlsinEditMode()
                        cmbResortName.Enabled = False
                        cmbTOName.Enabled = False
                        lstAt.Enabled = False
                        lstDt.Enabled = False

                    End If

                    ' The rate sheet header decides RateType. If no row is found, RateType keeps
                    ' whatever value it already had.
                    Strsql = " Select * from RateSheetHEader  where RateSheetId=" & intratesheet & " and companyid = " & GintCompanyID
                    Recordset = mReservation.objclscommres1.fnReturnRecordset(Strsql)

                    If Recordset.HasRows Then
                        If Val(Recordset("SpRate").ToString) = 1 Then RateType = "Special Rates"

                        ' The tests run in order and a later one overrides an earlier one. SpRate
                        ' 1 with toid 0 ends as "General Rates". SpRate 1 with toid 5 stays
                        ' "Special Rates". SpRate 0 with toid 5 gives "T/O Rates".
                        If Recordset("toid") = 0 Then RateType = "General Rates"
                        If Val(Recordset("SpRate").ToString) <> 1 And Recordset("toid") <> 0 Then RateType = "T/O Rates"
                    End If
                Else
                    intratesheet = 0
                End If


                ' The user name comes from the UserID stored on the header, so it names the last
                ' user to save the reservation, not the current user.
                StatusBar1.Panels.Item(0).Text = "Last Modified by: " & objclscommRes.fnReturnField("select UserName from  UserHeader where  UserId=" & intUser & " and CompanyId=" & GintCompanyID)

                'variable intializtion for updation checking purpose once user click update button
                ToConfim = cboToStatus.Text
                ' This snapshot sits inside the Try. Any exception earlier in the header section
                ' leaves these comparison fields with their previous values.
                Resortconfim = cboResortStatus.Text
                company = cboStatus.Text
                ArrTransferBy = lstAt.Text
                DepTransferBy = lstDt.Text
                ToRemarks = TxtTORemarks.Text
                ResortRemarks = TxtResortRemarks.Text
                Amount = txtPaytoResort.Text
                Accounts = txtAccountsRemarks.Text
                Airport = txtAirport.Text
                PaymentType = cboPayment.Text
                TORef = txtTORefNo.Text
                CancellationNotes = TXTCancellationNotes.Text
                GroupName = txtGroupName.Text

            Catch objException As Exception
            End Try

            ' Everything from here on runs even when the header section failed and its Catch
            ' swallowed the error.
            Dim mrds As New DataTable
            Dim introwcnt As Integer
            Dim loopcounter As Integer

            ' Resort, operator and booking type are read back from the controls as the header
            ' section left them.
            Resort = cmbResortName.Text
            Topr = cmbTOName.Text
            If OptO.Checked = True Then BookingType = "Ordinary" Else BookingType = "Group"

            ' The column order is fixed and used by index below. 0 ResAccID, 1–3 blank
            ' category/type/meal codes, 4 rooms, 5–7 adult/child/infant, 8–9 arrival and departure
            ' dates, 10 nights (loaded from dayuseid), 11 off days, 12 extra person, 13–15
            ' category/type/meal ids, 16 SamePaxBit.
            mrds = objclscommRes.fnReturnDataTable("Select ResAccID,'' as [Room Category] ,'' [Room Type]," & _
                                                   "''  as [Meal Plan] , NoOfRooms as Rooms " & _
                                                   " ,NoOfAdults as Adult ,NoOfChild as Child,NoOfInfants as Infant" & _
                                                   ",arrDate as [Arr Date],DepDate as [Dep Date],dayuseid AS [B Nights]," & _
                                                   "OffDays as [Off Days],NoOfChildSupplement AS [Extra Person] ," & _
                                                   "RoomCategoryID AS RCategoryID,RoomTypeID AS TypeID," & _
                                                   "MealPlanID AS RMPlanID,SamePaxBit" & _
                                                   " from  ReservationAccomodationDetails " & _
                                                   "WHERE     (dbo.ReservationAccomodationDetails.CompanyID = " & GintCompanyID & " )" & _
                                                   " AND (dbo.ReservationAccomodationDetails.ReservationID = " & intresId & ")" & _
                                                   " order by ResAccId")
            ' With no accommodation rows this is -1, so every loop over mrds is skipped.
            introwcnt = mrds.Rows.Count - 1
            ' When blnverify is set, column 10 is recomputed as the day difference between arrival
            ' and departure, with a minimum of 1. For example, arrival on the 10th and departure
            ' on the 14th gives 4, and a same-day stay gives 0, which becomes 1.
            If blnverify = True Then
                For loopcounter = 0 To introwcnt
                    If mrds.Rows(loopcounter).Item(10).ToString = Nothing Then
                        mrds.Rows(loopcounter).Item(10) = 0
                    End If
                    mrds.Rows(loopcounter).Item(10) = DateDiff(DateInterval.Day, CDate(mrds.Rows(loopcounter).Item(8).ToString), CDate(mrds.Rows(loopcounter).Item(9).ToString))
                    If mrds.Rows(loopcounter).Item(10) = 0 Then mrds.Rows(loopcounter).Item(10) = 1
                Next
            End If

            ' Each row costs one query to fill its category code from id column 13. A lookup that
            ' fails or finds nothing leaves the code blank, and the rest of the rows are still
            ' processed.
            For loopcounter = 0 To introwcnt

                Try
                    Recordset = objclscommRes.fnReturnRecordset("SELECT     RoomCategoryCode  from RoomCategory where Companyid= " & GintCompanyID & " and RoomCategoryid=" & Val(mrds.Rows(loopcounter).Item(13)))
                    mrds.Rows(loopcounter).Item(1) = Recordset.GetValue(0)
                Catch objException As Exception
                End Try
            Next
            ' The room type code is filled the same way, from id column 14.
            For loopcounter = 0 To introwcnt
                Try
                    Recordset = objclscommRes.fnReturnRecordset("SELECT     RoomTypeCode  from RoomType where Companyid= " & GintCompanyID & " and Roomtypeid=" & Val(mrds.Rows(loopcounter).Item(14)))
                    mrds.Rows(loopcounter).Item(2) = Recordset.GetValue(0)
                Catch objException As Exception
                End Try
            Next
            ' The meal plan code is filled from id column 15.
            For loopcounter = 0 To introwcnt
                Try
                    Recordset = objclscommRes.fnReturnRecordset("SELECT     MealCode  from MealPlans  where Companyid= " & GintCompanyID & " and Mealid=" & Val(mrds.Rows(loopcounter).Item(15)))
                    mrds.Rows(loopcounter).Item(3) = Recordset.GetValue(0)
                Catch objException As Exception
                End Try
            Next
            ' When blnMresort is set, the reservation's earliest arrival and latest departure are
            ' compared with MarrDate and MDepDate. A difference in either one counts as a date
            ' change.
            If blnMresort = True Then
                Recordset = objclscommRes.fnReturnRecordset(" select rh.reservationid , marketid , rh.resortid ,r.name , rh.toid, " & _
                    " rh.reservationno , min(rad.arrdate) as arrdate ,max(rad.depdate) as depdate , rad.arrtime,rad.deptime ,clienthandling,clienthandlingonly " & _
                    " from reservationheader rh,  reservationaccomodationdetails rad (nolock), resort r (nolock)" & _
                    " where rh.companyid = rad.companyid and rh.reservationid = rad.reservationid and r.resortid = rh.resortid And  r.companyid = rh.companyid " & _
                    " and rh.companyid = " & GintCompanyID & " and rh.reservationid = '" & Val(intresId) & "'" & _
                    " group by rh.ReservationID,marketid, rh.ResortID,name ,toid,reservationno , arrtime ,deptime, clienthandling,clienthandlingonly  order by arrdate ")
                ' This reads the first row of the grouped result, which is ordered by arrival
                ' date.
                If MarrDate <> CDate(Recordset("arrdate")) Then MResortArr = True
                If MDepDate <> CDate(Recordset("depdate")) Then MResortArr = True
                If MResortArr = True Then
                    FiesMessageBox.FiesMsgBox.Show("Date has been changed. Please verify the Reservation Accomodation Details.", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOk, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                    ' On a date change, every accommodation row gets MarrDate and MDepDate, and
                    ' its nights are set to the plain day difference. For example, the 1st to the
                    ' 5th gives 4, with no minimum of 1 here. blnverify is also set for later use.
                    For loopcounter = 0 To introwcnt
                        mrds.Rows(loopcounter).Item(8) = MarrDate
                        mrds.Rows(loopcounter).Item(9) = MDepDate
                        mrds.Rows(loopcounter).Item(10) = DateDiff(DateInterval.Day, mrds.Rows(loopcounter).Item(8), mrds.Rows(loopcounter).Item(9))
                        blnverify = True
                    Next
                End If
            End If


            ' Each row is added and then addressed by loopcounter. The grid rows line up with mrds
            ' only if ugMasterGrid starts with no rows.
            For loopcounter = 0 To introwcnt
                ugMasterGrid.DisplayLayout.Bands(0).AddNew()
                ugMasterGrid.Rows(loopcounter).Cells(0).Value = CStr(mrds.Rows(loopcounter).Item(0))
                ugMasterGrid.Rows(loopcounter).Cells(1).Value = mrds.Rows(loopcounter).Item(1).ToString
                ugMasterGrid.Rows(loopcounter).Cells(2).Value = mrds.Rows(loopcounter).Item(2).ToString
                ugMasterGrid.Rows(loopcounter).Cells(3).Value = CStr(mrds.Rows(loopcounter).Item(3))
                ugMasterGrid.Rows(loopcounter).Cells(4).Value = CStr(mrds.Rows(loopcounter).Item(4))
                ugMasterGrid.Rows(loopcounter).Cells(5).Value = CStr(mrds.Rows(loopcounter).Item(5))
                ugMasterGrid.Rows(loopcounter).Cells(6).Value = CStr(mrds.Rows(loopcounter).Item(6))
                ugMasterGrid.Rows(loopcounter).Cells(7).Value = CStr(mrds.Rows(loopcounter).Item(7))
                ' Both dates are written as dd/MM/yyyy strings. Later code parses cell 8 back with
                ' CDate.
                ugMasterGrid.Rows(loopcounter).Cells(8).Value = Format(mrds.Rows(loopcounter).Item(8), "dd/MM/yyyy")
                ugMasterGrid.Rows(loopcounter).Cells(9).Value = Format(mrds.Rows(loopcounter).Item(9), "dd/MM/yyyy")
                'Date diif of the records
                ugMasterGrid.Rows(loopcounter).Cells(10).Value = mrds.Rows(loopcounter).Item(10).ToString
                ugMasterGrid.Rows(loopcounter).Cells(11).Value = mrds.Rows(loopcounter).Item(11).ToString
                ugMasterGrid.Rows(loopcounter).Cells(12).Value = mrds.Rows(loopcounter).Item(12).ToString
                ugMasterGrid.Rows(loopcounter).Cells(13).Value = mrds.Rows(loopcounter).Item(13).ToString
                ugMasterGrid.Rows(loopcounter).Cells(14).Value = mrds.Rows(loopcounter).Item(14).ToString
                ugMasterGrid.Rows(loopcounter).Cells(15).Value = mrds.Rows(loopcounter).Item(15).ToString
                ' The string form of SamePaxBit is converted to Boolean, so "True" puts 1 in cell
                ' 17 and "False" puts 0. Cell 16 is not written.
                If mrds.Rows(loopcounter).Item(16).ToString Then ' Merged Plans
                    ugMasterGrid.Rows(loopcounter).Cells(17).Value = 1
                Else
                    ugMasterGrid.Rows(loopcounter).Cells(17).Value = 0
                End If
                ' Cell 18 is rooms × (adults + children + infants) × nights. For example, 2 rooms
                ' with 2 adults, 1 child and 0 infants for 3 nights gives 2 × 3 × 3 = 18.
                ugMasterGrid.Rows(loopcounter).Cells(18).Value = CStr(mrds.Rows(loopcounter).Item(4)) * (Val(CStr(mrds.Rows(loopcounter).Item(5))) + Val(CStr(mrds.Rows(loopcounter).Item(6))) + Val(CStr(mrds.Rows(loopcounter).Item(7)))) * (mrds.Rows(loopcounter).Item(10).ToString)
            Next

            Dim mrdsPaxDetail As New DataTable
            Dim introwcntpaxdetail As Integer
            Dim loopcounterpaxdetail As Integer
            Dim introcntFaci As Integer
            Dim introcntSupp As Integer
            Dim dayname As String
            Dim Arrsql As String

            ' The pax columns used by index are: 0 sharing, 1 name, 2 person type, 3–6 blank
            ' arrival/departure flight and transfer texts, 7 nationality, 8–9 blank resort codes,
            ' 10 TL, 11 remarks, 12 ResAccID, 13 arrival flight id, 14 arrival transfer id, 15
            ' arrival resort id, 16 departure flight id, 17 country id, 18 departure transfer id,
            ' 19 departure resort id, 20 pax type id, 21 Ticket. The inner joins drop any pax
            ' whose person type or country has no matching row. A null TourLeader gives '1', and a
            ' null TicketHandling gives ''.
            mrdsPaxDetail = objclscommRes.fnReturnDataTable("SELECT     dbo.ReservationPaxDetails.RoomSlNo as Sharing, dbo.ReservationPaxDetails.PaxName as [Pax Name], dbo.PersonType.PersonTypeDetails as [PersonType], " & _
                                                            "  ''  AS [Arr Flight], " & _
                                                            "                    ''  AS [Dep Flight], '' AS [Arr Transfer], " & _
                                                            "            '' AS [Dep Transfer], dbo.Country.Nationality AS [Nationality], '' AS [Arr Resort],'' as [Dep Resort], " & _
                                                            "CASE WHEN dbo.ReservationPaxDetails.TourLeader  = 1 THEN '1' WHEN  dbo.ReservationPaxDetails.TourLeader = 0 THEN '0' ELSE '1' END AS TL , " & _
                                                            "                      dbo.ReservationPaxDetails.PaxRemarks as [Remarks], dbo.ReservationPaxDetails.ResAccID, dbo.ReservationPaxDetails.ArrFlightNo, " & _
                                                            "                      dbo.ReservationPaxDetails.ArrTransfer, dbo.ReservationPaxDetails.ArrResortID, dbo.ReservationPaxDetails.DepFlightNo, " & _
                                                            "                      dbo.ReservationPaxDetails.CountryID, dbo.ReservationPaxDetails.DepTransfer, dbo.ReservationPaxDetails.DepResortID, " & _
                                                            "            dbo.ReservationPaxDetails.PaxTypeID, " & _
                                                            "   CASE WHEN dbo.ReservationPaxDetails.TicketHandling = 1 THEN '1' WHEN  dbo.ReservationPaxDetails.TicketHandling= 0 THEN '0' ELSE '' END AS Ticket " & _
                                                            " FROM         dbo.ReservationPaxDetails INNER JOIN " & _
                                                            "                      dbo.PersonType ON dbo.ReservationPaxDetails.CompanyID = dbo.PersonType.CompanyID AND " & _
                                                            "                      dbo.ReservationPaxDetails.PaxTypeID = dbo.PersonType.PersonTypeID  INNER JOIN" & _
                                                            "                      dbo.Country ON dbo.ReservationPaxDetails.CompanyID = dbo.Country.CompanyId AND " & _
                                                            "            dbo.ReservationPaxDetails.CountryID = dbo.Country.CountryID" & _
                                                            " WHERE     (dbo.ReservationPaxDetails.CompanyID =" & GintCompanyID & ") AND (dbo.ReservationPaxDetails.ReservationID =" & Val(intresId) & " )")
            introwcntpaxdetail = mrdsPaxDetail.Rows.Count - 1

            ' The day name comes from the first accommodation row's arrival date in the grid. This
            ' step needs at least one accommodation row, because Rows(0) is read outside any Try.
            Select Case CDate(ugMasterGrid.Rows(0).Cells(8).Value).DayOfWeek
                Case System.DayOfWeek.Sunday
                    dayname = "Sunday"
                Case System.DayOfWeek.Monday
                    dayname = "Monday"
                Case System.DayOfWeek.Tuesday
                    dayname = "Tuesday"
                Case System.DayOfWeek.Wednesday
                    dayname = "Wednesday"
                Case System.DayOfWeek.Thursday
                    dayname = "Thursday"
                Case System.DayOfWeek.Friday
                    dayname = "Friday"
                Case System.DayOfWeek.Saturday
                    dayname = "Saturday"
            End Select

            ' The arrival flight text is the flight number, a space, and the time. CONVERT style
            ' 114 cut to varchar(8) keeps hh:mi:ss, so flight AB12 at 14:30 shows as "AB12
            ' 14:30:00".
            For loopcounterpaxdetail = 0 To introwcntpaxdetail
                Try
                    Recordset = objclscommRes.fnReturnRecordset("select (ArrFltNo  " & _
                                 " +' ' + CONVERT(varchar(8), isnull(ArrTime,''), 114)) as [pp] from FlightSchedules where " & _
                                 " FlightsheduleID = " & Val(mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(13)) & "  and  Companyid = " & GintCompanyID)

                    mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(3) = Recordset.GetValue(0)
                Catch objException As Exception
                End Try
            Next
            ' strArrFlight is taken from the first pax row, but strDepFlight further down is taken
            ' from the last one.
            If introwcntpaxdetail >= 0 Then strArrFlight = mrdsPaxDetail.Rows(0).Item(3)
            ' The schedule filter uses the departure date from the first row of
            ' objfrmReservationDetails1's grid and the day name worked out from the arrival date.
            Arrsql = " select FlightsheduleID,(DepFltNo  " & _
                               " +' ' + CONVERT(varchar(8), isnull(DepTime,''), 114)) as [pp] from FlightSchedules where  " & _
                               "Companyid = " & GintCompanyID & " and " & _
                                   " DepFltDay='" & dayname & "' and ('" & Format(CDate(objfrmReservationDetails1.ugMasterGrid.Rows(0).Cells(9).Value), "yyyy/MM/dd") & "' " & _
                                   " between ValidFrom " & _
                                   "   and   ValidTo" & _
                                   "  or ( ValidFrom is null or validTo is null) and  DepFltNo is not null ) order by DepTime"

            ' The departure flight text is built the same way, from flight id column 16.
            For loopcounterpaxdetail = 0 To introwcntpaxdetail
                Try
                    Recordset = objclscommRes.fnReturnRecordset("select (DepFltNo  " & _
                                   " +' ' + CONVERT(varchar(8), isnull(DepTime,''), 114)) as [pp] from FlightSchedules where  " & _
                                   " FlightsheduleID=" & Val(mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(16)) & "  and  Companyid = " & GintCompanyID)

                    mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(4) = Recordset.GetValue(0)
                Catch objException As Exception
                End Try
            Next
            If introwcntpaxdetail >= 0 Then strDepFlight = mrdsPaxDetail.Rows(introwcntpaxdetail).Item(4)
            ' The departure resort code from column 19 is also rewritten by the resort loop below.
            For loopcounterpaxdetail = 0 To introwcntpaxdetail
                Try
                    Recordset = objclscommRes.fnReturnRecordset("SELECT     ResortCOde from Resort where (Companyid = " & GintCompanyID & " )" & _
                                    " AND  (ResortID=" & Val(mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(19)) & ")")
                    mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(9) = Recordset.GetValue(0)
                Catch objException As Exception
                End Try
            Next
            ' The arrival transfer description only matches transfer types linked to the resort
            ' selected on objfrmReservationDetails1. A type not linked to that resort leaves the
            ' text blank.
            For loopcounterpaxdetail = 0 To introwcntpaxdetail
                Try

                    Recordset = objclscommRes.fnReturnRecordset("SELECT      dbo.TransferType.TransferDescription, dbo.ResortTransferTypes.ResortID " & _
                                            "fROM         dbo.TransferType INNER JOIN " & _
                                            "     dbo.ResortTransferTypes ON dbo.TransferType.TransferTypeID = dbo.ResortTransferTypes.TransferTypeID AND   dbo.TransferType.CompanyID = dbo.ResortTransferTypes.Companyid" & _
                                            " WHERE     (dbo.TransferType.CompanyID = " & GintCompanyID & " ) AND (dbo.ResortTransferTypes.ResortID =" & objfrmReservationDetails1.cmbResortName.SelectedValue & " ) " & _
                                            "and (dbo.TransferType.TransferTypeID=" & Val(mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(14)) & ")")
                    mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(5) = Recordset.GetValue(0)
                Catch objException As Exception
                End Try
            Next
            ' ArrTrnfer is taken from the first pax, and DepTranfer from the last pax.
            If introwcntpaxdetail >= 0 Then ArrTrnfer = mrdsPaxDetail.Rows(0).Item(5)
            ' The departure transfer text is resolved the same way, from transfer id column 18.
            For loopcounterpaxdetail = 0 To introwcntpaxdetail
                Try
                    Recordset = objclscommRes.fnReturnRecordset("SELECT      dbo.TransferType.TransferDescription, dbo.ResortTransferTypes.ResortID " & _
                                           "fROM         dbo.TransferType INNER JOIN " & _
                                           "     dbo.ResortTransferTypes ON dbo.TransferType.TransferTypeID = dbo.ResortTransferTypes.TransferTypeID AND   dbo.TransferType.CompanyID = dbo.ResortTransferTypes.Companyid" & _
                                           " WHERE     (dbo.TransferType.CompanyID = " & GintCompanyID & " ) AND (dbo.ResortTransferTypes.ResortID =" & objfrmReservationDetails1.cmbResortName.SelectedValue & " ) " & _
                                           "and (dbo.TransferType.TransferTypeID=" & Val(mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(18)) & ")")
                    mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(6) = Recordset.GetValue(0)
                Catch objException As Exception
                End Try
            Next
            If introwcntpaxdetail >= 0 Then DepTranfer = mrdsPaxDetail.Rows(introwcntpaxdetail).Item(6)

            ' Val turns the TL text "1" or "0" into a number before it reaches the grid.
            For loopcounterpaxdetail = 0 To introwcntpaxdetail
                mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(10) = Val(mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(10).ToString)
            Next

            ' Unlike the earlier loops, these lookups are guarded by HasRows instead of a Try. A
            ' missing resort keeps the blank or the earlier code.
            For loopcounterpaxdetail = 0 To introwcntpaxdetail
                Recordset = objclscommRes.fnReturnRecordset("select ResortCOde from  Resort  where  " & _
                                              " Companyid = " & GintCompanyID & "  And ResortID =" & Val(mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(15).ToString))
                If Recordset.HasRows Then
                    mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(8) = Recordset.GetValue(0)
                End If
                Recordset = objclscommRes.fnReturnRecordset("select ResortCOde from  Resort  where  " & _
                                             " Companyid = " & GintCompanyID & "  And ResortID =" & Val(mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(19).ToString))
                If Recordset.HasRows Then
                    mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(9) = Recordset.GetValue(0)
                End If
                ' chkTicketCheck is set once per pax, so it ends with the last pax's ticket value.
                ' A blank Ticket gives 0.
                chkTicketCheck.SelectedValue = CInt(Val(mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(21).ToString))
            Next
            For loopcounterpaxdetail = 0 To introwcntpaxdetail
                ' As with the accommodation grid, cells are addressed by row index, which assumes
                ' UgpaxDetails starts empty. All 22 pax columns are copied as strings.
                UgpaxDetails.DisplayLayout.Bands(0).AddNew()
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(0).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(0).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(1).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(1).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(2).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(2).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(3).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(3).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(4).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(4).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(5).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(5).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(6).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(6).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(7).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(7).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(8).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(8).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(9).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(9).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(10).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(10).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(11).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(11).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(12).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(12).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(13).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(13).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(14).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(14).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(15).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(15).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(16).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(16).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(17).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(17).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(18).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(18).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(19).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(19).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(20).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(20).ToString
                UgpaxDetails.Rows(loopcounterpaxdetail).Cells(21).Value = mrdsPaxDetail.Rows(loopcounterpaxdetail).Item(21).ToString

            Next

            ' Edit_toorldr runs only after UgpaxDetails is fully populated.
            Edit_toorldr()

            UltraSupplmtts.Refresh()
            Dim mrdsSupplements As New DataTable
            ' The supplements table holds id, a blank Supplements name, the stored supplement type
            ' as Event, and a blank cApply. The two blanks are filled by the lookup loops below.
            mrdsSupplements = objclscommRes.fnReturnDataTable(" select supplementid as id , " & _
                                                              "'' as Supplements, " & _
                                                              " supplementtype as Event," & _
                                                              "''  cApply " & _
                                                              "  from ReservationSupDetails where CompanyID = " & GintCompanyID & " AND ReservationID =" & Val(intresId))
            introcntSupp = mrdsSupplements.Rows.Count - 1

            'Find the Reservation Supplements
            For loopcounterpaxdetail = 0 To introcntSupp
                Try
                    ' Each supplement name comes from its own query. A failed lookup leaves the
                    ' name blank.
                    Recordset = objclscommRes.fnReturnRecordset("select  SupplementDetails from Supplements where Companyid = " & GintCompanyID & "  AND  SupplementID=" & Val(mrdsSupplements.Rows(loopcounterpaxdetail).Item(0)))
                    mrdsSupplements.Rows(loopcounterpaxdetail).Item(1) = Recordset.GetValue(0)
                Catch objException As Exception
                End Try
            Next

            For loopcounterpaxdetail = 0 To introcntSupp
                Try
                    ' cApply is filled from the Supplements table's SupType for the same id.
                    Recordset = objclscommRes.fnReturnRecordset("select SupType from   Supplements where  companyid = " & GintCompanyID & " and SupplementID = " & Val(mrdsSupplements.Rows(loopcounterpaxdetail).Item(0)))
                    mrdsSupplements.Rows(loopcounterpaxdetail).Item(3) = Recordset.GetValue(0)
                Catch objException As Exception
                End Try
            Next

            ' The table is bound as the grid's data source, and AddNew then adds one extra row
            ' after the loaded supplements.
            UltraSupplmtts.DataSource = mrdsSupplements
            UltraSupplmtts.DisplayLayout.Bands(0).AddNew()


            'Find the Reservation Facilites
            ultraFecilites.Refresh()
            Dim mrdsFacilites1 As New DataTable
            ' The facilities table holds id, a blank Facility name, the times, the invoice rate
            ' and the bill rate.
            mrdsFacilites1 = objclscommRes.fnReturnDataTable("select FacilityId as id ,'' as Facility, NoOfTimes as Times , FacilityRate as [Invoice Rate]  ,FacilityBillRate as [Bill Rate] from ReservationFacDetails where CompanyID = " & GintCompanyID & " AND ReservationID =" & Val(intresId))
            introcntFaci = mrdsFacilites1.Rows.Count - 1

            For loopcounterpaxdetail = 0 To introcntFaci
                Try
                    ' Each facility description is fetched by FsID. A failed lookup leaves the
                    ' name blank.
                    Recordset = objclscommRes.fnReturnRecordset("select   FsDescription from Facilities where  companyid = " & GintCompanyID & "  And FsID = " & Val(mrdsFacilites1.Rows(loopcounterpaxdetail).Item(0)))
                    mrdsFacilites1.Rows(loopcounterpaxdetail).Item(1) = Recordset.GetValue(0)

                Catch objException As Exception

                End Try
            Next


            ' As with supplements, the bound grid gets one extra row from AddNew after the loaded
            ' facilities.
            ultraFecilites.DataSource = mrdsFacilites1
            ultraFecilites.DisplayLayout.Bands(0).AddNew()

        End If
    End Sub
End Class
