' Prepares the reservation details form when it opens and handles focus, key and option events on
' its booking controls. The Load handler resets the running totals, builds the empty pax and
' master grids, and fills the payment, tour operator and resort lists for the current company. It
' then branches on strAction: "N" starts a new booking, which in multiple-resort mode may be
' seeded from another reservation, and "E" loads an existing one through Edit_Records. Column
' widths and hidden columns are applied only at the end by fillall and fillPax, because they index
' grid columns by position once the grids have their tables. Most focus handlers write a hint to
' the second status bar panel unless strAction is "V", and the matching Leave handlers blank it.
Partial Friend Class frmReservationDetails
	Inherits System.Windows.Forms.Form

	Private Sub frmReservationDetails_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim rsTemp As SqlClient.SqlDataReader
		Dim StrSQL As String
		Try
			' The pax, child and infant totals start at zero before any booking rows are loaded.
			dblTotalPax = 0
			dblTotalChild = 0
			dblTotalInfant = 0
			keyprv = False
			lblCancelDate.Visible = False
			blnGrid = 0
			optionFlag = False

			fillcombo()
			supp()
			fecility()


			Intialise_Variabless()
			' optchechkd builds both grids' tables here, so the grids already have their columns
			' when Edit_Records, fillall and fillPax run further down and index them by position.
			optchechkd()
			' These are the status defaults for a new booking; they are set before Edit_Records
			' runs for an edit.
			cboStatus.Text = "Confirm"
			cboToStatus.Text = "Confirm"
			cboResortStatus.Text = "Confirm"

			' The caption gets the product date in day/month/year form, and the same date becomes
			' the form's system date.
			Me.Text = Me.Text & " - " & Format(dtmProductDateR, "dd/MM/yyyy")
			dtpSystemDate = dtmProductDateR

			' Only payment modes for the current company are listed, ordered by name.
			objclscommRes.PopulateComboMultipleTable(cboPayment, "select DISTINCT ModeId, PaymentMode  from PaymentMode  where CompanyID=" & GintCompanyID & " order by PaymentMode")

			If strAction = "E" Then
				' AND binds tighter than OR, so the reservation's current tour operator is listed
				' even if it has stopped sales or fails the other conditions. This keeps an edited
				' booking's operator selectable. Opened from search (blsearch) no booking list is
				' open, so the operator is read from the booking, as the list does before opening.
				Dim lngSearchToid As Long
				' Only the search path reads the operator id with its own query; otherwise it
				' comes from the open booking list's touroperatorid.
				If blsearch Then
					' The second constructor argument is the connection, and ExecuteScalar needs
					' it to be open already.
					Dim cmdToid As New SqlClient.SqlCommand("Select toid from reservationheader where companyId=@CompanyID and reservationid=@ReservationID", objclscommRes.ConString)
					cmdToid.Parameters.AddWithValue("@CompanyID", GintCompanyID)
					cmdToid.Parameters.AddWithValue("@ReservationID", jrid)
					' If no row matches, ExecuteScalar returns Nothing, which & "" turns into an
					' empty string and Val turns into 0.
					lngSearchToid = Val(cmdToid.ExecuteScalar() & "")
				End If
				objclscommRes.PopulateComboMultipleTable(cmbTOName, "SELECT DISTINCT TOID, TOName FROM   TourOperator  WHERE     (CompanyID = " & GintCompanyID & " ) AND (TOID > 0)AND StopSales=0 OR TOID=" & If(blsearch, lngSearchToid, objfrmreservationgrid.touroperatorid) & " order by  TOName")
			Else
				' New bookings list only operators with a positive id and StopSales=0, with no
				' exception for any current operator.
				objclscommRes.PopulateComboMultipleTable(cmbTOName, "SELECT DISTINCT TOID, TOName FROM   TourOperator  WHERE     (CompanyID = " & GintCompanyID & " ) AND (TOID > 0) AND (StopSales=0) order by  TOName")
			End If

			' Blocked resorts (BlockResort not 0) are left out of the resort list.
			objclscommRes.PopulateComboMultipleTable(cmbResortName, "SELECT  DISTINCT ResortID, Name FROM         Resort WHERE     (CompanyID = " & GintCompanyID & ")AND (BlockResort=0) order by Name")

			StrUserName = objclscommRes.fnReturnField("select UserName from  UserHeader where  UserId=" & GintUserID & " and CompanyId=" & GintCompanyID)
			StatusBar1.Panels(0).Text = StrUserName

			' In multiple-resort mode the operator combo is disabled; otherwise the operator and
			' resort controls are shown and client handling is hidden.
			If blnMresort = True Then
				cmbTOName.Enabled = False
			Else
				' Errors while switching visibility are swallowed, so Load carries on.
				Try
					cboClienthandling.Visible = False
					cmbResortName.Visible = True
					lblTo.Visible = True
					lblResort.Visible = True
					cmbTOName.Visible = True
				Catch ex As Exception
				End Try
			End If

			' Failures in these two calls are ignored and the rest of Load still runs.
			Try
				Intialise_Variables()
				Load_SpecialRequest()
			Catch ex As Exception
			End Try

			lstAt.Items.Clear()
			lstDt.Items.Clear()
			' The arrival and departure lists offer the resort name in hotel mode and the company
			' name otherwise, each followed by "None".
			If blnHotel = True Then
                StrSQL = " Select name from resort  where CompanyId=" & GintCompanyID
			Else
                StrSQL = "  Select CompanyName from company  where CompanyId=" & GintCompanyID
			End If

			rsTemp = objclscommRes.fnReturnRecordset(StrSQL)
			' GetValue reads the reader's current row, so this relies on fnReturnRecordset having
			' already moved to the first row.
			cmpname = CStr(rsTemp.GetValue(0))
			Call lstAt.Items.Add(rsTemp.GetValue(0))
			Call lstDt.Items.Add(rsTemp.GetValue(0))
			Call lstAt.Items.Add("None")
			Call lstDt.Items.Add("None")

			' intSp becomes 1 when the company setting SpecialRateOnly is true and 0 when it is
			' false; with no Settings row it keeps its earlier value.
			rsTemp = objclscommRes.fnReturnRecordset(" Select SpecialRateOnly from Settings where companyID=" & GintCompanyID)
			If rsTemp.HasRows Then
				If rsTemp.Item("SpecialRateOnly") Then
					intSp = 1
				Else
					intSp = 0
				End If
			End If

			' A new booking in multiple-resort mode looks up the reservation id for the parent
			' reservation number; single quotes are doubled so the number can sit inside the SQL
			' literal.
			If strAction = "N" AndAlso blnMresort = True Then
				If CStr(objfrmmultipleresort.ResevationPrexix) <> Nothing Then
					rsTemp = objclscommRes.fnReturnRecordset("select ReservationId  from reservationheader  where ReservationNo='" & Replace(CStr(objfrmmultipleresort.ResevationPrexix), "'", "''") & "'")
					' blsameresort picks Same_Records for that id; otherwise Fill_pax gets it
					' instead.
					If objfrmmultipleresort.blsameresort = True Then
						Same_Records(Val(rsTemp.GetValue(0)))
					Else
						Fill_pax(Val(rsTemp.GetValue(0)))
					End If
					lblRes.Text = objfrmmultipleresort.ResevationPrexix
				End If
			End If

			' For an edit, both branches set the form's reservation id to jrid before Edit_Records
			' loads that booking.
			If strAction = "E" Then
				intAccFlag = 1
				If blnMresort = True Then
					Me.intReservationid = jrid
				Else
					intReservationid = jrid
				End If
				Call Edit_Records(Me.intReservationid)
			End If

            If strAction = "N" Then
                ' In hotel mode a new booking with no resort chosen gets the resort combo
                ' disabled.
                dtpstatus.Value = dtmProductDateR
                If blnHotel = True AndAlso cmbResortName.Text = Nothing Then
                    cmbResortName.Enabled = False
                End If
            End If

			If strAction = "N" Then
				' The invoice boxes and their labels are cleared and hidden for a new booking.
				txtDepInvoice.Text = ""
				txtArrInvoice.Text = ""
				lblArrInvoice.Visible = False
				lbldepInvoice.Visible = False
				txtArrInvoice.Visible = False
				txtDepInvoice.Visible = False
			End If

			' Because this runs after Edit_Records, RID and ToId override any resort or operator
			' chosen earlier, and the resort stays locked.
			If Multi = True Then
				cmbResortName.SelectedValue = Me.RID
				cmbResortName.Enabled = False
				cmbTOName.SelectedValue = Me.ToId
			End If

			' Layout is applied last, after every step that binds or fills the grids.
			Call fillall()
			Call fillPax()
			blnFirst = False
			keyprv = False
            ' The edit-right check runs after all loading, so no earlier step can re-enable OK for
            ' a user without edit rights. From search no booking list is open: the hub's search
            ' opens the booking only for a user with the edit right (E) on reservations.
            If cmdOK.Enabled = True Then
                If Not blsearch AndAlso objfrmreservationgrid.blnEditRightUser = False Then cmdOK.Enabled = False
            End If

            ' The activity snapshot is taken after all loading, so GetOldValues reads the form as
            ' loaded rather than the defaults set above.
            objUserActivity.Init()
            objUserActivity.GetOldValues(Me)
        Catch ex As Exception
            ' Any error not caught inside Load is shown as a message, and the steps after the
            ' failing one are skipped.
            MsgBox(ex.Message)
        End Try
    End Sub

	Private Sub fillall()
		' Indexes match ugMasterGrid's column order: column 0 and columns 13 to 15 are hidden, and
		' 4 to 12 get fixed widths.
		ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
		ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Width = 65
		ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Width = 65
		ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Width = 65
		ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Width = 65
		ugMasterGrid.DisplayLayout.Bands(0).Columns(8).Width = 85
		ugMasterGrid.DisplayLayout.Bands(0).Columns(9).Width = 85
		ugMasterGrid.DisplayLayout.Bands(0).Columns(10).Width = 75
		ugMasterGrid.DisplayLayout.Bands(0).Columns(11).Width = 75
		ugMasterGrid.DisplayLayout.Bands(0).Columns(12).Width = 75
		ugMasterGrid.DisplayLayout.Bands(0).Columns(13).Hidden = True
		ugMasterGrid.DisplayLayout.Bands(0).Columns(14).Hidden = True
		ugMasterGrid.DisplayLayout.Bands(0).Columns(15).Hidden = True
	End Sub
	Private Sub fillPax()
		' Indexes follow the table from optchechkd: 0 Sharing is 50 wide and 1 Pax Name is 150, 10
		' TL is narrowed to 30, 21 Ticket is 100, and the id columns 12 to 20 are hidden.
		UgpaxDetails.DisplayLayout.Bands(0).Columns(0).Width = 50
		UgpaxDetails.DisplayLayout.Bands(0).Columns(1).Width = 150
		UgpaxDetails.DisplayLayout.Bands(0).Columns(2).Width = 75
		UgpaxDetails.DisplayLayout.Bands(0).Columns(3).Width = 100
		UgpaxDetails.DisplayLayout.Bands(0).Columns(4).Width = 100
		UgpaxDetails.DisplayLayout.Bands(0).Columns(5).Width = 100
		UgpaxDetails.DisplayLayout.Bands(0).Columns(6).Width = 100
		UgpaxDetails.DisplayLayout.Bands(0).Columns(7).Width = 100
		UgpaxDetails.DisplayLayout.Bands(0).Columns(8).Width = 100
		UgpaxDetails.DisplayLayout.Bands(0).Columns(9).Width = 100
		UgpaxDetails.DisplayLayout.Bands(0).Columns(21).Width = 100
		UgpaxDetails.DisplayLayout.Bands(0).Columns(11).Width = 100
		UgpaxDetails.DisplayLayout.Bands(0).Columns(10).Width = 30
		UgpaxDetails.DisplayLayout.Bands(0).Columns(12).Hidden = True
		UgpaxDetails.DisplayLayout.Bands(0).Columns(13).Hidden = True
		UgpaxDetails.DisplayLayout.Bands(0).Columns(14).Hidden = True
		UgpaxDetails.DisplayLayout.Bands(0).Columns(15).Hidden = True
		UgpaxDetails.DisplayLayout.Bands(0).Columns(16).Hidden = True
		UgpaxDetails.DisplayLayout.Bands(0).Columns(17).Hidden = True
		UgpaxDetails.DisplayLayout.Bands(0).Columns(18).Hidden = True
		UgpaxDetails.DisplayLayout.Bands(0).Columns(19).Hidden = True
		UgpaxDetails.DisplayLayout.Bands(0).Columns(20).Hidden = True

        UgpaxDetails.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.None 'This will avoid the autofit.
	End Sub
	Private Sub lstAt_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles lstAt.KeyPress
        ' Enter (code 13) becomes a Tab, so focus moves to the next control.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            eventArgs.Handled = True ' Enter's key press would drop the pick in the list under Mono.
        End If
        ' The character is written back unchanged, and a zero code is marked handled so it is
        ' dropped.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
	End Sub

    Private Sub lstDt_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles lstDt.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Enter in the departure list selects the first tab and activates the first supplement
        ' row.
        If KeyAscii = 13 Then
            UltraTabControl2.Tabs(0).Selected = True
            UltraSupplmtts.Focus()
            UltraSupplmtts.Rows(0).Activated = True
            eventArgs.Handled = True ' Enter's key press would drop the pick in the list under Mono.
        End If
    End Sub
	Private Sub meWaitDate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
