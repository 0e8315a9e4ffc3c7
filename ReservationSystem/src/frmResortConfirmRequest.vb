' This form lets a user pick a resort or resort agent and narrow reservations by an arrival date
' range or a reservation number. It lists the matches, then prints a booking, cancellation,
' amendment or special-request report for the rows the user checks. Load_Lists builds its SQL from
' the current option buttons, combo and text boxes and fills lvwresDetails. cmdPrint_Click reads
' the reservation IDs of the checked rows from subitem cResid and turns them into a selection
' formula for the shared objReport. It then sets the report's formula fields and the ShowTO
' parameter, logs on and shows the report in a modal viewer. cmdGenReq1_Click marks the checked
' reservations with confirmprintbit and reloads the list.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CommonModule
Friend Class frmResortConfirmRequest
	Inherits System.Windows.Forms.Form
	'Enter Variable
	Private strSelectFormula As String
	''' <summary>
	''' Set back to False when Enter is pressed in the resort combo.
	''' </summary>
	Private blnCancelEvent As Boolean
	''' <summary>
	''' This flag and the next are set True once Load_Lists has filled the list, and set False when
	''' Enter is pressed in the departure or reservation number boxes.
	''' </summary>
	Private blnOptClick As Boolean
	Private blnConfirmClick As Boolean
	''' <summary>
	''' Extra WHERE fragments that Load_Lists builds from the request option and the dates. They are
	''' only appended when a resort or agent is chosen and no reservation number is given.
	''' </summary>
	Private strLDQry As String
	''' <summary>
	''' Set after the invalid-arrival-date message, so meArrival_KeyUp ignores exactly one following
	''' KeyUp, such as the one from the Enter key that closes the message box.
	''' </summary>
	Private blnmsg As Boolean
	''' <summary>
	''' Reused by SetParameters, which replaces both objects on every call.
	''' </summary>
	Private paraValue As New ParameterDiscreteValue
	Private currValue As New ParameterValues
	Private i As Short
	Private lngResortId As Integer
	Private Const crescode As Short = 4
	''' <summary>
	''' Subitem index of the reservation ID in a list row. Load_Lists fills the item text with the
	''' ID (0), then arrival (1), departure (2), pax count (3), resort code (4), TO code (5), pax
	''' name (6) and the ID again (7).
	''' </summary>
	Private Const cResid As Short = 7
	''' <summary>
	''' One report document is shared by cmdPrint_Click, SetParameters, LogonTOServer and
	''' LoadReport. It must be loaded from file before formulas, parameters or logon are applied to
	''' it.
	''' </summary>
	Private objReport As New ReportDocument
	Private Sub chkShowTo_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles chkShowTo.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		' Modifier keys sit above bit 16 of KeyData. Shift alone (&H10000) gives 1, Ctrl alone
		' gives 2, and Shift+Ctrl gives 3, so only a plain Shift+Enter moves focus backwards.
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If KeyCode = System.Windows.Forms.Keys.Enter Then
			If Shift = 1 Then
				System.Windows.Forms.SendKeys.Send("+{Tab}")
			Else
				System.Windows.Forms.SendKeys.Send("{Tab}")
			End If
		End If

	End Sub
	''' <summary>
	''' Needs objReport loaded with a parameter named strField. Each call gives that parameter
	''' exactly one discrete value, for example True or False for ShowTO.
	''' </summary>
	Public Sub SetParameters(ByVal value As Object, ByVal strField As String)

		' paraValue and currValue are form fields; each call starts them afresh, so only the given
		' value is applied to the named parameter.
		paraValue = New ParameterDiscreteValue
		currValue = New ParameterValues
		paraValue.Value = value
		currValue.Add(paraValue)
		objReport.DataDefinition.ParameterFields(strField).ApplyCurrentValues(currValue)

	End Sub
	Private Sub cmbResortName_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbResortName.SelectedIndexChanged

		' Clearing the selection also empties the list. Choosing any resort clears only the
		' reservation number and leaves the current rows until the next reload.
		If cmbResortName.SelectedIndex = -1 Then
			lvwresDetails.Items.Clear()
			txtResNo.Text = ""
		Else
			txtResNo.Text = ""
		End If

	End Sub
	Private Sub cmbResortName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbResortName.Enter

		' Selects the text already in the combo when it gets focus, so typing replaces it.
		cmbResortName.SelectionLength = Len(cmbResortName.Text)

	End Sub
	Private Sub cmbResortName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmbResortName.KeyPress

		' Converts the character to its code and back; a code of 0 marks the key as handled.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 13 Then
			blnCancelEvent = False
		End If

		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If


	End Sub
	Private Sub cmbResortName_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmbResortName.KeyUp


		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		' Any error in this handler is cleared and execution resumes at the next statement, so a
		' failed focus change does not interrupt typing.
		On Error GoTo error_Renamed
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			' Pressing Enter in the combo switches to reservation-number search.
			' optRes_CheckedChanged then disables the date boxes.
			optRes.Checked = True
			txtResNo.Enabled = True
			txtResNo.Focus()
		End If
		Exit Sub
