' Lists reservations for one resort or resort agent and turns the checked ones into booking,
' amendment, cancellation or special-request letters, either as a Crystal report preview or as an
' email preview. The filter inputs feed Load_Lists: the resort/agent combo, a reservation number
' or an arrival-date range, and the request-type option. Load_Lists builds one SQL query, fills
' lvwresDetails and enables the action buttons, and most option and input handlers clear the list
' and call it again. The preview, request and mail buttons all read the reservation id kept in
' sub-item 7 of each checked row. Preview stores amendment rows first when Amend is chosen, the
' request button flags reservations as requested, and the mail button fills the shared
' GintReservationID array before getmail builds the message. Most handlers log and show an error
' and then close the form.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FiesMessageBox
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
''' <summary>
''' Every query is scoped to GintCompanyID. Letters and amendment rows are stamped with GintUserID
''' and dtmProductDateR, so those shared values must be set before the form is used.
''' </summary>
Friend Class frmResortConfirmRequest
    Inherits System.Windows.Forms.Form
    Private blnCancelEvent As Boolean
    ''' <summary>
    ''' These two flags are set True at the end of every Load_Lists and reset to False when Enter is
    ''' pressed in a non-blank reservation number box.
    ''' </summary>
    Private blnOptClick As Boolean
    Private blnConfirmClick As Boolean
    ''' <summary>
    ''' WHERE fragment that Load_Lists rebuilds from the request-type option and the date range. It
    ''' is spliced only into the two queries used when a resort or agent is selected without a
    ''' reservation number.
    ''' </summary>
    Dim strLDQry As String
    Dim blnmsg As Boolean
    ''' <summary>
    ''' Reused by every preview for the ShowTO report parameter. currValue is cleared before each
    ''' preview, so it holds one value at a time.
    ''' </summary>
    Dim paraValue As New ParameterDiscreteValue
    Dim currValue As New ParameterValues
    ''' <summary>
    ''' Loop counter shared by Store_AmendMents and cmdPrint_Click. As a Short it reaches at most
    ''' 32767, which bounds the list size those loops can walk.
    ''' </summary>
    Dim i As Short
    ''' <summary>
    ''' Item data of the combo's selected entry, captured whenever the combo receives focus.
    ''' </summary>
    Dim lngResortId As Integer
    '=== Constant declarations
    Private Const crescode As Short = 4
    Private Const cResid As Short = 7

    ''' <summary>
    ''' Passes the key to the shared EnterKeyNavigate helper, as the other option, check and combo
    ''' boxes on this form do.
    ''' </summary>
    Private Sub chkShowTo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles chkShowTo.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub
    Sub SetParameters(ByVal value As Object, ByVal strField As String)
        Try
        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' On focus, copies the selected entry's item data into both the combo's Tag and lngResortId.
    ''' With nothing selected (index -1), both keep whatever they held before.
    ''' </summary>
    Private Sub cmbResortName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbResortName.Enter
        Try
            If cmbResortName.SelectedIndex <> -1 Then
                cmbResortName.Tag = VB6.GetItemData(cmbResortName, cmbResortName.SelectedIndex)
            End If
            ' Highlights the whole current text so that typing replaces it.
            cmbResortName.SelectionLength = Len(cmbResortName.Text)
            If cmbResortName.SelectedIndex <> -1 Then
                lngResortId = VB6.GetItemData(cmbResortName, cmbResortName.SelectedIndex)
            End If
        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmbResortName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub


    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the reservation list from the current filters. It chooses one of five SQL
    ''' statements by whether a resort or agent is selected and whether a reservation number is
    ''' typed, runs it, and adds one row per result with the reservation id in sub-item 7, the
    ''' column every action button reads. With no valid date and no number it returns right after
    ''' clearing the list. With dates but no resort or agent selected and no number, it prompts for
    ''' a resort or agent instead of querying.
    ''' </summary>
    Public Sub Load_Lists()
        Dim dtmArrivalDate As Date
        Dim blnConfirmBlank As Boolean
        Dim dtmDepartureDate As Date
        Dim rsGetResArr As SqlClient.SqlDataReader
        Dim rsTemp1, rsTemp2 As SqlClient.SqlDataReader
        Dim intArrRows As Integer
        Dim Reservationid As Integer
        Dim intPax As Integer
        Dim intTotalPax As Integer
        Dim intI As Integer
        Dim stritem As String
        Dim itmx As ListViewItem
        Dim checkbool As Boolean
        Dim subitem As String
        Dim strsql As String = Nothing
        Try
            Dim Strreservationid As String
            lvwresDetails.Items.Clear()
            If Not IsDate(meArrival.Text) And Not IsDate(meDeparture.Text) And txtResNo.Text = "" Then
                Exit Sub
            End If
            ' The request-type fragments overwrite one another in this order, so only the last
            ' matching assignment survives. The date conditions are then appended to whichever
            ' fragment was kept.
            strLDQry = ""
            If OptAmend.Checked = True Then
                strLDQry = " and  rh.CancelledBit <>1 and rh.amend=1"
            End If
            If optCancel.Checked Then
                strLDQry = " and  rh.CancelledBit =1 "
            End If
            If optSpecialRequest.Checked = True Then
                strLDQry = " and  rh.CancelledBit <>1 and (rh.specialrequest<>'NONE' and rh.specialrequest<>'None' and rh.specialrequest<>'none')"
            End If
            If optBooking.Checked = True Then

                ' Booking lists only reservations that are not yet confirmed, not printed and not
                ' already flagged by the request button. That is why the update in
                ' cmdGenReq1_Click removes rows from this view on the next reload.
                strLDQry = "and    rh.resortconfirmbit = 0 and rh.RequestPrintbit <> 1 and rh.ResortRequestBit <> 1"
            End If

            ' Both bounds test the arrival date: Arrival sets the earliest and Departure the
            ' latest arrival date listed, each written into the SQL as yyyy/MM/dd text.
            If IsDate(meArrival.Text) Then
                strLDQry = strLDQry & " and rad.arrdate>= '" & Format(CDate(meArrival.Text), "yyyy/MM/dd") & "'"
            End If
            If IsDate(meDeparture.Text) Then
                strLDQry = strLDQry & " and rad.arrdate<= '" & Format(CDate(meDeparture.Text), "yyyy/MM/dd") & "'"
            End If
            ' With a resort or agent chosen there are four queries, split by the agent option and
            ' by whether a reservation number was typed. Only the two without a number apply
            ' strLDQry and its dates.
            If cmbResortName.SelectedIndex > -1 Then
                If Trim(txtResNo.Text) <> "" Then
                    ' Agent mode matches on the resort's Agentid, so a reservation at any resort
                    ' belonging to that agent qualifies.
                    If optResAgent.Checked = True Then
                        ' The reservation number is embedded as a quoted literal with single
                        ' quotes doubled. rpd.paxid = 1 joins only the first passenger, whose name
                        ' appears in the list.
                        strsql = "select distinct rh.ReservationID, ReservationNo, ReservationStatus, r.resortcode, rpd.PaxName, rad.arrDate , rad.depDate, t.tocode" &
                        " from reservationheader rh,  vwReservationAccomodationDetails rad, ReservationPaxDetails rpd, touroperator t, Resort r" &
                        " Where rh.companyid = rad.companyid And rh.reservationid = rad.reservationid " &
                        " and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1 " &
                        " and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid " &
                        " and rh.resortid = r.resortid " &
                        " and rh.companyid = " & GintCompanyID &
                        " and rh.reservationno = '" & Replace(Trim(txtResNo.Text), "'", "''") & "' and r.Agentid = " & cmbResortName.SelectedValue & " Order by rad.arrdate"
                    Else
                        ' Resort mode with a number also requires ResAccID 1, a condition the
                        ' agent-with-number query above leaves out.
                        strsql = "select distinct rh.ReservationID, ReservationNo, ReservationStatus, r.resortcode, rpd.PaxName, rad.arrDate , rad.depDate, t.tocode" &
                            " from reservationheader rh,  vwReservationAccomodationDetails rad, ReservationPaxDetails rpd, touroperator t, Resort r" &
                            " Where rh.companyid = rad.companyid And rh.reservationid = rad.reservationid " &
                            " and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1 " &
                            " and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid " &
                            " and rh.resortid = r.resortid " &
                            " and   rad.ResAccID=1 " &
                            " and rh.companyid = " & GintCompanyID &
                            " and rh.reservationno = '" & Replace(Trim(txtResNo.Text), "'", "''") & "' and rh.resortid = " & cmbResortName.SelectedValue & " Order by rad.arrdate"
                    End If
                Else
                    If optResAgent.Checked = True Then
                        strsql = "select distinct rh.ReservationID, ReservationNo, ReservationStatus, r.resortcode, rpd.PaxName, rad.arrDate , rad.depDate, t.tocode" &
                        " from reservationheader rh,  vwReservationAccomodationDetails rad, ReservationPaxDetails rpd, touroperator t, Resort r" &
                        " Where rh.companyid = rad.companyid And rh.reservationid = rad.reservationid " &
                        " and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1 " &
                        " and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid" &
                        " and rh.resortid = r.resortid " &
                        strLDQry &
                        " and rh.companyid = " & GintCompanyID &
                        " and  rad.ResAccID=1 " &
                        " and r.Agentid = " & cmbResortName.SelectedValue & " Order by rad.arrdate"
                    Else
                        ' Unlike the other four, this query reads the
                        ' ReservationAccomodationDetails table rather than the view and has no
                        ' ResAccID filter. It also always requires resortconfirmbit = 0 on top of
                        ' the chosen option's fragment, including under Cancel.
                        strsql = "select distinct rh.ReservationID, ReservationNo, ReservationStatus, r.resortcode, rpd.PaxName, rad.arrDate , rad.depDate, t.tocode" &
                        " from reservationheader rh,  ReservationAccomodationDetails rad, ReservationPaxDetails rpd, touroperator t, Resort r" &
                        " Where rh.companyid = rad.companyid And rh.reservationid = rad.reservationid " &
                        " and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1 " &
                        " and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid" &
                        " and rh.resortid = r.resortid " &
                        " and rh.resortconfirmbit = 0 " &
                        strLDQry &
                        " and rh.companyid = " & GintCompanyID &
                        " and    r.resortid = " & cmbResortName.SelectedValue & " Order by rad.arrdate"
                    End If
                End If
            Else
                ' With no resort or agent, only a reservation number can drive the search; this
                ' query has no DISTINCT and no resort filter.
                If Trim(txtResNo.Text) <> "" Then
                    strsql = "select     rh.ReservationID, ReservationNo, ReservationStatus, r.resortcode, rpd.PaxName, rad.arrDate , rad.depDate, t.tocode" &
                                  " from reservationheader rh,  vwReservationAccomodationDetails rad, ReservationPaxDetails rpd, touroperator t, Resort r" &
                                  " Where rh.companyid = rad.companyid And rh.reservationid = rad.reservationid " &
                                  " and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1 " &
                                  " and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid " &
                                  " and rh.resortid = r.resortid " &
                                  " and rad.ResAccID=1 " &
                                  " and  rh.companyid = " & GintCompanyID &
                                  " and rh.reservationno = '" & Replace(Trim(txtResNo.Text), "'", "''") & "' Order by rad.arrdate"
                Else
                    ' Dates alone are not enough without a resort or agent, so the user is sent
                    ' back to the combo and nothing is queried.
                    FiesMsgBox.Show(" Select the Resort / Agent ......", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                    fraResort.Visible = True
                    cmbResortName.Enabled = True
                    cmbResortName.Focus()
                    Exit Sub
                End If
            End If
            ' The same query runs three times, because each pass consumes its reader. The first
            ' lets fnReturnDataReaderCount count the rows, the second reads values from the first
            ' row, and the third fills the list.
            blnConfirmBlank = True
            intI = 1
            rsGetResArr = objclscommRes2.fnReturnRecordset(strsql)
            intArrRows = objclscommRes3.fnReturnDataReaderCount(rsGetResArr)
            rsGetResArr = objclscommRes2.fnReturnRecordset(strsql)
            If rsGetResArr.HasRows Then
                ' The loop reads the current row before calling Read, so it treats the reader as
                ' already positioned on the first row. Read returning False ends it.
                While 1 = 1
                    If intI = 1 Then
                        ' On the first row only, this counts that reservation's accommodation
                        ' lines. The count, kept in Reservationid, decides below how dates are
                        ' shown for every listed row.
                        Strreservationid = "select count(*) from ReservationAccomodationDetails where reservationid=" & Val(rsGetResArr.Item("REservationid")) & " and companyid=" & GintCompanyID & ""
                        Reservationid = objclscommres1.fnReturnField(Strreservationid)
                        dtmArrivalDate = rsGetResArr.Item("arrDate")
                    End If
                    If intArrRows = intI Then
                        dtmDepartureDate = rsGetResArr.Item("depDate")
                    End If
                    If rsGetResArr.Read Then
                        intI = intI + 1
                    Else
                        Exit While
                    End If
                End While
            End If
            blnConfirmBlank = True
            intTotalPax = 0

            rsGetResArr = objclscommRes2.fnReturnRecordset(strsql)
            Try
                If rsGetResArr.HasRows Then

                    While 1 = 1

                        ' Total passengers of the current reservation, shown in its own column and
                        ' after the lead name, for example as Name---3 for three passengers.
                        rsTemp2 = objclscommRes.fnReturnRecordset("select count(*)  as pp from Reservationpaxdetails where companyid = " & GintCompanyID & " and reservationid = " & Val(rsGetResArr.Item("REservationid")))
                        intPax = rsTemp2.GetValue(0)

                        ' If the first reservation has more than one accommodation line (say 2),
                        ' every row gets its dates unformatted. With 1 line they are written as
                        ' dd/MM/yyyy.
                        If Reservationid > 1 Then
                            If blnConfirmBlank = True Then
                                ' Column order matters to the other methods. The text is sub-item
                                ' 0, followed by arrival, departure, pax count, resort code, TO
                                ' code and lead name with count, with the reservation id landing
                                ' at index 7.
                                itmx = lvwresDetails.Items.Add(rsGetResArr.Item("ReservationNo").ToString)

                                itmx.SubItems.Add(rsGetResArr.Item("arrDate"))
                                itmx.SubItems.Add(rsGetResArr.Item("depDate"))
                                itmx.SubItems.Add(intPax.ToString)
                                itmx.SubItems.Add(rsGetResArr.Item("resortcode").ToString)
                                itmx.SubItems.Add(rsGetResArr.Item("tocode").ToString)
                                itmx.SubItems.Add(rsGetResArr.Item("PaxName").ToString & "---" & intPax)
                                itmx.SubItems.Add(rsGetResArr.Item("REservationid").ToString)

                            End If

                        Else
                            itmx = lvwresDetails.Items.Add(rsGetResArr.Item("ReservationNo").ToString)
                            itmx.SubItems.Add(Format(rsGetResArr.Item("arrDate"), "dd/MM/yyyy").ToString)
                            itmx.SubItems.Add(Format(rsGetResArr.Item("depDate"), "dd/MM/yyyy").ToString)
                            itmx.SubItems.Add(intPax.ToString)
                            itmx.SubItems.Add(rsGetResArr.Item("resortcode").ToString)
                            itmx.SubItems.Add(rsGetResArr.Item("tocode").ToString)
                            itmx.SubItems.Add(rsGetResArr.Item("PaxName").ToString & "---" & intPax)
                            itmx.SubItems.Add(rsGetResArr.Item("REservationid").ToString)
                        End If

                        If rsGetResArr.Read Then
                        Else
                            Exit While
                        End If

                    End While
                End If
            Catch ex As Exception
                ' A failure while filling shows the message but still falls through to enable the
                ' buttons, keeping any rows already added.
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
            End Try
            intI = 1
            blnOptClick = True
            blnConfirmClick = True
            ' The request and preview buttons become usable only after a list load has run to this
            ' point.
            cmdGenReq1.Enabled = True
            cmdPreview.Enabled = True
            Exit Sub
        Catch excp As Exception

            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Starts in resort mode by loading the resort list, then blanks every filter so nothing is
    ''' listed until the user picks criteria.
    ''' </summary>
    Private Sub frmResortConfirmRequest_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        optResort_Click()
        txtResNo.Text = ""
        meArrival.Text = ""
        meDeparture.Text = ""
        txtComment.Text = ""
        lvwresDetails.Items.Clear()
    End Sub


    ''' <summary>
    ''' Fills the combo with resorts that have at least one unconfirmed, uncancelled reservation,
    ''' ResortID first and Name second, ordered by name in SQL.
    ''' </summary>
    Private Sub optResort_Click()
        objclscommRes.PopulateComboMultipleTable(cmbResortName, "SELECT DISTINCT Resort.ResortID, Resort.Name FROM Resort INNER JOIN " &
        "dbo.ReservationHeader ON Resort.CompanyID = ReservationHeader.CompanyID AND" &
        " Resort.ResortID = dbo.ReservationHeader.resortid WHERE     (ReservationHeader.ResortConfirmBit = 0) AND" &
" (dbo.ReservationHeader.CancelledBit = 0) AND (Resort.CompanyID = " & GintCompanyID & ") order by Resort.Name  ")
    End Sub
    ''' <summary>
    ''' Fills the combo with agents that appear on any reservation of the company, whatever its
    ''' status, then sorts the combo itself and clears the list.
    ''' </summary>
    Private Sub optResAgent_Click()
        Try
            objclscommRes.PopulateComboMultipleTable(cmbResortName, "SELECT DISTINCT dbo.ResortAgent.AgentID, dbo.ResortAgent.Name" & _
                " FROm  dbo.ResortAgent INNER JOIN  dbo.ReservationHeader ON" & _
                " dbo.ResortAgent.CompanyID = dbo.ReservationHeader.CompanyID AND " & _
                " dbo.ResortAgent.AgentID = dbo.ReservationHeader.ResortAgentID   " & _
                " WHERE(dbo.ResortAgent.CompanyID =" & GintCompanyID & ")")
            cmbResortName.Sorted = True
            lvwresDetails.Items.Clear()
        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reloads on Enter once a complete arrival date is typed. Text that does not parse as a date
    ''' exits at once, so Enter does nothing until the date is valid.
    ''' </summary>
    Private Sub meArrival_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles meArrival.KeyPress
        If Not IsDate(meArrival.Text) Then
            Exit Sub
        End If
        Dim dtMinDate As Date
        Try
            If Asc(eventArgs.KeyChar) = 13 Then

                ' Dates before 1980 are refused with a no-data message and focus returns to the
                ' box.
                dtMinDate = CDate("01/01/1980")
                Dim Arrdate As Date
                ' Round-trips through yyyy/MM/dd to drop any time part before the comparison.
                Arrdate = CDate(Format(CDate(meArrival.Text), "yyyy/MM/dd"))

                If Arrdate < dtMinDate Then
                    FiesMsgBox.Show("Data Not Available In This Period", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                    meArrival.Focus()
                    Exit Sub
                End If
                ' Ten characters is a fully typed date with two-digit day and month. A shorter
                ' text that still parses, such as one without leading zeros, gets the invalid-date
                ' message.
                If meArrival.Text.Length = 10 Then
                    If IsDate(meArrival.Text) Then
                        ' Only a text that differs from the box's Tag triggers Load_Lists.
                        If meArrival.Tag <> meArrival.Text Then
                            Load_Lists()
                        End If
                        ' The empty-result message appears only when a resort or agent is
                        ' selected, because otherwise Load_Lists has already prompted for one.
                        If cmbResortName.SelectedIndex > -1 Then
                            If lvwresDetails.Items.Count = 0 Then
                                FiesMsgBox.Show("Data Not Available In This Period", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                                Exit Sub
                            End If
                        End If

                    End If
                Else
                    FiesMsgBox.Show("Select a valid Arrival Date...", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                    meArrival.Focus()
                    Exit Sub
                End If
            End If
        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Applies the same checks as the arrival box, here for the upper bound of the arrival-date
    ''' range.
    ''' </summary>
    Private Sub meDeparture_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles meDeparture.KeyPress

        If Not IsDate(meDeparture.Text) Then
            Exit Sub
        End If
        Dim dtMinDate As Date

        Try


            If Asc(eventArgs.KeyChar) = 13 Then


                dtMinDate = CDate("01/01/1980")
                Dim Depdate As Date
                Depdate = CDate(Format(CDate(meDeparture.Text), "yyyy/MM/dd"))

                If Depdate < dtMinDate Then
                    FiesMsgBox.Show("Data Not Available In This Period", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                    meDeparture.Focus()
                    Exit Sub
                End If
                If meDeparture.Text.Length = 10 Then
                    If IsDate(meDeparture.Text) Then
                        If meDeparture.Tag <> meDeparture.Text Then
                            Load_Lists()
                        End If
                        If cmbResortName.SelectedIndex > -1 Then
                            If lvwresDetails.Items.Count = 0 Then
                                FiesMsgBox.Show("Data Not Available In This Period", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                                Exit Sub
                            End If
                        End If
                    End If
                Else
                    FiesMsgBox.Show(" Select a valid Departure Date...", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                    meDeparture.Focus()
                    Exit Sub
                End If
            End If
        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try

    End Sub


    ''' <summary>
    ''' When Amend is the checked option, shows the criteria frame, clears the comment and the list,
    ''' and reloads if a resort or agent is selected.
    ''' </summary>
    Private Sub OptAmen()
        Try
            If OptAmend.Checked Then
                fraCriteria.Enabled = True
                fraCriteria.Visible = True
                txtComment.Text = Nothing
                lvwresDetails.Items.Clear()
                If cmbResortName.SelectedIndex > -1 Then
                    Load_Lists()
                End If
            End If
        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' CheckedChanged fires both when Amend becomes checked and when it becomes unchecked; OptAmen
    ''' acts only in the first case.
    ''' </summary>
    Private Sub OptAmend_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptAmend.CheckedChanged

        Try
            OptAmen()
        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try


    End Sub
    Private Sub OptAmend_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles OptAmend.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub OptAmend_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles OptAmend.KeyUp
    End Sub
    ''' <summary>
    ''' Switches to date search: the reservation number is cleared and locked. The list is cleared
    ''' on both check and uncheck.
    ''' </summary>
    Private Sub optArrival_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optArrival.CheckedChanged
        lvwresDetails.Items.Clear()
        If eventSender.Checked Then
            txtResNo.Enabled = False
            txtResNo.Text = ""
            meArrival.Enabled = True
            meDeparture.Enabled = True
        End If
    End Sub
    Private Sub optArrival_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles optArrival.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub

    ''' <summary>
    ''' Booking shows the resort frame rather than the criteria frame the other request types use,
    ''' then reloads if a resort or agent is selected.
    ''' </summary>
    Private Sub optBook()
        Try

            If optBooking.Checked Then
                fraResort.Enabled = True
                fraResort.Visible = True
                lvwresDetails.Items.Clear()
                txtComment.Text = Nothing
                lvwresDetails.Items.Clear()
                If cmbResortName.SelectedIndex > -1 Then
                    Load_Lists()
                End If
            End If
        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub optBooking_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBooking.CheckedChanged

        Try

            optBook()


        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as the Cancel option handler below. txtResNo_KeyPress calls it when Cancel is the
    ''' active option.
    ''' </summary>
    Private Sub cancel()
        Try

            If optCancel.Checked Then
                fraCriteria.Enabled = True
                fraCriteria.Visible = True
                txtComment.Text = Nothing
                lvwresDetails.Items.Clear()
                If cmbResortName.SelectedIndex > -1 Then
                    Load_Lists()
                End If
            End If
        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Repeats the body of cancel() inline, with its own logging and form close on error.
    ''' </summary>
    Private Sub optCancel_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCancel.CheckedChanged

        Try

            Try
                If optCancel.Checked Then
                    fraCriteria.Enabled = True
                    fraCriteria.Visible = True
                    txtComment.Text = Nothing
                    lvwresDetails.Items.Clear()
                    If cmbResortName.SelectedIndex > -1 Then
                        Load_Lists()
                    End If
                End If
            Catch excp As Exception
                objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
                objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
                Me.Close()
            End Try

        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub optCancel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optCancel.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub optCancel_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optCancel.KeyUp
    End Sub
    ''' <summary>
    ''' Switches to reservation-number search: the dates are cleared and locked, so no date range is
    ''' left in the filter.
    ''' </summary>
    Private Sub optRes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRes.CheckedChanged

        Try


            lvwresDetails.Items.Clear()
            If eventSender.Checked Then
                txtResNo.Enabled = True
                meArrival.Enabled = False
                meDeparture.Enabled = False
                meArrival.Text = ""
                meDeparture.Text = ""

            End If


        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try

    End Sub

    Private Sub optRes_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles optRes.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub
    Private Sub optRes_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optRes.KeyUp
    End Sub

    Private Sub optResAgent_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optResAgent.CheckedChanged

    End Sub

    ''' <summary>
    ''' Handles the agent option's Click. It loads agents into the combo and clears the list, but
    ''' unlike optResAgent_Click it leaves the combo's Sorted setting alone.
    ''' </summary>
    Private Sub optResAgent_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optResAgent.Click

        Try
            objclscommRes.PopulateComboMultipleTable(cmbResortName, "SELECT DISTINCT dbo.ResortAgent.AgentID, dbo.ResortAgent.Name" & _
                " FROm  dbo.ResortAgent INNER JOIN  dbo.ReservationHeader ON" & _
                " dbo.ResortAgent.CompanyID = dbo.ReservationHeader.CompanyID AND " & _
                " dbo.ResortAgent.AgentID = dbo.ReservationHeader.ResortAgentID   " & _
                " WHERE(dbo.ResortAgent.CompanyID =" & GintCompanyID & ")")
            lvwresDetails.Items.Clear()
        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try

    End Sub

    Private Sub optResAgent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optResAgent.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub optResAgent_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optResAgent.KeyUp
    End Sub
    Private Sub optResort_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optResort.CheckedChanged

    End Sub

    ''' <summary>
    ''' Handles the resort option's Click with the same resort query as optResort_Click, minus the
    ''' ORDER BY on the name.
    ''' </summary>
    Private Sub optResort_Click1(ByVal sender As Object, ByVal e As EventArgs) Handles optResort.Click

        Try
            objclscommRes.PopulateComboMultipleTable(cmbResortName, "SELECT DISTINCT Resort.ResortID, Resort.Name FROM Resort INNER JOIN " &
            "dbo.ReservationHeader ON Resort.CompanyID = ReservationHeader.CompanyID AND" &
    " Resort.ResortID = dbo.ReservationHeader.resortid WHERE     (ReservationHeader.ResortConfirmBit = 0) AND" &
    " (dbo.ReservationHeader.CancelledBit = 0) AND (Resort.CompanyID = " & GintCompanyID & ")")
        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try


    End Sub
    Private Sub optResort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optResort.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub optResort_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optResort.KeyUp
    End Sub

    ''' <summary>
    ''' Special Request follows the Amend and Cancel pattern: criteria frame shown, comment and list
    ''' cleared, reload only when a resort or agent is selected.
    ''' </summary>
    Private Sub optSpecialRequest_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSpecialRequest.CheckedChanged
        Try


            If eventSender.Checked Then
                fraCriteria.Enabled = True
                fraCriteria.Visible = True
                txtComment.Text = Nothing
                lvwresDetails.Items.Clear()
                If cmbResortName.SelectedIndex > -1 Then
                    Load_Lists()
                End If
            End If
        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try


    End Sub
    Private Sub optSpecialRequest_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optSpecialRequest.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub


    ''' <summary>
    ''' Selects all existing comment text on entry so that typing replaces it.
    ''' </summary>
    Private Sub txtComment_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtComment.Enter
        Try

            txtComment.SelectionStart = 0
            txtComment.SelectionLength = Len(txtComment.Text)

        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtComment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtComment.KeyDown
    End Sub

    ''' <summary>
    ''' Enter on a blank comment is swallowed and moves focus to the list's first row, or to Close
    ''' when the list is empty. When the comment has text, the key is left to the text box.
    ''' </summary>
    Private Sub txtComment_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComment.KeyPress
        If e.KeyChar = ChrW(13) Then
            If Trim(txtComment.Text) = "" Then
                e.Handled = True
                If lvwresDetails.Items.Count > 0 Then
                    lvwresDetails.Focus()
                    lvwresDetails.Items(0).Selected = True
                Else
                    Me.cmdClose.Focus()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Records a Close activity for the user before closing the form.
    ''' </summary>
    Private Sub cmdClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, CommonModule.ClsCommonDB.Activity.Close, Me, "None", "None")
        Me.Close()

    End Sub

    ''' <summary>
    ''' Inserts one amendment row per checked reservation. cmdPrint_Click calls it before opening
    ''' the report when Amend is selected, so each preview adds another set of rows. The trimmed
    ''' comment is stored as both the resort and the TO detail, both statuses are Request, and the
    ''' request date is dtmProductDateR as yyyy/MM/dd.
    ''' </summary>
    Sub Store_AmendMents()
        Dim stramed As String
        Dim Maxno As Integer
        Dim Remarks As String
        Try
            For i = 0 To lvwresDetails.Items.Count - 1
                If lvwresDetails.Items(i).Checked = True Then
                    ' The next AmendID is fetched inside the loop, after the previous insert, so
                    ' two checked rows receive distinct numbers.
                    Maxno = objclscommRes.fnGetNextMaxNo("REservationAmendments", "AmendID", "companyid = " & GintCompanyID)
                    Remarks = "Request"
                    ' Val on sub-item 7 turns a non-numeric id into 0 rather than throwing.
                    stramed = "insert into  REservationAmendments(companyid,AmendID,REservationid,ResortAmendmentdetail,TOAmendmentdetail,ResortStatus,TOStatus,UserID,RequestDate) values (" &
                    GintCompanyID & " ," & Maxno & "," & Val(lvwresDetails.Items(i).SubItems(7).Text) & ", '" & Replace(Trim(txtComment.Text), "'", "''") &
                    "' ,'" & Replace(Trim(txtComment.Text), "'", "''") & "', '" & Remarks & "','" & Remarks & "'," & GintUserID & ",'" & Format(dtmProductDateR, "yyyy/MM/dd") & "')"
                    objclscommRes.fnInsertRecord(stramed)
                End If
            Next
        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try

    End Sub

    Sub LogonTOServer()
        Try
            Dim serverConnection As New SqlConnection
            serverConnection = objclscommRes.ConString
        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Sub LoadReport()
        Try

        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds and previews the request letter for the checked reservations. The steps run in order:
    ''' amendment rows are stored, ids collected, template loaded, selection formula and formula
    ''' fields set, ShowTO applied, logons set, and the viewer shown modally. Finally closes and
    ''' disposes the document on every exit path, including the early Exit Sub ones.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
        Dim ReportName1 As ReportDocument = Nothing

        Try
            Dim rsClient As SqlClient.SqlDataReader
            Dim rsAddress As SqlClient.SqlDataReader
            Dim itmx As ListViewItem
            Dim rowNo As Short
            Dim intI As Short
            objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, CommonModule.ClsCommonDB.Activity.ActivateReportPreview, Me, "None", "None")

            ReportName1 = New ReportDocument
            Dim strAddress1 As String
            Dim strAddress2 As String
            Dim strAddress3 As String
            Dim strUserName As String
            Dim strCompany As String
            Dim strIntRes As String

            strSelectFormula = ""

            If OptAmend.Checked = True Then
                Store_AmendMents()
            End If
            ' Collects the checked ids as a list such as "12 , 15 , ".
            For i = 0 To lvwresDetails.Items.Count - 1
                If lvwresDetails.Items(i).Checked = True Then
                    strIntRes = strIntRes & lvwresDetails.Items(i).SubItems(7).Text & " , "
                    rowNo = 1
                End If
            Next
            ' Cuts at the last separator. For "12 , 15 , " InStrRev finds the final " , " at
            ' position 8, and Left keeps "12 , 15 " with a trailing space. With nothing checked,
            ' InStrRev returns 0 and the result is empty.
            strIntRes = LTrim(Strings.Left(strIntRes, InStrRev(strIntRes, " , ")))
            Dim reportdir As String


            ' The template folder is the application directory, then Report\Reports, then the
            ' company's ReportTemplate setting.
            reportdir = My.Application.Info.DirectoryPath & "\Report\Reports\" & objclscommRes.fnReturnField("select ReportTemplate from Settings where CompanyID= " & (GintCompanyID))

            ' The all-passenger template may fail to load. A failure shows a message and leaves,
            ' and Finally still disposes the document.
            If ChkAllPax.Checked Then
                Try
                    ReportName1.Load(reportdir & "\rptResortRequestWithAllPax.rpt")
                Catch ex As Exception
                    FiesMsgBox.Show("Use the update of ticket YHC-908403.", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                    Exit Sub
                End Try
            Else
                ReportName1.Load(reportdir & "\rptResortRequest.rpt")
            End If
            ' This empty-selection check runs after the template loads and after Store_AmendMents,
            ' which inserts nothing when no row is checked.
            If strIntRes = "" Then
                FiesMsgBox.Show("Select Reservation(s)", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                Exit Sub
            End If
            ' Crystal record selection. For ids "12 , 15 " and company 3 it reads
            ' {vwResortReq.ReservationID} in [ 12 , 15  ] and {vwResortReq.CompanyID} =3.
            strSelectFormula = "{vwResortReq.ReservationID} in [ " & strIntRes & " ] and {vwResortReq.CompanyID} =" & GintCompanyID
            If strSelectFormula = "" Then
                FiesMsgBox.Show("Select Reservation(s)", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                Exit Sub
            End If

            ' These readers are read without calling Read, so they are treated as already on their
            ' first row, as in Load_Lists.
            rsClient = objclscommRes.fnReturnRecordset("Select username from userheader where userid = " & GintUserID & " and companyid=" & GintCompanyID)
            If rsClient.HasRows = True Then
                strUserName = rsClient.GetValue(0)
            End If
            rsClient = objclscommRes.fnReturnRecordset("select companyname, companyaddress1,companyaddress2,companyaddress3 from company where companyid = " & GintCompanyID)
            If rsClient.HasRows Then
                strCompany = UCase(rsClient.GetValue(0))
                strAddress1 = rsClient.GetValue(1).ToString()
                strAddress2 = rsClient.GetValue(2).ToString()
                strAddress3 = rsClient.GetValue(3).ToString()
            End If
            ' Formula field text is a Crystal string literal, so comment line breaks become spaces
            ' and single quotes are doubled. Each request type sets its own Details line and its
            ' own Message prefix.
            If optBooking.Checked = True Then
                ReportName1.DataDefinition.FormulaFields().Item("Details").Text = "' Please book and confirm the following booking(s)at your earliest. '"

                If Trim(Replace(txtComment.Text, vbCrLf, " ")) <> "" Then

                    ReportName1.DataDefinition.FormulaFields().Item("Message").Text = "'" & Replace(Replace(txtComment.Text, vbCrLf, " "), "'", "''") & "'"
                End If
            End If


            If optCancel.Checked = True Then
                ReportName1.DataDefinition.FormulaFields().Item("Details").Text = "' Please cancel the following reservation(s) .'"
                If Trim(Replace(txtComment.Text, vbCrLf, " ")) <> "" Then
                    ReportName1.DataDefinition.FormulaFields().Item("Message").Text = "'" & Replace(Replace(txtComment.Text, vbCrLf, " "), "'", "''") & "'"
                End If
            End If


            If OptAmend.Checked = True Then
                ReportName1.DataDefinition.FormulaFields().Item("Details").Text = "' Please amend and confirm the following reservation(s) .'"
                If Trim(Replace(txtComment.Text, vbCrLf, " ")) <> "" Then
                    ReportName1.DataDefinition.FormulaFields().Item("Message").Text = "'Amendment: " & Replace(Replace(txtComment.Text, vbCrLf, " "), "'", "''") & "'"
                End If
            End If


            If optSpecialRequest.Checked = True Then

                ReportName1.DataDefinition.FormulaFields().Item("Details").Text = "'Please provide the following services'"

                If Trim(Replace(txtComment.Text, vbCrLf, " ")) <> "" Then
                    ReportName1.DataDefinition.FormulaFields().Item("Message").Text = "'Special Request: " & Replace(Replace(txtComment.Text, vbCrLf, " "), "'", "''") & "'"
                End If

            End If

            ReportName1.DataDefinition.FormulaFields().Item("Address1").Text = "'" & strAddress1.Replace("'", "''") & "'"
            ReportName1.DataDefinition.FormulaFields().Item("Address2").Text = "'" & Replace(strAddress2, "'", "''") & "'"
            ReportName1.DataDefinition.FormulaFields().Item("Address3").Text = "'" & Replace(strAddress3, "'", "''") & "'"
            ReportName1.DataDefinition.FormulaFields().Item("Company").Text = "'" & Replace(strCompany, "'", "''") & "'"
            ReportName1.DataDefinition.FormulaFields().Item("Username").Text = "'" & Replace(strUserName, "'", "''") & "'"
            ' With a blank comment, Message is still overwritten with that blank text, so the
            ' template's own value is replaced in this case too.
            If Trim(Replace(txtComment.Text, vbCrLf, " ")) = "" Then
                ReportName1.DataDefinition.FormulaFields().Item("Message").Text = "'" & txtComment.Text.ToString.Replace(vbCrLf, " ") & "'"
            End If

            ' Clearing first keeps ShowTO to a single current value across repeated previews,
            ' since currValue and paraValue are form fields.
            currValue.Clear()
            If chkShowTo.Checked = True Then

                paraValue.Value = True
                currValue.Add(paraValue)
                ReportName1.DataDefinition.ParameterFields("ShowTO").ApplyCurrentValues(currValue)
            Else
                paraValue.Value = False
                currValue.Add(paraValue)
                ReportName1.DataDefinition.ParameterFields("ShowTO").ApplyCurrentValues(currValue)
            End If


            If optBooking.Checked = True Then
                ReportName1.DataDefinition.FormulaFields().Item("ReportHeading").Text = "'* Booking  Request * '"
            End If

            If optCancel.Checked = True Then
                ReportName1.DataDefinition.FormulaFields().Item("ReportHeading").Text = " '* Booking Cancellation* '"
            End If

            If OptAmend.Checked = True Then
                ReportName1.DataDefinition.FormulaFields().Item("ReportHeading").Text = " '* Booking  Amendments * '"
            End If

            If optSpecialRequest.Checked = True Then
                ReportName1.DataDefinition.FormulaFields().Item("ReportHeading").Text = " '* Special Request *'"
            End If
            ReportName1.RecordSelectionFormula = strSelectFormula
            Dim conReservation As New SqlConnection
            conReservation = objclscommRes.ConString
            Dim conAccounts As New SqlConnection
            conAccounts = objclscommAcc.ConString
            ' The accounts credentials are applied first and the reservation ones last, so data
            ' source connection 0 ends up with the reservation logon.
            ReportName1.SetDatabaseLogon(ACClogin, ACCPassword, conAccounts.Database, "accounts")
            ReportName1.DataSourceConnections(0).SetLogon(ACClogin, ACCPassword)
            ReportName1.SetDatabaseLogon(RUserID, RPassword, conReservation.Database, "reservation")
            ReportName1.DataSourceConnections(0).SetLogon(RUserID, RPassword)

            ' ShowDialog blocks until the viewer closes. The document is then refreshed and
            ' afterwards disposed in Finally.
            Dim objReportView As New frmReportVoucher
            objReportView.CrystalReportViewer1.ReportSource = ReportName1
            objReportView.ShowDialog()
            ReportName1.Refresh()

        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        Finally
            If ReportName1 IsNot Nothing Then
                ReportName1.Close()
                ReportName1.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Flags every checked reservation as requested in one UPDATE and then reloads. Under Booking,
    ''' those rows drop out because its filter requires ResortRequestBit &lt;&gt; 1.
    ''' </summary>
    Private Sub cmdGenReq1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenReq1.Click

        Dim i As Integer
        Dim strReservationIds As String

        Try
            For i = 0 To lvwresDetails.Items.Count - 1
                If lvwresDetails.Items(i).Checked = True Then
                    strReservationIds = strReservationIds & Val(lvwresDetails.Items(i).SubItems(7).Text) & " , "
                End If
            Next
            If strReservationIds <> "" Then
                ' Drops the final " , ", so "12 , 15 , " becomes "12 , 15". With nothing checked
                ' the string stays Nothing, which VB compares equal to an empty string, so no
                ' update runs.
                strReservationIds = Strings.Left(strReservationIds, Len(strReservationIds) - 3)


                objclscommRes.fnUpdateSelectedRecord("Update reservationheader set resortrequestbit =1 where companyid = " & GintCompanyID & " and reservationid in ( " & strReservationIds & ")")

                Load_Lists()
            End If
        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter with a number runs the active option's routine and then Load_Lists, so the list can
    ''' load twice. Enter on a blank number switches to arrival-date search. Other keys, and Enter
    ''' when Amend is not active, go on to EnterKeyNavigate.
    ''' </summary>
    Private Sub txtResNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtResNo.KeyPress
        Try


            If Asc(e.KeyChar) = 13 Then
                If Trim(txtResNo.Text) <> "" Then
                    blnOptClick = False
                    blnConfirmClick = False
                    If optBooking.Checked Then
                        optBook()
                    End If
                    If OptAmend.Checked Then
                        OptAmen()
                    End If
                    If optCancel.Checked Then
                        cancel()
                    End If
                    Load_Lists()
                    txtComment.Focus()
                Else
                    ' Checking optArrival also clears and disables this box through its
                    ' CheckedChanged handler.
                    optArrival.Checked = True
                    meArrival.Enabled = True
                    meArrival.Focus()
                    Exit Sub
                End If
                ' Under Amend, focus stays on the comment and navigation is skipped, because the
                ' comment becomes the stored amendment detail.
                If OptAmend.Checked = True Then

                    txtComment.Enabled = True
                    txtComment.Focus()
                    Exit Sub
                End If
            End If
            objclscommGen.EnterKeyNavigate(e)

        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Any edit to the number empties the list, so the rows always match the last search.
    ''' </summary>
    Private Sub txtResNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResNo.TextChanged
        lvwresDetails.Items.Clear()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Load_Lists()
        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub lvwresDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvwresDetails.KeyDown
        If e.KeyCode = Keys.Enter Then
            If lvwresDetails.Items.Count > 0 Then
            End If
        End If
    End Sub

    Private Sub lvwresDetails_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwresDetails.SelectedIndexChanged
    End Sub

    Private Sub chkOnrequest_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkOnrequest.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub


    Private Sub optBooking_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optBooking.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub cmbResortName_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbResortName.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    ''' <summary>
    ''' Starts the email for the checked reservations. The recipient comes from the first checked
    ''' reservation's resort, or from its resort agent when one is set. All checked ids go into
    ''' GintReservationID, which getmail and SendEmail read.
    ''' </summary>
    Private Sub cmdmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdmail.Click
        Try
            Dim rstemp As SqlDataReader
            Dim rst As SqlDataReader
            Dim resultArray() As Integer
            Dim ResortId As Integer
            Dim resortagentid As Integer
            Dim strtoname As String
            Dim strsql As String
            Dim i As Integer
            objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, CommonModule.ClsCommonDB.Activity.sendMail, Me, "None", "None")
            If lvwresDetails.CheckedItems.Count = 0 Then
                FiesMsgBox.Show("Please select a reservation", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                Exit Sub
            End If
            ' Only the first checked row picks the recipient; the other checked rows do not change
            ' it.
            strsql = "select Resortid,Resortagentid from ReservationHeader where Reservationid=" & lvwresDetails.CheckedItems(0).SubItems(7).Text & ""
            rst = objclscommRes.fnReturnRecordset(strsql)
            ResortId = rst.Item(0)
            If Not rst.IsDBNull(1) Then resortagentid = rst.Item(1)
            strmailtype = "Resort"

            ' Sized to the checked count, so three checked rows give indexes 0 to 2, filled in
            ' list order.
            ReDim resultArray(lvwresDetails.CheckedItems.Count - 1)
            Dim resultArrayI As Integer = 0
            For i = 0 To lvwresDetails.Items.Count - 1
                If lvwresDetails.Items(i).Checked Then
                    resultArray(resultArrayI) = CInt(lvwresDetails.Items(i).SubItems(7).Text)
                    resultArrayI = resultArrayI + 1
                End If
            Next

            GintReservationID = resultArray
            ' An agent id that is null or 0 means the resort's own email address is used.
            If rst.IsDBNull(1) OrElse rst.Item(1) = 0 Then
                rstemp = objclscommres1.fnReturnRecordset("select IsNull(EmailID,'')  from resort  where companyid=" & GintCompanyID & " and resortid =" & ResortId & "")
            Else
                rstemp = objclscommres1.fnReturnRecordset("select IsNull(EmailID,'')  from resortagent  where companyid=" & GintCompanyID & " and  agentid =" & resortagentid & "")
            End If
            ' With no matching row nothing further happens. A null address comes back as an empty
            ' string and triggers the message below.
            If rstemp.HasRows Then
                strtoname = rstemp.GetValue(0)
                GstrresortAdr = strtoname
                If strtoname <> "" Then
                    ' The heading passed to getmail follows the checked request type.
                    If optBooking.Checked = True Then
                        getmail(strtoname, "Resort", "Resort  Request")
                    End If
                    If OptAmend.Checked = True Then
                        getmail(strtoname, "Resort", "Resort  Amendment")
                    End If
                    If optCancel.Checked = True Then
                        getmail(strtoname, "Resort", "Resort  Cancel")
                    End If

                    If optSpecialRequest.Checked = True Then
                        getmail(strtoname, "Resort", "Resort  Special Request")
                    End If
                Else
                    FiesMsgBox.Show("This Resort does not have a valid Email address.", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                    Exit Sub
                End If
            End If
        Catch excp As Exception
            ' This handler only displays the error and closes the form; it writes no event log
            ' entry.
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends the mail rather than previewing it. The sender is the company email, which must be
    ''' non-null and non-blank, and the recipient details come from the resort or agent of
    ''' GintReservationID(0). On success, each reservation in GintReservationID is marked ResortMail
    ''' = 1.
    ''' </summary>
    Sub SendEmail(ByVal ToName As String, ByVal Type As String, ByVal Headnig As String, ByVal CC As String)
        Dim rstemp As SqlDataReader
        Dim rst As SqlDataReader
        Dim ResortId As Integer
        Dim ResortAgentid As Integer
        Dim intResID As Integer
        Try
            Dim objmail As New Email.Clsdatabase
            objmail.Companyid = GintCompanyID
            objmail.reservationid = GintReservationID(0)
            rstemp = objclscommres1.fnReturnRecordset("select Email  from company  where companyId=" & GintCompanyID)
            If rstemp.IsDBNull(0) Then
                FiesMsgBox.Show("This Company does not have a valid Email address.", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                Exit Sub
            Else
                objmail.emailidfrom = rstemp.GetValue(0)
                If Trim(rstemp.GetValue(0)) = "" Then
                    FiesMsgBox.Show("This Company does not have a valid Email address.", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                    Exit Sub
                End If
            End If
            objmail.emailidto = ToName
            objmail.heading = Headnig
            objmail.emailtype = Type
            objmail.emailIdCc = CC
            Dim strsql As String
            strsql = "select Resortid,Resortagentid from ReservationHeader where Reservationid=" & GintReservationID(0) & ""
            rst = objclscommRes.fnReturnRecordset(strsql)
            ResortId = rst.Item(0)
            If Not rst.IsDBNull(1) Then ResortAgentid = rst.Item(1)


            ' A null or 0 agent id takes contact person and fax from the resort row. Otherwise
            ' they come from the agent row, which also supplies the name shown in the mail.
            If rst.IsDBNull(1) OrElse rst.Item(1) = 0 Then
                rstemp = objclscommRes3.fnReturnRecordset("select Name ,FaxNo,ContactPerson from  resort where companyId=" & GintCompanyID & "and ResortID=" & ResortId & "")
                objmail.contactperson = rstemp.Item("ContactPerson")
                objmail.faxno = rstemp.GetValue(1)

                objmail.toaddressinmail = objclscommRes.fnReturnField("select Name from resort where resortid=" & ResortId & "")
            Else
                rstemp = objclscommRes.fnReturnRecordset("select Name ,FaxNo,ContactPerson from ResortAgent where companyId=" & GintCompanyID & " and Agentid=" & ResortAgentid & "")

                objmail.contactperson = rstemp.Item("ContactPerson")
                objmail.faxno = rstemp.GetValue(1)
                objmail.toaddressinmail = rstemp.Item("Name")
            End If
            objmail.senddate = dtmProductDateR
            objmail.username = objclscommRes.fnReturnField("select UserName from  UserHeader where  UserId=" & GintUserID & " and CompanyId=" & GintCompanyID)
            ' An upper bound above 0 means two or more reservations and sends one combined
            ' message, and exactly 0 means a single one. An empty array, with bound -1, sends
            ' nothing.
            If GintReservationID.GetUpperBound(0) > 0 Then
                If objmail.sendmultimessage(GintReservationID) Then
                    FiesMsgBox.Show("Email sent successfully.", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                    ' The ResortMail marks are written only after the send reports success.
                    For Each intResID In GintReservationID
                        objclscommRes.fnUpdateSelectedRecord("update reservationheader set ResortMail= 1  where ReservationID=" & intResID)
                    Next
                Else
                    FiesMsgBox.Show("Email sending failed.", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                End If
            ElseIf GintReservationID.GetUpperBound(0) = 0 Then
                If objmail.sendmessage() Then
                    FiesMsgBox.Show("Email sent successfully.", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                    objclscommRes.fnUpdateSelectedRecord("update reservationheader set ResortMail= 1  where ReservationID=" & GintReservationID(0))
                Else
                    FiesMsgBox.Show("Email sending failed.", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                End If
            End If

        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same mail object as SendEmail but only shows the result, in a non-modal
    ''' frmviewmail window. The reservation and recipient come from the first checked row, while the
    ''' body covers GintReservationID, so cmdmail_Click must fill that array first.
    ''' </summary>
    Sub getmail(ByVal ToName As String, ByVal Type As String, ByVal Headnig As String)
        Dim rstemp As SqlDataReader
        Dim rst As SqlDataReader
        Dim ResortId As Integer
        Dim ResortAgentid As Integer

        Try
            Dim objmail As New Email.Clsdatabase
            objmail.Companyid = GintCompanyID
            objmail.reservationid = lvwresDetails.CheckedItems(0).SubItems(7).Text
            rstemp = objclscommRes.fnReturnRecordset("select Email  from company  where companyId=" & GintCompanyID)
            ' Only a null company email stops here; a blank one passes through, unlike in
            ' SendEmail.
            If rstemp.IsDBNull(0) Then
                FiesMsgBox.Show("This Company does not have a valid Email address.", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                Exit Sub
            End If
            objmail.emailidfrom = rstemp.GetValue(0)
            objmail.emailidto = ToName
            objmail.heading = Headnig
            objmail.emailtype = Type
            Dim strsql As String
            strsql = "select Resortid,Resortagentid from ReservationHeader where Reservationid=" & lvwresDetails.CheckedItems(0).SubItems(7).Text & ""
            rst = objclscommRes.fnReturnRecordset(strsql)
            ResortId = rst.Item(0)
            If Not rst.IsDBNull(1) Then ResortAgentid = rst.Item(1)
            ' contactperson and faxno take the Name and FaxNo columns of the resort row, or of the
            ' agent row when an agent id is set.
            If rst.IsDBNull(1) OrElse rst.Item(1) = 0 Then
                rstemp = objclscommRes.fnReturnRecordset("select Name ,FaxNo from  resort where companyId=" & GintCompanyID & "and ResortID=" & ResortId & "")
                objmail.contactperson = rstemp.GetValue(0)
                objmail.faxno = rstemp.GetValue(1)
            Else
                rstemp = objclscommRes.fnReturnRecordset("select Name ,FaxNo from ResortAgent where companyId=" & GintCompanyID & " and Agentid=" & ResortAgentid & "")

                objmail.contactperson = rstemp.GetValue(0)
                objmail.faxno = rstemp.GetValue(1)
            End If
            ' The displayed name is always the resort's, even when the mail goes to an agent.
            objmail.toaddressinmail = objclscommRes.fnReturnField("select Name from resort where resortid=" & ResortId & "")
            objmail.username = objclscommRes.fnReturnField("select UserName from  UserHeader where  UserId=" & GintUserID & " and CompanyId=" & GintCompanyID)
            objmail.senddate = dtmProductDateR
            Dim frm As New frmviewmail
            ' Two or more ids render a combined message, and a single id renders a single message.
            If GintReservationID.GetUpperBound(0) > 0 Then
                frm.WebBrowser1.DocumentText = objmail.getmultiemail(GintReservationID)
            ElseIf GintReservationID.GetUpperBound(0) = 0 Then
                frm.WebBrowser1.DocumentText = objmail.getemail()
            End If
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.FormBorderStyle = FormBorderStyle.FixedDialog
            frm.Show()
        Catch excp As Exception
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Choosing another resort or agent empties the list and the number box, so the user must
    ''' search again.
    ''' </summary>
    Private Sub cmbResortName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbResortName.SelectedIndexChanged
        Try
            lvwresDetails.Items.Clear()
            txtResNo.Text = ""
        Catch excp As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, excp, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub meArrival_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles meArrival.MaskInputRejected
    End Sub

    Private Sub meDeparture_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles meDeparture.MaskInputRejected
    End Sub

    Private Sub txtComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComment.TextChanged

    End Sub
End Class
