' Code behind part of the reservation details form: reconciling proforma invoices against the
' reservation, and handling the close button, resort selection, the accommodation grid and the
' supplement and facility grids. CheckWithAccountsInvoice reads each proforma invoice of the
' current reservation through objclscommAcc1 and objclscommAcc. It compares that invoice's rates,
' room counts, off days, dates, transfers, facilities and supplements with the reservation's own
' figures read through objclscommRes. It then writes an altered flag on the invoice's rate rows.
' The grid handlers keep the master accommodation rows and their pax rows linked through a shared
' row number. The double-click handlers copy the clicked row into form-level fields, such as
' index_supp, Supplements, Facility and BillRate, before opening the edit dialogs.
Option Strict Off
Option Explicit On

Imports FiesMessageBox

Partial Friend Class frmReservationDetails
    Inherits System.Windows.Forms.Form

    Private Sub CheckWithAccountsInvoice()
        Dim MdrMain As SqlClient.SqlDataReader
        Dim mdrMAin1 As SqlClient.SqlDataReader
        Dim blnBillingRates, blnProforma, blnTransfer1, blnFaci1, blnsupp1 As Boolean
        Dim Accvalue, resValue As Double
        Dim inv As Long
        Dim dtmResDate, dtmAccDate As Date
        ' Each row of the join is one invoice of this reservation and company. An invoice with
        ' several rate rows comes back once per row, so its checks run again and give the same
        ' flag.
        MdrMain = objclscommAcc1.fnReturnRecordset("select  ih.InvoiceID,ih.Proforma" & _
        " from  resaccomodationrates iaR ," & _
        "   resaccountsinvoice Ih" & _
        " where  iar.companyid = ih.companyid and iar.InvoiceID = ih.invoiceid and  " & _
        " iar.reservationid = " & intReservationid & " and iar.companyid= " & GintCompanyID & "")
        If MdrMain.HasRows Then
            ' The loop body handles the current row and repeats while Read finds a further row.
            Do
                blnProforma = MdrMain.Item("proforma")
                inv = MdrMain.Item("invoiceid")
                ' Only proforma invoices are reconciled; other invoices keep their altered flag
                ' untouched.
                If blnProforma Then
                    'AccomRates
                    Accvalue = 0 : resValue = 0
                    ' The flags are reset for each invoice, so an invoice is marked altered only by
                    ' its own checks.
                    blnBillingRates = False : blnTransfer1 = False : blnFaci1 = False : blnsupp1 = False
                    ' The invoice total is the base rate plus tour leader rate times leader count.
                    ' For example, rows with Rate 100 and 150, one of them with TourLeaderRate 20
                    ' and 2 leaders, give 250 + 40 = 290.
                    mdrMAin1 = objclscommAcc.fnReturnRecordset("select sum(isnull(iar.Rate,0))+ sum((isnull(iar.TourLeaderRate,0)*  NoofTourLeader) ) amount " & _
                    " from  resaccomodationrates iaR where  " & _
                    " iar.reservationid = " & intReservationid & " and iar.companyid= " & GintCompanyID & _
                    " and  iar.invoiceid=" & inv & "")
                    Accvalue = mdrMAin1.GetValue(0)
                    ' The reservation side has no invoice filter, so it totals every rate row of
                    ' the reservation. For example, adult 200, child 60 and infant 30 give 290;
                    ' that matches the invoice above, and the flag stays False.
                    mdrMAin1 = objclscommRes.fnReturnRecordset(" select " & _
                    " isnull(sum(isnull(AdultRate,0)+ isnull(ChildRate,0) + " & _
                    " isnull(InfantRate,0)),0) amount   from reservationaccomodationrates where reservationid = " & intReservationid & _
                    " and companyid=  " & GintCompanyID & "")
                    resValue = mdrMAin1.GetValue(0)
                    ' Doubles are compared exactly, so any difference in the sums, however small,
                    ' counts as a change.
                    If Not Accvalue = resValue Then
                        blnBillingRates = True
                    End If
                    'No of Rooms
                    mdrMAin1 = objclscommAcc.fnReturnRecordset("select sum(isnull(NoOfRooms,0))" & _
                  " from  resaccomodationrates iaR where  " & _
                   " iar.reservationid = " & intReservationid & " and iar.companyid= " & GintCompanyID & _
                  " and  iar.invoiceid=" & inv & "")
                    Accvalue = mdrMAin1.GetValue(0)
                    mdrMAin1 = objclscommRes.fnReturnRecordset(" select" & _
                                    " sum(isnull(NoOfRooms,0))   from reservationaccomodationrates where reservationid = " & intReservationid & _
                                    " and companyid=  " & GintCompanyID & "")
                    resValue = mdrMAin1.GetValue(0)
                    If Not Accvalue = resValue Then
                        blnBillingRates = True
                    End If
                    'OfDays
                    mdrMAin1 = objclscommAcc.fnReturnRecordset("select sum(isnull(OffDays,0))" & _
                  " from  resaccomodationrates iaR where  " & _
                   " iar.reservationid = " & intReservationid & " and iar.companyid= " & GintCompanyID & _
                  " and  iar.invoiceid=" & inv & "")
                    Accvalue = mdrMAin1.GetValue(0)
                    mdrMAin1 = objclscommRes.fnReturnRecordset(" select" & _
                                    " sum(isnull(OffDays,0) )  from reservationaccomodationrates where reservationid = " & intReservationid & _
                                    " and companyid=  " & GintCompanyID & "")
                    resValue = mdrMAin1.GetValue(0)
                    If Not Accvalue = resValue Then
                        blnBillingRates = True
                    End If


                    'FROM dt and to Dt
                    mdrMAin1 = objclscommAcc.fnReturnRecordset("select FromDate" & _
              " from  resaccomodationrates iaR where  " & _
               " iar.reservationid = " & intReservationid & " and iar.companyid= " & GintCompanyID & _
                    " and  iar.invoiceid=" & inv & "")
                    dtmAccDate = mdrMAin1.GetValue(0)
                    mdrMAin1 = objclscommRes.fnReturnRecordset(" select" & _
                                          " FromDate   from reservationaccomodationrates where reservationid = " & intReservationid & _
                                        " and companyid=  " & GintCompanyID & "")
                    dtmResDate = mdrMAin1.GetValue(0)
                    If Not dtmAccDate = dtmResDate Then
                        blnBillingRates = True
                    End If
                    mdrMAin1 = objclscommAcc.fnReturnRecordset("select ToDate" & _
              " from  resaccomodationrates iaR where  " & _
               " iar.reservationid = " & intReservationid & " and iar.companyid= " & GintCompanyID & _
                    " and  iar.invoiceid=" & inv & "")
                    dtmAccDate = mdrMAin1.GetValue(0)
                    mdrMAin1 = objclscommRes.fnReturnRecordset(" select" & _
                               " ToDate   from reservationaccomodationrates where reservationid = " & intReservationid & _
                           " and companyid=  " & GintCompanyID & "")
                    dtmResDate = mdrMAin1.GetValue(0)
                    If Not dtmAccDate = dtmResDate Then
                        blnBillingRates = True
                    End If
                    'TRansfer Rates
                    mdrMAin1 = objclscommAcc.fnReturnRecordset("select isnull(sum(isnull(itr.ArrTransferRate,0))+ " & _
                    "  sum(isnull(itr.DepTransferRate,0)) ,0 ) amount  from  restransferrates itR where  " & _
                    " itr.reservationid = " & intReservationid & " and itr.companyid= " & GintCompanyID & _
                    " and  itr.invoiceid=" & inv & "")
                    Accvalue = mdrMAin1.GetValue(0)
                    mdrMAin1 = objclscommRes.fnReturnRecordset(" select " & _
                    " isnull(sum(isnull(ArrTransferRate,0)+  isnull(DepTransferRate,0)) ,0) amount   from reservationtransferrates where reservationid = " & intReservationid & _
                    " and companyid=  " & GintCompanyID & "")
                    resValue = mdrMAin1.GetValue(0)
                    If Not Accvalue = resValue Then
                        blnTransfer1 = True
                    End If

                    mdrMAin1 = objclscommAcc.fnReturnRecordset("select isnull(sum(isnull(ifr.FacilityRate,0)),0)    amount  from  ResFacilityRates ifR where  " & _
             " ifr.reservationid = " & intReservationid & " and ifr.companyid= " & GintCompanyID & _
                     " and  ifr.invoiceid=" & inv & "")
                    Accvalue = mdrMAin1.GetValue(0)
                    mdrMAin1 = objclscommRes.fnReturnRecordset(" select isnull(sum(isnull(FacilityRate,0)),0) amount  from ReservationFacDetails where reservationid = " & intReservationid & _
                                    " and companyid=  " & GintCompanyID & "")
                    resValue = mdrMAin1.GetValue(0)
                    If Not Accvalue = resValue Then
                        blnFaci1 = True
                    End If
                    mdrMAin1 = objclscommAcc.fnReturnRecordset("select isnull(sum(isnull(isr.SupplementRate,0)) ,0)   amount  from  ResSupRates isR where  " & _
             " isr.reservationid = " & intReservationid & " and isr.companyid= " & GintCompanyID & _
                     " and  isr.invoiceid=" & inv & "")
                    Accvalue = mdrMAin1.GetValue(0)
                    mdrMAin1 = objclscommRes.fnReturnRecordset(" select isnull(sum(isnull(supplementrate,0)),0) amount  from ReservationSupDetails where reservationid = " & intReservationid & _
                                    " and companyid=  " & GintCompanyID & "")
                    resValue = mdrMAin1.GetValue(0)
                    If Not Accvalue = resValue Then
                        blnsupp1 = True
                    End If
                    ' A mismatch in any of the four areas marks every rate row of this invoice as
                    ' altered. When all of them match, the flag is cleared, so a later call can
                    ' undo an earlier mark.
                    If blnBillingRates Or blnTransfer1 Or blnFaci1 Or blnsupp1 Then
                        objclscommAcc.fnUpdateSelectedRecord("update  resaccomodationrates  set  altered = 1 " & _
                            "    where   reservationid = " & intReservationid & " and invoiceid =" & inv & " and companyid= " & GintCompanyID & "")
                    Else
                        objclscommAcc.fnUpdateSelectedRecord("update  resaccomodationrates  set  altered = 0 " & _
                         "  where   reservationid = " & intReservationid & " and invoiceid =" & inv & " and companyid= " & GintCompanyID & "")
                    End If
                End If 'proforma Flag
            Loop While MdrMain.Read
        End If
    End Sub
    Private Sub cmdClose_Click()

        If bClose = False Then
            If cmbTOName.SelectedIndex > -1 And cmbResortName.SelectedIndex > -1 And cmdOK.Enabled = True Then

            End If
        End If
        ' Form-level selection state is reset before closing, so the next use of the form starts
        ' without the previous market, rate sheet or rate type.
        bClose = False
        IntMarket = False
        intratesheet = False
        RateType = Nothing
        ' The handler is set only here, so only failures from the lines below, including Close,
        ' reach the message box.
        On Error GoTo L0

        ' strAction "N" is stored before closing. Other handlers test strAction, for example "V"
        ' in ultraFecilites_GotFocus.
        strAction = "N"
        Me.Close()
        Exit Sub