error_Renamed:
		Err.Clear()
		Resume Next
	End Sub
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)


		Me.Close()

	End Sub
	''' <summary>
	''' Rebuilds lvwresDetails from the database. It chooses one of five queries depending on
	''' whether a resort or agent is selected, whether a reservation number is typed and whether
	''' agent mode is on. All of them join header, accommodation, first passenger, tour operator and
	''' resort for the current company, ordered by arrival date.
	''' </summary>
	Public Sub Load_Lists()
		Dim rsTemp, rsTemp1 As SqlClient.SqlDataReader
		Dim intTotal, intpax As Integer
		Dim lvwITem As ListViewItem
		Dim strQuery As String = Nothing

		lvwresDetails.Items.Clear()

		' With no valid arrival date, no valid departure date and no reservation number, the list
		' is left empty.
		If IsDate(meArrival.Text) = False And IsDate(meDeparture.Text) = False And txtResNo.Text = "" Then
			Exit Sub
		End If

		strLDQry = ""

		' Amend, cancel and special request all exclude cancelled reservations. Booking replaces
		' that fragment with a stricter one that also requires the reservation to be not
		' confirmed, not printed and not already requested. With no option checked, no status
		' filter is added.
		If OptAmend.Checked = True Or optCancel.Checked = True Or optSpecialRequest.Checked = True Then
			strLDQry = " and  rh.CancelledBit <>1  "
		End If

		If optBooking.Checked = True Then
			strLDQry = " and rh.CancelledBit <>1 and rh.resortconfirmbit = 0 and rh.RequestPrintbit <> 1 and rh.ResortRequestBit <> 1"
		End If

		' Both dates bound rad.arrdate, and they are sent as yyyy/MM/dd literals. For example,
		' arrival 01/03 and departure 10/03 select reservations arriving from the 1st to the 10th
		' of March, whatever their departure date.
		If IsDate(meArrival.Text) = True Then
			strLDQry = strLDQry & " and rad.arrdate>= '" & Format(CDate(meArrival.Text), "yyyy/MM/dd") & "'"
		End If
		If IsDate(meDeparture.Text) = True Then
			strLDQry = strLDQry & " and rad.arrdate<= '" & Format(CDate(meDeparture.Text), "yyyy/MM/dd") & "'"
		End If

		If cmbResortName.SelectedIndex > -1 Then
			' When a reservation number is given, the status and date filters in strLDQry are not
			' used. The number is matched together with the chosen agent or resort, and single
			' quotes in it are doubled for the SQL literal.
			If Trim(txtResNo.Text) <> "" Then

				If optResAgent.Checked = True Then
					' In agent mode the combo value is matched against the resort's Agentid.
					' Otherwise it is matched against the reservation's resortid.
					strQuery = "select distinct rh.ReservationID, ReservationNo, ReservationStatus, r.resortcode, rpd.PaxName, rad.arrDate , rad.depDate, t.tocode from reservationheader rh,  ReservationAccomodationDetails rad, ReservationPaxDetails rpd, touroperator t, Resort r" & " Where rh.companyid = rad.companyid" & " And rh.reservationid = rad.reservationid " & " and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1 " & " and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid " & " and rh.resortid = r.resortid " & " and rh.companyid = " & GintCompanyID & " and rh.reservationno = '" & Replace(Trim(txtResNo.Text), "'", "''") & "' and r.Agentid = " & cmbResortName.SelectedValue & " Order by rad.arrdate"
				Else
					strQuery = "select distinct rh.ReservationID, ReservationNo, ReservationStatus, r.resortcode, rpd.PaxName, rad.arrDate , rad.depDate, t.tocode from reservationheader rh,  ReservationAccomodationDetails rad, ReservationPaxDetails rpd, touroperator t, Resort r" & " Where rh.companyid = rad.companyid" & " And rh.reservationid = rad.reservationid " & " and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1 " & " and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid " & " and rh.resortid = r.resortid " & " and rh.companyid = " & GintCompanyID & " and rh.reservationno = '" & Replace(Trim(txtResNo.Text), "'", "''") & "' and rh.resortid = " & cmbResortName.SelectedValue & " Order by rad.arrdate"
				End If
			Else
				If optResAgent.Checked = True Then
					strQuery = "select distinct rh.ReservationID, ReservationNo, ReservationStatus, r.resortcode, rpd.PaxName, rad.arrDate , rad.depDate, t.tocode from reservationheader rh,  ReservationAccomodationDetails rad, ReservationPaxDetails rpd, touroperator t, Resort r" & " Where rh.companyid = rad.companyid" & " And rh.reservationid = rad.reservationid " & " and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1 " & " and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid and rh.resortid = r.resortid" & strLDQry & " and rh.companyid = " & GintCompanyID & " and r.Agentid = " & cmbResortName.SelectedValue & " Order by rad.arrdate"
				Else
					' This resort query adds rh.resortconfirmbit = 0 on its own, whichever request
					' option is checked.
					strQuery = "select distinct rh.ReservationID, ReservationNo, ReservationStatus, r.resortcode, rpd.PaxName, rad.arrDate , rad.depDate, t.tocode from reservationheader rh,  ReservationAccomodationDetails rad, ReservationPaxDetails rpd, touroperator t, Resort r" & " Where rh.companyid = rad.companyid" & " And rh.reservationid = rad.reservationid " & " and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1 " & " and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid and rh.resortid = r.resortid and rh.resortconfirmbit = 0 " & strLDQry & " and rh.companyid = " & GintCompanyID & " and r.resortid = " & cmbResortName.SelectedValue & " Order by rad.arrdate"
				End If
			End If
		Else
			' Without a resort or agent, a reservation number searches across every resort of the
			' company. If there is also no number, the user is prompted and the list stays empty.
			If Trim(txtResNo.Text) <> "" Then
				strQuery = "select distinct rh.ReservationID, ReservationNo, ReservationStatus, r.resortcode, rpd.PaxName, rad.arrDate , rad.depDate, t.tocode from reservationheader rh,  ReservationAccomodationDetails rad, ReservationPaxDetails rpd, touroperator t, Resort r" & " Where rh.companyid = rad.companyid" & " And rh.reservationid = rad.reservationid " & " and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1 " & " and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid " & " and rh.resortid = r.resortid " & " and rh.companyid = " & GintCompanyID & " and rh.reservationno = '" & Replace(Trim(txtResNo.Text), "'", "''") & "' Order by rad.arrdate"
			Else
				MsgBox(" Select the Resort / Agent ......", MsgBoxStyle.Information, GStrMsgBoxCaption)
				fraResort.Visible = True
                cmbResortName.Enabled = True
				cmbResortName.Focus()
				Exit Sub
			End If
		End If

		' The loop below reads the current row before it ever calls Read, so it relies on this
		' reader arriving already positioned on its first row.
		rsTemp = objclscommRes2.fnReturnRecordset(strQuery)
		intpax = 0
		Try
			' Any exception in the body, including a read with no current row, leaves through the
			' outer Catch. The rows added before the failure are kept.
			Do

				' Counts all passengers of the reservation in a separate query. GetValue(0) is
				' read straight away, with no Read call first.
				rsTemp1 = objclscommRes.fnReturnRecordset("select count(*)  as pp from Reservationpaxdetails where companyid = " & GintCompanyID & " and reservationid = " & Val(rsTemp("REservationid")))
	            intTotal = rsTemp1.GetValue(0)


				lvwITem = lvwresDetails.Items.Add(rsTemp("REservationid").ToString)
				' Each subitem has its own Try, so a failure in one column skips only that cell,
				' not the whole row.
				Try
	                lvwITem.SubItems.Add(Format(rsTemp.Item("arrDate"), "dd-MM-yyyy"))
				Catch ex As Exception
				End Try
				Try
	                lvwITem.SubItems.Add(Format(rsTemp.Item("depDate"), "dd-MM-yyyy"))
				Catch ex As Exception
				End Try
	            Try
	                lvwITem.SubItems.Add(intTotal.ToString)
	            Catch ex As Exception
	            End Try
				Try
					lvwITem.SubItems.Add(rsTemp.Item("resortcode").ToString)
				Catch ex As Exception
				End Try
				Try
					lvwITem.SubItems.Add(rsTemp.Item("tocode").ToString)
				Catch ex As Exception
				End Try
				Try
					' Shows the first passenger's name with the total pax count appended, for
					' example "Name---3".
					lvwITem.SubItems.Add(rsTemp.Item("PaxName").ToString & "---" & intTotal)
				Catch ex As Exception
				End Try
				Try
					lvwITem.SubItems.Add(rsTemp.Item("REservationid").ToString)
				Catch ex As Exception
				End Try
			Loop While rsTemp.Read
		Catch ex As Exception
		End Try

		intpax = 1
		' Subitem 4 holds the resort code. It is made visible only when listing by agent, where
		' rows can belong to different resorts.
		If optResAgent.Checked = True Then
			lvwresDetails.Columns(4).Width = 700
		Else
			lvwresDetails.Columns(4).Width = 0
		End If
		blnOptClick = True
		blnConfirmClick = True

		' Both buttons are enabled after every load that reaches here, even when no rows were
		' added.
		cmdGenReq1.Enabled = True
		cmdPreview.Enabled = True
	End Sub
	Private Sub frmResortConfirmRequest_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated

		' Runs every time the form is activated, including after the report dialog closes, and
		' refills the combo with resorts unless the agent option is checked.
		If Not optResAgent.Checked Then optResort_CheckedChanged(optResort, New System.EventArgs())

	End Sub
	''' <summary>
	''' On load the combo is filled with resorts, the default listing mode.
	''' </summary>
	Private Sub frmResortConfirmRequest_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


		optResort_Click()



	End Sub
	Private Sub optResort_Click()
		' Lists each resort of the company that has at least one reservation not yet
		' resort-confirmed and not cancelled. DISTINCT keeps one entry per resort, with the ID
		' first and the name second.
		objclscommRes.PopulateComboMultipleTable(cmbResortName, "SELECT DISTINCT Resort.ResortID, Resort.Name FROM Resort INNER JOIN         dbo.ReservationHeader ON Resort.CompanyID = ReservationHeader.CompanyID AND Resort.ResortID = dbo.ReservationHeader.ResortID WHERE     (ReservationHeader.ResortConfirmBit = 0) AND (dbo.ReservationHeader.CancelledBit = 0) AND (Resort.CompanyID = " & GintCompanyID & ")")
	End Sub
	Private Sub optResAgent_Click()
        ' Lists every agent linked to any reservation of the company, without the status filters
        ' used for resorts. The list is cleared because its rows were loaded for a resort ID.
        objclscommRes.PopulateComboMultipleTable(cmbResortName, "SELECT DISTINCT dbo.ResortAgent.AgentID, dbo.ResortAgent.Name FROm  dbo.ResortAgent INNER JOIN  dbo.ReservationHeader ON dbo.ResortAgent.CompanyID = dbo.ReservationHeader.CompanyID AND  dbo.ResortAgent.AgentID = dbo.ReservationHeader.ResortAgentID    WHERE(dbo.ResortAgent.CompanyID =" & GintCompanyID & ")")
		lvwresDetails.Items.Clear()
	End Sub
	Private Sub lvwresDetails_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles lvwresDetails.KeyDown


		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If KeyCode = System.Windows.Forms.Keys.Enter Then
			If Shift = 1 Then
				System.Windows.Forms.SendKeys.Send("+{TAB}")
			Else
				System.Windows.Forms.SendKeys.Send("{TAB}")
			End If
		End If


	End Sub
	Private Sub meArrival_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles meArrival.Enter

		meArrival.SelectionStart = 0
		meArrival.SelectionLength = Len(meArrival.Text)
		' Keeps the text as it was on entry, so the KeyUp handler can tell whether the date was
		' changed.
		meArrival.Tag = meArrival.Text

	End Sub
	Private Sub meArrival_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles meArrival.KeyUp


		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		' Swallows the one KeyUp that follows the invalid-date message, so the message does not
		' pop up again at once.
		If blnmsg = True Then
			blnmsg = False
			Exit Sub
		End If
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			If IsDate(meArrival.Text) = True Then
				' Tag is an Object, and with Option Strict Off this comparison is late-bound.
				' Load_List is called only when the text differs from its value on entry.
				If meArrival.Tag <> meArrival.Text Then
					Me.Load_List()
				End If
				System.Windows.Forms.SendKeys.Send("{Tab}")
            Else
				MsgBox(" Select a valid Arrival Date...", MsgBoxStyle.Information, GStrMsgBoxCaption)
				blnmsg = True
				meArrival.Enabled = True
				meArrival.Focus()
			End If
		End If


	End Sub
	Private Sub meDeparture_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles meDeparture.Enter


		meDeparture.SelectionStart = 0
		meDeparture.SelectionLength = Len(meDeparture.Text)
		meDeparture.Tag = meDeparture.Text

	End Sub
	Private Sub meDeparture_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles meDeparture.KeyDown


		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000


	End Sub
	Private Sub meDeparture_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles meDeparture.KeyUp

		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		' Unlike the arrival box, Enter here does not check the date. Load_List runs when the text
		' changed, then focus moves on.
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			blnOptClick = False
			blnConfirmClick = False
			If meDeparture.Tag <> meDeparture.Text Then
				Me.Load_List()
			End If
			System.Windows.Forms.SendKeys.Send("{TAB}")
		End If
	End Sub
    Private Sub OptAmen()
		' CheckedChanged fires on both check and uncheck, so this test makes the uncheck do
		' nothing. On check it shows the criteria frame, clears the comment and reloads only if a
		' resort or agent is selected.
		If OptAmend.Checked = True Then
			fraCriteria.Enabled = True
			fraCriteria.Visible = True
			txtComment.Text = (vbNullString)
			If cmbResortName.SelectedIndex > -1 Then
				Load_Lists()
			End If
		End If
    End Sub
    Private Sub OptAmend_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptAmend.CheckedChanged

        OptAmen()
	End Sub
	Private Sub OptAmend_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles OptAmend.KeyUp

		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If KeyCode = System.Windows.Forms.Keys.Enter Then
			System.Windows.Forms.SendKeys.Send("{Tab}")
		End If


	End Sub
	Private Sub optArrival_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optArrival.CheckedChanged

		' Switches to date search. The reservation number is cleared and disabled, so Load_Lists
		' takes its date-filtered branch.
		If eventSender.Checked Then
			txtResNo.Enabled = False
			txtResNo.Text = ""
			meArrival.Enabled = True
			meDeparture.Enabled = True
		End If

	End Sub
	Private Sub optArrival_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles optArrival.KeyPress


		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If


	End Sub
	Private Sub optBook()

		' Booking shows fraResort rather than fraCriteria. It clears the list first, so the list
		' stays empty when no resort or agent is selected.
		If optBooking.Checked = True Then
			fraResort.Enabled = True
			fraResort.Visible = True
			lvwresDetails.Items.Clear()
			txtComment.Text = (vbNullString)
			If cmbResortName.SelectedIndex > -1 Then
				Load_Lists()
			End If

		End If
	End Sub
    Private Sub optBooking_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBooking.CheckedChanged

        optBook()

	End Sub
	Public Sub Load_List()

	End Sub
	Private Sub cancel()
		' Same pattern as OptAmen, for the cancellation request.
		If optCancel.Checked = True Then
			fraCriteria.Enabled = True
			fraCriteria.Visible = True
			txtComment.Text = (vbNullString)
			If cmbResortName.SelectedIndex > -1 Then
				Load_Lists()
			End If
		End If
	End Sub
    Private Sub optCancel_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCancel.CheckedChanged

        cancel()


	End Sub
	Private Sub optCancel_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optCancel.KeyUp

		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		' Enter jumps straight to the reservation number box and enables it.
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			txtResNo.Enabled = True
			txtResNo.Focus()
			Exit Sub
		End If
	End Sub
	Private Sub optRes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRes.CheckedChanged

		' Switches to number search and disables both date boxes.
		If eventSender.Checked Then
			txtResNo.Enabled = True
			meArrival.Enabled = False
			meDeparture.Enabled = False
		End If

	End Sub
	Private Sub optRes_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles optRes.KeyPress

		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If


	End Sub
	Private Sub optRes_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optRes.KeyUp


		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If KeyCode = System.Windows.Forms.Keys.Enter Then
			If Shift = 1 Then
				System.Windows.Forms.SendKeys.Send("+{TAB}")
			Else
				System.Windows.Forms.SendKeys.Send("{TAB}")
			End If
		End If

	End Sub
	Private Sub optResAgent_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optResAgent.CheckedChanged

		' Runs on both check and uncheck. Each time it reloads the combo with agents and clears
		' the list.
		optResAgent_Click()

	End Sub
	Private Sub optResAgent_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optResAgent.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If KeyCode = System.Windows.Forms.Keys.Enter Then
			cmbResortName.Focus()
		End If


	End Sub
	Private Sub optResort_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optResort.CheckedChanged

		' Also runs on uncheck, and reloads resorts each time. frmResortConfirmRequest_Activated
		' calls it too.
		optResort_Click()

	End Sub
	Private Sub optResort_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optResort.KeyUp

		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		' Enter moves to the combo so a resort can be chosen next.
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			cmbResortName.Focus()
		End If

	End Sub
	Private Sub optSpecialRequest_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSpecialRequest.CheckedChanged

		' Same pattern as the other request options, here for a special request.
		If eventSender.Checked Then
			fraCriteria.Enabled = True
			fraCriteria.Visible = True
			txtComment.Text = (vbNullString)
			If cmbResortName.SelectedIndex > -1 Then
				Load_Lists()
			End If
		End If

	End Sub
	Private Sub optSpecialRequest_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optSpecialRequest.KeyUp


		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		If KeyCode = System.Windows.Forms.Keys.Enter Then
			txtResNo.Enabled = True
			txtResNo.Focus()
			Exit Sub
		End If


	End Sub
	Private Sub txtComment_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtComment.Enter

		txtComment.SelectionStart = 0
		txtComment.SelectionLength = Len(txtComment.Text)

	End Sub
	Private Sub txtComment_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtComment.KeyUp

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' A Static counter keeps its value between key presses. A single Enter stays in the box,
        ' and a second consecutive Enter moves focus on; any other key resets the count. Because
        ' the count is not reset after tabbing, a third Enter in a row also sends Tab.
        Static blnkeyup As Short

        If KeyCode = System.Windows.Forms.Keys.Enter Then
            blnkeyup = blnkeyup + 1
            If Shift = 1 Then
                ' Shift+Enter resets the count and moves focus back at once.
                blnkeyup = 0
                System.Windows.Forms.SendKeys.Send("+{Tab}")
            ElseIf blnkeyup > 1 Then
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End If
        Else
            blnkeyup = 0
        End If

	End Sub
	Private Sub cmdClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

		' Records a CLOSE activity for this interface before the form closes.
		objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, ClsCommonDB.Activity.CLOSE, Me, "None", "None")
		Me.Close()
	End Sub
	''' <summary>
	''' Inserts one REservationAmendments row per checked list row. The same trimmed comment goes
	''' into both the resort and the TO detail, both statuses are set to "Request", and the request
	''' date is dtmProductDateR. cmdPrint_Click calls it before each amendment print, so every print
	''' adds new rows.
	''' </summary>
	Public Sub Store_AmendMents()
		Dim InsertStr, strresstatus As String
		Dim lamendid As Integer


		' Uses the form-level counter i, which cmdPrint_Click also uses for its loop after this
		' returns.
		For i = 0 To lvwresDetails.Items.Count - 1

			If lvwresDetails.Items(i).Checked = True Then

				' The next AmendID is taken per company, so IDs run separately for each company.
				lamendid = objclscommRes.fnGetNextMaxNo("REservationAmendments", "AmendID", "companyid = " & GintCompanyID)
				strresstatus = "Request"

				' The reservation ID comes from subitem cResid (7), and single quotes in the
				' comment are doubled for the SQL literal.
				Call objclscommRes.fnInsertRecord("insert into  REservationAmendments" & "(companyid,AmendID,REservationid,ResortAmendmentdetail,TOAmendmentdetail," & "ResortStatus,TOStatus,UserID,RequestDate)" & " values (" & GintCompanyID & " ," & lamendid & "," & Val(lvwresDetails.Items(i).SubItems(cResid).Text) & ", '" & Replace(Trim(txtComment.Text), "'", "''") & "' ,'" & Replace(Trim(txtComment.Text), "'", "''") & "', '" & strresstatus & "','" & strresstatus & "','" & GintUserID & "','" & Format(dtmProductDateR, "yyyy/MM/dd") & "')")

			End If

		Next
    End Sub
#Region "Reports"
	Public Sub LogonTOServer()

		Dim strConnect As String
		Dim CrValue As ConnectionInfo
		Dim CrTable As Table
		Dim conn As New SqlClient.SqlConnection

		' The connection is used only for its database name.
		conn = objclscommRes.ConString()

		' Logs the report on with the stored reservation credentials, using "reservation" as the
		' server argument. It also sets the first data source connection, so objReport must
		' already be loaded.
		objReport.SetDatabaseLogon(resuserid, respassword, conn.Database, "reservation")
		objReport.DataSourceConnections.Item(0).SetLogon(resuserid, respassword)

	End Sub
    Public Sub LoadReport()

        ' ShowDialog blocks until the viewer closes. Closing it reactivates this form, which
        ' triggers the Activated handler.
        Dim frmTmpReport As New frmReportVoucher()
        frmTmpReport.CrystalReportViewer1.ReportSource = objReport
        frmTmpReport.ShowDialog()

    End Sub
#End Region
	''' <summary>
	''' The order of steps matters here. It stores amendments, collects the checked IDs, loads the
	''' report, sets formulas and the ShowTO parameter, applies the selection formula, logs on,
	''' shows the report and finally records the preview.
	''' </summary>
	Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
		' Any failure while building the report is shown in a message.
		Try

			Dim strAddress1, strAddress2, strAddress3, strCompany, strResno, strUsername As String
			Dim strcheck As Short
			Dim rsTemp As SqlClient.SqlDataReader


            strSelectFormula = ""

			If OptAmend.Checked = True Then
				' Amendment rows are written before the selection is checked. With nothing
				' checked, Store_AmendMents inserts nothing.
				Store_AmendMents()
			End If

			For i = 0 To lvwresDetails.Items.Count - 1
				If lvwresDetails.Items(i).Checked = True Then
					' Builds a list such as "12 , 15 , " from subitem cResid of each checked row.
					strResno = strResno & lvwresDetails.Items(i).SubItems(cResid).Text & " , "
					strcheck = 1
				End If
			Next

			' InStrRev finds where the last " , " starts, and Left keeps everything before its
			' comma. For "12 , 15 , ", InStrRev gives 8 and the result is "12 , 15 ". With nothing
			' checked, InStrRev returns 0 and the result is "".
			strResno = LTrim(Microsoft.VisualBasic.Left(strResno, InStrRev(strResno, " , ")))


            ' The report file is loaded from the reports folder next to the application, before
            ' the empty-selection check.
            objReport.Load(My.Application.Info.DirectoryPath & "\reports\rptResortRequest.rpt")


			If strResno = "" Then
                MsgBox("Select reservation(s)", MsgBoxStyle.Information, GStrMsgBoxCaption)
                Exit Sub
			End If

			' Produces a Crystal formula such as {vwResortReq.ReservationID} in [ 12 , 15  ] and
			' {vwResortReq.CompanyID} =1.
			strSelectFormula = "{vwResortReq.ReservationID} in [ " & strResno & " ] and {vwResortReq.CompanyID} =" & GintCompanyID


			If strSelectFormula = "" Then
				MsgBox("Select reservation(s)", MsgBoxStyle.Information, GStrMsgBoxCaption)
				Exit Sub
			End If

			' The current user's name is printed on the report, and is read only if the query
			' returned rows.
			rsTemp = objclscommRes.fnReturnRecordset("Select username from userheader where userid = " & GintUserID)

			If rsTemp.HasRows Then
				strUsername = rsTemp.GetValue(0)
			End If

			rsTemp = objclscommRes.fnReturnRecordset("select companyname, companyaddress1,companyaddress2,companyaddress3 from company where companyid = " & GintCompanyID)

			If rsTemp.HasRows Then
				' The company name is printed in upper case, with its three address lines.
				strCompany = UCase(rsTemp.GetValue(0))
				strAddress1 = rsTemp.GetValue(1)
				strAddress2 = rsTemp.GetValue(2)
				strAddress3 = rsTemp.GetValue(3)
			End If

			' Each request option sets the heading, a fixed details line and, when the comment is
			' not blank, a message. Line breaks in the comment become spaces and single quotes are
			' doubled, because each formula is a single-quoted Crystal string literal. A blank
			' comment leaves Message as stored in the report file.
			If optBooking.Checked Then
				objReport.DataDefinition.FormulaFields("ReportHeading").Text = "'* Booking  Request * '"
				objReport.DataDefinition.FormulaFields("Details").Text = "' Please book the following reservation(s). Kindly confirm urgently.'"
				If Trim(Replace(txtComment.Text, vbCrLf, Space(1))) <> "" Then
					objReport.DataDefinition.FormulaFields("Message").Text = "'" & Replace(Replace(txtComment.Text, vbCrLf, Space(1)), "'", "''") & "'"
				End If
			End If
			If optCancel.Checked Then
				objReport.DataDefinition.FormulaFields("ReportHeading").Text = "'*  Booking Cancellation * '"
				objReport.DataDefinition.FormulaFields("Details").Text = "' Please cancel the following reservation(s) .'"
				If Trim(Replace(txtComment.Text, vbCrLf, Space(1))) <> "" Then
					objReport.DataDefinition.FormulaFields("Message").Text = "'" & Replace(Replace(txtComment.Text, vbCrLf, Space(1)), "'", "''") & "'"
				End If
			End If
			If OptAmend.Checked Then
                objReport.DataDefinition.FormulaFields("ReportHeading").Text = "'* Booking  Amendments * '"
                objReport.DataDefinition.FormulaFields("Details").Text = "' Please amend the following reservation(s) .'"
                If Trim(Replace(txtComment.Text, vbCrLf, Space(1))) <> "" Then
                    objReport.DataDefinition.FormulaFields("Message").Text = "'Amendment: " & Replace(Replace(txtComment.Text, vbCrLf, Space(1)), "'", "''") & "'"
                End If
			End If
			If optSpecialRequest.Checked Then
                objReport.DataDefinition.FormulaFields("ReportHeading").Text = "'* Booking  Special Request *'"
                objReport.DataDefinition.FormulaFields("Details").Text = "'Please provide the following srevices'"
                If Trim(Replace(txtComment.Text, vbCrLf, Space(1))) <> "" Then
                    objReport.DataDefinition.FormulaFields("Message").Text = "'Special Request: " & Replace(Replace(txtComment.Text, vbCrLf, Space(1)), "'", "''") & "'"
                End If
			End If
            ' The same quoting is applied to the address, company and user values.
            objReport.DataDefinition.FormulaFields("Address1").Text = "'" & Replace(strAddress1, "'", "''") & "'"
            objReport.DataDefinition.FormulaFields("Address2").Text = "'" & Replace(strAddress2, "'", "''") & "'"
            objReport.DataDefinition.FormulaFields("Address3").Text = "'" & Replace(strAddress3, "'", "''") & "'"
            objReport.DataDefinition.FormulaFields("Company").Text = "'" & Replace(strCompany, "'", "''") & "'"
            objReport.DataDefinition.FormulaFields("Username").Text = "'" & Replace(strUsername, "'", "''") & "'"

			' The ShowTO report parameter follows the check box.
			If chkShowTo.Checked = True Then
				Call SetParameters(True, "ShowTO")
			Else
				Call SetParameters(False, "ShowTO")
			End If

			' These later assignments overwrite the headings set above, so these strings are the
			' ones that print.
			If optBooking.Checked Then
				objReport.DataDefinition.FormulaFields("ReportHeading").Text = "'* Booking  Request * '"
			End If

			If optCancel.Checked Then
				objReport.DataDefinition.FormulaFields("ReportHeading").Text = " '* Booking Cancellation* '"
			End If
			If OptAmend.Checked Then
				objReport.DataDefinition.FormulaFields("ReportHeading").Text = " '* Booking  Amendments * '"
			End If
			If optSpecialRequest.Checked Then
				objReport.DataDefinition.FormulaFields("ReportHeading").Text = " '* Special Request *'"
			End If
			' Limits the report to the checked reservations of the current company.
			objReport.RecordSelectionFormula = strSelectFormula

			LogonTOServer()

			LoadReport()
			objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, ClsCommonDB.Activity.PREVIEW, Me, "None", "None")

		Catch ex As Exception
			' Any failure while loading, setting or showing the report is reported here, and
			' nothing is logged.
			MsgBox(ex.Message, MsgBoxStyle.Critical, GStrMsgBoxCaption)
		End Try
	End Sub

	Private Sub cmdGenReq1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenReq1.Click
		Dim i As Integer
		Dim strcheck As String
		' Uses a local i, so the form-level counter is not touched.
		For i = 0 To lvwresDetails.Items.Count - 1
			If lvwresDetails.Items(i).Checked = True Then
				' Builds "12 , 15 , ", and Left then drops the last three characters, giving "12 ,
				' 15" for the IN list. Val turns any non-numeric text into 0.
				strcheck = strcheck & Val(lvwresDetails.Items(i).SubItems(cResid).Text) & " , "
			End If
		Next
		If strcheck <> "" Then
			' Sets confirmprintbit on every checked reservation, then reloads the list so it
			' reflects the current filters.
			objclscommRes.fnUpdateSelectedRecord("Update reservationheader set confirmprintbit =1 where companyid = " & GintCompanyID & " and reservationid in ( " & Microsoft.VisualBasic.Left(strcheck, Len(strcheck) - 3) & ")")
			Load_Lists()
		End If
	End Sub
    Private Sub txtResNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtResNo.KeyPress
        ' Asc of the key character equals Keys.Enter (13) only for the Enter key.
        If Asc(e.KeyChar) = Keys.Enter Then
            If Trim(txtResNo.Text) <> "" Then
                blnOptClick = False
                blnConfirmClick = False
                ' Re-runs the handler of the checked option; these handlers reload only when a
                ' resort or agent is selected. Load_Lists then runs again in every case, including
                ' a number search with no selection.
                If optBooking.Checked = True Then
                    optBook()
                End If

                If OptAmend.Checked = True Then
                    OptAmen()
                End If
                If optCancel.Checked = True Then
                    cancel()
                End If
                Load_Lists()
                txtComment.Focus()
            Else
                ' An empty number switches back to arrival-date search and puts focus on the
                ' arrival date.
                optArrival.Checked = True
                meArrival.Enabled = True
                meArrival.Focus()
                Exit Sub
            End If

            ' In amendment mode the comment box is enabled and focused, so the amendment text can
            ' be typed before printing.
            If OptAmend.Checked = True Then
                txtComment.Enabled = True
                txtComment.Focus()
                Exit Sub
            End If
        End If
    End Sub



    Private Sub txtResNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResNo.TextChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_Lists()
    End Sub

    Private Sub lvwresDetails_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwresDetails.SelectedIndexChanged

    End Sub
End Class
