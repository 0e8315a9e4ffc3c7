Imports System.Windows.Forms.DockStyle
Partial Friend Class frmReservationGrid
    Inherits System.Windows.Forms.Form

#Region "Master Grid Cancelation Toolbar"
    ''' <summary>
    ''' Runs the reservation grid's toolbar actions: cancelling a booking, opening the selected
    ''' booking for editing, and checking for bookings waiting on tour operator confirmation.
    ''' Toolbar clicks arrive in ToolStrip1_ItemClicked_1 or the TEdit, TCancel, tstate and thistory
    ''' handlers and are routed by tag. Cancelling always passes through CmdDelete_Click_1, which
    ''' logs the action and checks the creator's rights before calling frm_CancelBooking. Editing
    ''' goes through Frm_Edit, which repeats that rights check and then opens either the
    ''' multi-resort form or the single reservation details form, depending on blnMresort. All
    ''' methods share the master grid's selection and active row, the rights fields
    ''' blnEditRightUser, strEditRight and blnBlockEditReservation, and SQL run through
    ''' objclscommRes, always filtered by GintCompanyID.
    ''' </summary>
    Private Sub frm_CancelBooking()
        Dim ugDown As Infragistics.Win.UltraWinGrid.UltraGridRow
        ' An empty grid returns before any query or message box.
        If ugMasterGrid.Rows.Count = 0 Then
            Exit Sub
        End If

        Try
            Dim strstatusedit As String
            Dim strReservationNo As String
            Dim strRemark As String
            Dim tourkey As Integer

            Dim RefRowIndex As Integer
            Dim xid As Double
            Dim res As String
            Dim ex As Exception
            Dim img As Image
            Dim xindex As Integer

            Dim strPath As String

            ' Every selected row is visited, but each pass overwrites tourkey, RefRowIndex and
            ' strReservationNo, so with several rows selected only the last one visited is
            ' cancelled. A row whose cells fail to read keeps the values from the previous row.
            With ugMasterGrid.Selected
                For Each ugDown In .Rows
                    Try
                        tourkey = Val(ugDown.Cells(0).Value)
                        RefRowIndex = ugDown.Index
                        strReservationNo = ugDown.Cells(11).Value
                    Catch ex
                    End Try
                Next ugDown
            End With

            ' The status is fetched before the zero check below, so with nothing selected this
            ' query still runs, with reservationid=0.
            strstatusedit = objclscommRes.fnReturnField("select reservationstatus from reservationheader where reservationid=" & tourkey & "  and companyid=" & GintCompanyID)

            ' tourkey stays 0 when no row is selected or when cell 0 is not numeric, because Val
            ' returns 0 for text that does not start with a number.
            If Val(tourkey) = 0 Then
                Exit Sub
            End If


            ' Only the exact text "Confirmed" blocks cancelling; any other status goes on to the
            ' confirmation prompt.
            If strstatusedit = "Confirmed" Then
                FiesMessageBox.FiesMsgBox.Show(" Cannot cancel a confirmed Reservation........", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Information)
                Exit Sub
            End If

            xid = tourkey


            If FiesMessageBox.FiesMsgBox.Show("Do you want to cancel this Reservation....", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.Information) = DialogResult.Yes Then
                Dim strinternalRemarks As String
                Dim straname As String

                ' The remark is built by appending to the existing internal remarks. For example,
                ' "VIP" becomes "VIP Cancelled on <now> by <user name>".
                strinternalRemarks = objclscommRes.fnReturnField("select InternalRemarks from reservationheader where reservationid=" & tourkey & "  and companyid=" & GintCompanyID)
                strinternalRemarks = strinternalRemarks & " Cancelled on " & Date.Now
                straname = objclscommRes.fnReturnField("select UserName from userheader where USERID=" & GintUserID & "  and companyid=" & GintCompanyID)
                strinternalRemarks = strinternalRemarks & " by " & straname
                ' This sets CancellationInvoice to 1 before the invoicing question; the answer
                ' below then writes the final value.
                objclscommRes.fnUpdateSelectedRecord("Update ReservationHeader set CancellationInvoice=1  where companyid=" & GintCompanyID & " and ReservationId=" & Val(tourkey))
                strPath = Application.StartupPath

                ' If can.gif is missing under the Confirm folder, FromFile throws into the outer
                ' Catch. CancellationInvoice is already set by then, but the grid and the
                ' cancelled flags are not yet changed.
                img = Image.FromFile(strPath & "/Confirm/can.gif")
                xindex = RefRowIndex
                ' The grid row is updated in place without reloading. Frm_Edit later reads column
                ' 11 ("Cancelled") and column 17 to decide whether to show the no-show label.
                ugMasterGrid.Rows(xindex).Cells(11).Value = "Cancelled"
                ugMasterGrid.Rows(xindex).Appearance.ForeColor = Color.Red
                ' dtmProductDateR is shown as dd/MM/yyyy here but written to SQL as yyyy/MM/dd
                ' below.
                ugMasterGrid.Rows(xindex).Cells(17).Value = Microsoft.VisualBasic.Strings.Format(dtmProductDateR, "dd/MM/yyyy")
                ugMasterGrid.Rows(xindex).Cells(20).Appearance.ImageBackground = img
                cmdReInstate.Enabled = True
                If FiesMessageBox.FiesMsgBox.Show("Do you want this cancellation to be Invoiced ?", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.Question) = DialogResult.Yes Then
                    objclscommRes.fnUpdateSelectedRecord("Update ReservationHeader set CancellationInvoice=1  where companyid=" & GintCompanyID & " and ReservationId=" & Val(tourkey))
                Else
                    objclscommRes.fnUpdateSelectedRecord("Update ReservationHeader set CancellationInvoice=0  where companyid=" & GintCompanyID & " and ReservationId=" & Val(tourkey))
                End If
                ' A single update marks the header cancelled. It stores the cancellation date,
                ' clears the request, confirm, print, invoice and amend flags, sets ConfirmChk,
                ' and saves the remarks. Single quotes in the remarks are doubled, so a user name
                ' such as O'Neil stays inside the SQL string literal.
                objclscommRes.fnUpdateSelectedRecord("Update reservationheader set cancelledbit=1 ,cancellationdate = '" & Microsoft.VisualBasic.Strings.Format(dtmProductDateR, "yyyy/MM/dd") & "' , ResortRequestBit=0, ResortConfirmBit=0,RequestPrintBit=0, ConfirmPrintBit=0,ConfirmChk=1,RejectChk=0,   BookingReqBit=0 ,InvoiceChk=0 , Amend=0, ReservationStatus='Cancelled',InternalRemarks='" & Replace(strinternalRemarks, "'", "''") & "' Where companyid = " & GintCompanyID & " And reservationid = " & Val(tourkey))

                ' After a cancellation Delete is disabled and Reinstate is enabled (set above).
                CmdDelete.Enabled = False
            End If

        Catch exCancel As Exception
            ' Any exception only shows its message. Updates that already ran are not rolled back.
            FiesMessageBox.FiesMsgBox.Show(exCancel.Message, gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' The activity is logged first, so it is recorded even when the rights check below refuses the
    ''' cancellation.
    ''' </summary>
    Private Sub CmdDelete_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdDelete.Click
        Dim intreservationid As Integer
        Dim intCreatedID As Integer
        objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, 7, Me, "None", "None")
        ' This method never sets blnEditRightUser to False.
        blnEditRightUser = True

        ' The setting is converted implicitly to Boolean. When it is off, any user reaches
        ' frm_CancelBooking.
        blnBlockEditReservation = objclscommRes.fnReturnField("select BlockResEditing from settings where companyid= " & GintCompanyID)
        If blnBlockEditReservation Then
            ' The rights check uses ActiveRow, while frm_CancelBooking acts on the selected rows,
            ' so the two can refer to different bookings.
            intCreatedID = objclscommRes.fnReturnField("select CreatedUser from reservationheader where reservationid=" & Val(ugMasterGrid.ActiveRow.Cells(0).Value) & " and companyid=" & GintCompanyID)
            If intCreatedID <> GintUserID Then
                strEditRight = objclscommRes.fnReturnField("select functionrights from specialrights where companyid=" & GintCompanyID & " and userid= " & GintUserID & " and interfaceid=1838")
                ' Only the creator, or a user whose right is something other than "N" or empty
                ' (for example "Y"), may go on to cancel.
                If strEditRight = "N" Or strEditRight = "" Then
                    FiesMessageBox.FiesMsgBox.Show("This reservation has beed created by the user " & ugMasterGrid.ActiveRow.Cells(18).Value & "." & "You dont have the right to delete this Reservation.Please contact administrator.", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Information)
                    Exit Sub
                End If
            End If
        End If
        frm_CancelBooking()
    End Sub

    Private Sub Frm_Edit()
        Dim NoOfColshere As Integer
        Dim intCreatedID As Integer
        Dim strReservationNo As String
        Try
            ' This query works as a probe. If the PaxBit column is absent the query throws, the
            ' message is shown, and the edit stops before any form is built.
            NoOfColshere = Val(objclscommRes.fnReturnField("select count(PaxBit) from Reservationheader where companyid =" & GintCompanyID & ""))
        Catch ex As Exception

            FiesMessageBox.FiesMsgBox.Show("Column missing. Use the update of ticket BSE-326464." _
                                        , gstrMsgBoxCaption _
                                        , FiesMessageBox.FiesMsgBox.CYButtons.Ok _
                                        , FiesMessageBox.FiesMsgBox.CYIcon.Information)
            Exit Sub
        End Try
        ' The rights check matches CmdDelete_Click_1, except that a refusal does not return.
        ' blnEditRightUser becomes False and execution continues on to open the form.
        blnEditRightUser = True
        blnBlockEditReservation = objclscommRes.fnReturnField("select BlockResEditing from settings where companyid= " & GintCompanyID)
        If blnBlockEditReservation Then
            intCreatedID = objclscommRes.fnReturnField("select CreatedUser from reservationheader where reservationid=" & Val(ugMasterGrid.ActiveRow.Cells(0).Value) & " and companyid=" & GintCompanyID)
            If intCreatedID <> GintUserID Then
                strEditRight = objclscommRes.fnReturnField("select functionrights from specialrights where companyid=" & GintCompanyID & " and userid= " & GintUserID & " and interfaceid=1838")
                If strEditRight = "N" Or strEditRight = "" Then
                    FiesMessageBox.FiesMsgBox.Show("This reservation has beed created by the user " & ugMasterGrid.ActiveRow.Cells(18).Value & "." & "You dont have the right to edit this Reservation.Please contact administrator.", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Information)
                    blnEditRightUser = False

                End If
            Else
                ' The creator of the reservation is given strEditRight "Y" without a lookup.
                strEditRight = "Y"
            End If

        End If


        ' Any earlier details form is disposed and replaced, so every edit starts from a new
        ' instance. The instance is created even on the multi-resort path.
        If Not IsNothing(objfrmReservationDetails1) Then
            If Not objfrmReservationDetails1.IsDisposed Then
                objfrmReservationDetails1.Dispose()
            End If
        End If
        objfrmReservationDetails1 = New frmReservationDetails()
        objfrmReservationDetails1.blnFirst = True
        ' blnMresort chooses between the multi-resort form and the single reservation details
        ' form.
        If blnMresort Then

            Dim saReservationNo As String
            Dim rowcount As Integer
            Dim intMultiResid As Integer
            Dim firstmultiresid As Integer
            Dim ugDown As Infragistics.Win.UltraWinGrid.UltraGridRow


            If Not IsNothing(objfrmmultipleresort) Then
                If Not objfrmmultipleresort.IsDisposed Then
                    objfrmmultipleresort.Dispose()
                End If
            End If

            objfrmmultipleresort = New frmmultipleresort


            ' As in the cancel path, the last selected row wins. Here the reservation number comes
            ' from cell 2, not cell 11.
            intMultiResid = 0
            With ugMasterGrid.Selected
                For Each ugDown In .Rows
                    Try
                        intMultiResid = ugDown.Cells(0).Value
                        saReservationNo = ugDown.Cells(2).Value
                    Catch ex As Exception
                    End Try
                Next ugDown
            End With

            ' Exactly one selected row is required; otherwise the method returns silently after
            ' the multi-resort form has been created.
            If ugMasterGrid.Selected.Rows.Count = 1 Then
            Else
                Exit Sub
            End If


            ' edit_Flag and LOAd_Allitem run before the rows are filled, and the title gets the
            ' trimmed reservation number.
            objfrmmultipleresort.edit_Flag = 1
            objfrmmultipleresort.LOAd_Allitem()
            objfrmmultipleresort.Text = objfrmmultipleresort.Text & " - " & Trim(saReservationNo)


            Try
                Dim intpaxbit As Integer
                Dim intrescount As Integer
                ' SamePax is checked when any header with this number has PaxBit=0, or when only
                ' one header carries the number. For example, three headers all with PaxBit=1
                ' leave it unchecked.
                intpaxbit = Val(objclscommRes.fnReturnField("select count(PaxBit) from Reservationheader where reservationno ='" & Replace(saReservationNo, "'", "''") & "' and PaxBit=0 and companyid =" & GintCompanyID & ""))
                intrescount = Val(objclscommRes.fnReturnField("select count(ReservationNo) from Reservationheader where reservationno ='" & Replace(saReservationNo, "'", "''") & "' and companyid =" & GintCompanyID & ""))
                If intpaxbit > 0 Or intrescount = 1 Then
                    objfrmmultipleresort.ChkSamePax.Checked = True
                End If
            Catch ex As Exception

                FiesMessageBox.FiesMsgBox.Show("Column PaxBit is missing. Use the update for it." _
                                            , gstrMsgBoxCaption _
                                            , FiesMessageBox.FiesMsgBox.CYButtons.Ok _
                                            , FiesMessageBox.FiesMsgBox.CYIcon.Information)
                Exit Sub
            End Try
            Dim objdreader As SqlClient.SqlDataReader
            ' Returns one row per reservation sharing the reservation number, with the earliest
            ' arrival and latest departure, ordered by arrival so the grid rows follow the
            ' itinerary.
            objdreader = objclscommRes.fnReturnRecordset(" select rh.reservationid , marketid , rh.resortid ,r.name , rh.toid,  rh.reservationno , min(rad.arrdate) as arrdate ,max(rad.depdate) as depdate , rad.arrtime,rad.deptime ,clienthandling,clienthandlingonly  from reservationheader rh,  reservationaccomodationdetails rad (nolock), resort r (nolock) where rh.companyid = rad.companyid and rh.reservationid = rad.reservationid and r.resortid = rh.resortid And  r.companyid = rh.companyid  and rh.companyid = " & GintCompanyID & " and rh.reservationno = '" & Replace(saReservationNo, "'", "''") & "' group by rh.ReservationID,marketid, rh.ResortID,name ,toid,reservationno , arrtime ,deptime, clienthandling,clienthandlingonly  order by arrdate ")
            ' Fields are read here before any Read call, so fnReturnRecordset must return a reader
            ' already positioned on its first row.
            If objdreader.HasRows Then
                rowcount = 1
                If Not IsDBNull(objdreader.Item("marketid").ToString) Then
                    ' A null marketid becomes empty text, which Val turns into 0.
                    objfrmmultipleresort.cboMarket.SelectedValue = CInt(Val(objdreader.Item("marketid").ToString))
                End If
                objfrmmultipleresort.ResevationPrexix = saReservationNo
                If objdreader.Item("clienthandlingonly") Then
                    objfrmmultipleresort.chkClientHandling.Checked = True
                End If
                objfrmmultipleresort.cboMarket.Enabled = False
                objfrmmultipleresort.cboTo.Enabled = False
                objfrmmultipleresort.cboTo.SelectedValue = CInt(Val(objdreader.Item("toid").ToString))
                ' rowcount goes back to 0 so that filling starts at the first grid row.
                rowcount = 0
                objfrmmultipleresort.cboTo.Enabled = False
                ' If no market matched the stored id, the market box is re-enabled so the user can
                ' pick one.
                If objfrmmultipleresort.cboMarket.SelectedValue = Nothing Then
                    objfrmmultipleresort.cboMarket.Enabled = True
                End If
                Do
                    ' Row 0 must already exist when the loop starts. Each pass fills the current
                    ' row and then AddNew appends the next blank row. With two reservations, rows
                    ' 0 and 1 are filled, marked fuchsia, and a blank third row remains.
                    objfrmmultipleresort.ugItemDetails.Rows(rowcount).Cells(0).Value = rowcount + 1
                    objfrmmultipleresort.ugItemDetails.Rows(rowcount).Cells(1).Value = Val(objdreader.Item("resortid"))
                    objfrmmultipleresort.ugItemDetails.Rows(rowcount).Cells(2).Value = Microsoft.VisualBasic.Strings.Format((objdreader.Item("arrDate")), "dd/MM/yyyy")
                    objfrmmultipleresort.ugItemDetails.Rows(rowcount).Cells(3).Value = Microsoft.VisualBasic.Strings.Format((objdreader.Item("ArrTime")), "HH:mm").ToString
                    objfrmmultipleresort.ugItemDetails.Rows(rowcount).Cells(4).Value = Microsoft.VisualBasic.Strings.Format((objdreader.Item("depdate")), "dd/MM/yyyy")
                    objfrmmultipleresort.ugItemDetails.Rows(rowcount).Cells(5).Value = Microsoft.VisualBasic.Strings.Format((objdreader.Item("depTime")), "HH:mm").ToString
                    objfrmmultipleresort.ugItemDetails.Rows(rowcount).Cells(6).Value = (objdreader.Item("REservationid"))
                    objfrmmultipleresort.ugItemDetails.DisplayLayout.Bands(0).AddNew()
                    objfrmmultipleresort.ugItemDetails.Rows(rowcount).Appearance.ForeColor = Color.Fuchsia

                    rowcount = rowcount + 1
                Loop While objdreader.Read
                objdreader.Close()
                ' Tag "edit" is set before the dialog opens.
                objfrmmultipleresort.Tag = "edit"
                objfrmmultipleresort.chkClientHandling.Enabled = False
                objfrmmultipleresort.ShowDialog()
            Else
                ' When no rows are found, the reader is closed and no form is shown.
                objdreader.Close()
            End If
        Else
            ' This is the single-resort path; an empty grid gets a message here instead of a
            ' silent exit.
            If ugMasterGrid.Rows.Count = 0 Then
                FiesMessageBox.FiesMsgBox.Show("No items available for editing", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Information)
                Exit Sub
            End If

            Dim intjoinreservationid As Integer
            Dim ugDown As Infragistics.Win.UltraWinGrid.UltraGridRow
            Dim RefRowIndex As Integer

            intjoinreservationid = 0

            With ugMasterGrid.Selected
                For Each ugDown In .Rows
                    Try
                        intjoinreservationid = ugDown.Cells(0).Value
                        RefRowIndex = ugDown.Index
                    Catch ex As Exception
                    End Try
                Next ugDown
            End With


            ' Returns when nothing was selected or cell 0 held 0.
            If intjoinreservationid = 0 Then
                Exit Sub
            End If
            If ugMasterGrid.Selected.Rows.Count = 1 Then
            Else
                Exit Sub
            End If

            ' touroperatorid is refreshed from the header before the details form fills.
            touroperatorid = Val(objclscommRes.fnReturnField("Select toid from reservationheader where companyId=" & GintCompanyID & " and reservationid=" & intjoinreservationid & ""))

            ' The details form is configured for edit mode ("E") with the grid row index before
            ' fill() loads reservation jrid.
            objfrmReservationDetails1.intMultiResortIndex = 0
            objfrmReservationDetails1.strAction = "E"
            objfrmReservationDetails1.intIntialindex = RefRowIndex
            If blnHotel Then
                objfrmReservationDetails1.cmbResortName.Enabled = False
            End If
            objfrmReservationDetails1.jrid = intjoinreservationid
            objfrmReservationDetails1.fill()
            objfrmReservationDetails1.chk = False
            ' The no-show label appears only for a cancelled row whose column 17 date equals its
            ' column 9 date.
            If ugMasterGrid.ActiveRow.Cells(11).Value.ToString = "Cancelled" Then
                If CDate(ugMasterGrid.ActiveRow.Cells(17).Value) = CDate(ugMasterGrid.ActiveRow.Cells(9).Value) Then
                    objfrmReservationDetails1.lblNoshow.Visible = True
                Else
                    objfrmReservationDetails1.lblNoshow.Visible = False
                End If
            Else
                objfrmReservationDetails1.lblNoshow.Visible = False
            End If
            objfrmReservationDetails1.ShowDialog()
        End If
    End Sub

    Private Sub ToolStrip1_ItemClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Dim objresortAcceptReq As frmResortConfirmRequest
        ' Items are routed by their Tag text; a tag matching no case does nothing.
        Select Case e.ClickedItem.Tag
            Case "new"
                frm_New()
            Case "edit"
                Frm_Edit()
            Case "CancelBooking"
                ' Cancelling from the toolbar reuses CmdDelete_Click_1, so the log entry and the
                ' rights check still run.
                CmdDelete_Click_1(sender, e)
            Case "Reinstate"
                frm_Reinstate()
            Case "History"
                frm_HIstory()
            Case "Resort"
                objresortAcceptReq = New frmResortConfirmRequest
                objresortAcceptReq.ShowDialog()
            Case "TourOprator"
                TourOpreator()
            Case "closse"
                Me.Close()
        End Select
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The edit runs only when fnNoupdateMissing returns True. The toolbar "edit" tag calls
    ''' Frm_Edit without this check.
    ''' </summary>
    Private Sub TEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEdit.Click
        If (fnNoupdateMissing()) Then
            Frm_Edit()
        End If
    End Sub

    Private Sub TCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TCancel.Click
        ' Same path as the CancelBooking toolbar tag.
        CmdDelete_Click_1(sender, e)
    End Sub

    Private Sub tstate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstate.Click
        frm_Reinstate()
    End Sub

    Private Sub thistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thistory.Click
        frm_HIstory()
    End Sub