L0:
        MsgBox(Err.Description, vbInformation, gstrMsgBoxCaption)
    End Sub
    Private Sub Lstview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim suppliments As New frmSupp
        suppliments.ShowDialog()
    End Sub
    Private Sub cmbResortName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The warning appears only when the combo carries a Tag and intCboFlag is 0. The pax
            ' details are reloaded only for a saved reservation, one with a non-zero id, and only
            ' when blnMresort is set.
            If cmbResortName.Tag <> Nothing Then
                If intCboFlag = 0 Then
                    If MsgBox("Changing the Resort will clear off all the booking details...Do you want to continue ? ", vbInformation + vbYesNo, gstrMsgBoxCaption) = vbYes Then
                        If blnMresort And Not intReservationid = 0 Then
                            View_Pax_Details()
                        End If
                    Else
                        intCboFlag = 1
                        intCboFlag = 0
                    End If
                End If
            End If


            Dim mDataReader As SqlClient.SqlDataReader
            ' The agent lookup and list updates run whether or not the user confirmed the warning.
            If cmbResortName.SelectedIndex > -1 Then

                mDataReader = objclscommRes.fnReturnRecordset(" select AgentCode from ResortAgent A  " & _
                        " ,REsort R  where  A.CompanyID= R.Companyid and R.AgentId = A.AgentID and R.REsortId=" & Val(cmbResortName.SelectedValue) & " and A.Companyid=" & GintCompanyID)
                ' The label pair shows the first AgentCode linked to the chosen resort through its
                ' AgentId; with no link, both labels are hidden and cleared.
                If mDataReader.HasRows = True Then
                    Label6.Visible = True : lblAgent.Visible = True
                    lblAgent.Text = mDataReader.GetValue(0)
                Else
                    Label6.Visible = False : lblAgent.Visible = False : lblAgent.Text = ""
                End If
                ' The arrival and departure lists keep the resort name in the slot at index 2.
                ' With 2 entries the name is appended; otherwise the entry at index 2 is removed
                ' and the new name is appended. For example, with entries A, B and OldResort, the
                ' result is A, B, NewResort.
                If blnHotel = False Then
                    If lstAt.Items.Count = 2 Then
                        lstAt.Items.Add(cmbResortName.Text)
                    Else
                        lstAt.Items.RemoveAt(2)
                        lstAt.Items.Add(cmbResortName.Text)

                    End If
                    If lstDt.Items.Count = 2 Then
                        lstDt.Items.Add(cmbResortName.Text)
                    Else
                        lstDt.Items.RemoveAt(2)
                        lstDt.Items.Add(cmbResortName.Text)


                    End If
                    lstAt.Text = cmbResortName.Text
                    lstDt.Text = cmbResortName.Text
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ugMasterGrid_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugMasterGrid.KeyDown
        Try
            Dim i As Integer
            Dim j As Integer
            If Me.ugMasterGrid.Rows.Count > 0 Then
                If e.KeyCode = Keys.Delete Then
                    If FiesMsgBox.Show("Do you want to Delete this Row....Since this will also remove the associated Pax entries for this Accomodation Details", gstrMsgBoxCaption, FiesMsgBox.CYButtons.YesNo, FiesMsgBox.CYIcon.Information) = Windows.Forms.DialogResult.Yes Then
                        Dim rowid As Integer
                        Dim Uginc As Integer

                        ' Cell 0 holds a 1-based row number. Pax rows point to their accommodation
                        ' row through that number in cell 12.
                        rowid = Me.ugMasterGrid.Rows(Me.ugMasterGrid.ActiveRow.Index).Cells(0).Value()

                        ' i counts pax rows not yet checked and j is the scan position. After a
                        ' delete, the scan restarts from row 0 because the remaining rows shift
                        ' up. For example, with cell 12 values 1, 2, 2, 3 and rowid 2, the rows at
                        ' positions 1 and then 1 again are deleted, leaving 1, 3.
                        i = UgpaxDetails.Rows.Count - 1
                        j = 0
                        Do While i <> -1
                            If Val(Me.UgpaxDetails.Rows(j).Cells(12).Text) = rowid Then
                                Me.UgpaxDetails.Rows(j).Delete(False)
                                i = Me.UgpaxDetails.Rows.Count - 1
                                j = 0
                            Else
                                j = j + 1
                                i = i - 1
                            End If
                        Loop
                        ' When only one accommodation row remains, the grid is rebuilt with
                        ' createGrid and fillall instead of deleting the row.
                        If Me.ugMasterGrid.Rows.Count = 1 Then
                            createGrid()
                            fillall()
                        Else
                            Me.ugMasterGrid.ActiveRow.Delete(False)
                        End If

                        Dim reorderNo As Integer
                        reorderNo = rowid - 1

                        ' The rows after the deleted one are renumbered so the numbers stay 1..n.
                        ' For example, with rows 1, 2, 3, 4 and rowid 2, the rows at indexes 1 and
                        ' 2 change from 3 and 4 to 2 and 3. If the last row was deleted, the count
                        ' drops below rowid and nothing is renumbered.
                        Uginc = ugMasterGrid.Rows.Count
                        If Uginc >= rowid Then
                            For j = reorderNo To Uginc - 1
                                ' Pax rows are renumbered first because they are matched against
                                ' the master row's old number, before cell 0 is decremented below.
                                For UgpaxRowincr As Integer = 0 To UgpaxDetails.Rows.Count - 1
                                    If ugMasterGrid.Rows(j).Cells(0).Value = UgpaxDetails.Rows(UgpaxRowincr).Cells(12).Value Then
                                        UgpaxDetails.Rows(UgpaxRowincr).Cells(12).Value = Val(UgpaxDetails.Rows(UgpaxRowincr).Cells(12).Value) - 1
                                    End If
                                Next UgpaxRowincr

                                ugMasterGrid.Rows(j).Cells(0).Value = Val(ugMasterGrid.Rows(j).Cells(0).Value) - 1
                            Next j
                        End If
                    Else : Exit Sub
                    End If
                End If
            End If
        Catch
        End Try
    End Sub
    Private Sub ugMasterGrid_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugMasterGrid.KeyPress
        ' Enter moves to the pax grid and loads it through paxDeatils. If no pax rows result,
        ' focus returns to the accommodation grid with its first row selected.
        If Asc(e.KeyChar) = 13 Then
            Me.UgpaxDetails.Focus()
            paxDeatils()
            If Me.UgpaxDetails.Rows.Count = 0 Then
                Me.ugMasterGrid.Focus()
                If Me.ugMasterGrid.Rows.Count > 0 Then
                    Me.ugMasterGrid.Rows(0).Selected = True
                End If
            End If
        ElseIf Asc(e.KeyChar) = 32 Then
            ' Space does nothing once the OK button is tagged as invoiced. Otherwise the rate view
            ' dialog opens only while the grid is empty, and UgGrid runs in every case.
            If cmdOK.Tag = "invoiced" Then Exit Sub
            Dim RateView As FrmRateView
            RateView = New FrmRateView
            If Me.ugMasterGrid.Rows.Count <= 0 Then
                RateView.ShowDialog()
            End If
            UgGrid()
        End If
    End Sub
    Private Sub SupplmtsDetails()


        Dim i As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim rowid As Integer
        Dim supplimentsnewedit As New frmSupp

        Dim SuppCode As String
        Dim SuppRate As String
        Dim SuppName As String
        ' Each selected row overwrites the values, so with several rows selected the last one
        ' decides. Values pass through Val, so non-numeric text becomes 0, and a failing row is
        ' skipped by the empty Catch.
        For Each i In UltraSupplmtts.Selected.Rows
            Try
                SuppRate = Val(i.Cells(0).Value.ToString())
                SuppCode = Val(i.Cells(1).Value.ToString())
                SuppName = Val(i.Cells(2).Value.ToString())

                rowid = i.Index
            Catch
            End Try
        Next i
        ' A non-zero rate and a non-empty code open the dialog in edit mode on that row's index;
        ' otherwise it opens without a tag.
        If Not SuppRate = 0 And Not SuppCode = "" Then
            supplimentsnewedit.Tag = "edit"
            supplimentsnewedit.idx = rowid
        End If
        supplimentsnewedit.ShowDialog()
    End Sub
    Private Sub UltraSupplmtts_DoubleClickRow(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UltraSupplmtts.DoubleClickRow

        ' blnSupp and index_supp record the clicked row before SupplmtsDetails opens the dialog.
        blnSupp = True
        index_supp = e.Row.Index
        If Me.UltraSupplmtts.ActiveRow.Index >= 0 Then
            ' The cells are copied only when column 1 of the clicked row is not DBNull. The copy
            ' reads them from the active row rather than from index_supp.
            If Not IsDBNull(Me.UltraSupplmtts.Rows.Item(index_supp).Cells(1).Value) Then
                Supplements = Me.UltraSupplmtts.Rows(UltraSupplmtts.ActiveRow.Index).Cells.Item("Supplements").Value
                SuppEvent = Me.UltraSupplmtts.Rows(UltraSupplmtts.ActiveRow.Index).Cells.Item("Event").Value


            End If
        End If
        SupplmtsDetails()



    End Sub
    Private Sub UltraSupplmtts_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles UltraSupplmtts.DragDrop

    End Sub
    Private Sub UltraSupplmtts_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraSupplmtts.GotFocus
        ' Panel 1 of the status bar shows the keys that work on the supplements grid.
        Me.StatusBar1.Panels(1).Text = "Space Bar/Double click  to Add Or Edit, Delete key to remove Supplements........  "
    End Sub
    Private Sub Fecilites()

        Dim i As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim rowid As Integer
        Dim Fecilitesnewedit As New frmFaci
        Dim FacilityCode As String
        Dim FacilityName As String

        Try
            ' The Try covers the whole loop, so one failing row stops the scan and keeps the
            ' values read so far. As with supplements, the last selected row wins and Val turns
            ' the text into numbers.
            For Each i In Me.ultraFecilites.Selected.Rows
                FacilityName = Val(i.Cells(0).Value.ToString())
                FacilityCode = Val(i.Cells(1).Value.ToString())
                rowid = i.Index

            Next i

        Catch ex As Exception
        End Try
        ' A non-zero name value and a non-empty code open the facility dialog in edit mode on that
        ' row's index.
        If Not FacilityName = 0 And Not FacilityCode = "" Then
            Fecilitesnewedit.Tag = "edit"
            Fecilitesnewedit.idx = rowid
        End If
        Fecilitesnewedit.ShowDialog()
    End Sub
    Private Sub ultraFecilites_DoubleClickRow(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ultraFecilites.DoubleClickRow
        ' blnFeci and index_Feci record the clicked row. The facility, times, invoice rate and
        ' bill rate are copied from the active row when column 1 holds a value.
        blnFeci = True
        index_Feci = e.Row.Index
        If Me.ultraFecilites.ActiveRow.Index >= 0 Then
            If Not IsDBNull(Me.ultraFecilites.Rows.Item(index_Feci).Cells(1).Value) Then
                Facility = Me.ultraFecilites.Rows(ultraFecilites.ActiveRow.Index).Cells.Item("Facility").Value
                Times = Me.ultraFecilites.Rows(ultraFecilites.ActiveRow.Index).Cells.Item("Times").Value
                InvoiceRates = Me.ultraFecilites.Rows(ultraFecilites.ActiveRow.Index).Cells.Item("Invoice Rate").Value
                BillRate = Me.ultraFecilites.Rows(ultraFecilites.ActiveRow.Index).Cells.Item("Bill Rate").Value
            End If
        End If
        Fecilites()
    End Sub
    Private Sub ultraFecilites_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ultraFecilites.GotFocus
        ' In view mode the status bar hint is left unchanged.
        If strAction = "V" Then Exit Sub
        Me.StatusBar1.Panels(1).Text = "Space Bar/Double click  to Add or Edit,Delete key to remove Facilities........  "
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' This swaps the client-handling combo out and shows the resort combo in its place.
        Me.cboClienthandling.Visible = False
        Me.cmbResortName.Visible = True

    End Sub
End Class
