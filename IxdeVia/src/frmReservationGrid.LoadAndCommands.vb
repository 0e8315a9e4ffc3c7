' Runs the reservation list form. On load it applies the user's interface rights to buttons and
' menus, selects the first grid row and sets the command states from that row's status text. The
' new, history and reinstate commands read the reservation id from grid column 0. They then open
' modal child forms or run SQL through the shared objclscommRes helper, and most of them log the
' action through objUserActivity first. loadGrid sets the column layout these handlers rely on:
' column 0 holds the id, column 11 the status text, column 18 the creating user's name and column
' 20 the status image. Creating a reservation goes through frm_New, which replaces the shared
' objfrmReservationDetails1 form that cmdnew_Click reads afterwards.
Imports CommonModule
Imports FiesMessageBox
Imports Infragistics.Win

Partial Friend Class frmReservationGrid
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations"
#End Region

#Region "Controls"
#End Region

#Region "Form Load"
    Private Sub frmReservationGrid_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Try
            Dim Rilist As SqlClient.SqlDataReader
            Dim objfrmres As New FfrmResEntry
            ' A missing value is read as 0 through isnull, so the flag is off unless the company's
            ' settings row turns it on.
            blnseperatePaxEntry = objclscommRes.fnReturnField("select isnull(sepPaxEntry,0) from settings where companyid=" & GintCompanyID)
            frm_Load()
            ' Only the four listed interface ids are fetched for this company and user. Each row
            ' found turns on its own group of controls, and nothing here turns a control off.
            Rilist = objclscommRes.fnReturnRecordset("select InterfaceID from userrightsdetails where companyid = " & GintCompanyID & " and InterfaceID in (1804,1805,1806,1807)" & " and userid = " & GintUserID)
            If Rilist.HasRows = True Then
                ' The body reads a row before it first calls Read, so the reader must already be
                ' on its first row when fnReturnRecordset returns it. Otherwise the first Item
                ' call fails and the catch below shows the error.
                Do
                    If Val(Rilist.Item("Interfaceid")) = 1804 Then
                        cmdHotelAmend.Enabled = True
                        ResortToolStripMenuItem.Enabled = True
                    End If

                    If Val(Rilist.Item("Interfaceid")) = 1805 Then
                        btntoconfirm.Enabled = True
                        TourOperatorToolStripMenuItem.Enabled = True
                    End If

                    ' Ids 1806 and 1807 enable the same two controls, so holding either right is
                    ' enough.
                    If Val(Rilist.Item("Interfaceid")) = 1806 Then

                        tpGenaralVouchers.Enabled = True
                        btnVoucher.Enabled = True

                    End If

                    If Val(Rilist.Item("Interfaceid")) = 1807 Then
                        tpGenaralVouchers.Enabled = True
                        btnVoucher.Enabled = True

                    End If

                Loop While Rilist.Read
            End If
            Rilist.Close()
            ' With an empty grid the handler exits here and leaves the button states below
            ' untouched.
            If ugMasterGrid.Rows.Count <> 0 Then
                ugMasterGrid.Rows(0).Selected = True
            Else
                Exit Sub
            End If
            ' Column 11 carries the status text. A "Cancelled" row enables reinstate and toolstrip
            ' item 5 and disables delete, history, cancel and items 3 and 6. Any other status
            ' gives the opposite states.
            If ugMasterGrid.Rows(0).Cells(11).Value = "Cancelled" Then
                cmdReInstate.Enabled = True
                CmdDelete.Enabled = False
                tstate.Enabled = True
                thistory.Enabled = False
                TCancel.Enabled = False
                ToolStrip1.Items(5).Enabled = True
                ToolStrip1.Items(6).Enabled = False
                ToolStrip1.Items(3).Enabled = False
            Else
                ' Delete and cancel are only switched on when deleteflag is set. Otherwise they
                ' keep whatever state they already had.
                If deleteflag = True Then
                    TCancel.Enabled = True
                    CmdDelete.Enabled = True
                End If
                cmdReInstate.Enabled = False
                cmdRemarks.Enabled = True
                tstate.Enabled = False
                thistory.Enabled = True
                ToolStrip1.Items(5).Enabled = False
                ToolStrip1.Items(6).Enabled = True
                ToolStrip1.Items(3).Enabled = True
            End If
            ' Amend always follows the Edit button, so a user without edit access cannot amend
            ' either.
            If Not CmdEdit.Enabled Then
                cmdAmend.Enabled = False
            Else
                cmdAmend.Enabled = True

            End If
        Catch ex As Exception
            FiesMsgBox.Show(ex.Message, gstrMsgBoxCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYCritical)
        End Try
    End Sub

