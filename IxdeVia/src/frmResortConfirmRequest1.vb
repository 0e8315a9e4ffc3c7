' Lets a user pick a resort that has unconfirmed, non-cancelled reservations, find its client
' handling records by reservation number or by an arrival date range, tick records in a list, and
' print a booking, cancellation, amendment or special request report through Crystal Reports. Load
' fills the resort combo and then sets Blnfirst, so selection changes reload the list only after
' that fill is done. Load_List builds SQL from the filter controls and adds one list item per row,
' with the header ID kept as a subitem. cmdprint_Click turns the checked IDs into a record
' selection formula, fills formula fields with company and user data, logs the report on and shows
' it in a modal viewer. Most handlers swallow exceptions, and Enter is routed through
' EnterKeyNavigate or a queued Tab to move focus.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmResortConfirmRequest1
    Inherits System.Windows.Forms.Form
    Dim blnCancelEvent As Boolean
    ''' <summary>
    ''' Set to False before an Enter-triggered reload, and set to True together with blnConfirmClick
    ''' when Load_List finds no rows.
    ''' </summary>
    Dim blnOptClick As Boolean
    Dim blnConfirmClick As Boolean
    ''' <summary>
    ''' WHERE fragment rebuilt on every Load_List call and appended to whichever of the three
    ''' queries runs.
    ''' </summary>
    Dim strLDQry As String
    Dim ClsRCommonGen As Object
    Dim clsRCommonDB As Object
    ''' <summary>
    ''' Resort ID captured when the combo gains focus; SelectedIndexChanged compares it with
    ''' SelectedValue so re-picking the same resort does not reload the list.
    ''' </summary>
    Private intResortId As Short
    ''' <summary>
    ''' Shared by Load_List so its Finally block can close whatever reader the last query opened.
    ''' </summary>
    Dim dr As SqlClient.SqlDataReader
    ''' <summary>
    ''' False while Load fills the combo, so SelectedIndexChanged ignores the events raised by that
    ''' fill.
    ''' </summary>
    Private Blnfirst As Boolean
    Private lstitem As ListViewItem
    ''' <summary>
    ''' One report object reused for every print; cmdprint_Click loads the .rpt file into it again
    ''' each time.
    ''' </summary>
    Dim objReport As New ReportDocument
    Dim paraValue As New CrystalDecisions.Shared.ParameterDiscreteValue
    ''' <summary>
    ''' Form-level collection; SetParameters adds to it without clearing, so values from earlier
    ''' calls stay in it.
    ''' </summary>
    Dim currValue As New CrystalDecisions.Shared.ParameterValues
    ''' <summary>
    ''' Hands the key to objclscmmGen.EnterKeyNavigate; errors are ignored.
    ''' </summary>
    Private Sub cmbResortName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbResortName.KeyPress

        Try

            objclscmmGen.EnterKeyNavigate(e)

        Catch ex As Exception

        End Try


    End Sub
    Private Sub cmbResortName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbResortName.TextChanged

        Try
            ' Typed text that matches no item leaves SelectedIndex at -1, so stale rows and the
            ' reservation number are cleared and nothing can be printed for a resort that is not
            ' selected.
            If cmbResortName.SelectedIndex = -1 Then
                lstResvDetails.Items.Clear()
                txtResNo.Text = ""
                Exit Sub
            End If
        Catch ex As Exception
        End Try
    End Sub
	
    Private Sub cmbResortName_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbResortName.SelectedIndexChanged
        Try
            ' Skips the events the combo raises while Load is filling it.
            If Blnfirst = True Then
                If cmbResortName.SelectedIndex = -1 Then
                    lstResvDetails.Items.Clear()
                    txtResNo.Text = ""
                    Exit Sub
                End If
                ' Option Strict Off lets the Short be compared with the Object SelectedValue. An
                ' equal value means the resort has not changed since focus entered, so the current
                ' list is kept.
                If intResortId = cmbResortName.SelectedValue Then Exit Sub
                lstResvDetails.Items.Clear()
                txtResNo.Text = ""
                txtComment.Text = ""
                ' Filters are reset before the reload, so only the resort filter or an empty list
                ' remains.
                Call Load_List()
            End If
        Catch ex As Exception

        End Try
    End Sub
	

    Private Sub cmbResortName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbResortName.Enter
        Try
            With cmbResortName
                .SelectionLength = Len(cmbResortName.Text)
                ' Records the resort that is selected on entry, for the unchanged-resort check in
                ' SelectedIndexChanged.
                If cmbResortName.SelectedIndex <> -1 Then intResortId = CShort(VB6.GetItemData(cmbResortName, cmbResortName.SelectedIndex))
            End With
        Catch ex As Exception

        End Try
    End Sub
	
    Private Sub cmbResortName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmbResortName.KeyDown

        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            ' Integer division by &H10000 moves the modifier bits down: Shift gives 1, Ctrl 2, Alt
            ' 4. For example, Shift+Enter has KeyData &H1000D, and &H1000D \ &H10000 = 1.
            Dim Shift As Short = eventArgs.KeyData \ &H10000

            Select Case KeyCode
                Case Keys.Enter
                    ' The Tab is queued and moves focus once this handler returns.
                    SendKeys.Send("{Tab}")
            End Select
        Catch excep As Exception
            Exit Sub
        End Try

    End Sub
	
	
    Private Sub frmResortConfirmRequest_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        Try
            ' Runs on every activation, so returning to the form always puts focus back on the
            ' resort combo.
            cmbResortName.Focus()
        Catch ex As Exception

        End Try
    End Sub
	
    Private Sub frmResortConfirmRequest_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
			
            Blnfirst = False
            With objclscommRes
                ' Lists, once each thanks to DISTINCT, the current company's resorts that have at
                ' least one reservation header with ResortConfirmBit and CancelledBit both 0.
                .PopulateComboMultipleTable(cmbResortName, "SELECT DISTINCT Resort.ResortID, Resort.Name FROM Resort INNER JOIN         dbo.ReservationHeader ON Resort.CompanyID = ReservationHeader.CompanyID AND Resort.ResortID = dbo.ReservationHeader.ResortID WHERE     (ReservationHeader.ResortConfirmBit = 0) AND (dbo.ReservationHeader.CancelledBit = 0) AND (Resort.CompanyID = " & GintCompanyID & ")")
            End With
			
            Blnfirst = True
            ' Printing stays off until the list has items.
            cmdprint.Enabled = False
            ' Checking optRes fires optRes_CheckedChanged, which starts the form in
            ' reservation-number mode with the date fields disabled.
            optRes.Checked = True
			
            cmbResortName.Focus()
			
        Catch ex As Exception

        End Try
    End Sub
	
    Private Sub lstResvDetails_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstResvDetails.SelectedIndexChanged
        Try
            ' Enables printing only when the list has entries; an empty list leaves the button as
            ' it was.
            If lstResvDetails.Items.Count > 0 Then
                cmdprint.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub
	
    Private Sub lstResvDetails_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles lstResvDetails.KeyPress

        Try
            ' Enter (13) goes to EnterKeyNavigate. KeyAscii is never changed, so writing it back
            ' leaves the key as typed, and only a null character is marked handled.
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

            If KeyAscii = 13 Then
                objclscommGen.EnterKeyNavigate(eventArgs)
            End If
            eventArgs.KeyChar = Chr(KeyAscii)


            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        Catch excep As Exception
            Exit Sub
        End Try

    End Sub
	
    Private Sub meArrival_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles meArrival.Enter
        Try
            ' A valid date already in the field reloads the list and moves focus on, so tabbing
            ' back into a filled arrival box skips past it.
            If IsDate(meArrival.Text) Then
                Call Load_List()
                SendKeys.Send("{tab}")
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub meArrival_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles meArrival.GotFocus
        Try

            With meArrival
                .SelectionStart = 0
                .SelectionLength = Len(meArrival.Text)
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub meArrival_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles meArrival.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000

            If KeyCode = Keys.Enter Then
                ' The Tab is only queued, so Load_List runs before focus actually moves to the
                ' next control.
                SendKeys.Send("{Tab}")
                Call Load_List()
            End If
        Catch excep As Exception
            Exit Sub
        End Try

    End Sub
	
	
    Private Sub meDeparture_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles meDeparture.Enter

        Try
            ' As with the arrival box, a field that already holds a date is passed over; its text
            ' is still selected for overwriting.
            If IsDate(meDeparture.Text) Then
                SendKeys.Send("{tab}")
            End If
            With meDeparture
                .SelectionStart = 0
                .SelectionLength = Len(meDeparture.Text)
            End With
        Catch excep As Exception
            Exit Sub
        End Try
		
    End Sub
	
    Private Sub meDeparture_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles meDeparture.KeyPress

        Try
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            ' Enter clears both flags, reloads with the current filters and navigates.
            If KeyAscii = 13 Then
                blnOptClick = False
                blnConfirmClick = False

                Call Load_List()
                objclscommGen.EnterKeyNavigate(eventArgs)
            End If
            eventArgs.KeyChar = Chr(KeyAscii)


            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If

            ' Runs for every key, so on Enter EnterKeyNavigate receives the same event a second
            ' time.
            objclscommGen.EnterKeyNavigate(eventArgs)

        Catch excep As Exception
            Exit Sub
        End Try

    End Sub
	

    Private Sub OptAmend_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles OptAmend.KeyDown

        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000

            If KeyCode = Keys.Enter Then
                SendKeys.Send("{Tab}")
            End If
        Catch excep As Exception
            Exit Sub
        End Try

    End Sub
	
    Private Sub optArrival_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optArrival.CheckedChanged
        Try
            ' Late-bound Checked (Option Strict Off). This switches to date mode only; txtResNo
            ' keeps its text, and Load_List still filters on that text while it is not blank.
            If eventSender.Checked Then
                txtResNo.Enabled = False
                meArrival.Enabled = True
                meDeparture.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub optArrival_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    Private Sub optBooking_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)

        Try
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            ' Same pattern as the list's key handler: Enter is passed to EnterKeyNavigate and the
            ' character is written back unchanged.
            If KeyAscii = 13 Then
                objclscommGen.EnterKeyNavigate(eventArgs)
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If

        Catch excep As Exception
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds lstResvDetails from the current filters. The filter mode is read from the controls'
    ''' contents, not from which option is checked.
    ''' </summary>
    Public Sub Load_List()
        Try
            lstResvDetails.Items.Clear()
            ' With no valid date and no reservation number, the list stays empty and no query
            ' runs.
            If Not IsDate(meArrival.Text) And Not IsDate(meDeparture.Text) And txtResNo.Text = "" Then Exit Sub
            strLDQry = ""
            ' Every query excludes cancelled headers, whatever the other filters are.
            strLDQry = " and  rh.Cancelled <>1  "
            If IsDate(meArrival.Text) Then
                ' Both bounds apply to ArrivalDate and are inclusive: an arrival text and a
                ' departure text give rad.ArrivalDate >= first AND <= second. The dates are sent
                ' as yyyy/MM/dd string literals after CDate parses them in the current culture.
                strLDQry = strLDQry & " and rad.ArrivalDate>= '" & Format(CDate(meArrival.Text), "yyyy/MM/dd") & "'"
            End If
            If IsDate(meDeparture.Text) Then
                strLDQry = strLDQry & " and rad.ArrivalDate<= '" & Format(CDate(meDeparture.Text), "yyyy/MM/dd") & "'"
            End If
            ' Three cases: no number requires a resort (otherwise a prompt and exit); number plus
            ' resort filters on both; number without a resort searches every resort of the
            ' company.
            If Trim(txtResNo.Text) = "" Then
                If cmbResortName.SelectedIndex > -1 Then
                    ' SelectedItem.row(0) is read late-bound; it is the first column of the
                    ' selected row, which is Resort.ResortID in the Load query.
                    dr = objclscommRes.fnReturnRecordset("select distinct rh.ClientHeaderID, rh.ClientHandlingNO," & _
                    "r.Name, rad.PaxName, rad.ArrivalDate , rad.depDate, t.TOName  , rad.NoofRooms ,rad.PaxNO,rad.Status ,r.resortcode " & _
                    " from  ClientHeader rh,  ClientDetails rad, touroperator t, Resort r" & _
                   " Where rh.companyid = rad.companyid And  rh.ClientHeaderid =  rad.ClientHeaderid " & _
                    " and rh.companyid = t.companyid and rh.toid=  t.toid" & _
                   " and  rh.companyid = r.companyid and rad.resortid =r.resortid  and  r.resortid = " & cmbResortName.SelectedItem.row(0) & _
                   " " & " and rh.companyID=" & GintCompanyID & strLDQry & "  Order by rad.ArrivalDate")
                Else
                    MsgBox(" Select the Resort  ", MsgBoxStyle.Information, gstrMsgBoxCaption)
                    cmbResortName.Enabled = True
                    cmbResortName.Focus()
                    Exit Sub
                End If
            Else
                If cmbResortName.SelectedIndex > -1 Then
                    ' Single quotes in the reservation number are doubled so the value stays
                    ' inside its SQL string literal.
                    dr = objclscommRes.fnReturnRecordset("select distinct rh.ClientHeaderID, rh.ClientHandlingNO," & _
                    " r.Name, rad.PaxName, rad.ArrivalDate , rad.depDate, t.TOName  , rad.NoofRooms , rad.PaxNO,rad.Status ,r.resortcode" & _
                    " from  ClientHeader rh,  ClientDetails rad, touroperator t, Resort r" & _
                    " Where rh.companyid = rad.companyid And rh.ClientHeaderid =  rad.ClientHeaderid " & _
                     " and rh.companyid = t.companyid and rh.toid=  t.toid" & _
                    " and rh.companyid = r.companyid and rad.resortid =r.resortid " & _
                    " and rh.ClientHandlingNO = '" & Replace(Trim(txtResNo.Text), "'", "''") & "' and r.resortid = " & cmbResortName.SelectedItem.row(0) & _
                     " and rh.companyID=" & GintCompanyID & strLDQry & " Order by rad.ArrivalDate")
                Else
                    dr = objclscommRes.fnReturnRecordset("select distinct rh.ClientHeaderID, rh.ClientHandlingNO," & _
                     " r.Name, rad.PaxName, rad.ArrivalDate , rad.depDate, t.TOName  , rad.NoofRooms , rad.PaxNO,rad.Status ,r.resortcode" & _
                     " from  ClientHeader rh,  ClientDetails rad, touroperator t, Resort r" & _
                     " Where rh.companyid = rad.companyid And rh.ClientHeaderid =  rad.ClientHeaderid " & _
                      " and rh.companyid = t.companyid and rh.toid=  t.toid" & _
                     " and rh.companyid = r.companyid and rad.resortid =r.resortid " & _
                     " and rh.ClientHandlingNO = '" & Replace(Trim(txtResNo.Text), "'", "''") & "' and rh.companyID=" & GintCompanyID & strLDQry & " Order by rad.ArrivalDate")
                End If
            End If


            ' The reader's rows are read here. Items are added before the first dr.Read, so
            ' fnReturnRecordset must return a reader already on its first row. With three rows,
            ' three items are added and the third Read returns False to end the loop.
            lstResvDetails.Items.Clear()
            If dr.HasRows Then
                Do
                    ' Item text is " number  - arrival - departure - resort code - pax name", with
                    ' both dates in dd/MM/yyyy.
                    lstitem = lstResvDetails.Items.Add(" " & dr("ClientHandlingNo") & "  - " & Format(dr("arrivaldate"), "dd/MM/yyyy") & " - " & Format(dr("depdate"), "dd/MM/yyyy") & " - " & dr("resortcode") & " - " & dr("PaxName"))
                    ' Subitem 1 holds the numeric ClientHeaderID that cmdprint_Click puts into the
                    ' report selection formula.
                    lstitem.SubItems.Add(Val(dr("ClientHeaderID")))
                    If dr.Read Then
                    Else
                        Exit Do
                    End If
                Loop
                cmdprint.Enabled = True

            Else
                If lstResvDetails.Items.Count <= 0 Then
                    MsgBox("There is no Client Details to be  confirmed", MsgBoxStyle.Information, gstrMsgBoxCaption)
                End If
                ' When nothing is found, both flags are set and focus goes back to the first
                ' enabled filter option, date mode first.
                blnOptClick = True
                blnConfirmClick = True
                If optArrival.Enabled = True Then
                    optArrival.Focus()
                ElseIf optRes.Enabled = True Then
                    optRes.Focus()
                End If
            End If

        Catch ex As Exception
            ' Unlike the other handlers, query errors are shown to the user.
            MsgBox(ex.Message, MsgBoxStyle.Critical, gstrMsgBoxCaption)
        Finally
            ' Exit Sub inside the Try still runs this block. The IsClosed test covers a reader
            ' left from an earlier call that is already closed.
            If Not dr Is Nothing AndAlso Not dr.IsClosed Then dr.Close()
        End Try

    End Sub
    Private Sub optCancel_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optCancel.KeyDown

        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            If KeyCode = Keys.Enter Then
                SendKeys.Send("{Tab}")
            End If
        Catch excep As Exception
            Exit Sub
        End Try

    End Sub

    Private Sub optRes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRes.CheckedChanged

        Try
            ' Reservation-number mode: the date boxes are disabled but keep their text, and
            ' Load_List still applies any valid dates in them.
            If eventSender.Checked Then
                txtResNo.Enabled = True
                meArrival.Enabled = False
                meDeparture.Enabled = False
                txtResNo.Focus()
            End If
        Catch ex As Exception

        End Try

    End Sub
	
    Private Sub optResAgent_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)

        Try
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            ' Enter sends focus straight back to the resort combo.
            If KeyAscii = 13 Then
                cmbResortName.Focus()
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        Catch excep As Exception
            Exit Sub
        End Try

    End Sub

    Private Sub optResort_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)

        Try
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            If KeyAscii = 13 Then
                objclscommGen.EnterKeyNavigate(eventArgs)
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        Catch excep As Exception
            Exit Sub
        End Try

    End Sub

    Private Sub optSpecialRequest_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optSpecialRequest.KeyDown

        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            If KeyCode = Keys.Enter Then
                SendKeys.Send("{Tab}")
            End If
        Catch excep As Exception
            Exit Sub
        End Try

    End Sub
	
    Private Sub txtComment_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtComment.Enter
		
        Try
            If Trim(txtComment.Text) = "" Then Exit Sub
            ' Mid from Len-1 returns the last two characters: "abc" & vbCrLf has length 5, Mid
            ' from 4 gives vbCrLf, and Left 3 leaves "abc". A one-character comment makes Mid
            ' start at 0, which throws and is caught, so the text is left as it is.
            If Mid(txtComment.Text, Len(txtComment.Text) - 1) = vbCrLf Then txtComment.Text = Microsoft.VisualBasic.Left(txtComment.Text, Len(txtComment.Text) - 2)
            ' Puts the caret at the end so typing continues after the existing comment.
            txtComment.SelectionStart = Len(txtComment.Text)
        Catch ex As Exception

        End Try
    End Sub
	
    ''' <summary>
    ''' Counts consecutive Enter presses in txtComment; any other key resets it to 0.
    ''' </summary>
    Dim intEnterCounter As Short
    Private Sub txtComment_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtComment.KeyDown
		
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000

            ' The first Enter only adds a newline. A second consecutive Enter, or Shift+Enter
            ' (Shift = 1), resets the count and tabs out. The newline left by the first Enter is
            ' what the Enter and Leave handlers strip.
            If KeyCode = Keys.Enter Then
                intEnterCounter = intEnterCounter + 1
                If Shift = 1 Then
                    intEnterCounter = 0
                    SendKeys.Send("{Tab}")
                ElseIf intEnterCounter > 1 Then
                    intEnterCounter = 0
                    SendKeys.Send("{Tab}")
                End If
            Else
                intEnterCounter = 0
            End If
        Catch excep As Exception
            Exit Sub
        End Try
		
    End Sub
	
    Private Sub txtComment_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComment.KeyPress
        Try
            ' Every key press is also passed to EnterKeyNavigate, after KeyDown has already
            ' counted Enter.
            objclscommGen.EnterKeyNavigate(e)
        Catch excep As Exception
            Exit Sub
        End Try

    End Sub
	
    Private Sub txtComment_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtComment.Leave
		
        Try
            If Trim(txtComment.Text) = "" Then Exit Sub
            ' Same trailing-CRLF trim as on Enter, so a comment left by double Enter is stored
            ' without its last line break.
            If Mid(txtComment.Text, Len(txtComment.Text) - 1) = vbCrLf Then txtComment.Text = Microsoft.VisualBasic.Left(txtComment.Text, Len(txtComment.Text) - 2)
        Catch ex As Exception

        End Try
    End Sub
	
    Private Sub txtResNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtResNo.TextChanged
        Try
            ' The tooltip shows the full reservation number when the box is too narrow for it.
            ToolTip1.SetToolTip(txtResNo, txtResNo.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtResNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtResNo.KeyPress

        Try
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            If KeyAscii = 13 Then
                ' A number loads the matching records. A blank box switches to date mode instead,
                ' because setting Checked fires optArrival_CheckedChanged.
                If txtResNo.Text <> "" Then
                    blnOptClick = False
                    blnConfirmClick = False
                    Call Load_List()
                    objclscommGen.EnterKeyNavigate(eventArgs)

                Else

                    optArrival.Checked = True
                    meArrival.Enabled = True

                    meArrival.Focus()
                End If
            End If
        Catch excep As Exception
            Exit Sub
        End Try

    End Sub

    Private Sub optArrival_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optArrival.Click
        Try
            ' Same state as optArrival_CheckedChanged, applied again on every click even when the
            ' option is already checked.
            txtResNo.Enabled = False
            meArrival.Enabled = True
            meDeparture.Enabled = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub meArrival_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles meArrival.KeyPress
        Try

            ' This handler and those below only pass Enter handling to the shared
            ' EnterKeyNavigate.
            objclscommGen.EnterKeyNavigate(e)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub OptAmend_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles OptAmend.KeyPress
        Try

            objclscommGen.EnterKeyNavigate(e)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub optArrival_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optArrival.KeyPress
        Try

            objclscommGen.EnterKeyNavigate(e)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub optBooking_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optBooking.KeyPress
        Try

            objclscommGen.EnterKeyNavigate(e)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub optCancel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optCancel.KeyPress
        Try

            objclscommGen.EnterKeyNavigate(e)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub optRes_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optRes.KeyPress
        Try

            objclscommGen.EnterKeyNavigate(e)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub optResort_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optResort.KeyPress
        Try

            objclscommGen.EnterKeyNavigate(e)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub optSpecialRequest_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optSpecialRequest.KeyPress
        Try

            objclscommGen.EnterKeyNavigate(e)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub lstResvDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstResvDetails.Click
        If lstResvDetails.Items.Count > 0 Then
            cmdprint.Enabled = True
        End If
    End Sub

    Private Sub cmdprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click

        ' The .rpt file is read from the Reports folder under the application directory on every
        ' print.
        Dim strReportName As String = My.Application.Info.DirectoryPath & "\Reports\rptClientHandRequest.rpt"
        objReport.Load(strReportName)

        Dim strStuff As String = ""
        Dim strCompanyAddress1, strCompanyAddress2, strCompanyAddress3, strcompanyName As String

        ' The user name is read here for the report's Username field; it is a local that only
        ' shares its name with the global-style naming.
        Dim gstrUserName As String = objclscommRes.fnReturnField("Select username from userheader where userid = " & GintUserID & " and companyid = " & GintCompanyID & "")

        Dim drCompany As SqlClient.SqlDataReader
        drCompany = objclscommRes.fnReturnRecordset("select companyname, companyaddress1,companyaddress2,companyaddress3 from company where companyid = " & GintCompanyID & "")
        ' The fields are read without dr.Read, which again relies on the returned reader already
        ' being on its first row.
        If drCompany.HasRows = True Then
            strcompanyName = UCase(drCompany("companyname"))
            strCompanyAddress1 = drCompany("companyaddress1").ToString()
            strCompanyAddress2 = drCompany("companyaddress2").ToString()
            strCompanyAddress3 = drCompany("companyaddress3").ToString()

        End If
        drCompany.Close()

        ' Collects the checked items' header IDs as "12,15," with a trailing comma; items that are
        ' only selected, not checked, are ignored.
        For i As Integer = 0 To lstResvDetails.Items.Count - 1
            If lstResvDetails.Items(i).Checked Then
                Dim Counter As Integer = 1
                strStuff = strStuff & lstResvDetails.Items(i).SubItems(1).Text & ","

            End If
        Next i

        ' No checked rows means no report; focus goes back to the list.
        If strStuff = "" Then
            MsgBox("Select reservations ", MsgBoxStyle.Information, gstrMsgBoxCaption)
            lstResvDetails.Focus()
            Exit Sub
        End If


        ' The options are checked in order, so if more than one were checked the last one would
        ' set the heading and text. Booking sets only ReportHeading and keeps the Details text
        ' stored in the report.
        If optBooking.Checked = True Then
            objReport.DataDefinition.FormulaFields("ReportHeading").Text = "'* Booking  Request * '"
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
            objReport.DataDefinition.FormulaFields("Details").Text = "'Please provide the following services'"
        End If

        ' Drops the trailing comma: "12,15," becomes "12,15". It is safe here because an empty
        ' list already returned above.
        strStuff = strStuff.Remove(Len(strStuff) - 1, 1)

        ' Gives the formula {vwClientHandling.ClientHeaderID} in [ 12,15 ] and
        ' {vwClientHandling.CompanyID} = the current company.
        strStuff = "{vwClientHandling.ClientHeaderID} in [ " & strStuff & " ] and {vwClientHandling.CompanyID} =" & GintCompanyID & ""

        ' Each value is wrapped in single quotes with embedded quotes doubled, so it stays one
        ' Crystal string literal.
        objReport.DataDefinition.FormulaFields("Address1").Text = "'" & (strCompanyAddress1.Replace("'", "''")) & "'"
        objReport.DataDefinition.FormulaFields("Address2").Text = "'" & Replace(strCompanyAddress2, "'", "''") & "'"
        objReport.DataDefinition.FormulaFields("Address3").Text = "'" & Replace(strCompanyAddress3, "'", "''") & "'"
        objReport.DataDefinition.FormulaFields("Company").Text = "'" & Replace(strcompanyName, "'", "''") & "'"
        objReport.DataDefinition.FormulaFields("Username").Text = "'" & Replace(gstrUserName, "'", "''") & "'"
        objReport.RecordSelectionFormula = strStuff
        ' Logon has to happen before the viewer opens so the report can query the database.
        ' Refresh runs after the modal viewer closes.
        LogonTOServer()
        LoadReport()
        objReport.Refresh()

    End Sub

    ''' <summary>
    ''' Takes the database name from objclscommRes.ConString and applies RUserID and RPassword to
    ''' the report and to its first data source connection; "reservation" is passed as the server
    ''' argument.
    ''' </summary>
    Public Sub LogonTOServer()
        Dim conn As New SqlConnection
        conn = objclscommRes.ConString
        objReport.SetDatabaseLogon(RUserID, RPassword, conn.Database, "reservation")
        objReport.DataSourceConnections.Item(0).SetLogon(RUserID, RPassword)
    End Sub
    ''' <summary>
    ''' Shows the shared objReport in a new frmReportVoucher and blocks until the viewer is closed.
    ''' </summary>
    Public Sub LoadReport()
        Dim Viewer As New frmReportVoucher
        Viewer.CrystalReportViewer1.ReportSource = objReport
        Viewer.ShowDialog()
    End Sub
    ''' <summary>
    ''' Puts value into the shared paraValue, adds it to currValue and applies the whole collection
    ''' to the named report parameter.
    ''' </summary>
    Public Sub SetParameters(ByVal value As Object, ByVal strField As String)

        paraValue.Value = value
        currValue.Add(paraValue)

        objReport.DataDefinition.ParameterFields(strField).ApplyCurrentValues(currValue)

    End Sub

End Class
