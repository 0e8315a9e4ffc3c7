' Shows the markets that have rate sheets for the reservation row selected in
' mReservation.objfrmnorate.Ugreservationdetails, and applies the chosen one to that reservation.
' Load sets the arrival and departure pickers from that row and fills lstMarket through LoadRates.
' Activated then marks the markets of the latest invoice and bill and calls lstMarket_Click, which
' checks the selected market and fills ugRate with its rate sheets. The checked item in lstMarket
' is the chosen market, and its id sits in subitem 1. cmdOK passes that id, the reservation id and
' the special-rate choice to spReservationrates, refreshes the parent grid and closes. Nearly
' every handler reads Selected.Rows(0) of the parent grid, so that row must stay selected while
' this form is open.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Friend Class FrmRateView
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set to 1 by MfgRate_ClickEvent.
    ''' </summary>
    Dim Clicked As Integer
    Public blnExit As Boolean
    Private conn As New SqlClient.SqlConnection
    Private cmd As New SqlClient.SqlCommand
    ''' <summary>
    ''' Subitem positions in a lstMarket row; cinvoice and cBill are passed to SetMarker as the
    ''' column that gets the X.
    ''' </summary>
    Private Const cMarket As Integer = 1
    Private Const cRes As Integer = 2
    Private Const cinvoice As Integer = 3
    Private Const cBill As Integer = 4


    Private Sub chkSpecialRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles chkSpecialRate.KeyPress
        Try
            ' Enter (13) is turned into a Tab so focus moves on; a KeyAscii of 0 marks the key as
            ' handled so it is swallowed.
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            If KeyAscii = 13 Then
                SendKeys.Send("{Tab}")
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If (KeyAscii = 0) Then
                eventArgs.Handled = True
            End If

            '***________To navigate through Key ENTER
            mReservation.objclscommGen.EnterKeyNavigate(eventArgs)

        Catch ex As Exception
            mReservation.objLog.WriteEventLog(mReservation.GintCompanyID, mReservation.GintUserID, mReservation.GintInterfaceID, mReservation.straction, "Albatross 2008", ex, Err)
            mReservation.objLog.DisplayMessage(Err, mReservation.gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub LoadRates()
        Try
            Dim i As Integer

            ' Each pass deletes row 0 because the remaining rows shift up after a delete, so the
            ' count taken at loop start empties the grid; False asks for no confirmation prompt.
            If ugRate.Rows.Count > 0 Then
                ugRate.Refresh()
            End If

            If ugRate.Rows.Count > 0 Then
                For i = 0 To ugRate.Rows.Count - 1
                    ugRate.Rows(0).Delete(False)
                Next i
            End If
            ' Loads distinct market name and id pairs, which puts the id in subitem 1 where later
            ' code reads it. A market qualifies when it has a rate sheet for this company with the
            ' tour operator id from cell 13 and the resort id from cell 14 of the parent's
            ' selected row. One of that sheet's detail periods must also contain the arrival or
            ' the departure date, both sent as yyyyMMdd text. Val turns a non-numeric cell into 0.
            mReservation.objcommres.fnInsertListView(lstMarket, "select  distinct mk.marketname,mk.marketid  from RateSheetHeader Rh ,Market mk, RateSheetDetail Rd where Rh.CompanyId=" & GintCompanyID & " and  Rh.ratesheetid=rd.ratesheetid and Rh.companyid = rd.companyid and Rh.marketid = mk.marketid  and Rh.companyid= mk.companyid and rh.toid=" & Val(mReservation.objfrmnorate.Ugreservationdetails.Selected.Rows(0).Cells(13).Text) & " and  rh.resortid=" & Val(mReservation.objfrmnorate.Ugreservationdetails.Selected.Rows(0).Cells(14).Text) & " and  ('" & Format(DTPArr.Value, "yyyyMMdd") & "' between  rd.StartDate  and  rd.EndDate or '" & Format(DTPDep.Value, "yyyyMMdd") & "' between  rd.StartDate  and  rd.EndDate)", 2)

            ' Preselecting the first market gives Activated and lstMarket_Click a selection to
            ' work from.
            If lstMarket.Items.Count > 0 Then
                lstMarket.Items(0).Selected = True
            End If

        Catch ex As Exception
            mReservation.objLog.WriteEventLog(mReservation.GintCompanyID, mReservation.GintUserID, mReservation.GintInterfaceID, mReservation.straction, "Albatross 2008", ex, Err)
            mReservation.objLog.DisplayMessage(Err, mReservation.gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' A new departure date can change which rate periods match, so the market list is rebuilt.
    ''' </summary>
    Private Sub DTPDep_CloseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DTPDep.CloseUp
        Try

            LoadRates()
        Catch ex As Exception
            mReservation.objLog.WriteEventLog(mReservation.gintcompanyid, mReservation.gintuserid, mReservation.gintinterfaceid, mReservation.straction, "Albatross 2008", ex, Err)
            mReservation.objLog.DisplayMessage(Err, mReservation.gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub DTPDep_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSComCtl2.DDTPickerEvents_KeyDownEvent)

        Try
            Dim KeyCode As Short = eventArgs.keyCode

            ' Key code 13 is Enter; it is sent on as Tab to move to the next control.
            If KeyCode = 13 Then
                SendKeys.Send("{TAB}")
            End If
        Catch ex As Exception
            mReservation.objLog.WriteEventLog(mReservation.GintCompanyID, mReservation.GintUserID, mReservation.GintInterfaceID, mReservation.straction, "Albatross 2008", ex, Err)
            mReservation.objLog.DisplayMessage(Err, mReservation.gstrMsgBoxCaption)
            Me.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Activated fires each time the form regains focus, so these queries and the marker updates run
    ''' again on every activation.
    ''' </summary>
    Private Sub FrmRateView_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        Dim flg, flgMarket As Boolean
        Dim i, j, K, default_market_invoice, default_market_bill As Integer
        Dim rsInvoiceMarket, rsBillMarket As SqlClient.SqlDataReader
        Dim StrSQL As String
        Try
            ' K is set to 1 when the invoice market is found in the list.
            K = 0
            With mReservation.objfrmnorate.Ugreservationdetails
                default_market_invoice = 0
                ' Top 1 with order by invoiceid desc picks the highest-numbered non-cancelled
                ' invoice for the reservation id in cell 0. isnull gives 0 when that invoice has
                ' no market.
                StrSQL = "select distinct  top 1 isnull(marketid,0)  marketid , rh.invoiceid   from resaccomodationrates ra, ResAccountsInvoice rh  where ra.companyid = rh.companyid and ra.invoiceid = rh.invoiceid and  rh.Cancelled = 0 and ra.companyid = " & GintCompanyID & " and   ra.reservationid = " & Val(.Selected.Rows(0).Cells(0).Text) & " order by rh.invoiceid desc "
                rsInvoiceMarket = mReservation.objcommacc.fnReturnRecordset(StrSQL)
                ' With no matching invoice the default stays 0, which skips the marking loop
                ' below.
                If rsInvoiceMarket.HasRows Then default_market_invoice = rsInvoiceMarket.GetValue(0)
                rsInvoiceMarket.Close()
                If default_market_invoice > 0 Then
                    For i = 0 To lstMarket.Items.Count - 1
                        ' Matches on the market id in subitem 1, not on the name.
                        If Val(lstMarket.Items(i).SubItems(1).Text) = default_market_invoice Then
                            ' SetMarker pads the row with empty subitems as needed and puts the X
                            ' at index 3, the Invoice column.
                            SetMarker(lstMarket.Items(i), cinvoice)
                            K = 1
                            ' Selecting the invoice's market lets the checks further down treat it
                            ' as the current choice.
                            lstMarket.Items(i).Selected = True
                            Exit For
                        End If
                    Next
                End If
                default_market_bill = 0
                ' Same lookup as for invoices, but against the highest-numbered non-cancelled
                ' bill; its market is only marked, not selected.
                rsBillMarket = mReservation.objcommacc1.fnReturnRecordset("select distinct  top 1 isnull(marketid,0)  marketid , rh.billid   from resaccomodationbillrates ra, resaccountsbill rh  where ra.companyid = rh.companyid and ra.billid = rh.billid and  rh.Cancelled = 0 and ra.companyid = " & GintCompanyID & " and   ra.reservationid = " & Val(.Selected.Rows(0).Cells(0).Text) & " order by rh.billid desc ")
                If rsBillMarket.HasRows Then default_market_bill = rsBillMarket.GetValue(0)
                rsBillMarket.Close()
                If default_market_bill > 0 Then
                    For i = 0 To lstMarket.Items.Count - 1
                        If Val(lstMarket.Items(i).SubItems(1).Text) = default_market_bill Then

                            ' The X goes at index 4, the Bill column, whichever row was marked
                            ' above.
                            SetMarker(lstMarket.Items(i), cBill)
                            Exit For
                        End If
                    Next
                End If

            End With

            ' If nothing is selected, the first item is selected and the method returns before
            ' lstMarket_Click runs. With an empty list, Items(0) raises an exception, so the Catch
            ' logs it and closes the form.
            flg = False
            If lstMarket.Items.Count > 0 Then
                For j = 0 To lstMarket.Items.Count - 1

                    If lstMarket.Items(j).Selected = True Then
                        flg = True
                        Exit For
                    Else
                        flg = False
                    End If
                Next
            End If
            If flg = False Then
                lstMarket.Items(0).Selected = True
                Exit Sub
            End If

            ' Selects the first checked item and deselects each unchecked item before it. If none
            ' is checked, the first item is selected and the grid is not reloaded.
            flgMarket = False
            If lstMarket.Items.Count > 0 Then
                For j = 0 To lstMarket.Items.Count - 1
                    If lstMarket.Items(j).Checked = True Then
                        lstMarket.Items(j).Selected = True
                        flgMarket = True
                        Exit For
                    Else
                        lstMarket.Items(j).Selected = False
                        flgMarket = False
                    End If
                Next
            End If

            If flgMarket = False Then
                lstMarket.Items(0).Selected = True
                Exit Sub
            End If

            ' Called directly so ugRate is rebuilt for the checked market each time the form is
            ' activated.
            lstMarket_Click(lstMarket, New System.EventArgs())

        Catch ex As Exception
            mReservation.objLog.WriteEventLog(mReservation.GintCompanyID, mReservation.GintUserID, mReservation.GintInterfaceID, mReservation.straction, "Albatross 2008", ex, Err)
            mReservation.objLog.DisplayMessage(Err, mReservation.gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub FrmRateView_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Forces a garbage collection once the form has closed.
        System.GC.Collect()
    End Sub
    Private Sub SetMarker(ByVal item As ListViewItem, ByVal index As Integer)
        ' Adds empty subitems until the index exists. For example, a row holding only name and id
        ' (2 subitems) with index 4 gets three blanks at 2, 3 and 4, and then 4 becomes X.
        Do While item.SubItems.Count <= index
            item.SubItems.Add("")
        Loop
        item.SubItems(index).Text = "X"
    End Sub
    Private Sub FrmRateView_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim rs As SqlClient.SqlDataReader
        Try
            If ugRate.Rows.Count > 0 Then
                ugRate.Refresh()
            End If
            ' Reads the company's SpecialRateOnly setting, with isnull turning a missing value
            ' into 0.
            rs = mReservation.objcommres.fnReturnRecordset("Select isnull(SpecialRateOnly,0) SpecialRateOnly  from Settings where companyid=" & GintCompanyID & "")
            ' Option Strict Off lets the field value be compared to True directly.
            If rs.GetValue(0) = True Then
                chkSpecialRate.CheckState = System.Windows.Forms.CheckState.Checked
            Else : chkSpecialRate.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
            rs.Close()
            ' The cell dates are formatted as yyyy/MM/dd text and converted back to Date on
            ' assignment, which keeps only the day part.
            DTPArr.Value = Format(mReservation.objfrmnorate.Ugreservationdetails.Selected.Rows(0).Cells(8).Value, "yyyy/MM/dd")
            DTPDep.Value = Format(mReservation.objfrmnorate.Ugreservationdetails.Selected.Rows(0).Cells(9).Value, "yyyy/MM/dd")
            ' Must run after both pickers are set, because its query filters on their dates.
            LoadRates()
            cmdOK.Focus()
            ' Init and GetOldValues run only after the controls hold their loaded values.
            mReservation.objcommres.Init()
            mReservation.objcommres.GetOldValues(Me)

            If blnExit = True Then
                Exit Sub

            End If

        Catch ex As Exception
            If Not rs Is Nothing AndAlso Not rs.IsClosed Then rs.Close()
            mReservation.objLog.WriteEventLog(mReservation.GintCompanyID, mReservation.GintUserID, mReservation.GintInterfaceID, mReservation.straction, "Albatross 2008", ex, Err)
            mReservation.objLog.DisplayMessage(Err, mReservation.gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub lstMarket_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstMarket.Click
        Dim i, j As Integer
        Dim marketId As String
        Dim flgMarket As Boolean
        Try
            flgMarket = True
            If ugRate.Rows.Count > 0 Then
                ugRate.Refresh()
            End If

            If ugRate.Rows.Count > 0 Then
                For i = 0 To ugRate.Rows.Count - 1
                    ' Deleting row 0 once per original row empties the grid, as in LoadRates.
                    ugRate.Rows(0).Delete(False)
                Next i
            End If

            flgMarket = False

            ' All checks are cleared first, so at most one market is checked when this method
            ' ends.
            For j = 0 To lstMarket.Items.Count - 1
                lstMarket.Items(j).Checked = False
            Next

            ' Checks the first selected item and stops. If no item is selected, flgMarket stays
            ' False and the user is told to pick a market.
            For j = 0 To lstMarket.Items.Count - 1
                If lstMarket.Items(j).Selected = True Then
                    If lstMarket.Items(j).Checked = False Then
                        lstMarket.Items(j).Checked = True
                        flgMarket = True
                        Exit For
                    Else
                        lstMarket.Items(j).Checked = False
                        flgMarket = False
                    End If
                End If
            Next

            If flgMarket = False Then
                lstMarket.Items(0).Selected = True
                CaldanixMessageBox.CaldanixMsgBox.Show(" Select the Market to be applied..", GstrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOKOnly, CaldanixMessageBox.CaldanixMsgBox.CYIcon.CYExclamation)
                Exit Sub
            End If
            ' The numeric id is stored as text under Option Strict Off and concatenated into the
            ' query below.
            marketId = Val(lstMarket.SelectedItems(0).SubItems(1).Text)

            With mReservation.objfrmnorate
                ' Lists the rate sheets of the chosen market that match the same tour operator,
                ' resort and date filters as LoadRates. The Type column reads Special Rate when
                ' SpRate converts to 1 and T/O Rates otherwise. Column order is Type, marketid,
                ' code, description, from and to date, which the index-based layout lines below
                ' rely on.
                ugRate.DataSource = mReservation.objcommres.fnReturnDataTable("select case when convert(int,rh.SpRate)=1 then 'Special Rate' else 'T/O Rates' end Type, Rh.marketid,rh.ratesheetcode as RateSheetCode,rh.ratesheetdesc as RateSheetDesc, rd.StartDate as FromDate,Rd.EndDate as ToDate from RateSheetHeader Rh , Market mk, RateSheetDetail Rd where Rh.CompanyId=" & GintCompanyID & " and  Rh.ratesheetid=rd.ratesheetid and Rh.companyid = rd.companyid and Rh.marketid =" & marketId & "and Rh.marketid = mk.marketid  and Rh.companyid= mk.companyid and rh.toid=" & Val(mReservation.objfrmnorate.Ugreservationdetails.Selected.Rows(0).Cells(13).Text) & " and  rh.resortid=" & Val(mReservation.objfrmnorate.Ugreservationdetails.Selected.Rows(0).Cells(14).Text) & " and  ('" & Format(DTPArr.Value, "yyyyMMdd") & "' between  rd.StartDate  and  rd.EndDate or '" & Format(DTPDep.Value, "yyyyMMdd") & "' between  rd.StartDate  and  rd.EndDate)")
                ' Column 1 is the market id; it stays in the data because cmdOK reads it from the
                ' first row.
                ugRate.DisplayLayout.Bands(0).Columns(1).Hidden = True
                ugRate.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Rate Sheet Code"
                ugRate.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Rate Sheet Desc"
                ugRate.DisplayLayout.Bands(0).Columns(4).Header.Caption = "From Date"
                ugRate.DisplayLayout.Bands(0).Columns(5).Header.Caption = "To Date"
            End With

            If ugRate.Rows.Count > 0 Then
                ugRate.Rows(0).Selected = True
            End If

            If ugRate.Rows.Count > 0 Then
                For i = 0 To ugRate.Rows.Count - 1
                    ' Compares against the literal produced by the case expression in the query
                    ' above.
                    If ugRate.Rows(i).Cells(0).Text = "Special Rate" Then
                        ugRate.Rows(i).Appearance.ForeColor = Color.Green
                    End If
                Next i
            End If

        Catch ex As Exception
            mReservation.objLog.WriteEventLog(mReservation.GintCompanyID, mReservation.GintUserID, mReservation.GintInterfaceID, mReservation.straction, "Albatross 2008", ex, Err)
            mReservation.objLog.DisplayMessage(Err, mReservation.gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub MfgRate_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Clicked = 1

    End Sub
    Private Sub cmdClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            ' Logs a CloseForm activity for this form before it closes.
            mReservation.objcommres.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.CloseForm, Me, "None", "None")
            Me.Close()
        Catch ex As Exception
            mReservation.objLog.WriteEventLog(mReservation.gintcompanyid, mReservation.gintuserid, mReservation.gintinterfaceid, " ", "Albatross 2008", ex, Err)
            mReservation.objLog.DisplayMessage(Err, mReservation.gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdOK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim flgMarket, flgspcl As Boolean
        Dim i, marketID, rstype As Integer
        Dim strProcCall As String
        Try

            If lstMarket.Items.Count > 0 Then
                ' More than one checked market is refused, because only one id can be passed to
                ' the procedure.
                If lstMarket.CheckedItems.Count > 1 Then
                    CaldanixMessageBox.CaldanixMsgBox.Show("Please select any one market", GstrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOKOnly, CaldanixMessageBox.CaldanixMsgBox.CYIcon.CYExclamation)
                    Exit Sub
                End If
            End If
            flgMarket = False

            ' With an empty market list nothing is written; the parent grid is still refreshed and
            ' the form closes.
            If lstMarket.Items.Count > 0 Then
                With mReservation.objfrmnorate
                    ' Only a fully checked box asks for special rates. Indeterminate gives rstype
                    ' 0.
                    If chkSpecialRate.CheckState = System.Windows.Forms.CheckState.Checked Then
                        rstype = 1
                    Else
                        rstype = 0
                    End If
                    For i = 0 To lstMarket.Items.Count - 1
                        If lstMarket.Items(i).Checked = True Then
                            flgMarket = True
                            ' Reads the id from CheckedItems(0), which is the one checked item
                            ' after the count check above.
                            marketID = Val(lstMarket.CheckedItems(0).SubItems(1).Text)
                            Exit For
                        End If
                    Next
                    If flgMarket = False Then
                        CaldanixMessageBox.CaldanixMsgBox.Show(" Select the Market to be applied..", GstrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOKOnly, CaldanixMessageBox.CaldanixMsgBox.CYIcon.CYExclamation)
                        conn.Close()
                        lstMarket.Focus()
                        Exit Sub
                    End If
                    flgspcl = False
                    ' Runs the update when the first rate row has a market id or the reservation
                    ' id is non-zero. If ugRate has no rows, Rows(0) raises an exception and the
                    ' Catch logs it and closes the form without refreshing the parent grid.
                    If Val(ugRate.Rows(0).Cells(1).Text) <> 0 Or Val(.Ugreservationdetails.Selected.Rows(0).Cells(0).Text) <> 0 Then
                        ' For company 1, reservation 250, market 7 and special rates on, this
                        ' builds spReservationrates 1,250,7,1,'R'.
                        strProcCall = "spReservationrates " & GintCompanyID & "," & Val(.Ugreservationdetails.Selected.Rows(0).Cells(0).Text) & "," & marketID & "," & rstype & ",'R'"
                        mReservation.objcommres.fnInsertRecord(strProcCall)
                    End If
                    flgspcl = False
                End With
            End If

            ' The parent grid is reloaded before this form closes so it shows the rates just
            ' applied.
            mReservation.objfrmnorate.Gridfill_Norate()
            Me.Close()
        Catch ex As Exception
            mReservation.objLog.WriteEventLog(mReservation.GintCompanyID, mReservation.GintUserID, mReservation.GintInterfaceID, mReservation.straction, "Albatross 2008", ex, Err)
            mReservation.objLog.DisplayMessage(Err, mReservation.gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Enter is routed through the shared navigator, the same way as in chkSpecialRate_KeyPress.
    ''' </summary>
    Private Sub DTPArr_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DTPArr.KeyPress

        '***________To navigate through Key ENTER
        mReservation.objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub DTPDep_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DTPDep.KeyPress

        '***________To navigate through Key ENTER
        mReservation.objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub lstMarket_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lstMarket.ItemSelectionChanged

    End Sub

End Class
