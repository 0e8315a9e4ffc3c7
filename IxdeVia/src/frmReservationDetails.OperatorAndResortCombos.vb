' Handles keyboard, focus and selection events on the reservation details form, plus two report
' helpers. Grid Delete keys ask before removing a row, and Enter moves between the tour operator
' and resort combos, with status bar hints shown on focus. Picking an operator reloads its credit
' limit and ledger balance. Changing the operator or resort after booking rows exist is refused
' while a live proforma invoice exists, and otherwise needs confirmation. The intx flag lets the
' code reset a combo without re-prompting, and cboTourIndex and cboResortIndex hold the last
' accepted values used to detect and undo a change.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Friend Class frmReservationDetails
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Delete asks for confirmation and then removes the active row. The key is ignored while the
    ''' grid holds one row or none, or when the row's first cell is blank after trimming.
    ''' Delete(False) keeps the grid from showing its own prompt on top of the message box.
    ''' </summary>
    Private Sub UltraSupplmtts_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UltraSupplmtts.KeyDown
        If UltraSupplmtts.Rows.Count > 1 Then
            If e.KeyCode = Keys.Delete Then
                If Trim(UltraSupplmtts.Rows(UltraSupplmtts.ActiveRow.Index).Cells(0).Text) <> "" Then

                    If FiesMessageBox.FiesMsgBox.Show("Are you sure you want to delete this record ?", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        UltraSupplmtts.ActiveRow.Delete(False)
                    End If
                End If
            End If
        End If
        ' Escape is checked whatever the row count and switches to the tab at index 1.
        If e.KeyCode = Keys.Escape Then
            UltraTabControl2.Tabs(1).Active = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same delete rule as the supplements grid, but has no Escape handling.
    ''' </summary>
    Private Sub ultraFecilites_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ultraFecilites.KeyDown
        If ultraFecilites.Rows.Count > 1 Then
            If e.KeyCode = Keys.Delete Then
                If Trim(ultraFecilites.Rows(ultraFecilites.ActiveRow.Index).Cells(0).Text) <> "" Then
                    If FiesMessageBox.FiesMsgBox.Show("Are you sure you want to delete this record ?", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ultraFecilites.ActiveRow.Delete(False)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call fillcombo()
    End Sub
    ''' <summary>
    ''' Hides pax grid columns 10 and 12 through 19 of the top band, so column 11 stays visible.
    ''' </summary>
    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UgpaxDetails.DisplayLayout.Bands(0).Columns(10).Hidden = True
        UgpaxDetails.DisplayLayout.Bands(0).Columns(12).Hidden = True
        UgpaxDetails.DisplayLayout.Bands(0).Columns(13).Hidden = True
        UgpaxDetails.DisplayLayout.Bands(0).Columns(14).Hidden = True
        UgpaxDetails.DisplayLayout.Bands(0).Columns(15).Hidden = True
        UgpaxDetails.DisplayLayout.Bands(0).Columns(16).Hidden = True
        UgpaxDetails.DisplayLayout.Bands(0).Columns(17).Hidden = True
        UgpaxDetails.DisplayLayout.Bands(0).Columns(18).Hidden = True
        UgpaxDetails.DisplayLayout.Bands(0).Columns(19).Hidden = True
    End Sub

    Private Sub Button1_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox(cmbTOName.SelectedValue)
        MsgBox(cmbTOName.SelectedValue)
    End Sub

    Private Sub cmbTOName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTOName.GotFocus
        ' The hint is shown for every action except "V".
        If strAction <> "V" Then
            StatusBar1.Panels(1).Text = " Select Tour Operator"
        End If
    End Sub

    Private Sub cmbTOName_KeyDown1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbTOName.KeyDown
        ' Enter moves on to the resort combo only when some operator text is present, so a blank
        ' operator keeps the focus here.
        If e.KeyCode = Keys.Enter Then
            If Trim(cmbTOName.Text) <> "" Then
                cmbResortName.Focus()
            End If
        End If
    End Sub

    Private Sub cmbTOName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTOName.KeyPress
        ' The Enter check uses the character code 13, so it works whatever key mapping produced
        ' it.
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True ' Enter's key press would drop the pick in the list under Mono.
            If Trim(cmbTOName.Text) <> "" Then
                obclscommGen.EnterKeyNavigate(e)
            End If
        End If

    End Sub

    Private Sub cmbTOName_Leave1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTOName.Leave
        ' Leaving clears the hint set in GotFocus.
        StatusBar1.Panels(1).Text = ""
    End Sub

    ''' <summary>
    ''' Shows the chosen operator's credit limit and current balance for GintCompanyID. Nothing
    ''' happens when no operator text is set. Any failure is swallowed and both labels are
    ''' cleared.
    ''' </summary>
    Private Sub CReditLimit()

        ' Holds the CustomerID for the chosen operator, because the ledger view is keyed by
        ' customer and not by operator.
        Dim intcustmerid As Integer
        Dim rsl As SqlDataReader
        Try
            If cmbTOName.Text = vbNullString Then Exit Sub
            ' The credit limit label shows the value when a row is found. Otherwise it is
            ' cleared.
            rsl = objclscommAcc.fnReturnRecordset("select Creditlimit from CustomerMaster where toid=" & cmbTOName.SelectedValue & " And companyid = " & GintCompanyID)
            If rsl.HasRows = True Then
                ' The "0.00" format gives two decimals, so a limit of 2500 shows as 2500.00.
                lblcreditlimitval.Text = Format(rsl.GetValue(0), "0.00")
            Else
                lblcreditlimitval.Text = ""
            End If
            rsl.Close()
            rsl = objclscommAcc.fnReturnRecordset("select CustomerID from customermaster where companyid = " & GintCompanyID & " and  toid =" & cmbTOName.SelectedValue)
            intcustmerid = rsl.GetValue(0)
            rsl.Close()
            ' Wrapping each sum in isnull gives 0 instead of NULL, so an operator with no ledger
            ' lines still gets a row and a 0.00 balance.
            rsl = objclscommAcc.fnReturnRecordset(" select isnull(sum(cinvamt),0),isnull(sum(cpmtamt),0) from vwcustomerledgerdetailed where customerid=" & intcustmerid & " And companyid = " & GintCompanyID)


            If rsl.HasRows Then
                Dim curinv As Double
                Dim curpmt As Double
                curinv = rsl.GetValue(0)
                curpmt = rsl.GetValue(1)
                ' The balance is invoices less payments: with 1500 invoiced and 400 paid, the
                ' label shows 1100.00.
                lblcurbalanceval.Text = Format(curinv - curpmt, "0.00")
            Else
                lblcurbalanceval.Text = Format(0, "0.00")
            End If
            rsl.Close()
        Catch ex As Exception
            ' A failed query can leave a reader open, so it is closed before both labels are
            ' blanked.
            If rsl IsNot Nothing AndAlso Not rsl.IsClosed Then rsl.Close()
            lblcreditlimitval.Text = ""
            lblcurbalanceval.Text = ""
        End Try
    End Sub


    Private Sub cmbTOName_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTOName.SelectedIndexChanged
        Dim i As Integer
        Dim intProformaInvoiceId As Integer
        Dim strProformaSql As String
        ' The credit figures are refreshed before any change check, so they follow the new pick
        ' even if the pick is later undone.
        Call CReditLimit()
        ' For a new multi-resort reservation with a reservation prefix, nothing else runs: no
        ' checks, and cboTourIndex is not updated.
        If strAction = "N" AndAlso blnMresort = True AndAlso mReservation.objfrmmultipleresort.ResevationPrexix <> vbNullString Then

        Else
            ' Rows.Count is used as a Boolean, so the change checks run only once the master grid
            ' has booking rows.
            If ugMasterGrid.Rows.Count Then
                If cboTourIndex <> cmbTOName.SelectedValue Then
                    ' Setting SelectedValue below raises this event again. While intx is 1, that
                    ' nested call skips the proforma check and the prompt.
                    If intx = 0 Then
                        ' Looks for an invoice that is not cancelled, is flagged proforma, and is
                        ' linked through accommodation rates to this reservation and company.
                        strProformaSql = "select ri.invoiceid from accounts.dbo.ResAccountsInvoice ri inner join accounts.dbo.ResAccomodationRates rr  " & _
                        "on ri.InvoiceId= rr.InvoiceId	and ri.companyid=rr.companyid  where rr.reservationid = " & intReservationid & " and ri.companyid =  " & GintCompanyID & " and ri.cancelled = 0 and ri.proforma = 1"

                        ' Val turns an empty result into 0, so only a found invoice id blocks the
                        ' change.
                        intProformaInvoiceId = Val(objclscommRes.fnReturnField(strProformaSql))
                        If intProformaInvoiceId Then
                            FiesMessageBox.FiesMsgBox.Show("Proforma invoice generated,cannot change Tour Operator " & vbCrLf & "Cancel the proforma for change T/O", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
                            intx = 1
                            ' The block reverts to intoperatorid, not to cboTourIndex.
                            cmbTOName.SelectedValue = intoperatorid
                            intx = 0
                            Exit Sub
                        End If
                    End If


                    If intx = 0 Then
                        If FiesMessageBox.FiesMsgBox.Show("Changing the Operator  will clear off all the booking details... Continue ? ", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                            intx = 1
                            For i = 0 To ugMasterGrid.Rows.Count - 1
                            Next
                            For i = 0 To UgpaxDetails.Rows.Count - 1
                            Next
                            intx = 0
                        Else
                            ' On No, the previous operator is restored and its credit figures are
                            ' reloaded.
                            cmbTOName.SelectedValue = cboTourIndex
                            Call CReditLimit()
                        End If
                    End If
                End If
                ' A blank operator ends the handler before cboTourIndex is updated.
                If cmbTOName.Text <> "" Then
                Else
                    Exit Sub
                End If

            End If
            ' Only a SelectedIndex above 0 is recorded, so picking the first list item leaves
            ' cboTourIndex unchanged.
            If cmbTOName.SelectedIndex > 0 Then
                cboTourIndex = cmbTOName.SelectedValue
            End If
        End If


    End Sub

    Private Sub cmbResortName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbResortName.GotFocus
        If strAction <> "V" Then
            StatusBar1.Panels(1).Text = " Select Resort name"
        End If
        ' flagResfous works once: when objfrmReservationDetails1's master grid has rows, focus
        ' passes to this form's master grid with row 0 selected. The flag is then cleared either
        ' way.
        If flagResfous = True Then
            If objfrmReservationDetails1.ugMasterGrid.Rows.Count > 0 Then
                Me.ugMasterGrid.Focus()
                Me.ugMasterGrid.Rows(0).Selected = True
                Me.ugMasterGrid.Rows(0).Activated = True
            End If
            flagResfous = False
        End If

    End Sub

    Private Sub cmbResortName_KeyDown1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbResortName.KeyDown
        ' Enter with a resort chosen calls OPen_File, then moves into the master grid's first row
        ' if OPen_File left any rows.
        If e.KeyCode = Keys.Enter Then
            If cmbResortName.Text <> "" Then
                OPen_File()
                If ugMasterGrid.Rows.Count Then
                    Me.ugMasterGrid.Focus()
                    Me.ugMasterGrid.Rows(0).Selected = True
                    Me.ugMasterGrid.Rows(0).Activated = True
                End If
            End If
        End If
    End Sub

    Private Sub cmbResortName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbResortName.KeyPress
        ' Only the key press is swallowed here. Navigation on Enter happens in KeyDown.
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True ' Enter's key press would drop the pick in the list under Mono.
        End If
    End Sub
    Private Sub cmbResortName_Leave1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbResortName.Leave
        StatusBar1.Panels(1).Text = ""
    End Sub

    Private Sub cmbResortName_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbResortName.SelectedIndexChanged
        Dim rsl As SqlDataReader
        Dim i As Integer
        Dim intProformaInvoiceId As Integer
        Dim strProformaSql As String
        ' Any exception in the block ends the handler with no message, leaving the labels and
        ' lists as they were at the failure.
        Try
            ' In a new multi-resort reservation with a prefix, only the lists and cboResortIndex
            ' are updated. The proforma check, the clearing and the agent lookup are skipped.
            If strAction = "N" And blnMresort = True Then
                If mReservation.objfrmmultipleresort.ResevationPrexix <> vbNullString Then
                    ' Each list must end with exactly three items. With two, the resort is
                    ' appended; otherwise item 2 is removed and re-added. All three are then
                    ' overwritten, so [A, B] becomes [resort, cmpname, "None"].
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
                    lstAt.Items(0) = cmbResortName.Text
                    lstAt.Items(1) = cmpname
                    lstAt.Items(2) = "None"
                    lstDt.Items(0) = cmbResortName.Text
                    lstDt.Items(1) = cmpname
                    lstDt.Items(2) = "None"
                    ' Setting Text selects the item matching the resort, so both lists start on
                    ' the resort entry.
                    lstAt.Text = cmbResortName.Text
                    lstDt.Text = cmbResortName.Text
                    cboResortIndex = cmbResortName.SelectedValue
                    Exit Sub
                End If
            End If
            If Rateflag = True Then
                Rateflag = False
            End If
            If ugMasterGrid.Rows.Count Then
                If cboResortIndex <> cmbResortName.SelectedValue Then
                    ' intx plays the same role as in the operator handler: the reset below must
                    ' not prompt again.
                    If intx = 0 Then
                        strProformaSql = "select ri.invoiceid from accounts.dbo.ResAccountsInvoice ri inner join accounts.dbo.ResAccomodationRates rr  " & _
                        "on ri.InvoiceId= rr.InvoiceId	and ri.companyid=rr.companyid  where rr.reservationid = " & intReservationid & " and ri.companyid =  " & GintCompanyID & " and ri.cancelled = 0 and ri.proforma = 1"

                        intProformaInvoiceId = Val(objclscommRes.fnReturnField(strProformaSql))
                        If intProformaInvoiceId Then
                            FiesMessageBox.FiesMsgBox.Show("Proforma Invoice generated,cannot change Resort " & vbCrLf & "Cancel the proforma for change Resort", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
                            intx = 1
                            cmbResortName.SelectedValue = cboResortIndex
                            intx = 0
                            Exit Sub
                        End If
                    End If
                    If intx = 0 Then
                        ' On Yes, every row loses its resort-bound values: master grid cells 1 to
                        ' 3 and 13 to 15, and pax cells 5, 6, 8, 9, 13, 14, 16, 18 and 19.
                        If FiesMessageBox.FiesMsgBox.Show("Changing the Resort  will clear off all the Booking details.Do you want to continue ? ", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            intx = 1
                            For i = 0 To ugMasterGrid.Rows.Count - 1
                                ugMasterGrid.Rows(i).Cells(1).Value = Nothing
                                ugMasterGrid.Rows(i).Cells(2).Value = Nothing
                                ugMasterGrid.Rows(i).Cells(3).Value = Nothing
                                ugMasterGrid.Rows(i).Cells(13).Value = Nothing
                                ugMasterGrid.Rows(i).Cells(14).Value = Nothing
                                ugMasterGrid.Rows(i).Cells(15).Value = Nothing

                            Next
                            For i = 0 To UgpaxDetails.Rows.Count - 1
                                UgpaxDetails.Rows(i).Cells(5).Value = Nothing
                                UgpaxDetails.Rows(i).Cells(6).Value = Nothing
                                UgpaxDetails.Rows(i).Cells(8).Value = Nothing
                                UgpaxDetails.Rows(i).Cells(9).Value = Nothing
                                UgpaxDetails.Rows(i).Cells(13).Value = Nothing
                                UgpaxDetails.Rows(i).Cells(14).Value = Nothing
                                UgpaxDetails.Rows(i).Cells(16).Value = Nothing
                                UgpaxDetails.Rows(i).Cells(18).Value = Nothing
                                UgpaxDetails.Rows(i).Cells(19).Value = Nothing

                            Next
                            intx = 0

                        Else
                            ' On No in multi-resort mode, the previous resort id is also written
                            ' back to row mutiIndex of the multiple resort form's item grid.
                            If blnMresort = True Then
                                mReservation.objfrmmultipleresort.ugItemDetails.Rows(mutiIndex).Cells(1).Value = cboResortIndex
                            End If
                            ' This revert needs no intx guard, because the re-raised event finds
                            ' SelectedValue equal to cboResortIndex and skips the checks.
                            cmbResortName.SelectedValue = cboResortIndex
                        End If
                    End If
                End If
            End If
            ' A blank resort stops here, so the agent label and cboResortIndex keep their old
            ' values.
            If cmbResortName.Text <> "" Then
            Else
                Exit Sub
            End If
            If cmbResortName.Tag <> Nothing AndAlso intCboFlag = 0 Then
            End If
            If cmbResortName.SelectedIndex > -1 Then
                ' Finds the agent code of the resort's agent within the company. When a row is
                ' found, Label6 and lblAgent are shown; otherwise both are hidden and the text is
                ' cleared.
                rsl = objclscommRes.fnReturnRecordset(" select AgentCode from ResortAgent A " & _
                "  ,REsort R " & _
                " where " & _
                " A.CompanyID= R.Companyid and R.AgentId = A.AgentID" & _
                " and R.REsortId=" & Val(cmbResortName.SelectedValue) & _
                " and A.Companyid=" & GintCompanyID)
                If rsl.HasRows Then
                    Label6.Visible = True
                    lblAgent.Visible = True
                    lblAgent.Text = rsl.GetValue(0)
                Else
                    Label6.Visible = False
                    lblAgent.Visible = False
                    lblAgent.Text = ""
                End If
                rsl.Close()
                ' The arrival and departure lists are rebuilt the same three-item way only when
                ' mReservation.blnHotel is False.
                If mReservation.blnHotel = False Then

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
                    lstAt.Items(0) = cmbResortName.Text
                    lstAt.Items(1) = cmpname
                    lstAt.Items(2) = "None"
                    lstDt.Items(0) = cmbResortName.Text
                    lstDt.Items(1) = cmpname
                    lstDt.Items(2) = "None"
                    lstAt.Text = cmbResortName.Text
                    lstDt.Text = cmbResortName.Text
                End If

                ' Records the accepted resort, which later changes are compared against and
                ' reverted to.
                cboResortIndex = cmbResortName.SelectedValue
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button1_Click_5(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox(lstAt.SelectedIndex)
    End Sub


    Private Sub UltraSupplmtts_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles UltraSupplmtts.KeyPress
        ' Enter jumps to the operator remarks. Space opens the supplement dialog for the active
        ' row.
        If Asc(e.KeyChar) = 13 Then
            TxtTORemarks.Focus()
        ElseIf Asc(e.KeyChar) = 32 Then
            Dim frmSupp As New frmSupp
            Dim suptype As String
            Dim idx As Integer

            Dim suppcc As String
            ' Errors while reading the active row, such as having no active row, are ignored, and
            ' the dialog is still shown.
            Try
                ' Val makes each cell numeric before it is stored as text, so an empty cell
                ' becomes "0".
                suptype = Val(Me.UltraSupplmtts.ActiveRow.Cells(0).Value.ToString)
                suppcc = Val(Me.UltraSupplmtts.ActiveRow.Cells(1).Value.ToString)
                Dim suppdesc As String = Val(Me.UltraSupplmtts.ActiveRow.Cells(2).Value.ToString)
                idx = Me.UltraSupplmtts.ActiveRow.Index
            Catch ex As Exception
            End Try
            ' Edit mode is set only for a nonzero supplement type, passing the row index to the
            ' dialog through idx. Otherwise the dialog opens with its default Tag.
            If suptype <> 0 And suppcc <> "" Then
                frmSupp.Tag = "edit"
                frmSupp.idx = idx
            End If
            frmSupp.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Follows the supplements pattern, except that cell 0 is the code and cell 1 is the type here.
    ''' </summary>
    Private Sub ultraFecilites_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ultraFecilites.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If Asc(e.KeyChar) = 13 Then
                TxtTORemarks.Focus()
            End If
        ElseIf Asc(e.KeyChar) = 32 Then
            Dim frmfaci As New frmFaci
            Dim type As String
            Dim idx As Integer
            Dim cc As String
            Try
                cc = Val(Me.ultraFecilites.ActiveRow.Cells(0).Value.ToString)
                type = Val(Me.ultraFecilites.ActiveRow.Cells(1).Value.ToString)
                idx = Me.ultraFecilites.ActiveRow.Index
            Catch ex As Exception
            End Try
            If cc <> 0 And type <> "" Then
                frmfaci.Tag = "edit"
                frmfaci.idx = idx
            End If
            frmfaci.ShowDialog()
        End If
    End Sub

    Private Sub cboResortStatus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboResortStatus.KeyPress
        ' Enter moves from the resort status combo to the status date picker.
        If Asc(e.KeyChar) = 13 Then
            Me.dtpstatus.Focus()
        End If
    End Sub
    Private Sub txtGroupName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGroupName.KeyPress
        ' Each key typed in the group name goes through NoSingleQuotesValidation, with Nothing as
        ' its second argument.
        obclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub

    Private Sub ugMasterGrid_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugMasterGrid.Leave
        ' Each grid clears the status bar hint when it loses focus.
        StatusBar1.Panels(1).Text = ""

    End Sub

    Private Sub UgpaxDetails_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles UgpaxDetails.Leave
        StatusBar1.Panels(1).Text = ""
    End Sub

    Private Sub UltraSupplmtts_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles UltraSupplmtts.Leave
        StatusBar1.Panels(1).Text = ""
    End Sub

    Private Sub ultraFecilites_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ultraFecilites.Leave
        StatusBar1.Panels(1).Text = ""
    End Sub


    Private Sub cboClienthandling_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboClienthandling.KeyPress
        ' Enter on client handling calls OPen_File, the same call the resort combo makes on Enter.
        If Asc(e.KeyChar) = 13 Then
            OPen_File()
        End If
    End Sub

    Private Sub UltraSupplmtts_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles UltraSupplmtts.LostFocus

        ' Tabflag is set whenever the supplements grid loses focus.
        Tabflag = True
    End Sub

    Private Sub UltraTabControl2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles UltraTabControl2.GotFocus
        ' suppflag is set when lstDt loses focus. The next time the tab control gets focus with
        ' tab 0 active, focus moves into the supplements grid. The flag is cleared whichever tab
        ' is active.
        If suppflag = True Then
            If UltraTabControl2.Tabs(0).Active Then
                UltraSupplmtts.Focus()
            End If
            suppflag = False
        End If

    End Sub


    Private Sub lstDt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDt.LostFocus
        suppflag = True
    End Sub

    Private Sub TpDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TpDelete.Click
        ' A selection is required, and the first selected row is the one deleted.
        If UgpaxDetails.Selected.Rows.Count = 0 Then Exit Sub
        If FiesMessageBox.FiesMsgBox.Show("Are you sure you want to delete this record ?", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.Question) = Windows.Forms.DialogResult.Yes Then
            UgpaxDetails.Selected.Rows(0).Delete(False)
        End If

    End Sub
    ''' <summary>
    ''' Wraps one value as a discrete parameter value in a new collection and applies it to
    ''' objReport's named field, replacing that field's current values. objReport must be loaded
    ''' before this is called.
    ''' </summary>
    Public Sub SetParameters(ByVal value As Object, ByVal strField As String)
        paraValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        currValue = New CrystalDecisions.Shared.ParameterValues
        paraValue.Value = value
        currValue.Add(paraValue)
        objReport.DataDefinition.ParameterFields(strField).ApplyCurrentValues(currValue)
    End Sub

    ''' <summary>
    ''' Reads the database names from the accounts and reservation connections and applies both
    ''' logons to objReport.
    ''' </summary>
    Public Sub LogonTOServer()

        Dim objSqlconRes As New SqlConnection
        objSqlconRes = objclscommRes.ConString
        Dim objSqlconAcc As New SqlConnection
        objSqlconAcc = objclscommAcc.ConString

        objReport.SetDatabaseLogon(ACClogin, ACCPassword, objSqlconAcc.Database, "accounts")
        objReport.DataSourceConnections(0).SetLogon(ACClogin, ACCPassword)

        objReport.SetDatabaseLogon(RUserID, RPassword, objSqlconRes.Database, "reservation")
        ' DataSourceConnections(0) is set twice, so it keeps the reservation credentials, which
        ' are applied second.
        objReport.DataSourceConnections(0).SetLogon(RUserID, RPassword)

    End Sub
End Class