#End Region

#Region "Grid Display"

    ''' <summary>
    ''' Hides the id column (0), column 1 and columns 12 to 17. It then sets captions and widths by
    ''' position, so the grid's data source must supply at least 21 columns in this order or the
    ''' indexing throws. The handlers in this form read columns 0, 11, 18 and 20 by the same
    ''' positions.
    ''' </summary>
    Public Sub loadGrid()

        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(12).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(13).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(14).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(15).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(16).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(17).Hidden = True

        ' Column 1 gets a caption even though it is hidden above; the visible status text is
        ' column 11 and the status image is column 20.
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Status"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Reservn. No"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Resort Req. No"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "T/O Ref. No"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Resvn Date"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Resort Name"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Header.Caption = "T/O Name"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(8).Header.Caption = "Pax Name"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(9).Header.Caption = "Arrival"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(10).Header.Caption = "Departure"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(11).Header.Caption = "Company Status"

        ugMasterGrid.DisplayLayout.Bands(0).Columns(18).Header.Caption = "Created User"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(19).Header.Caption = "Modified User"

        ugMasterGrid.DisplayLayout.Bands(0).Columns(20).Header.Caption = "Status "
        ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Width = 75
        ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(8).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(9).Width = 75
        ugMasterGrid.DisplayLayout.Bands(0).Columns(10).Width = 75
        ugMasterGrid.DisplayLayout.Bands(0).Columns(11).Width = 80
        ugMasterGrid.DisplayLayout.Bands(0).Columns(17).Width = 85
        ugMasterGrid.DisplayLayout.Bands(0).Columns(15).Width = 25
        ugMasterGrid.DisplayLayout.Bands(0).Columns(16).Width = 25

    End Sub
#End Region

#Region "Grid RowColChange"
    ''' <summary>
    ''' Enables commands when strRights contains "D" (delete) or "E" (edit), found with a one-based
    ''' InStr search. The last four lines then clear Edit, Amend, Delete and Reinstate whatever the
    ''' rights were. Only Remarks and the Amend menu item keep a state set from the rights.
    ''' </summary>
    Private Sub mfgReservationDetails_RowColChange(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        CmdDelete.Enabled = False

        If InStr(1, strRights, "D") <> 0 Then


            cmdReInstate.Enabled = True
        End If
        If InStr(1, strRights, "E") <> 0 Then
            CmdEdit.Enabled = True
        End If
        If InStr(1, strRights, "E") <> 0 Then
            cmdAmend.Enabled = True
        End If
        If InStr(1, strRights, "D") <> 0 Then
            CmdDelete.Enabled = True
        End If
        If InStr(1, strRights, "E") <> 0 Then
            cmdRemarks.Enabled = True
        End If
        If InStr(1, strRights, "D") <> 0 Then
            cmdReInstate.Enabled = False
        End If
        If InStr(1, strRights, "E") <> 0 Then
            ToolStripMenuItemAmend.Enabled = True
        End If
        CmdEdit.Enabled = False
        cmdAmend.Enabled = False
        CmdDelete.Enabled = False
        cmdReInstate.Enabled = False
    End Sub
    Public Sub CancellationCharges(ByRef intRID As Short)
    End Sub
#End Region

#Region "cmdSearch"
    ''' <summary>
    ''' Logs a search activity before the modal search dialog opens.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As EventArgs)
        objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, ClsCommonDB.Activity.Search, Me, "None", "None")
        Dim objfrmReservationSearch As New frmReservationSearch
        objfrmReservationSearch.ShowDialog()
    End Sub


#End Region

#Region "Hotel Amend"
    ''' <summary>
    ''' Logs an update activity and then opens the resort confirm/request form modally.
    ''' </summary>
    Private Sub cmdHotelAmend_Click_1(ByVal sender As Object, ByVal e As EventArgs)
        objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, ClsCommonDB.Activity.Update, Me, "None", "None")
        Dim objfrmHotelAmendGrid As New frmResortConfirmRequest
        objfrmHotelAmendGrid.ShowDialog()

    End Sub
#End Region

