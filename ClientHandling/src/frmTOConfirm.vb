' Lets a user pick a tour operator, list its non-cancelled client handling bookings either by
' handling number or by an arrival date range, tick bookings in a checked list, and print them as
' a confirmed, cancelled or rejected notice through a Crystal Reports template. Form load fills
' the operator combo. Operator, date and number inputs all lead into List_Load, which builds a SQL
' filter from whichever inputs hold values and fills lstResvDetails with one item per booking
' line, keeping the header ID in a subitem. cmdprint_Click reads those subitems from checked items
' into a record selection formula, sets the heading, company and comment formula fields, logs on
' to the database and hands the report to a viewer form. lngToid is shared by the combo handlers
' so the list reloads only when the chosen operator changes, and each date box saves its text in
' Tag on entry so Enter reloads only after an edit.
Imports System.IO
Imports System.Data.SqlClient
Imports VelraLia
Imports FiesMessageBox
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Friend Class frmTOConfirm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' SQL filter fragment appended to every list query; List_Load rebuilds it from scratch on each
    ''' call, starting with the cancelled-row exclusion.
    ''' </summary>
    Dim strLDQry As String
    Dim blnCancelEvent As Boolean
    Dim ClsRCommonGen As Object
    Dim clsRCommonDB As Object
    ''' <summary>
    ''' Toid of the operator last loaded, or recorded when the combo got focus; the combo handlers
    ''' compare it with the current selection so choosing the same operator again neither clears nor
    ''' reloads the list.
    ''' </summary>
    Dim lngToid As Integer
    ''' <summary>
    ''' Reader filled by List_Load; cmdprint_Click declares a local reader of the same name, which
    ''' hides this field inside that method.
    ''' </summary>
    Dim dr As SqlDataReader
    Dim objLog As New WriteEventLog
    Dim lstitem As ListViewItem
    ''' <summary>
    ''' Report document kept for the life of the form; every print loads the template into it again
    ''' before setting its formulas and selection.
    ''' </summary>
    Private objReport As New ReportDocument
    ''' <summary>
    ''' Single parameter value object and the collection it is added to, both shared by every
    ''' SetParameters call.
    ''' </summary>
    Dim paraValue As New ParameterDiscreteValue
    Dim currValue As New ParameterValues
    ''' <summary>
    ''' Company name and three address lines read from the company table in cmdprint_Click, then
    ''' copied into report formula fields.
    ''' </summary>
    Dim strCompany As String, strAddress1 As String, strAddress2 As String, strAddress3 As String

    ''' <summary>
    ''' Click and SelectedIndexChanged run the same steps so both mouse and keyboard selection reach
    ''' List_Load. With no selection the list and number box are cleared. When column 0 of the
    ''' selected row (the Toid from the load query) equals lngToid nothing happens. Otherwise the
    ''' new id is stored, the list, number and comment are cleared and List_Load runs; because the
    ''' number box was just emptied, that reload only finds rows when a date box holds a valid date.
    ''' </summary>
    Private Sub cmbTOName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTOName.Click
        Try
            If cmbTOName.SelectedIndex = -1 Then
                lstResvDetails.Items.Clear()
                txtResNo.Text = ""
                Exit Sub
            ElseIf lngToid = cmbTOName.SelectedItem.row(0) Then
                Exit Sub
            Else
                ' Stored before loading so any later event for the same row is ignored by the
                ' comparison above.
                lngToid = cmbTOName.SelectedItem.row(0)
                lstResvDetails.Items.Clear()
                txtResNo.Text = ""
                txtComment.Text = ""
                List_Load()
            End If
            Exit Sub
        Catch ex As Exception
            ' Any exception is written to the event log, shown to the user, and the form is
            ' closed; the same handling repeats in the event handlers below.
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Any change to the combo text empties the list, so listed bookings never stay on screen for
    ''' an operator other than the one now shown.
    ''' </summary>
    Private Sub cmbTOName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTOName.TextChanged
        Try
            lstResvDetails.Items.Clear()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as cmbTOName_Click, covering selection made with the keyboard or by code.
    ''' </summary>
    Private Sub cmbTOName_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTOName.SelectedIndexChanged
        Try
            If cmbTOName.SelectedIndex = -1 Then
                lstResvDetails.Items.Clear()
                txtResNo.Text = ""
                Exit Sub
            ElseIf lngToid = cmbTOName.SelectedItem.row(0) Then
                Exit Sub
            Else
                lngToid = cmbTOName.SelectedItem.row(0)
                lstResvDetails.Items.Clear()
                txtResNo.Text = ""
                txtComment.Text = ""
                List_Load()
            End If
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Records the current selection on entry, so picking that same operator again after focus
    ''' returns does not trigger a reload.
    ''' </summary>
    Private Sub cmbTOName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTOName.Enter
        Try
            If cmbTOName.SelectedIndex <> -1 Then
                lngToid = cmbTOName.SelectedItem.Row(0)
            End If
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Enter moves forward and Shift+Enter backward. With an operator chosen, Enter goes to the
    ''' number box when the number option is checked, or to the arrival date when the arrival option
    ''' is checked; with neither checked or no operator chosen, plain Enter does nothing here.
    ''' </summary>
    Private Sub cmbTOName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmbTOName.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            ' KeyData \ &H10000 keeps only the modifier bits. Shift is &H10000, Control &H20000
            ' and Alt &H40000, so Shift alone gives 1 and Ctrl+Shift gives 3, which is not treated
            ' as Shift here.
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            If KeyCode = Keys.Enter Then
                If Shift = 1 Then
                    ' "+{Tab}" is Shift+Tab, which moves focus to the previous control in tab
                    ' order.
                    SendKeys.Send("+{Tab}")
                    Exit Sub
                Else
                    If cmbTOName.SelectedIndex > -1 Then
                        If optRes.Checked = True Then
                            txtResNo.Enabled = True
                            txtResNo.Focus()
                            Exit Sub
                        ElseIf optArrival.Checked = True Then
                            meArrival.Enabled = True
                            meDeparture.Enabled = True
                            meArrival.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    Private Sub frmTOConfirm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            cmdprint.Enabled = False
            ' Fills the combo with each operator of the current company whose Toid is above zero
            ' and that has at least one ClientHeader row; Distinct keeps an operator from
            ' repeating once per header. Column 0 of each item is Toid, which the combo handlers
            ' read back through SelectedItem.row(0).
            objClient.PopulateComboMultipleTable(cmbTOName, "select Distinct tou.Toid, tou.toname from Touroperator tou,ClientHeader cl where tou.companyid = " & intCompanyID & " and tou.Toid >0  and cl.CompanyId=tou.CompanyId  and cl.TOID=tou.TOID")
            cmbTOName.Focus()
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Called after operator, number, date or status changes; builds the filter from whichever
    ''' inputs hold values, runs one of three queries and refills lstResvDetails. It enables
    ''' printing when rows are found and otherwise leaves the print button as it was.
    ''' </summary>
    Sub List_Load()
        Try
            ' Nothing to search on: neither date box holds a valid date and the number is empty,
            ' so the current list is left untouched.
            If Not IsDate(meArrival.Text) And Not IsDate(meDeparture.Text) And txtResNo.Text = "" Then
                Exit Sub
            End If
            strLDQry = ""
            ' Cancelled headers are always excluded. Both date boxes bound ArrivalDate: arrival
            ' gives the inclusive lower bound and departure the inclusive upper bound, so a line
            ' is listed when its arrival falls between them. Either bound is applied alone when
            ' only that box is a valid date, and the dates are written as yyyy/MM/dd strings.
            strLDQry = " and  rh.Cancelled <>1  "
            If IsDate(meArrival.Text) Then
                strLDQry = strLDQry + " and rad.ArrivalDate>= '" & Format(CDate(meArrival.Text), "yyyy/MM/dd") & "'"
            End If
            If IsDate(meDeparture.Text) Then
                strLDQry = strLDQry + " and rad.ArrivalDate<= '" & Format(CDate(meDeparture.Text), "yyyy/MM/dd") & "'"
            End If
            ' Three query shapes. With no number an operator is required and the query filters by
            ' it. With a number and an operator both are applied. With a number and no operator
            ' the number alone is searched across all operators.
            If Trim(txtResNo.Text) = "" Then
                If cmbTOName.SelectedIndex > -1 Then
                    ' Joins header, detail, resort and operator rows on company and id, giving one
                    ' row per detail line, so a header with several lines shows up as several list
                    ' items.
                    dr = objClient.fnReturnRecordset("select distinct rh.ClientHeaderID, ClientHandlingNo, t.TOName, rad.PaxName, rad.arrivalDate , rad.depDate, r.Name , rad.PaxNO,rad.Status ,t.tocode from ClientHeader rh, ClientDetails rad, resort r, touroperator t Where rh.companyid = rad.companyid And rh.ClientHeaderId = rad.ClientHeaderId  and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid  and rad.resortid = r.resortid" & strLDQry & _
                            " and rh.toid = " & cmbTOName.SelectedItem.row(0) & " order by rad.arrivalDate")
                Else
                    ' No number and no operator leaves nothing to narrow the date search, so the
                    ' user is asked to choose an operator first.
                    FiesMsgBox.Show("Select Tour Operator", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                    cmbTOName.Focus()
                    Exit Sub
                End If
            Else
                If cmbTOName.SelectedIndex > -1 Then
                    ' Single quotes in the typed number are doubled so the value stays one SQL
                    ' string literal.
                    dr = objClient.fnReturnRecordset("select distinct rh.ClientHeaderID, ClientHandlingNo, t.TOName, rad.PaxName, rad.arrivalDate , rad.depDate, r.Name , rad.PaxNO,rad.Status ,t.tocode from ClientHeader rh, ClientDetails rad, resort r, touroperator t Where rh.companyid = rad.companyid And rh.ClientHeaderId = rad.ClientHeaderId  and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid  and rad.resortid = r.resortid" & strLDQry & _
                            " and rh.ClientHandlingNO = '" & Replace(Trim(txtResNo.Text), "'", "''") & "'" & " and rh.toid = " & cmbTOName.SelectedItem.row(0) & " order by rad.arrivalDate")
                Else
                    dr = objClient.fnReturnRecordset("select distinct rh.ClientHeaderID, ClientHandlingNo, t.TOName, rad.PaxName, rad.arrivalDate , rad.depDate, r.Name , rad.PaxNO,rad.Status ,t.tocode from ClientHeader rh, ClientDetails rad, resort r, touroperator t Where rh.companyid = rad.companyid And rh.ClientHeaderId = rad.ClientHeaderId  and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid  and rad.resortid = r.resortid" & strLDQry & _
                            " and rh.ClientHandlingNO = '" & Replace(Trim(txtResNo.Text), "'", "''") & "'" & " order by rad.arrivalDate")
                End If
            End If
            ' Cleared before filling so an empty result leaves an empty list rather than the
            ' previous rows.
            lstResvDetails.Items.Clear()
            If dr.HasRows = True Then
                Do
                    ' Item text reads " number - arrival - departure - operator code - passenger",
                    ' with both dates formatted dd/MM/yyyy; cmdprint_Click later searches this
                    ' text for "Amendment".
                    lstitem = lstResvDetails.Items.Add(" " & dr.Item("ClientHandlingNo") & " - " & Format(dr.Item("arrivaldate"), "dd/MM/yyyy") & " - " & Format(dr.Item("depdate"), "dd/MM/yyyy") & " - " & dr.Item("tocode") & " - " & dr.Item("PaxName"))
                    ' Subitem 1 carries the ClientHeaderID as text; cmdprint_Click reads
                    ' SubItems(1) to build the report selection, so this must remain the first
                    ' subitem added.
                    lstitem.SubItems.Add(Val(dr.Item("ClientHeaderID")))
                    ' Each pass adds the current row and then advances; the loop ends as soon as
                    ' Read returns False.
                    If dr.Read = False Then Exit Do
                Loop
                cmdprint.Enabled = True
                cmbTOName.Focus()
            End If
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Enables printing whenever the list has any item, even with nothing ticked; cmdprint_Click
    ''' checks the ticks itself and warns when none qualify.
    ''' </summary>
    Private Sub lstResvDetails_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstResvDetails.SelectedIndexChanged
        Try
            If lstResvDetails.Items.Count > 0 Then
                cmdprint.Enabled = True
                Exit Sub
            End If
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Enter in the list acts as Tab and Shift+Enter as Shift+Tab.
    ''' </summary>
    Private Sub lstResvDetails_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles lstResvDetails.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            If KeyCode = Keys.Enter Then
                If Shift = 1 Then
                    SendKeys.Send("+{TAB}")
                Else
                    SendKeys.Send("{TAB}")
                End If
            End If
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Selects the whole text so typing replaces it, and saves the text on entry in Tag for
    ''' meArrival_KeyDown to compare with.
    ''' </summary>
    Private Sub meArrival_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles meArrival.Enter
        Try
            meArrival.SelectionStart = 0
            meArrival.SelectionLength = Len(meArrival.Text)
            meArrival.Tag = meArrival.Text
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' On Enter, focus moves on and the list reloads only when the text differs from the value
    ''' saved on entry. SendKeys only queues the Tab, so List_Load runs before focus actually moves.
    ''' </summary>
    Private Sub meArrival_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles meArrival.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            If KeyCode = Keys.Enter Then
                SendKeys.Send("{Tab}")
                If meArrival.Tag <> meArrival.Text Then
                    List_Load()
                End If
            End If
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same as meArrival_Enter; the saved Tag is compared in meDeparture_KeyPress.
    ''' </summary>
    Private Sub meDeparture_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles meDeparture.Enter
        Try
            meDeparture.SelectionStart = 0
            meDeparture.SelectionLength = Len(meDeparture.Text)
            meDeparture.Tag = meDeparture.Text
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Reacts to the Enter character (code 13) in KeyPress: reloads when the text changed since
    ''' entry, then queues a Tab, then hands the event to objclscommGen.EnterKeyNavigate as the
    ''' other KeyPress handlers do.
    ''' </summary>
    Private Sub meDeparture_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles meDeparture.KeyPress
        Try
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            If KeyAscii = 13 Then
                If meDeparture.Tag <> meDeparture.Text Then
                    List_Load()
                End If
                SendKeys.Send("{TAB}")
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
            objclscommGen.EnterKeyNavigate(eventArgs)
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Arrival-date mode: number box disabled, both date boxes enabled. txtResNo keeps its text
    ''' while disabled, and List_Load still filters by it whenever it is not blank.
    ''' </summary>
    Private Sub optArrival_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optArrival.CheckedChanged
        Try
            If eventSender.Checked Then
                txtResNo.Enabled = False
                meArrival.Enabled = True
                meDeparture.Enabled = True
            End If
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' The status options reload the list when an operator is chosen. The list query does not
    ''' depend on which status is checked; the choice only sets the heading and details text in
    ''' cmdprint_Click.
    ''' </summary>
    Private Sub optCancel_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCancel.CheckedChanged
        Try
            If eventSender.Checked Then
                If cmbTOName.SelectedIndex > -1 Then
                    List_Load()
                End If
            End If
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Enter on a status option enables the operator combo and returns focus to it.
    ''' </summary>
    Private Sub optCancel_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optCancel.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            If KeyCode = Keys.Enter Then
                cmbTOName.Enabled = True
                cmbTOName.Focus()
                Exit Sub
            End If
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same reload rule as optCancel_CheckedChanged.
    ''' </summary>
    Private Sub optConfirmed_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optConfirmed.CheckedChanged
        Try
            If eventSender.Checked Then
                If cmbTOName.SelectedIndex > -1 Then
                    List_Load()
                End If
            End If
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same focus move as optCancel_KeyDown.
    ''' </summary>
    Private Sub optConfirmed_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optConfirmed.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            If KeyCode = Keys.Enter Then
                cmbTOName.Enabled = True
                cmbTOName.Focus()
            End If
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same reload rule as optCancel_CheckedChanged.
    ''' </summary>
    Private Sub optRejected_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRejected.CheckedChanged
        Try
            If eventSender.Checked Then
                If cmbTOName.SelectedIndex > -1 Then
                    List_Load()
                End If
            End If
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same focus move as optCancel_KeyDown.
    ''' </summary>
    Private Sub optRejected_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optRejected.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            If KeyCode = Keys.Enter Then
                cmbTOName.Enabled = True
                cmbTOName.Focus()
                Exit Sub
            End If
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Removes one trailing CR LF pair if present and puts the caret at the end, so typing
    ''' continues after the existing text. Blank or whitespace-only text is left alone.
    ''' </summary>
    Private Sub txtComment_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtComment.Enter
        Try
            If Trim(txtComment.Text) = "" Then Exit Sub
            If Microsoft.VisualBasic.Right(txtComment.Text, 2) = Chr(13) & Chr(10) Then
                txtComment.Text = Microsoft.VisualBasic.Left(txtComment.Text, Len(txtComment.Text) - 2)
            End If
            txtComment.SelectionStart = Len(txtComment.Text)
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' blnline is Static, so it keeps counting consecutive Enter presses between calls. First Enter
    ''' sets it to 1 and sends nothing; a second Enter in a row makes it 2, which is above 1, so it
    ''' resets to 0 and Tab is sent. Any other key resets the count, and Shift+Enter resets it and
    ''' moves back.
    ''' </summary>
    Private Sub txtComment_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtComment.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            Static blnline As Short
            If KeyCode = Keys.Enter Then
                blnline = blnline + 1
                If Shift = 1 Then
                    blnline = 0
                    SendKeys.Send("+{Tab}")
                ElseIf blnline > 1 Then
                    blnline = 0
                    SendKeys.Send("{Tab}")
                End If
            Else
                blnline = 0
            End If
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    Private Sub txtComment_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtComment.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(eventArgs)
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Drops a single trailing CR LF on leaving, such as a line break typed by an Enter press; only
    ''' one pair goes, so text ending in two line breaks keeps one.
    ''' </summary>
    Private Sub txtComment_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtComment.Leave
        Try
            If Trim(txtComment.Text) = "" Then Exit Sub
            If Microsoft.VisualBasic.Right(txtComment.Text, 2) = Chr(13) & Chr(10) Then
                txtComment.Text = Microsoft.VisualBasic.Left(txtComment.Text, Len(txtComment.Text) - 2)
            End If
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    Private Sub txtResNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtResNo.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(eventArgs)
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the number into the tooltip so a value wider than the box can still be read in full.
    ''' </summary>
    Private Sub txtResNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtResNo.TextChanged
        Try
            ToolTip1.SetToolTip(txtResNo, txtResNo.Text)
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Selects the whole number on entry so typing replaces it.
    ''' </summary>
    Private Sub txtResNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtResNo.Enter
        Try
            txtResNo.SelectionStart = 0
            txtResNo.SelectionLength = Len(txtResNo.Text)
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Enter with a number loads the matching rows and moves to the comment box. Enter on a blank
    ''' box switches to arrival-date mode instead. Shift+Enter returns to the operator combo without
    ''' loading.
    ''' </summary>
    Private Sub txtResNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtResNo.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            If KeyCode = Keys.Enter Then
                If Shift = 1 Then
                    cmbTOName.Focus()
                    Exit Sub
                Else
                    If Trim(txtResNo.Text) <> "" Then
                        List_Load()
                        txtComment.Focus()
                    Else
                        ' Checking optArrival raises optArrival_CheckedChanged, which disables
                        ' this box; focus then goes to the arrival date.
                        optArrival.Checked = True
                        meArrival.Enabled = True
                        meArrival.Focus()
                    End If
                    Exit Sub
                End If
            End If
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Leaving the box blank by any route, Shift+Enter included, switches the form to arrival-date
    ''' mode and moves focus to the arrival date.
    ''' </summary>
    Private Sub txtResNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtResNo.Leave
        Try
            If Trim(txtResNo.Text) = "" Then
                optArrival.Checked = True
                meArrival.Enabled = True
                meArrival.Focus()
            End If
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Repeats the CheckedChanged steps because a click on an option that is already checked raises
    ''' no CheckedChanged, yet should still restore date mode.
    ''' </summary>
    Private Sub optArrival_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optArrival.Click
        Try
            txtResNo.Enabled = False
            meArrival.Enabled = True
            meDeparture.Enabled = True
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            ' Records the view-closed activity before the form closes.
            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.clscommondb.Activity.ViewClosed, Me, "None", "None")
            Me.Close()
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    Private Sub optRes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRes.CheckedChanged
        Try
            ' Number mode: number box enabled and focused, both date boxes disabled. Date texts
            ' are kept, and List_Load still applies any that are valid dates.
            If CBool(sender.Checked) Then
                txtResNo.Enabled = True
                meArrival.Enabled = False
                meDeparture.Enabled = False
                txtResNo.Focus()
            End If
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    Private Sub cmbTOName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTOName.KeyPress
        Try
            ' The remaining KeyPress handlers all delegate to the shared EnterKeyNavigate helper.
            objclscommGen.EnterKeyNavigate(e)
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    Private Sub meArrival_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles meArrival.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    Private Sub optArrival_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optArrival.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    Private Sub optCancel_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optCancel.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    Private Sub optConfirmed_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optConfirmed.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    Private Sub optRejected_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optRejected.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    Private Sub optRes_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optRes.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
            Exit Sub
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Builds and shows the confirmation report for the checked bookings. Template path, user name
    ''' and company details are read first; checked items become a ClientHeaderID list; status
    ''' heading, addresses and comment are written into formula fields; then the database logon is
    ''' set and the viewer opened.
    ''' </summary>
    Private Sub cmdprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        Dim path As String, i As Integer, strRes As String, dr As SqlDataReader, strUser As String, selflag As Integer
        Try
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.clscommondb.Activity.Print, Me, "None", "None")
        ' The template folder name comes from Settings.ReportTemplate for the current company,
        ' under the application's Report\Reports folder; the file name rptClientConfirm.rpt is
        ' fixed.
        path = My.Application.Info.DirectoryPath & "\Report\Reports\" & objClient.fnReturnField("select ReportTemplate from Settings where CompanyID= " & intCompanyID)
        objReport.Load(path & "\rptClientConfirm.rpt")
        strRes = ""
        strUser = objClient.fnReturnField("Select username from userheader where userid = " & intUserID & " and companyid = " & intCompanyID & "")
        ' Company name is upper-cased; the address fields use ToString so a DBNull becomes an
        ' empty string before the quote doubling below.
        dr = objClient.fnReturnRecordset("select companyname, companyaddress1,companyaddress2,companyaddress3 from company where companyid = " & intCompanyID & "")
        If dr.HasRows Then
            strCompany = UCase(dr("companyname"))
            strAddress1 = dr("companyaddress1").ToString()
            strAddress2 = dr("companyaddress2").ToString()
            strAddress3 = dr("companyaddress3").ToString()
        End If
        ' Collects the ClientHeaderID of each checked item whose text does not contain
        ' "Amendment". An ID can repeat when several lines of one header are checked; repeats do
        ' not change which records the in test matches.
        For i = 0 To lstResvDetails.Items.Count - 1
            If lstResvDetails.Items.Item(i).Checked Then
                If InStr(lstResvDetails.Items.Item(i).Text, "Amendment") = 0 Then
                    selflag = 1
                    strRes = strRes & lstResvDetails.Items.Item(i).SubItems(1).Text & ","
                End If
            End If
        Next
        ' Empty when nothing is checked or only Amendment items are; the user is warned, the
        ' cursor restored and nothing printed.
        If strRes = "" Then
            FiesMsgBox.Show("Select reservations ", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
            lstResvDetails.Focus()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        Else
            If selflag = 1 Then
                ' Drops the trailing comma, then wraps the IDs in a Crystal in-array test.
                ' Example: checked IDs 12 and 15 give "12,15," then "12,15", then
                ' "{vwClientHandling.ClientHeaderID} in [ 12,15 ] and {vwClientHandling.CompanyID}
                ' =" followed by the company id.
                strRes = strRes.Remove(Len(strRes) - 1, 1)
                strRes = "{vwClientHandling.ClientHeaderID} in [ " & strRes & "" & " ]" & " and {vwClientHandling.CompanyID} =" & intCompanyID & ""
                If cmbTOName.SelectedIndex > -1 Then
                    ' With an operator chosen, the selection is also limited to its TOId via the
                    ' combo's SelectedValue.
                    strRes = strRes & " and {vwClientHandling.TOId} = " & cmbTOName.SelectedValue
                End If
                ' When none of the three status options is checked, the heading and details keep
                ' the formula text stored in the template.
                If optConfirmed.Checked = True Then
                    objReport.DataDefinition.FormulaFields.Item("ReportHeading").Text = "'* Confirmed Booking *'"
                    objReport.DataDefinition.FormulaFields.Item("Details").Text = "' We are pleased to confirm following booking(s) as given below, please reconfirm urgently.'"
                End If
                If optCancel.Checked = True Then
                    objReport.DataDefinition.FormulaFields.Item("ReportHeading").Text = "'* Cancelled Booking *'"
                    objReport.DataDefinition.FormulaFields.Item("Details").Text = "' The following reservation(s) cancelled.'"
                End If
                If optRejected.Checked = True Then
                    objReport.DataDefinition.FormulaFields.Item("ReportHeading").Text = "'* Rejected Booking *'"
                    objReport.DataDefinition.FormulaFields.Item("Details").Text = "' The following reservation(s) Rejected.'"
                End If
                ' Formula text must be a quoted Crystal string literal, so each value is wrapped
                ' in single quotes with embedded quotes doubled; for example it's becomes 'it''s'.
                objReport.DataDefinition.FormulaFields.Item("Address1").Text = "'" & strAddress1.Replace("'", "''") & "'"
                objReport.DataDefinition.FormulaFields.Item("Address2").Text = "'" & Replace(strAddress2, "'", "''") & "'"
                objReport.DataDefinition.FormulaFields.Item("Address3").Text = "'" & Replace(strAddress3, "'", "''") & "'"
                objReport.DataDefinition.FormulaFields.Item("Company").Text = "'" & Replace(strCompany, "'", "''") & "'"
                objReport.DataDefinition.FormulaFields.Item("Username").Text = "'" & Replace(strUser, "'", "''") & "'"
                ' Line breaks in the comment become spaces before quoting, so the literal stays on
                ' one line in the printed message.
                objReport.DataDefinition.FormulaFields.Item("Message").Text = "'" & Replace(Replace(Trim(txtComment.Text), Chr(13) & Chr(10), " "), "'", "''") & "'"
                ' The selection formula limits the report to the collected headers, company and
                ' operator.
                objReport.RecordSelectionFormula = strRes
                ' Logon is set before the viewer is given the report, and Refresh then re-reads
                ' the data using the formulas set above.
                Call LogonTOServer()
                Call LoadReport()
                objReport.Refresh()
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End If
            Exit Sub
        End If
        Catch ex As Exception
            Me.Cursor = System.Windows.Forms.Cursors.Default
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub
    Sub LogonTOServer()
        ' Sets the stored database user and password on the report's tables and on its first data
        ' source connection, using the database of the connection returned by objClient.ConString;
        ' DataSourceConnections.Item(0) needs the template to hold at least one connection.
        conn_for_report = objClient.ConString() 'retrieving connection object
        objReport.SetDatabaseLogon(strDBUserID, strDBPassword, conn_for_report.Database, "reservation")
        objReport.DataSourceConnections.Item(0).SetLogon(strDBUserID, strDBPassword)
    End Sub
    Sub SetParameters(ByVal value As Object, ByVal strField As String)
        ' Each call sets the shared value object and appends it to the shared collection, then
        ' applies the whole collection to the named parameter field.
        paraValue.Value = value
        currValue.Add(paraValue)
        objReport.DataDefinition.ParameterFields(strField).ApplyCurrentValues(currValue)
    End Sub
    Sub LoadReport()
        ' Now Opening the Report into Window
        objfrmReport = New frmReport
        ' Each print opens a new non-modal viewer form bound to the shared objReport with
        ' drill-down disabled; objfrmReport is replaced by the new form every time.
        objfrmReport.Text = "Tour Operator Confirm Report"
        objfrmReport.rptViewer.EnableDrillDown = False
        objfrmReport.rptViewer.ReportSource = objReport
        objfrmReport.Show()
    End Sub
End Class