meWaitDate.TextChanged
		' The tooltip repeats the box text so the full wait date can be read on hover.
		ToolTip1.SetToolTip(meWaitDate, meWaitDate.Text)
	End Sub

	Private Sub meWaitDate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles meWaitDate.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			' Enter moves focus on only when the text parses as a date, so an invalid entry keeps
			' focus here.
			If IsDate(meWaitDate.Text) = True Then System.Windows.Forms.SendKeys.Send("{Tab}")
		End If
	End Sub

    Private Sub meWaitDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles meWaitDate.Leave
        If IsDate(meWaitDate.Text) = True Then
            ' The entered date is compared with the arrival date in cell 8 of the first
            ' master-grid row of objfrmReservationDetails1. If it is later, the message depends on
            ' the option: wait list or booking. With neither checked nothing is shown, and focus
            ' is not held.
            If meWaitDate.Text > CDate(objfrmReservationDetails1.ugMasterGrid.Rows(0).Cells(8).Value.ToString) Then
                If optWaitList.Checked = True Then
                    Call FiesMessageBox.FiesMsgBox.Show(" WaitList date should be less than arrival Date.", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                    meWaitDate.Enabled = True
                    meWaitDate.Focus()
                ElseIf optBooking.Checked = True Then
                    Call FiesMessageBox.FiesMsgBox.Show("Request date should be less than arrival Date.", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                    meWaitDate.Enabled = True
                    meWaitDate.Focus()
                End If
            End If
        End If
    End Sub
	Private Sub mfgPAXDetails_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' The operator is checked before the resort, and the pax hint appears only when both
		' checks pass and the form is not in view mode.
		If IsNothing(cmbTOName.Text) = True Then
			Call FiesMessageBox.FiesMsgBox.Show(" Select the T/O and press Enter........", gstrMsgBoxCaption)
			cmbTOName.Enabled = True
			cmbTOName.Focus()

		ElseIf IsNothing(cmbResortName.Text) = True Then
			Call FiesMessageBox.FiesMsgBox.Show(" Select the Resort and press Enter........", gstrMsgBoxCaption)
			cmbResortName.Enabled = True
			cmbResortName.Focus()
		Else
			If strAction <> "V" Then StatusBar1.Panels(1).Text = "Space Bar/Double click  to Add or Edit Pax details........  "
		End If
	End Sub

	Public Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If MsgBox("Do you want to Delete this Row", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            Exit Sub
        End If
    End Sub

    Public Sub mnuDeletePAx_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Row removal is done entirely by Delete_Pax_Rows.
        Delete_Pax_Rows()
    End Sub

    Private Sub MSFFac_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' The facilities form is shown modally, so this form waits until it closes.
        Dim objfrmfac As New frmFaci
        objfrmfac.ShowDialog()
    End Sub
	Private Sub MSFFac_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If strAction <> "V" Then StatusBar1.Panels(1).Text = "Space Bar/Double click  to Add or Edit,Delete key to remove Facilities........  "
	End Sub
	Private Sub MSFFac_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		StatusBar1.Panels(1).Text = "  "
	End Sub


	Private Sub MSFReservationDetails_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' In view mode clicks are ignored; otherwise a missing operator is reported before a
		' missing resort, and focus moves to the first empty combo.
		If strAction = "V" Then
			Exit Sub
		End If
		If String.IsNullOrEmpty(cmbTOName.Text) = True Then
			MsgBox(" Select the T/O name....", MsgBoxStyle.Information)
			cmbTOName.Enabled = True
			cmbTOName.Focus()
		ElseIf String.IsNullOrEmpty(cmbResortName.Text) = True Then
			MsgBox(" Select the Resort name....", MsgBoxStyle.Information)
			cmbResortName.Enabled = True
			cmbResortName.Focus()
		End If
	End Sub
	Private Sub MSFReservationDetails_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		StatusBar1.Panels(1).Text = "  "
	End Sub
	Private Sub MSFSup_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim objfrmSupp As New frmSupp
		objfrmSupp.ShowDialog()
	End Sub
	Private Sub MSFSup_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		StatusBar1.Panels(1).Text = "  "
	End Sub
	Private Sub optAdvance_GotFocus()
		If strAction <> "V" Then StatusBar1.Panels(1).Text = " Select Mode of Payment  and press Enter......"
	End Sub
	Private Sub optAdvance_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)
		' Enter moves focus to the booking option and enables it; the direct and invoice handlers
		' below do the same.
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			optBooking.Enabled = True
			optBooking.Focus()
		End If
	End Sub
	Public Function Checknull(ByVal input As String) As String
		' The string is converted to a number for this comparison, so "0" or "0.00" returns the
		' literal Null while "12.5" returns "12.5"; text that is not a number makes the conversion
		' throw.
		If input = 0.0# Then
			Checknull = "Null"
		Else
			Checknull = input.ToString
		End If
	End Function
	Private Sub optBooking_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBooking.CheckedChanged
		' eventSender is read late-bound; checking Booking shows and enables the wait or request
		' date box, and unchecking hides it.
		If eventSender.Checked Then
            meWaitDate.Visible = True
            meWaitDate.Enabled = True
            meWaitDate.Visible = True

        Else
			meWaitDate.Visible = False
		End If
	End Sub
	Private Sub optBooking_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBooking.Enter
		' Entering the option always hides the date box; CheckedChanged shows it again only once
		' Booking is checked.
		meWaitDate.Visible = False
		If strAction <> "V" Then StatusBar1.Panels(1).Text = " Select Booking type  and press Enter......"
	End Sub
	Private Sub optBooking_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBooking.Leave
		StatusBar1.Panels(1).Text = "  "
	End Sub
	Private Sub optConfirm_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optConfirm.CheckedChanged
		' Choosing Confirm hides the wait date box.
		If eventSender.Checked Then
			meWaitDate.Visible = False
		End If
	End Sub
	Private Sub optConfirm_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optConfirm.Enter
		meWaitDate.Visible = False
		If strAction <> "V" Then StatusBar1.Panels(1).Text = " Select Booking type  and press Enter......"
	End Sub

	Private Sub optConfirm_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optConfirm.Leave
		StatusBar1.Panels(1).Text = "  "
	End Sub
	Private Sub optDirect_GotFocus()
		If strAction <> "V" Then StatusBar1.Panels(1).Text = " Select Mode of Payment  and press Enter......"
	End Sub
	Private Sub optDirect_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			optBooking.Enabled = True
			optBooking.Focus()
		End If
	End Sub
	Private Sub TxtArrResort_GotFocus()
		If strAction <> "V" Then StatusBar1.Panels(1).Text = "Select the Resort and press Enter.......... "
	End Sub
	Private Sub OptG_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptG.CheckedChanged
		' Checking group mode shows the group name and the TL columns, pax column 10 and master
		' column 16. Unchecking sets those TL cells to 0 on every row but leaves the columns and
		' name box visible.
		If OptG.Checked = True Then
			txtGroupName.Visible = True
			lblGN.Visible = True
			UgpaxDetails.DisplayLayout.Bands(0).Columns(10).Hidden = False
			ugMasterGrid.DisplayLayout.Bands(0).Columns(16).Hidden = False
			txtGroupName.Focus()
		Else
			Dim intCount As Integer
			For intCount = 0 To ugMasterGrid.Rows.Count - 1
				ugMasterGrid.Rows(intCount).Cells(16).Value = 0
			Next intCount
			For intCount = 0 To UgpaxDetails.Rows.Count - 1
				UgpaxDetails.Rows(intCount).Cells(10).Value = 0
			Next intCount
		End If
	End Sub
	''' <summary>
	''' Binds a new 15-column table to the master grid, replacing its data source; the columns are
	''' created unnamed and then named by position.
	''' </summary>
	Public Sub CreateGroupMaster()
		Dim dt As New DataTable
		dt.Clear()
		dt.Columns.Add()
		dt.Columns(0).ColumnName = "resid"
		dt.Columns.Add()
		dt.Columns(1).ColumnName = "Room Category"
		dt.Columns.Add()
		dt.Columns(2).ColumnName = "Room Type"
		dt.Columns.Add()
		dt.Columns(3).ColumnName = "Meal Plan"
		dt.Columns.Add()
		dt.Columns(4).ColumnName = "Rooms"
		dt.Columns.Add()
		dt.Columns(5).ColumnName = "Adults"
		dt.Columns.Add()
		dt.Columns(6).ColumnName = "Child"
		dt.Columns.Add()
		dt.Columns(7).ColumnName = "Infant"
		dt.Columns.Add()
		dt.Columns(8).ColumnName = "TL"
		dt.Columns.Add()
		dt.Columns(9).ColumnName = "Arr Date"
		dt.Columns.Add()
		dt.Columns(10).ColumnName = "Dept Date"
		dt.Columns.Add()
		dt.Columns(11).ColumnName = "B Nights"
		dt.Columns.Add()
		dt.Columns(12).ColumnName = "Free Nights"
		dt.Columns.Add()
		dt.Columns(13).ColumnName = "Extrax Child"
		dt.Columns.Add()
		dt.Columns(14).ColumnName = "Bed Nights"
		ugMasterGrid.DataSource = dt
        ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.None 'This will avoid the autofit.
    End Sub
	Private Sub OptG_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles OptG.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' Enter enables the group name box and moves focus into it.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			txtGroupName.Enabled = True
			txtGroupName.Focus()
		End If
	End Sub
	Private Sub optInvoice_GotFocus()
		If strAction <> "V" Then StatusBar1.Panels(1).Text = " Select Mode of Payment  and press Enter......"
	End Sub
	Private Sub optInvoice_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)
		' Enter goes to the booking option here too, the same as the advance and direct options.
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			optBooking.Enabled = True
			optBooking.Focus()
		End If
	End Sub
	Public Sub optchechkd()
        ' createGrid runs first, then a 22-column pax table is bound to UgpaxDetails. OptG uses
        ' column 10 TL, and fillPax hides the id columns 12 to 20 and sizes column 21 Ticket, so
        ' moving any column breaks those index-based calls.
        createGrid()
		Dim dt As New DataTable
		dt.Clear()
		dt.Columns.Add()
		dt.Columns(0).ColumnName = "Sharing"
		dt.Columns.Add()
		dt.Columns(1).ColumnName = "Pax Name"
		dt.Columns.Add()
		dt.Columns(2).ColumnName = "PersonType"
		dt.Columns.Add()
		dt.Columns(3).ColumnName = "Arr Flight"
		dt.Columns.Add()
		dt.Columns(4).ColumnName = "Dep Flight"
		dt.Columns.Add()
		dt.Columns(5).ColumnName = "Arr Transfer"
		dt.Columns.Add()
		dt.Columns(6).ColumnName = "Dep Transfer"
		dt.Columns.Add()
		dt.Columns(7).ColumnName = "Nationality"
		dt.Columns.Add()
		dt.Columns(8).ColumnName = "Arr Resort"
		dt.Columns.Add()
		dt.Columns(9).ColumnName = "Dep Resort"
		dt.Columns.Add()
		dt.Columns(10).ColumnName = "TL"
		dt.Columns.Add()
		dt.Columns(11).ColumnName = "Remarks"
		dt.Columns.Add()
		dt.Columns(12).ColumnName = "AID"
		dt.Columns.Add()
		dt.Columns(13).ColumnName = "flightid"
		dt.Columns.Add()
		dt.Columns(14).ColumnName = "ArrTranfer1d"
		dt.Columns.Add()
		dt.Columns(15).ColumnName = "arrReortid"
		dt.Columns.Add()
		dt.Columns(16).ColumnName = "depflitid"
		dt.Columns.Add()
		dt.Columns(17).ColumnName = "contryid"
		dt.Columns.Add()
		dt.Columns(18).ColumnName = "DepTranferId"
		dt.Columns.Add()
		dt.Columns(19).ColumnName = "DepreortID"
		dt.Columns.Add()
		dt.Columns(20).ColumnName = "persontypeid"
        dt.Columns.Add()
        dt.Columns(21).ColumnName = "Ticket"
		UgpaxDetails.DataSource = dt

	End Sub


End Class
