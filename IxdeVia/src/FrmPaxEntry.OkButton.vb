' Validates the passenger entry form and, when OK is pressed, writes the passenger details into
' the pax grid on the reservation details form (objfrmReservationDetails1). When Me.Tag is
' "exist", the grid row at idx is updated in place, and a Yes answer can also copy the travel
' fields to every other row. Otherwise dsetPax is rebuilt with one row per adult, child and infant
' counted in the master grid, and then bound to the pax grid. Both paths put display text in cells
' 0–11 and combo SelectedValue ids in cells 13–21. The handler relies on idx, dsetPax, keyPrv and
' blnOk being held by the rest of the class.
Imports System.Data.SqlClient
Partial Friend Class FrmPaxEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the OK click. The If/ElseIf chain stops at the first failed check: it shows a
    ''' message in the first status bar panel, enables and focuses the offending control where
    ''' needed, and saves nothing. The Else branch runs only when every check passes, and it picks
    ''' the update or insert path from Me.Tag.
    ''' </summary>
    Private Sub cmdOK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim dtbl As New DataTable
        Dim blnDuplicateRSV As Boolean = False
        Dim intRowId As Integer
        Dim strCatAdult As String
        Dim intCatAdultid As Integer
        Dim strCatChild As String
        Dim intCatChildid As Integer
        Dim strCatInfant As String
        Dim intCatInfantid As Integer

        Dim intAdult As Integer
        Dim intChild As Integer
        Dim intInfant As Integer

        Dim ison As Integer
        Dim intPaxCount As Integer
        ' blnOk is cleared on entry and set to True only at the end of the new-entry path, so a
        ' failed check, a No answer or the edit path all leave it False.
        blnOk = False
        ' Val returns 0 for empty or non-numeric text, so a blank or non-numeric sharing id such
        ' as "abc" fails this check, just like "0".
        If Val(TxtRoomSharing.Text) = 0 Then
            statusbar.Panels(0).Text = " Enter the Sharing Id"
            TxtRoomSharing.Enabled = True
            TxtRoomSharing.Focus()
        ElseIf Trim(TxtPaxName.Text) = "" Then
            statusbar.Panels(0).Text = "Enter the Pax Name"
            TxtPaxName.Focus()
        ElseIf cmbPAXType.SelectedIndex < 0 Then
            statusbar.Panels(0).Text = " Select the Facility"
            cmbPAXType.Focus()
        ElseIf cmbPAXType.Text = "" Then
            statusbar.Panels(0).Text = "Select  the Pax type"
            cmbPAXType.Enabled = True
            cmbPAXType.Focus()
        ElseIf cmbArrFlightNo.Text = "" And CmbArrResort.Text = "" Then
            statusbar.Panels(0).Text = " Either Arrival Flight or Arrival Resort required..."
            cmbArrFlightNo.Enabled = True
            cmbArrFlightNo.Focus()
        ElseIf cmbArrFlightNo.SelectedIndex < 0 And CmbArrResort.SelectedIndex < 0 Then
            statusbar.Panels(0).Text = " Either Arrival Flight or Arrival Resort required..."
            cmbArrFlightNo.Enabled = True
            cmbArrFlightNo.Focus()
        ElseIf cmbDepFlightNo.Text = "" And CmbDepResort.Text = "" Then
            statusbar.Panels(0).Text = " Either Departure Flight or Departure Resort required..."
            cmbDepFlightNo.Enabled = True
            cmbDepFlightNo.Focus()
        ElseIf cmbDepFlightNo.SelectedIndex < 0 And CmbDepResort.SelectedIndex < 0 Then
            statusbar.Panels(0).Text = " Either Departure Flight or Departure Resort required..."
            cmbDepFlightNo.Enabled = True
            cmbDepFlightNo.Focus()
        ElseIf CmbArrTransfer.Text = "" Then
            statusbar.Panels(0).Text = " Select the Arrival Transfer ..."
            CmbArrTransfer.Enabled = True
            CmbArrTransfer.Focus()
        ElseIf CmbArrTransfer.SelectedIndex < 0 Then
            statusbar.Panels(0).Text = " Select the Facility..."

            CmbArrTransfer.Focus()
        ElseIf CmbDepTransfer.Text = "" Then
            statusbar.Panels(0).Text = " Select the Departure Transfer ..."
            CmbDepTransfer.Enabled = True
            CmbDepTransfer.Focus()
        ElseIf CmbDepTransfer.SelectedIndex < 0 Then
            statusbar.Panels(0).Text = " Select the Facility..."
            CmbDepTransfer.Focus()
        ElseIf cmbCountry.Text = "" Then
            statusbar.Panels(0).Text = " Select the Nationality ..."
            cmbCountry.Enabled = True
            cmbCountry.Focus()

        ElseIf cmbCountry.SelectedIndex < 0 Then
            statusbar.Panels(0).Text = " Select the Nationality ..."
            cmbCountry.Focus()
        Else
            ' After validation, one box of each arrival or departure pair may still hold free text
            ' that matches no list item. Clearing that text keeps the unmatched value out of the
            ' grid text cells, while the matching id cells get 0 further down.
            If CmbArrResort.SelectedValue = Nothing Then
                CmbArrResort.Text = ""
            End If
            If cmbArrFlightNo.SelectedValue = Nothing Then
                cmbArrFlightNo.Text = ""
            End If
            If CmbDepResort.SelectedValue = Nothing Then
                CmbDepResort.Text = ""
            End If
            If cmbDepFlightNo.SelectedValue = Nothing Then
                cmbDepFlightNo.Text = ""
            End If

            ' "exist" means the form was opened to edit a row that is already in the pax grid, and
            ' idx is that row's index.
            If Me.Tag = "exist" Then
                ' blnDuplicateRSV is set to False at the top of this handler, so this prompt is
                ' reached only if that value is changed before this point.
                If blnDuplicateRSV = True Then
                    If FiesMessageBox.FiesMsgBox.Show("Duplicate Reservation Exists Do you want to continue", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.Information) = DialogResult.No Then
                        TxtPaxName.Focus()
                        Exit Sub
                    End If
                End If
                Dim blnflight As Boolean
                Dim inti As Integer
                blnflight = False
                ' blnflight becomes True when any of the arrival flight, departure flight,
                ' transfers, nationality or arrival resort text differs from the cells already
                ' stored in the edited row. The departure resort (cell 9) is not compared.
                If objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(3).Value <> cmbArrFlightNo.Text Then
                    blnflight = True
                End If
                If objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(4).Value <> cmbDepFlightNo.Text Then
                    blnflight = True
                End If
                If objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(5).Value <> CmbArrTransfer.Text Then
                    blnflight = True
                End If
                If objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(6).Value <> CmbDepTransfer.Text Then
                    blnflight = True
                End If
                If objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(7).Value <> cmbCountry.Text Then
                    blnflight = True
                End If
                If objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(8).Value <> CmbArrResort.Text Then
                    blnflight = True
                End If
                If blnflight = True Then
                    ' The offer to apply changes to all passengers is made only when the grid has
                    ' more than one row, since a single-row grid has no other passenger to update.
                    If objfrmReservationDetails1.UgpaxDetails.Rows.Count > 1 Then
                        If FiesMessageBox.FiesMsgBox.Show("Do you want to change this for all pax?", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.Question) = DialogResult.Yes Then
                            ' Every row except the edited one receives the form's text values and
                            ' their ids. The edited row itself is written after this loop, in the
                            ' same way as when the answer is No.
                            For inti = 0 To objfrmReservationDetails1.UgpaxDetails.Rows.Count - 1 Step 1
                                If inti <> idx Then
                                    objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(2).Value = cmbPAXType.Text
                                    objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(3).Value = cmbArrFlightNo.Text
                                    objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(4).Value = cmbDepFlightNo.Text
                                    objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(5).Value = CmbArrTransfer.Text
                                    objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(6).Value = CmbDepTransfer.Text
                                    objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(7).Value = cmbCountry.Text
                                    objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(8).Value = CmbArrResort.Text
                                    objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(9).Value = CmbDepResort.Text
                                    objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(10).Value = 0
                                    objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(11).Value = txtPRemarks.Text
                                    ' An id cell gets the combo's SelectedValue when a list item
                                    ' is picked. When nothing is picked, the flight and resort id
                                    ' cells (13, 15, 16, 19) are set to 0, while the transfer and
                                    ' country id cells (14, 17, 18) keep whatever value they
                                    ' already had.
                                    If cmbArrFlightNo.SelectedIndex > -1 Then
                                        objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(13).Value = cmbArrFlightNo.SelectedValue
                                    Else

                                        objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(13).Value = 0
                                    End If
                                    If CmbArrTransfer.SelectedIndex > -1 Then
                                        objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(14).Value = CmbArrTransfer.SelectedValue
                                    End If
                                    If CmbArrResort.SelectedIndex > -1 Then
                                        objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(15).Value = CmbArrResort.SelectedValue
                                    Else
                                        objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(15).Value = 0
                                    End If
                                    If cmbDepFlightNo.SelectedIndex > -1 Then
                                        objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(16).Value = cmbDepFlightNo.SelectedValue
                                    Else
                                        objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(16).Value = 0
                                    End If
                                    If cmbCountry.SelectedIndex > -1 Then
                                        objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(17).Value = cmbCountry.SelectedValue
                                    End If
                                    If CmbDepTransfer.SelectedIndex > -1 Then
                                        objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(18).Value = CmbDepTransfer.SelectedValue
                                    End If
                                    If CmbDepResort.SelectedIndex > -1 Then
                                        objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(19).Value = CmbDepResort.SelectedValue
                                    Else
                                        objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(19).Value = 0
                                    End If

                                    If cmbPAXType.SelectedIndex > -1 Then
                                        objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(20).Value = cmbPAXType.SelectedValue
                                    Else
                                        objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(20).Value = 0
                                    End If
                                    ' Cell 21 is a 0/1 flag taken from the reservation form's
                                    ' chkTicketCheck: 0 when its SelectedValue is 0, otherwise 1.
                                    If objfrmReservationDetails1.chkTicketCheck.SelectedValue = 0 Then
                                        objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(21).Value = 0
                                    Else
                                        objfrmReservationDetails1.UgpaxDetails.Rows(inti).Cells(21).Value = 1
                                    End If
                                    If chkTL.Checked = True Then
                                        objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(10).Value = 1
                                    Else
                                        objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(10).Value = 0
                                    End If
                                End If
                            Next
                            ' After the copy loop, keyPrv is cleared and the form is closed.
                            ' Execution still continues into the block below, which writes the
                            ' edited row itself.
                            keyPrv = False
                            Me.Close()
                        End If
                    End If
                End If
                ' Writes the edited row from the form. Cells 0–11 hold display text and the
                ' tour-leader flag, and cells 13–21 hold ids. Cell 12 is left untouched on this
                ' path.
                objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(0).Value = TxtRoomSharing.Text
                objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(1).Value = TxtPaxName.Text
                objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(2).Value = cmbPAXType.Text
                objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(3).Value = cmbArrFlightNo.Text
                objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(4).Value = cmbDepFlightNo.Text
                objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(5).Value = CmbArrTransfer.Text
                objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(6).Value = CmbDepTransfer.Text
                objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(7).Value = cmbCountry.Text
                objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(8).Value = CmbArrResort.Text
                ' ison stores the tour-leader check box as 1 or 0 in cell 10.
                If chkTL.Checked = True Then
                    ison = 1
                Else
                    ison = 0
                End If

                objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(9).Value = CmbDepResort.Text
                objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(10).Value = ison
                objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(11).Value = txtPRemarks.Text
                ' The id cells follow the same rules as in the copy loop. Flight, resort and pax
                ' type ids fall back to 0 when nothing is picked; transfer and country ids keep
                ' their old value.
                If cmbArrFlightNo.SelectedIndex > -1 Then
                    objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(13).Value = cmbArrFlightNo.SelectedValue
                Else

                    objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(13).Value = 0
                End If
                If CmbArrTransfer.SelectedIndex > -1 Then
                    objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(14).Value = CmbArrTransfer.SelectedValue
                End If
                If CmbArrResort.SelectedIndex > -1 Then
                    objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(15).Value = CmbArrResort.SelectedValue
                Else
                    objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(15).Value = 0
                End If
                If cmbDepFlightNo.SelectedIndex > -1 Then
                    objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(16).Value = cmbDepFlightNo.SelectedValue
                Else
                    objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(16).Value = 0
                End If
                If cmbCountry.SelectedIndex > -1 Then
                    objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(17).Value = cmbCountry.SelectedValue
                End If
                If CmbDepTransfer.SelectedIndex > -1 Then
                    objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(18).Value = CmbDepTransfer.SelectedValue
                End If
                If CmbDepResort.SelectedIndex > -1 Then
                    objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(19).Value = CmbDepResort.SelectedValue
                Else
                    objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(19).Value = 0
                End If

                If cmbPAXType.SelectedIndex > -1 Then
                     objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(20).Value = cmbPAXType.SelectedValue
                Else
                     objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(20).Value = 0
                End If
                ' The ticket flag is taken again from the reservation form, so the edited row
                ' always matches its current setting.
                If objfrmReservationDetails1.chkTicketCheck.SelectedValue = 0 Then
                    objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(21).Value = 0
                Else
                    objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(21).Value = 1
                End If
                objfrmReservationDetails1.ToorLdrClr()
                ' The form closes only when the last grid row is edited. For any earlier row it
                ' stays open after the update, with keyPrv cleared.
                If idx = (objfrmReservationDetails1.UgpaxDetails.Rows.Count - 1) Then
                    keyPrv = False
                    Me.Close()
                End If

                keyPrv = False
            Else
                ' New-entry path: dsetPax is rebuilt from the master grid counts instead of
                ' editing a single row.
                If blnDuplicateRSV = True Then
                    If FiesMessageBox.FiesMsgBox.Show("Duplicate Reservation Exists Do you want to continue", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.Information) = DialogResult.No Then
                        TxtPaxName.Focus()
                        Exit Sub
                    End If
                End If
                ' Clearing dsetPax first means each OK click replaces the pax list rather than
                ' adding to it.
                dsetPax.Clear()
                Dim dtrStatus As SqlDataReader
                Dim Strstatus As String
                ' The tour-leader flag is worked out once here and copied into cell 10 of every
                ' generated row.
                If chkTL.Checked = True Then
                    ison = 1
                Else
                    ison = 0
                End If
                ' Default label and id for each category are read from PersonType for the current
                ' company, using Type 'A', 'C' and 'I'. Each value is taken from columns 0 and 1
                ' of the reader, and only when the reader reports rows. If a type has no row, its
                ' label stays Nothing and its id stays 0.
                dtrStatus = objclscommRes.fnReturnRecordset("select PersonTypeDetails,PersonTypeID from  PersonType where  CompanyId=" & GintCompanyID & "  and Type='A'")
                If dtrStatus.HasRows Then
                    strCatAdult = dtrStatus.GetValue(0)
                    intCatAdultid = dtrStatus.GetValue(1)
                End If
                dtrStatus = objclscommRes.fnReturnRecordset("select PersonTypeDetails,PersonTypeID from  PersonType where  CompanyId=" & GintCompanyID & "  and Type='C'")
                If dtrStatus.HasRows Then
                    strCatChild = dtrStatus.GetValue(0)
                    intCatChildid = dtrStatus.GetValue(1)
                End If
                dtrStatus = objclscommRes.fnReturnRecordset("select PersonTypeDetails,PersonTypeID from  PersonType where  CompanyId=" & GintCompanyID & "  and Type='I'")
                If dtrStatus.HasRows Then
                    strCatInfant = dtrStatus.GetValue(0)
                    intCatInfantid = dtrStatus.GetValue(1)
                End If

                ' Looks up the category letter of the pax type the user selected. The selected
                ' type then replaces the default for its own category only. For example, if the
                ' selected type's Type is 'C', every child row gets the combo's text and id, while
                ' adult and infant rows keep the company defaults.
                dtrStatus = objclscommRes.fnReturnRecordset("select Type from  PersonType where  CompanyId=" & GintCompanyID & "  and  PersonTypeID=" & cmbPAXType.SelectedValue)
                Strstatus = dtrStatus.GetValue(0)
                If Trim(Strstatus) = "A" Then
                    strCatAdult = cmbPAXType.Text

                    intCatAdultid = cmbPAXType.SelectedValue
                ElseIf Trim(Strstatus) = "C" Then
                    strCatChild = cmbPAXType.Text

                    intCatChildid = cmbPAXType.SelectedValue
                ElseIf Trim(Strstatus) = "I" Then
                    strCatInfant = cmbPAXType.Text
                    intCatInfantid = cmbPAXType.SelectedValue
                End If
                Dim dttblpaxnames As New DataTable
                Dim blncntr As Boolean = False
                Dim i As Integer
                ' Each master grid row produces adults + children + infants passenger rows (cells
                ' 5, 6, 7). intPaxCount is that total minus 1 because it is used as the inclusive
                ' upper bound of the inner loop. For example, 2 adults, 1 child and 0 infants give
                ' 2, so intInti runs 0..2 and builds 3 rows. Zero passengers give -1, and the row
                ' produces nothing.
                For i = 0 To objfrmReservationDetails1.ugMasterGrid.Rows.Count - 1 Step 1
                    intPaxCount = Val(objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(5).Value) + Val(objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(6).Value) + Val(objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(7).Value) - 1
                    ' Cell 0 of the master row is the key copied into column 12 of every passenger
                    ' row built from it, linking each passenger back to its master row.
                    intRowId = objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(0).Value
                    intAdult = Val(objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(5).Value)
                    intChild = Val(objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(6).Value)
                    intInfant = Val(objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(7).Value)

                    Dim intInti As Integer
                    For intInti = 0 To intPaxCount
                        Dim dRow As DataRow

                        dRow = dsetPax.NewRow()
                        ' A sharing id of 1 numbers the passengers 1, 2, 3… within each master
                        ' row. For example, three passengers get 1, 2 and 3. Any other sharing id
                        ' is copied as typed to every passenger.
                        If Val(TxtRoomSharing.Text) = 1 Then
                            dRow(0) = intInti + 1
                        Else
                            dRow(0) = TxtRoomSharing.Text
                        End If

                        ' Every generated row starts with the typed pax name.
                        dRow(1) = TxtPaxName.Text
                        Dim j As Integer
                        ' The name is replaced from dttblpaxnames only when blnMresort is True,
                        ' the multiple-resort form's ResevationPrexix is set and blncntr is True.
                        ' Any error while reading a name is caught and ignored, and the typed name
                        ' stays.
                        If blnMresort = True Then
                            If CStr(objfrmmultipleresort.ResevationPrexix) <> Nothing Then

                                If blncntr = True Then
                                    If Not j = dttblpaxnames.Rows.Count Then
                                        Try
                                            dRow(1) = dttblpaxnames.Rows(j).Item(0)
                                            j = j + 1
                                        Catch ex As Exception

                                        End Try

                                    End If

                                End If
                            End If
                        End If

                        ' Travel, nationality, remarks and tour-leader values are the same for
                        ' every generated passenger, because they come from this single form.
                        dRow(3) = cmbArrFlightNo.Text
                        dRow(4) = cmbDepFlightNo.Text


                        dRow(5) = CmbArrTransfer.Text
                        dRow(6) = CmbDepTransfer.Text
                        dRow(7) = cmbCountry.Text

                        dRow(8) = CmbArrResort.Text


                        dRow(9) = CmbDepResort.Text
                        dRow(10) = ison
                        dRow(11) = txtPRemarks.Text
                        dRow(12) = intRowId
                        ' Id columns follow the same rules as the grid path. Flight, resort and
                        ' pax type fall back to 0, and transfer and country ids are left unset
                        ' when no list item is picked.
                        If cmbArrFlightNo.SelectedIndex > -1 Then
                            dRow(13) = cmbArrFlightNo.SelectedValue
                        Else

                            dRow(13) = 0
                        End If
                        If CmbArrTransfer.SelectedIndex > -1 Then
                            dRow(14) = CmbArrTransfer.SelectedValue
                        End If
                        If CmbArrResort.SelectedIndex > -1 Then
                            dRow(15) = CmbArrResort.SelectedValue
                        Else
                            dRow(15) = 0
                        End If
                        If cmbDepFlightNo.SelectedIndex > -1 Then
                            dRow(16) = cmbDepFlightNo.SelectedValue
                        Else
                            dRow(16) = 0
                        End If
                        If cmbCountry.SelectedIndex > -1 Then
                            dRow(17) = cmbCountry.SelectedValue
                        End If
                        If CmbDepTransfer.SelectedIndex > -1 Then
                            dRow(18) = CmbDepTransfer.SelectedValue
                        End If
                        If CmbDepResort.SelectedIndex > -1 Then
                            dRow(19) = CmbDepResort.SelectedValue
                        Else
                            dRow(19) = 0
                        End If
                        ' Categories are handed out in order: adults first, then children, then
                        ' infants, each counter going down as it is used. For example, 2A/1C/0I
                        ' gives adult, adult, child. Once all three counters reach zero, columns 2
                        ' and 20 are left unset.
                        If intAdult <> 0 Then
                            intAdult = intAdult - 1
                            dRow(2) = strCatAdult
                            dRow(20) = intCatAdultid
                        ElseIf intChild <> 0 Then
                            intChild = intChild - 1
                            dRow(2) = strCatChild
                            dRow(20) = intCatChildid

                        ElseIf intInfant <> 0 Then
                            intInfant = intInfant - 1
                            dRow(2) = strCatInfant

                            dRow(20) = intCatInfantid
                        End If
                        If objfrmReservationDetails1.chkTicketCheck.SelectedValue = 0 Then
                            dRow(21) = 0
                        Else
                            dRow(21) = 1
                        End If
                        ' The row is added to dsetPax only after all its columns are filled, so
                        ' the table never holds a partly filled passenger.
                        dsetPax.Rows.Add(dRow)
                    Next
                Next
                ' Sets default values on the reservation form for a new booking: payment type
                ' Voucher, the resort, transfer operator and overall statuses Confirm, and special
                ' request NONE.
                objfrmReservationDetails1.cboPayment.Text = "Voucher"
                objfrmReservationDetails1.cboResortStatus.Text = "Confirm"
                objfrmReservationDetails1.cboToStatus.Text = "Confirm"
                ' Binding dsetPax makes the pax grid show the newly generated rows. This is why
                ' dsetPax.Clear above also empties the grid on the next OK.
                objfrmReservationDetails1.UgpaxDetails.DataSource = dsetPax
                objfrmReservationDetails1.cboStatus.Text = "Confirm"
                objfrmReservationDetails1.txtSpecialRequest.Text = "NONE"
                keyprvs = False
                objfrmReservationDetails1.ToorLdrClr()
                ' Records an Updated activity for the current company, user and interface once the
                ' new pax list has been built.
                objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.Updated, Me, "None", "None")
                ' blnOk is set to True only here, after a completed new entry, just before keyPrv
                ' is cleared and the form closes.
                blnOk = True
                keyPrv = False
                Me.Close()
            End If
           
        End If
    End Sub
End Class