#Region "Commad New Click"
    ''' <summary>
    ''' Chooses between the multi-resort form and the single reservation details form, based on
    ''' blnMresort. Whatever form was opened before is disposed first, so each call works on a fresh
    ''' instance.
    ''' </summary>
    Public Sub frm_New()

        Dim lngResortId As Integer
        Try
            ' The count itself is not used. The query only serves as a probe: if Reservationheader
            ' lacks the PaxBit column it throws, the user sees an error and no form opens.
            lngResortId = Val(objclscommRes.fnReturnField("select count(PaxBit) from Reservationheader where companyid =" & GintCompanyID & ""))
        Catch ex As Exception
            FiesMsgBox.Show("Column missing. Use the update of ticket BSE-326464.", gstrMsgBoxCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYCritical)
            Exit Sub
        End Try
        If Not IsNothing(objfrmReservationDetails1) Then
            If Not objfrmReservationDetails1.IsDisposed Then
                objfrmReservationDetails1.Dispose()
            End If
        End If
        ' The details form is replaced even on the multi-resort branch, where it is never shown.
        ' Callers that read objfrmReservationDetails1 afterwards therefore see a fresh, unfilled
        ' instance in that case.
        objfrmReservationDetails1 = New frmReservationDetails
        If blnMresort = True Then
            If Not IsNothing(objfrmmultipleresort) Then
                If Not objfrmmultipleresort.IsDisposed Then
                    objfrmmultipleresort.Dispose()
                End If
            End If
            objfrmmultipleresort = New frmmultipleresort
            With objfrmmultipleresort
                ' The "N" tag marks the multi-resort form as opened for a new entry, matching
                ' strAction "N" on the single form.
                .Tag = "N"
                .ShowDialog()
            End With
        Else
            With objfrmReservationDetails1
                .fill()
                .strAction = "N"
                .Text = "Reservation Details"
                .chk = False
                .intMultiResortIndex = 0
                ' Errors from setting the system date or focusing are swallowed so that ShowDialog
                ' still runs.
                Try
                    dtpSystemDate = dtmProductDateR
                    .Focus()
                Catch ex As Exception
                End Try
                .ShowDialog()
            End With
        End If

    End Sub
    ''' <summary>
    ''' Reads the multiple-resort setting, opens the new-reservation dialog through frm_New, and
    ''' then reloads through frm_Load. After that it reselects the grid row whose column 0 matches
    ''' the id the details form holds.
    ''' </summary>
    Private Sub cmdnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnew.Click
        Dim objResort As SqlClient.SqlDataReader
        Dim indexrow As Integer = -1
        ' Any error below jumps to ErrHandler, which shows the error and ends the handler.
        On Error GoTo ErrHandler

        ' Nothing happens unless fnNoupdateMissing returns True.
        If fnNoupdateMissing() Then
            objResort = objclscommRes.fnReturnRecordset("select multipleresort from  settings where  companyid=" & GintCompanyID)
            ' With no settings row for the company, the user is told to create one and no
            ' reservation form opens.
            If objResort.HasRows = False Then
                objResort.Close()
                FiesMsgBox.Show("Please enter Reservation Settings", gstrMsgBoxCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYCritical)
                Exit Sub
            Else
                ' blnMresort is shared with frm_New and picks its branch there.
                blnMresort = CType(objResort.GetValue(0), Boolean)
            End If
            objResort.Close()

            objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, ClsCommonDB.Activity.New_, Me, "None", "None")

            blnEditRightUser = True
            frm_New()

            frm_Load()



            ' An id of 0 on the details form ends the handler without any reselection.
            If objfrmReservationDetails1.intReservationid = 0 Then Exit Sub
            ' Example: if the details form holds id 57 and row 3 has 57 in column 0, indexrow
            ' becomes 3 and row 3 is selected. With no match, indexrow stays -1 and the selection
            ' is left as frm_Load left it.
            For i As Integer = 0 To ugMasterGrid.Rows.Count - 1
                If ugMasterGrid.Rows(i).Cells(0).Value = objfrmReservationDetails1.intReservationid Then
                    indexrow = i
                    Exit For
                End If
            Next

            If indexrow >= 0 Then ugMasterGrid.Rows(indexrow).Selected = True
            Exit Sub
        End If
        Exit Sub
ErrHandler:
        FiesMsgBox.Show(Err.Description, gstrMsgBoxCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYCritical)
    End Sub

    ''' <summary>
    ''' Shows the existing details form as a new entry with the tag "new". Any error, including a
    ''' form that was never created or is already disposed, is swallowed.
    ''' </summary>
    Private Sub NEWCMD()
        Try
            objfrmReservationDetails1.Tag = "new"
            objfrmReservationDetails1.strAction = "N"
            objfrmReservationDetails1.Text = "Reservation Details"
            objfrmReservationDetails1.ShowDialog()
        Catch
        End Try
    End Sub
#End Region

