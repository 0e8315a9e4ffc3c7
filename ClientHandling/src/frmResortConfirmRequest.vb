' Finds client-handling reservations for a resort, either by handling number or by an arrival-date
' window, lets the user tick some of them, and prints a booking, cancellation, amendment or
' special-request letter for them. Form load fills the resort combo. The option buttons switch
' between number entry and date entry, and Enter in those boxes calls Load_List, which builds a
' SQL filter and fills lstResvDetails with one row per detail, keeping ClientHeaderID in the
' second column. cmdprint_Click turns the ticked ids into a Crystal Reports record selection
' formula, sets the heading, company, user and comment formulas, logs on, and shows the report
' modally through LoadReport. Most handlers send exceptions to the event log, show the error and
' close the form.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmResortConfirmRequest
	Inherits System.Windows.Forms.Form
	'=================================================================
	'   Screen Name :   Resort Confirm Request
	'================================================================

	Dim blnCancelEvent As Boolean

	Dim blnOptClick As Boolean
	Dim blnConfirmClick As Boolean
	''' <summary>
	''' Extra WHERE conditions that Load_List appends to every query: always the not-cancelled test,
	''' plus arrival-date bounds when the date boxes hold valid dates.
	''' </summary>
	Dim strLDQry As String
	''' <summary>
	''' Resort id recorded when the combo gains focus and at each reload; SelectedIndexChanged
	''' compares the new choice against it.
	''' </summary>
	Dim intResortId As Short
	''' <summary>
	''' Reader shared by the calls to Load_List; that method's Finally block closes it at the end of
	''' each call.
	''' </summary>
	Dim dr As SqlClient.SqlDataReader
	''' <summary>
	''' False while Load fills the combo, so the selection events raised by binding do not start a
	''' search; set true once the combo is filled.
	''' </summary>
	Dim Blnfirst As Boolean
    Dim objLog As New VelraLia.WriteEventLog
    ''' <summary>
    ''' Last item added by Load_List; it is used only to attach the ClientHeaderID sub-item to that
    ''' item.
    ''' </summary>
    Dim lstitem As System.Windows.Forms.ListViewItem

    ''' <summary>
    ''' The report document lives as long as the form and is loaded again from the template on each
    ''' print. paraValue and currValue are used only by SetParameters; because they are form-level,
    ''' values added by earlier calls stay in currValue.
    ''' </summary>
    Private objReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument(), paraValue As New CrystalDecisions.Shared.ParameterDiscreteValue(), currValue As New CrystalDecisions.Shared.ParameterValues()
    ''' <summary>
    ''' Company name and address lines, filled by cmdprint_Click from the company table; of these,
    ''' only strCompany feeds a report formula in the shown code.
    ''' </summary>
    Dim strCompany As String
    Dim strAddress1 As String
    Dim strAddress2 As String
    Dim strAddress3 As String

    Private Sub cmbResortName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbResortName.KeyPress
        Try
            ' Hands the key to the shared helper that turns Enter into moving to the next control.
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmbResortName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbResortName.TextChanged
        Try
            ' Typed text that matches no item leaves SelectedIndex at -1. The rows and handling
            ' number are then cleared, so rows for the former resort cannot stay ticked.
            If cmbResortName.SelectedIndex = -1 Then
                lstResvDetails.Items.Clear()
                txtResNo.Text = ""
                Exit Sub
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub cmbResortName_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbResortName.SelectedIndexChanged
        Try
            ' Blnfirst is false only while Load binds the combo, so the selection changes raised
            ' by filling it are ignored here.
            If Blnfirst = True Then
                If cmbResortName.SelectedIndex = -1 Then
                    lstResvDetails.Items.Clear()
                    txtResNo.Text = ""
                    Exit Sub
                End If
                ' The reload is skipped when the newly selected resort equals the one recorded in
                ' intResortId when the combo gained focus or at the last reload. Re-picking the same
                ' resort therefore keeps the current list, ticks and comment.
                If intResortId = cmbResortName.SelectedValue Then Exit Sub
                ' Recording the new id before the reload means a later re-pick of this same resort
                ' does nothing.
                intResortId = cmbResortName.SelectedValue
                lstResvDetails.Items.Clear()
                txtResNo.Text = ""
                ' The comment is cleared together with the list, so a resort change starts the
                ' letter text afresh.
                txtComment.Text = ""
                Load_List()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub cmbResortName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbResortName.Enter
        Try
            ' Sets the selection length to the whole text; with the caret at the start, typing
            ' then replaces the resort name.
            cmbResortName.SelectionLength = Len(cmbResortName.Text)

            ' Takes the current item's data as the baseline that SelectedIndexChanged compares
            ' against; with no item chosen, the previous value stays.
            If cmbResortName.SelectedIndex <> -1 Then
                intResortId = CShort(VB6.GetItemData(cmbResortName, cmbResortName.SelectedIndex))
            End If

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
	Private Sub cmbResortName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmbResortName.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            ' Enter moves focus on by sending a Tab keystroke.
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
	End Sub


    Private Sub frmResortConfirmRequest_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            Blnfirst = False
            ' Resort is joined to ClientDetails, so only resorts of the current company that have
            ' at least one client detail are offered; distinct removes repeats caused by several
            ' details per resort.
            objClient.PopulateComboMultipleTable(cmbResortName, "select distinct res.resortid,res.name from ClientDetails cl,Resort res where res.companyid = " & intCompanyID & " and res.Companyid=cl.CompanyID  and cl.ResortId=res.ResortID")
            Blnfirst = True
            ' Print stays disabled until the list has rows and is clicked or its selection
            ' changes.
            cmdprint.Enabled = False
            ' If optRes was not already checked, this raises optRes_CheckedChanged, which enables
            ' the handling-number box and disables and empties both date boxes. ClearFields sets
            ' it again, which raises no second event because the value does not change.
            optRes.Checked = True
            ClearFields()
            cmbResortName.Focus()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Resets the list, comment, both dates and the resort choice, and returns to number mode;
    ''' txtResNo itself is not cleared here.
    ''' </summary>
    Private Sub ClearFields()
        lstResvDetails.Items.Clear()

        txtComment.Text = ""
        meArrival.Text = ""
        meDeparture.Text = ""
        cmbResortName.SelectedValue = -1
        optRes.Checked = True

    End Sub

    Private Sub lstResvDetails_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstResvDetails.SelectedIndexChanged
        Try
            ' Print is enabled once there is at least one row; in the shown code, only Load
            ' disables it again.
            If lstResvDetails.Items.Count > 0 Then
                cmdprint.Enabled = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub lstResvDetails_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles lstResvDetails.KeyPress
        Try
            ' Enter (code 13) goes to the navigation helper. The character is written back
            ' unchanged, and a code of zero would be marked handled so it is swallowed.
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            If KeyAscii = 13 Then
                objclscommGen.EnterKeyNavigate(eventArgs)
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub meArrival_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meArrival.Enter
        Try
            ' When the box already holds a valid date on entry, the list reloads and focus moves
            ' straight on, so tabbing back over a filled date runs the search again.
            If IsDate(meArrival.Text) Then
                Load_List()
                System.Windows.Forms.SendKeys.Send("{tab}")
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub meArrival_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles meArrival.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                ' SendKeys.Send only queues the Tab, so Load_List runs before focus actually
                ' moves. Load_List may itself move focus to optArrival when nothing matches.
                System.Windows.Forms.SendKeys.Send("{Tab}")
                Load_List()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

	Private Sub meDeparture_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles meDeparture.Enter
        Try
            ' A box already holding a valid date is passed over. Otherwise the whole text is
            ' selected so that typing overwrites it.
            If IsDate(meDeparture.Text) Then
                System.Windows.Forms.SendKeys.Send("{tab}")
            End If

            meDeparture.SelectionStart = 0
            meDeparture.SelectionLength = Len(meDeparture.Text)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
	End Sub

    Private Sub meDeparture_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles meDeparture.KeyPress
        Try
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            ' Enter resets the two flags, runs the search with the current date range and then
            ' hands the key to the navigation helper.
            If KeyAscii = 13 Then
                blnOptClick = False
                blnConfirmClick = False
                Load_List()
                objclscommGen.EnterKeyNavigate(eventArgs)
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
            objclscommGen.EnterKeyNavigate(eventArgs)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub


    Private Sub OptAmend_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles OptAmend.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub optArrival_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optArrival.CheckedChanged
        Try
            ' Date mode disables and empties the handling number, so Load_List then filters by
            ' resort and dates only; both date boxes are opened for entry.
            If CBool(eventSender.Checked) Then
                txtResNo.Enabled = False
                txtResNo.Text = ""
                meArrival.Enabled = True
                meDeparture.Enabled = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

	Private Sub optBooking_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles optBooking.KeyPress
        Try
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            If KeyAscii = 13 Then
                objclscommGen.EnterKeyNavigate(eventArgs)

            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub


	''' <summary>
	''' Rebuilds lstResvDetails from the database. With no arrival date, no departure date and no
	''' handling number, it leaves the list empty and returns. Without a handling number, a resort
	''' must be chosen; otherwise the user is prompted and focus returns to the combo. With a
	''' handling number, the resort narrows the search only when one is chosen.
	''' </summary>
	Public Sub Load_List()
		Try

			lstResvDetails.Items.Clear()

            ' IsDate rejects blank or partly typed mask text, so a half-entered date counts as no
            ' bound.
            If IsDate(meArrival.Text) = False And IsDate(meDeparture.Text) = False And txtResNo.Text = "" Then
                Exit Sub
            End If

			strLDQry = ""

			' Rows whose Cancelled value is 1 are excluded from every search.
			strLDQry = " and  rh.Cancelled <>1  "
            ' Both boxes bound ArrivalDate, which gives an inclusive window of arrivals; departure
            ' dates are never filtered. Either bound works alone: with only the second box filled,
            ' every arrival up to that day matches.
            If IsDate(meArrival.Text) Then
                ' CDate reads the box using the current culture; the literal is written as
                ' year/month/day in the query text.
                strLDQry = strLDQry & " and rad.ArrivalDate>= '" & Format(CDate(meArrival.Text), "yyyy/MM/dd") & "'"
            End If
            If IsDate(meDeparture.Text) Then
                strLDQry = strLDQry & " and rad.ArrivalDate<= '" & Format(CDate(meDeparture.Text), "yyyy/MM/dd") & "'"
            End If

			If Trim(txtResNo.Text) = "" Then

                ' The resort id is column 0 of the bound row behind the selected item, which is
                ' the resortid selected in Form Load.
                If cmbResortName.SelectedIndex > -1 Then
                    dr = objClient.fnReturnRecordset("select distinct rh.ClientHeaderID, rh.ClientHandlingNO," & "r.Name, rad.PaxName, rad.ArrivalDate , rad.depDate, " & "t.TOName  , rad.NoofRooms ,rad.PaxNO,rad.Status ,r.resortcode  " & "from  ClientHeader rh, " & " ClientDetails rad, touroperator t, " & "Resort r" & " Where rh.companyid = rad.companyid" & " And  rh.ClientHeaderid =  rad.ClientHeaderid " & " and rh.companyid = t.companyid" & " and rh.toid=  t.toid" & " and  rh.companyid = r.companyid" & " and rad.resortid =r.resortid " & " and  r.resortid = " & cmbResortName.SelectedItem.row(0) & " " & " and rh.companyID=" & intCompanyID & strLDQry & "  Order by rad.ArrivalDate")
                Else
                    FiesMessageBox.FiesMsgBox.Show(" Select the Resort  ", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
                    cmbResortName.Enabled = True
                    cmbResortName.Focus()
                    Exit Sub
                End If
			Else
                If cmbResortName.SelectedIndex > -1 Then
                    ' Single quotes in the handling number are doubled so that it stays one SQL
                    ' string literal.
                    dr = objClient.fnReturnRecordset("select distinct rh.ClientHeaderID, rh.ClientHandlingNO, " & "r.Name, rad.PaxName, rad.ArrivalDate , rad.depDate, " & "t.TOName  , rad.NoofRooms , rad.PaxNO,rad.Status ,r.resortcode " & "from  ClientHeader rh, " & " ClientDetails rad, touroperator t, " & "Resort r" & " Where rh.companyid = rad.companyid" & " And rh.ClientHeaderid =  rad.ClientHeaderid " & " and rh.companyid = t.companyid" & " and rh.toid=  t.toid" & " and rh.companyid = r.companyid" & " and rad.resortid =r.resortid " & " and rh.ClientHandlingNO = '" & Replace(Trim(txtResNo.Text), "'", "''") & "' and r.resortid = " & cmbResortName.SelectedItem.row(0) & " and rh.companyID=" & intCompanyID & strLDQry & " Order by rad.ArrivalDate")
                Else
                    ' No resort chosen: the handling number alone, within the current company,
                    ' picks the rows.
                    dr = objClient.fnReturnRecordset("select distinct rh.ClientHeaderID, rh.ClientHandlingNO, " & "r.Name, rad.PaxName, rad.ArrivalDate , rad.depDate, " & "t.TOName  , rad.NoofRooms , rad.PaxNO,rad.Status ,r.resortcode " & "from  ClientHeader rh, " & " ClientDetails rad, touroperator t, " & "Resort r" & " Where rh.companyid = rad.companyid" & " And rh.ClientHeaderid =  rad.ClientHeaderid " & " and rh.companyid = t.companyid" & " and rh.toid=  t.toid" & " and rh.companyid = r.companyid" & " and rad.resortid =r.resortid " & " and rh.ClientHandlingNO = '" & Replace(Trim(txtResNo.Text), "'", "''") & "' and rh.companyID=" & intCompanyID & strLDQry & " Order by rad.ArrivalDate")
                End If
            End If

			lstResvDetails.Items.Clear()
            ' Each row becomes an item whose text is the handling number, the arrival and
            ' departure dates as dd/MM/yyyy, the resort code and the guest name. Its second column
            ' holds ClientHeaderID, which cmdprint_Click later collects from the ticked items.
            If dr.HasRows = True Then
                While (1)
                    lstitem = lstResvDetails.Items.Add(" " & dr("ClientHandlingNo") & "  - " & Format(dr("arrivaldate"), "dd/MM/yyyy") & " - " & Format(dr("depdate"), "dd/MM/yyyy") & " - " & dr("resortcode") & " - " & dr("PaxName"))
                    lstitem.SubItems.Add(Val(dr("ClientHeaderID")))
                    If dr.Read = False Then Exit While
                End While
                ' Returning here means the flag and focus steps below run only when nothing
                ' matched.
                Exit Sub
            Else
                If lstResvDetails.Items.Count <= 0 Then
                    FiesMessageBox.FiesMsgBox.Show("There is no Client Details to be  confirmed", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
                End If
            End If
            ' Reached only on the no-rows path. Focus goes to the date option if it is enabled,
            ' otherwise to the number option.
            blnOptClick = True
            blnConfirmClick = True
            If optArrival.Enabled Then
                optArrival.Focus()
            ElseIf optRes.Enabled Then
                optRes.Focus()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        Finally
            ' Runs on every exit, including the early returns and the error path, so the shared
            ' reader is closed whenever it exists.
            If Not dr Is Nothing Then dr.Close()
        End Try
    End Sub

    Private Sub optCancel_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optCancel.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub optRes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRes.CheckedChanged
        Try
            ' Number mode: the dates are emptied as well as disabled, so a search by handling
            ' number gets no date bounds; focus goes to the number box.
            If CBool(eventSender.Checked) Then
                txtResNo.Enabled = True
                meArrival.Enabled = False
                meDeparture.Enabled = False
                meArrival.Text = ""
                meDeparture.Text = ""
                txtResNo.Focus()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

	Private Sub optResort_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles optResort.KeyPress
        Try
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            If KeyAscii = 13 Then
                objclscommGen.EnterKeyNavigate(eventArgs)
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub optSpecialRequest_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optSpecialRequest.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtComment_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtComment.Enter
        Try
            ' Blank text is left alone. The Len > 1 test keeps Mid from starting before position
            ' 1.
            If Trim(txtComment.Text) = "" Then Exit Sub
            ' Strips one trailing CR LF, which the double Enter used to leave the box can add,
            ' then puts the caret at the end. Example: 'abc' plus CR LF has length 5; Mid from
            ' position 4 returns the pair, and Left keeps 'abc'.
            If Len(txtComment.Text) > 1 AndAlso Mid(txtComment.Text, Len(txtComment.Text) - 1) = Chr(13) & Chr(10) Then
                txtComment.Text = Microsoft.VisualBasic.Left(txtComment.Text, Len(txtComment.Text) - 2)
            End If
            txtComment.SelectionStart = Len(txtComment.Text)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Counts Enter presses in a row in txtComment; any other key resets it to 0.
    ''' </summary>
    Dim intcnt As Short
    Private Sub txtComment_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtComment.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            ' Modifier bits sit above the key code, so dividing KeyData by &H10000 gives 1 for
            ' Shift alone, 2 for Control and 4 for Alt, and sums when they are combined.
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            ' Shift+Enter leaves at once; plain Enter leaves on the second press in a row.
            ' Example: Enter then Enter makes intcnt 1, then 2, and tabs out. Enter, A, Enter
            ' drops back to 0 at A and ends at 1, so one more Enter is needed.
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                intcnt = intcnt + 1
                If Shift = 1 Then
                    intcnt = 0
                    System.Windows.Forms.SendKeys.Send("{Tab}")
                ElseIf intcnt > 1 Then
                    intcnt = 0
                    System.Windows.Forms.SendKeys.Send("{Tab}")
                End If
            Else
                intcnt = 0
            End If

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtComment_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComment.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

	Private Sub txtComment_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtComment.Leave
        Try
            If Trim(txtComment.Text) = "" Then Exit Sub
            ' The same trailing CR LF trim as on Enter, so the comment handed to the report does
            ' not end in a blank line.
            If Len(txtComment.Text) > 1 AndAlso Mid(txtComment.Text, Len(txtComment.Text) - 1) = Chr(13) & Chr(10) Then
                txtComment.Text = Microsoft.VisualBasic.Left(txtComment.Text, Len(txtComment.Text) - 2)
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtResNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtResNo.TextChanged
        Try
            ' The tooltip mirrors the whole handling number, so a value longer than the box can
            ' still be read.
            ToolTip1.SetToolTip(txtResNo, txtResNo.Text)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub txtResNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtResNo.KeyPress
        Try
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            ' Enter with a number searches and moves on. Enter on an empty box switches to date
            ' mode, whose CheckedChanged handler disables this box, and puts focus on the arrival
            ' date.
            If KeyAscii = 13 Then
                If txtResNo.Text <> "" Then
                    blnOptClick = False
                    blnConfirmClick = False
                    Load_List()
                    objclscommGen.EnterKeyNavigate(eventArgs)
                Else
                    optArrival.Checked = True
                    meArrival.Enabled = True
                    meArrival.Focus()
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub optArrival_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optArrival.Click
        Try
            ' Repeats the enable states set by optArrival_CheckedChanged; unlike that handler, it
            ' does not empty the handling number.
            txtResNo.Enabled = False
            meArrival.Enabled = True
            meDeparture.Enabled = True
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            ' The close is written to the user activity log before the form closes.
            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Close, Me, "None", "None")
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub meArrival_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles meArrival.KeyPress
        Try
            ' Like the option buttons below, this box routes keys through the shared Enter
            ' navigation helper.
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub OptAmend_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles OptAmend.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub optArrival_KeyPress1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optArrival.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub optBooking_KeyPress1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optBooking.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub optCancel_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optCancel.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub optRes_KeyPress1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optRes.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub optResort_KeyPress1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optResort.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub optSpecialRequest_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optSpecialRequest.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub lstResvDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstResvDetails.Click
        ' The same enable rule as SelectionChanged, reached by mouse clicks; this handler has no
        ' exception handling.
        If lstResvDetails.Items.Count > 0 Then
            cmdprint.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Builds and shows the letter for the ticked rows. Order matters: the template must be loaded
    ''' before the formula fields and the selection formula are set, and the logon must come before
    ''' the viewer opens. No exception handler wraps this method.
    ''' </summary>
    Private Sub cmdprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        '--------Print the Resort  Confirmation  request

        Me.Cursor = Cursors.WaitCursor
        ' The print is logged before any check, so a print abandoned for lack of ticks is logged
        ' too.
        objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Print, Me, "None", "None")

        Dim i, intTicked As Integer
        Dim strResvId As String
        Dim strComments As String


        ' The template folder is the application directory plus Report\Reports plus the company's
        ' ReportTemplate setting; rptClientHandRequest.rpt is loaded from that folder.
        Dim strReportpath As String = My.Application.Info.DirectoryPath & "\Report\Reports\" & objClient.fnReturnField("select ReportTemplate from Settings where CompanyID= " & intCompanyID)
        Dim strUsername As String
        Dim objDr As SqlClient.SqlDataReader

        'Step 1: Load the report
        objReport.Load(strReportpath & "\rptClientHandRequest.rpt")
        'END OF STEP 1

        strResvId = ""

        'Get the Uusername 
        strUsername = objClient.fnReturnField("Select username from userheader where userid = " & intUserID & " and companyid = " & intCompanyID & "")

        objDr = objClient.fnReturnRecordset("select companyname, companyaddress1,companyaddress2,companyaddress3 from company where companyid = " & intCompanyID & "")
        ' When the company has no row, the four fields keep the values from any earlier print in
        ' this form instance.
        If objDr.HasRows Then
            strCompany = UCase(objDr("companyname"))
            strAddress1 = objDr("companyaddress1").ToString()
            strAddress2 = objDr("companyaddress2").ToString()
            strAddress3 = objDr("companyaddress3").ToString()
            strAddress1 = strAddress1.Replace("'", "''")
            strAddress2 = strAddress2.Replace("'", "''")
            strAddress3 = strAddress3.Replace("'", "''")
        End If
        objDr.Close()


        ' Each ticked item adds its ClientHeaderID sub-item followed by a comma, so ticked ids 12
        ' and 15 give '12,15,'.
        For i = 0 To lstResvDetails.Items.Count - 1
            If lstResvDetails.Items(i).Checked = True Then
                ' intTicked is 1 only when at least one row is ticked. It matches the non-empty
                ' strResvId check above.
                intTicked = 1
                strResvId = strResvId & lstResvDetails.Items(i).SubItems(1).Text & ","
            End If
        Next

        ' With nothing ticked, the user is asked to choose, and the cursor is restored before
        ' returning.
        If strResvId = "" Then
            FiesMessageBox.FiesMsgBox.Show("Select reservations ", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Stop_Renamed)
            lstResvDetails.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If intTicked = 1 Then

            ' The four checks run in turn, so if more than one option is checked the last wins. If
            ' none is checked, the heading and details keep the template's own text.
            If optBooking.Checked = True Then
                objReport.DataDefinition.FormulaFields("ReportHeading").Text = "'* Booking  Request * '"
                objReport.DataDefinition.FormulaFields("Details").Text = "' Please book & confirm the following reservation(s) urgently, any missing information will be forwarded later.'"
            End If
            If optCancel.Checked = True Then
                objReport.DataDefinition.FormulaFields("ReportHeading").Text = "'*  Booking Cancellation * '"
                objReport.DataDefinition.FormulaFields("Details").Text = "' Please cancel the following reservation(s) .'"
            End If
            If OptAmend.Checked = True Then

                objReport.DataDefinition.FormulaFields("ReportHeading").Text = "'* Booking  Amendments * '"
                objReport.DataDefinition.FormulaFields("Details").Text = "' Please amend the following reservation(s) .'"
            End If
            If optSpecialRequest.Checked = True Then

                objReport.DataDefinition.FormulaFields("ReportHeading").Text = "'* Booking  Special Request *'"
                objReport.DataDefinition.FormulaFields("Details").Text = "'Please provide the following srevices'"
            End If


            ' Quotes are doubled so that the comment stays one single-quoted formula literal.
            strComments = txtComment.Text.Replace("'", "''")

            'Record selection criteria

            'Remember to remove the extra comma ","
            strResvId = strResvId.Remove(Len(strResvId) - 1, 1)
            ' Ids 12 and 15 with company 3 give {vwClientHandling.ClientHeaderID} in [ 12,15 ] and
            ' {vwClientHandling.CompanyID} =3.
            strResvId = "{vwClientHandling.ClientHeaderID} in [ " & strResvId & " ] and {vwClientHandling.CompanyID} =" & intCompanyID


            'Set the Formulae
            objReport.DataDefinition.FormulaFields("Company").Text = "'" & Replace(strCompany, "'", "''") & "'"
            ' The user name is quoted and escaped the same way as the company name and the
            ' comment.
            objReport.DataDefinition.FormulaFields("Username").Text = "'" & Replace(strUsername, "'", "''") & "'"
            objReport.DataDefinition.FormulaFields("comments").Text = "'" & strComments & "'"


            'Step 2: Pass the record selection criteria
            objReport.RecordSelectionFormula = strResvId
            'END OF STEP 2

            ' Pass the logon to the server
            LogonTOServer()

            'Step 4: Pass the report to the CrystalReportViewer control in Main form.
            LoadReport()
            'END OF STEP 4

            objReport.Refresh()
            ' Runs only after LoadReport's modal viewer closes, so the wait cursor stays while the
            ' report is viewed.
            Me.Cursor = Cursors.Default

        End If
    End Sub
    ''' <summary>
    ''' Takes the connection from objClient.ConString and passes its Database value and a fixed name
    ''' to SetDatabaseLogon. It then sets user and password on the first data-source connection, so
    ''' the report must carry at least one connection.
    ''' </summary>
    Public Sub LogonTOServer()
        conn_for_report = objClient.ConString()
        objReport.SetDatabaseLogon(strDBUserID, strDBPassword, conn_for_report.Database, "reservation")
        objReport.DataSourceConnections.Item(0).SetLogon(strDBUserID, strDBPassword)
    End Sub
    ''' <summary>
    ''' Puts the value in the shared discrete value, adds that to the shared collection and applies
    ''' the collection to the named parameter field.
    ''' </summary>
    Public Sub SetParameters(ByVal value As Object, ByVal strField As String)
        paraValue.Value = value
        currValue.Add(paraValue)
        objReport.DataDefinition.ParameterFields(strField).ApplyCurrentValues(currValue)
    End Sub
    ''' <summary>
    ''' Replaces the shared objfrmReport with a new viewer form bound to objReport, with drill-down
    ''' turned off, and shows it modally, so the caller waits until the viewer closes.
    ''' </summary>
    Public Sub LoadReport()
        objfrmReport = New frmReport
        objfrmReport.Text = "Resort Confirm Request Report"
        objfrmReport.rptViewer.EnableDrillDown = False
        objfrmReport.rptViewer.ReportSource = objReport
        objfrmReport.ShowDialog()
    End Sub
End Class
