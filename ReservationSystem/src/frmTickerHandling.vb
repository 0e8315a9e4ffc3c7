' Edits one ReservationTicketHandling row: the departure flight, status, departure date, contact
' person, confirmation number and remarks, shown beside read-only-style context fields. Rfive,
' RSix and id are read but never assigned in this form, so they must be filled before OK is
' pressed; together they choose which row UpdateRecords writes. The keyprv flag tracks unsaved
' edits: change and key events set it, and Load and a successful OK clear it. FormClosing reads
' keyprv to offer saving, runs cmdOK_Click on Yes, and reads blnOK to decide whether the close may
' continue. After a save, objfrmmTicker.GridFill refreshes the calling list.
Imports CommonModule.CALDANIXCommon
Imports CommonModule.ClsCommonDB
Imports CaldanixMessageBox
Imports CaldanixMessageBox.CaldanixMsgBox
Imports CrystalDecisions.Shared
Imports VelraLia
Partial Public Class frmTickerHandling
    ''' <summary>
    ''' When non-empty, UpdateRecords matches the row on reservationid = Val(Rfive); when empty, it
    ''' uses the RSix branch instead.
    ''' </summary>
    Public Rfive As String
    ''' <summary>
    ''' The ClientHeaderID that UpdateRecords uses when Rfive is empty, and the key for the
    ''' clientdetails departure-date update.
    ''' </summary>
    Public RSix As String
    Public RTwo As String
    'Retrives values from here to other forms
    Public RFour As String
    ''' <summary>
    ''' THID of the ticket-handling row; every update and lookup in UpdateRecords filters on it.
    ''' </summary>
    Public id As Integer
    ''' <summary>
    ''' Cleared on Load and just before a successful OK closes the form, so the save prompt appears
    ''' only for edits made since then.
    ''' </summary>
    Public keyprv As Boolean            ''''If key is pressed then transfer to close event
    ''' <summary>
    ''' Outcome of the last cmdOK_Click; FormClosing cancels the close when a Yes-triggered save
    ''' leaves it False.
    ''' </summary>
    Public blnOK As Boolean

    ''' <summary>
    ''' The button's DialogResult closes the dialog through FormClosing, so unsaved changes are
    ''' asked about even on Cancel.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, Activity.ActivityCancel, Me, "None", "None")
    End Sub
    ''' <summary>
    ''' Snapshots the trimmed editable values into each control's Tag as the baseline for
    ''' checkWithLoadedData; Activated calls it every time the form regains focus, so the baseline
    ''' moves with each activation.
    ''' </summary>
    Private Sub saveToTag()
        txtContactperson.Tag = Trim(txtContactperson.Text)
        txtConfirmNo.Tag = Trim(txtConfirmNo.Text)
        cboDepFlt.Tag = Trim(cboDepFlt.Text)
        cboStatus.Tag = Trim(cboStatus.Text)
        txtRemarks.Tag = Trim(txtRemarks.Text)
        dtpDepDate.Tag = IIf(IsDBNull(dtpDepDate.Value), "", dtpDepDate.Value)
    End Sub
    ''' <summary>
    ''' Compares each control with its Tag snapshot in turn and returns False at the first
    ''' difference; True means nothing tracked has changed since the last saveToTag.
    ''' </summary>
    Private Function checkWithLoadedData() As Boolean
        If cboDepFlt.Tag <> Trim(cboDepFlt.Text) Then Return False
        If cboStatus.Tag <> Trim(cboStatus.Text) Then Return False
        If txtContactperson.Tag <> Trim(txtContactperson.Text) Then Return False
        If txtConfirmNo.Tag <> Trim(txtConfirmNo.Text) Then Return False
        If txtRemarks.Tag <> Trim(txtRemarks.Text) Then Return False
        If dtpDepDate.Tag <> IIf(IsDBNull(dtpDepDate.Value), "", dtpDepDate.Value) Then Return False
        Return True
    End Function
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Try
            ' Reset first so that every early exit or caught exception below leaves blnOK False
            ' for FormClosing to see.
            blnOK = False
            objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, Activity.ActivityOK, Me, "None", "None")
            ' Checks run in order and stop at the first failure, focusing the control to fix
            ' without saving.
            If cboDepFlt.SelectedValue = Nothing Then
                CaldanixMsgBox.Show("Select Departure Flight ", GStrMsgBoxCaption, CYButtons.CYOK, CYIcon.CYExclamation)
                cboDepFlt.Focus()
                Exit Sub
            End If
            ' In VB an empty string equals Nothing, so a name of only spaces, such as "   ", trims
            ' to "" and fails here.
            If Trim(txtContactperson.Text) = Nothing Then
                CaldanixMsgBox.Show("Enter Client Name", GStrMsgBoxCaption, CYButtons.CYOK, CYIcon.CYExclamation)
                txtContactperson.Focus()
                Exit Sub
            End If
            If cboStatus.Text = "" Then
                CaldanixMsgBox.Show("Select status", GStrMsgBoxCaption, CYButtons.CYOK, CYIcon.CYExclamation)
                cboStatus.Focus()
                Exit Sub
            End If
            ' CDate throws on empty or unparseable arrival text, which lands in the Catch with
            ' blnOK still False; equal dates pass, and only an arrival later than the departure is
            ' rejected.
            If CDate(Trim(txtArrDate.Text)) > dtpDepDate.Value Then
                CaldanixMsgBox.Show("Departure Date should be less than Arrival Date", GStrMsgBoxCaption, CYButtons.CYOK, CYIcon.CYExclamation)
                dtpDepDate.Focus()
                Exit Sub
            End If
            Call UpdateRecords()
            ' Cleared before Me.Close so the FormClosing that Close raises does not ask about
            ' saving again.
            keyprv = False
            objfrmmTicker.GridFill()
            blnOK = True
            Me.Close()
        Catch ex As Exception
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try

    End Sub

    Private Sub frmTickerHandling_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        Try
            ' Refreshes the Tag baseline on each activation, not just the first.
            Call saveToTag()
            txtContactperson.Focus()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Two update paths: by reservation when Rfive is set, otherwise by client header, where the
    ''' departure date may also be copied to clientdetails. Any database exception propagates to
    ''' cmdOK_Click's Catch.
    ''' </summary>
    Private Sub UpdateRecords()
        If Rfive <> "" Then
            ' Single quotes in text are doubled for the SQL literal and the date is written as
            ' yyyy/MM/dd; Val turns the flight id into a number, so a non-numeric value becomes 0.
            Call objclscommRes.fnUpdateSelectedRecord("update ReservationTicketHandling set Ticketconfirmno='" & Replace(Trim(txtConfirmNo.Text), "'", "''") & "', TicketConfirmDate =  '" & Format(dtpDepDate.Value, "yyyy/MM/dd") & "',depFltid='" & Val(cboDepFlt.SelectedValue) & "' ,  Status ='" & Replace(Trim(cboStatus.Text), "'", "''") & "',contactperson='" & Replace(txtContactperson.Text, "'", "''") & "' , Remarks='" & Replace(txtRemarks.Text, "'", "''") & "'   where THID=" & Val(id) & " and companyid= " & intCompanyID & " and reservationid= " & Val(Rfive))
        Else
            ' Same columns, but keyed by ClientHeaderID, with the flight id sent as quote-escaped
            ' text rather than through Val.
            Call objclscommRes.fnUpdateSelectedRecord("update  ReservationTicketHandling  set   Ticketconfirmno='" & Replace(Trim(txtConfirmNo.Text), "'", "''") & "', TicketConfirmDate =  '" & Format(dtpDepDate.Value, "yyyy/MM/dd") & "',depFltid='" & Replace(CStr(cboDepFlt.SelectedValue), "'", "''") & "' ,  Status ='" & Replace(Trim(cboStatus.Text), "'", "''") & "',contactperson='" & Replace(txtContactperson.Text, "'", "''") & "' , Remarks='" & Replace(txtRemarks.Text, "'", "''") & "'  where THID=" & Val(id) & " and companyid= " & intCompanyID & " and ClientHeaderID= " & Val(RSix))
            ' Val of an empty or non-numeric lookup result gives 0, which skips the clientdetails
            ' update below.
            Dim intClientDtl As Integer = Val(objclscommRes.fnReturnField("select ClientDetailID from ReservationTicketHandling where THID=" & Val(id) & " and companyid=" & intCompanyID & " and ClientHeaderID= " & Val(RSix) & ""))
            If intClientDtl > 0 Then
                ' Copying the date is controlled by the company's UpdateChDepdate setting; CBool
                ' throws if the field is not convertible to Boolean.
                If CBool(objclscommRes.fnReturnField("select UpdateChDepdate from settings where  companyid = " & intCompanyID)) = True Then
                    Call objclscommRes.fnUpdateSelectedRecord("update clientdetails set DepDate = '" & Format(dtpDepDate.Value, "yyyy/MM/dd") & "' where companyid = " & intCompanyID & " and ClientHeaderID = " & Val(RSix) & " and ClientDetailID = " & intClientDtl)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter with an empty combo keeps the focus there; otherwise a simulated Tab moves to the next
    ''' control.
    ''' </summary>
    Private Sub cboDepFlt_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboDepFlt.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
            If cboDepFlt.Text = "" Then
                cboDepFlt.Focus()
            Else
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End If
        End If
    End Sub
    Private Sub cboStatus_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboStatus.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
            If cboStatus.Text = "" Then
                cboStatus.Focus()
            Else
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End If
        End If
    End Sub
    Private Sub dtpDepDate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles dtpDepDate.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub
    Private Sub txtArrDate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtArrDate.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub
    Private Sub txtArrflt_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtArrflt.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub
    Private Sub txtContactperson_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtContactperson.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub
    Private Sub txtResNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtResNo.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub
    Private Sub txtResort_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtResort.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub
    Private Sub txtTO_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTO.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub
    Private Sub frmTickerHandling_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Runs for every close, including the one cmdOK_Click starts; it prompts only while keyprv is
    ''' True.
    ''' </summary>
    Private Sub frmTickerHandling_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If keyprv Then
            Dim result As DialogResult = CaldanixMsgBox.Show("Do you want to save the changes ?", GStrMsgBoxCaption, CYButtons.CYYesNoCancel, CYIcon.CYQuestion)
            If result = Windows.Forms.DialogResult.Cancel Then
                eventArgs.Cancel = True
                ' Cancel keeps the form open with its edits and re-enables OK.
                cmdOK.Enabled = True
            End If
            If result = System.Windows.Forms.DialogResult.Yes Then
                ' Yes runs the full OK validation and save; a failed check or exception leaves
                ' blnOK False and the close is cancelled, while No lets the form close without
                ' saving.
                cmdOK_Click(cmdOK, New System.EventArgs())
                If blnOK = False Then
                    eventArgs.Cancel = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Any key reaching the form marks pending changes, including keys such as Tab that alter
    ''' nothing.
    ''' </summary>
    Private Sub frmTickerHandling_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        keyprv = True
    End Sub
    Private Sub frmTickerHandling_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        ' blnOK starts True so that closing without prompting counts as success, and keyprv is
        ' cleared so change events raised before Load do not count as edits.
        blnOK = True
        Me.txtResort.ReadOnly = False
        keyprv = False
    End Sub
    Private Sub cboStatus_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboStatus.SelectedIndexChanged
        keyprv = True
    End Sub
    Private Sub cboDepFlt_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDepFlt.SelectedIndexChanged
        keyprv = True
    End Sub
    ''' <summary>
    ''' Unlike the combos, Enter here moves on even when the box is empty.
    ''' </summary>
    Private Sub txtConfirmNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtConfirmNo.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
        End If
    End Sub
    Private Sub txtConfirmNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtConfirmNo.TextChanged
        keyprv = True
    End Sub
    ''' <summary>
    ''' Does nothing, so typing a contact person marks pending changes only through the form's
    ''' KeyDown handler.
    ''' </summary>
    Private Sub txtContactperson_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtContactperson.TextChanged

    End Sub
End Class