#End Region
#Region "Tour Operator confirmation."

    ''' <summary>
    ''' The query only tests whether any uncancelled booking in the company has a pending resort
    ''' request. The reader is closed before the dialog opens, and no data from it is passed to
    ''' frmTOConfirm.
    ''' </summary>
    Private Sub TourOpreator()
        Dim objdreader As SqlClient.SqlDataReader
        Dim TOConfirm As New frmTOConfirm

        objdreader = objclscommRes.fnReturnRecordset(" Select rh.reservationID,rh.ReservationNo,resort.name,rh.ResortConfirmDate, rh.ResortConfirmRefno, rad.arrdate,rad.depdate,rc.RoomCategoryDescription,  rt.RoomDescription , mp.MealDescription, rad.NoOfRooms from reservationheader rh,reservationaccomodationdetails rad,RoomCategory rc  ,RoomType rt,MealPlans mp,resort where rh.companyId=" & GintCompanyID & " and rh.reservationid=rad.reservationid  and  rh.companyid=rad.companyid and rad.RoomcategoryId=rc.RoomCategoryId and  rad.RoomTypeId=rt.RoomtypeId and rad.MealPlanId=mp.mealid and  Rh.resortid = resort.resortid And Rh.companyid = rc.companyid And Rh.companyid = rt.companyid  and  rh.companyid=mp.companyid  And rh.resortrequestbit = 1 And rh.cancelledbit = 0  order by Rh.ReservationID")

        ' With no pending rows a warning is shown and the dialog, already created above, is never
        ' opened.
        If Not objdreader.HasRows Then
            objdreader.Close()
            FiesMessageBox.FiesMsgBox.Show("No reservation pending for TO confirmation", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Warning)
            Exit Sub
        Else
            objdreader.Close()
            TOConfirm.ShowDialog()
        End If
    End Sub


#End Region

End Class