#Region "TN New Click"
    ''' <summary>
    ''' Unlike cmdnew_Click, this path neither rereads the multiple-resort setting nor reloads the
    ''' grid. frm_New uses whatever blnMresort was last set to.
    ''' </summary>
    Private Sub TpNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TpNew.Click
        If fnNoupdateMissing() Then
            frm_New()
        End If
    End Sub
#End Region

#Region "History Remarks"
    ''' <summary>
    ''' Opens the remarks form in history mode for one reservation.
    ''' </summary>
    Private Sub frm_HIstory()
        Dim objfrmremarks As New frmRemarks
        Dim intRid As Integer
        If ugMasterGrid.Rows.Count = 0 Then
            Exit Sub
        End If


        If ugMasterGrid.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim ugr As UltraWinGrid.UltraGridRow
        Try
            ' With several rows selected, intRid ends up as the id of the last selected row. A row
            ' whose cell cannot be converted is skipped and keeps the value from an earlier row.
            For Each ugr In ugMasterGrid.Selected.Rows
                Try
                    intRid = ugr.Cells(0).Value
                Catch ex As Exception
                End Try
            Next
            ' An id of 0 means no usable row was found, so no form opens.
            If intRid = 0 Then Exit Sub
            objfrmremarks.intReservationid = intRid
            ' History mode is flagged twice, on the inner grid's Tag and on strHistorys.
            objfrmremarks.mfgReservationDetails.Tag = "HISTORY"
            objfrmremarks.strHistorys = "HISTORY"
            objfrmremarks.ShowDialog()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub cmdRemarks_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemarks.Click
        objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, ClsCommonDB.Activity.History, Me, "None", "None")
        frm_HIstory()
    End Sub
#End Region

#Region "ReInstate"
    ''' <summary>
    ''' Reinstates the last selected cancelled reservation. It blocks the step when a live invoice
    ''' exists and asks for confirmation. It then resets the reservation's flags and status and
    ''' repaints that grid row from the status now stored in the database.
    ''' </summary>
    Private Sub frm_Reinstate()
        If ugMasterGrid.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim intRid As Integer
        Dim intinvoiceID As Int32
        If ugMasterGrid.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim ugr As UltraWinGrid.UltraGridRow
        Try
            For Each ugr In ugMasterGrid.Selected.Rows
                Try
                    ' Val turns a blank or non-numeric cell into 0, which the check below treats
                    ' as no selection.
                    intRid = Val(ugr.Cells(0).Value)
                Catch ex As Exception
                End Try
            Next
            If Val(intRid) = 0 Then
                cmdReInstate.Enabled = False
                Exit Sub
            End If
            Dim strQuery As String
            strQuery = "select ri.invoiceid from accounts.dbo.ResAccountsInvoice ri" _
                       & " inner join accounts.dbo.ResAccomodationRates rr " _
                       & " on ri.InvoiceId= rr.InvoiceId" & vbTab & "and ri.companyid=rr.companyid " _
                       & " where rr.reservationid =" & Val(intRid) & " and ri.companyid =  " & GintCompanyID _
                       & " and ri.cancelled = 0 and ri.proforma = 0"

            ' Any invoice that is neither cancelled nor proforma and is linked to this reservation
            ' through its accommodation rates blocks reinstatement. Only a result that Val reads as 0
            ' lets it continue. This check reads the same reservation that is reinstated below.
            intinvoiceID = Val(objclscommRes.fnReturnField(strQuery))
            If intinvoiceID <> 0 Then
                FiesMsgBox.Show(" Cancellation invoice raised, cannot reinstate.", gstrMsgBoxCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYCritical)
                Exit Sub
            End If
            ' Answering No skips only the update. The status reread and row repaint below still
            ' run, and they show the row as cancelled again.
            If FiesMsgBox.Show("Are you sure you want to Re-instate the cancelled booking..", gstrMsgBoxCaption, FiesMsgBox.CYButtons.CYYesNo, FiesMsgBox.CYIcon.CYCritical) = System.Windows.Forms.DialogResult.Yes Then
                Dim strRemarks As String
                ' The reinstatement note is appended to the existing internal remarks, for example
                ' "old text Reinstated on <now> by <user name>".
                strRemarks = objclscommRes.fnReturnField("select InternalRemarks from reservationheader where reservationid=" & intRid & "  and companyid=" & GintCompanyID)
                strRemarks = strRemarks & " Reinstated on " & Date.Now()
                Dim strUser As String
                strUser = objclscommRes.fnReturnField("select UserName from userheader where USERID=" & GintUserID & "  and companyid=" & GintCompanyID)
                strRemarks = strRemarks & " by " & strUser

                ' Clears the cancelled, request, confirm, print, check and invoice flags, sets
                ' only BookingReqBit, and puts the reservation back to 'Booking  Request'. Single
                ' quotes in the remarks are doubled so the SQL string literal stays intact.
                objclscommRes.fnUpdateSelectedRecord("Update reservationheader set cancelledbit=0 , " & _
                                              "  ResortRequestBit=0, ResortConfirmBit=0,RequestPrintBit=0, ConfirmPrintBit=0,ConfirmChk=0,RejectChk=0,  " & _
                                              " BookingReqBit=1,InvoiceChk=0 , CancellationInvoice=0 , " & _
                                              "ReservationStatus='Booking  Request',InternalRemarks='" & Replace(strRemarks, "'", "''") & "'" & _
                                              " Where companyid = " & GintCompanyID & " And reservationid = " & Val(intRid))

            End If
            cmdReInstate.Enabled = True


            Dim objrs As SqlClient.SqlDataReader
            ' The status shown is read back from the database rather than assumed. Like the other
            ' readers here, it is used with GetValue before any Read call.
            objrs = objclscommRes.fnReturnRecordset("select reservationstatus from  reservationheader where  companyid=" & GintCompanyID & " And reservationid = " & Val(intRid))
            Dim intindex As Integer
            Dim objImage, objImagerej As System.Drawing.Image
            ' The repaint goes to the last row in the selection, which is the same row whose id
            ' was taken above.
            intindex = ugMasterGrid.Selected.Rows(ugMasterGrid.Selected.Rows.Count - 1).Index
            ugMasterGrid.Rows(intindex).Cells(11).Value = objrs.GetValue(0)
            If objrs.GetValue(0) <> "Cancelled" Then

                ' Images load from the Confirm folder under the startup path. If a file is
                ' missing, FromFile throws and the catch shows the message after the update has
                ' already been done.
                objImage = System.Drawing.Image.FromFile(Application.StartupPath & "/Confirm/rrr.gif")
                ugMasterGrid.Rows(intindex).Cells(20).Appearance.ImageBackground = objImage
                ugMasterGrid.Rows(intindex).Appearance.ForeColor = System.Drawing.Color.Blue
                cmdReInstate.Enabled = False
                CmdDelete.Enabled = True
                cmdRemarks.Enabled = True

            Else
                objImagerej = System.Drawing.Image.FromFile(Application.StartupPath & "/Confirm/can.gif")
                ugMasterGrid.Rows(intindex).Cells(20).Appearance.ImageBackground = objImagerej
                ugMasterGrid.Rows(intindex).Appearance.ForeColor = System.Drawing.Color.Red

            End If
            objrs.Close()
        Catch ex As Exception
            FiesMsgBox.Show(ex.Message, gstrMsgBoxCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYCritical)
        End Try

    End Sub

    ''' <summary>
    ''' Logs the attempt first, so it is recorded even when the rights check refuses.
    ''' </summary>
    Private Sub cmdReInstate_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReInstate.Click
        Dim InrowReservationid As Integer ' Restrict rights to other users
        objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, ClsCommonDB.Activity.ReInstante, Me, "None", "None")
        ' When the company's BlockResEditing setting is on, only the reservation's creator may
        ' reinstate, unless the user holds a special right for interface 1838 whose value is
        ' neither "N" nor empty.
        blnBlockEditReservation = objclscommRes.fnReturnField("select BlockResEditing from settings where companyid= " & GintCompanyID)
        If blnBlockEditReservation Then
            ' Despite its name, InrowReservationid holds the CreatedUser value, which is compared
            ' with the current user id. The check uses the active row, while frm_Reinstate acts on
            ' the last selected row.
            InrowReservationid = objclscommRes.fnReturnField("select CreatedUser from reservationheader where reservationid=" & Val(ugMasterGrid.ActiveRow.Cells(0).Value) & " and companyid=" & GintCompanyID)
            If InrowReservationid <> GintUserID Then
                strEditRight = objclscommRes.fnReturnField("select functionrights from specialrights where companyid=" & GintCompanyID & " and userid= " & GintUserID & " and interfaceid=1838")
                If strEditRight = "N" Or strEditRight = "" Then
                    ' Column 18 holds the creating user's name.
                    FiesMsgBox.Show("This reservation has been created by the user " & ugMasterGrid.ActiveRow.Cells(18).Value & "." & "You don't have the right do this Process.Please contact administrator.", gstrMsgBoxCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYCritical)
                    Exit Sub
                End If
            End If
        End If

        frm_Reinstate()
    End Sub
#End Region

End Class
