' Drives a reservation-details form by reacting to keyboard, focus and selection events on its
' combo boxes, option buttons and two Infragistics grids. Enter is turned into focus moves along a
' fixed chain: tour operator, then resort, and status, then to-status, then resort status.
' Handlers share form-level fields such as strAction, intCboFlag, optionFlag, bClose and
' cmbTOName.Tag, so the order of events matters. cmbTOName_Leave stores the chosen operator's item
' data in Tag, and the change handler reads it before prompting. Activated re-applies grid column
' visibility on every activation but sets the entry defaults only once, guarded by optionFlag.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Imports System.Threading
Imports CaldanixMessageBox
Imports CaldanixMessageBox.CaldanixMsgBox
Imports VelraLia
Imports System.Drawing.Color
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports CrystalDecisions
Imports Infragistics.Win.UltraWinToolbars

Partial Friend Class frmReservationDetails
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Control fields declared WithEvents so the handlers below can attach to them through Handles
	''' clauses.
	''' </summary>
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents txtPaytoResort1 As System.Windows.Forms.TextBox
	Public WithEvents lblPaytoResort As System.Windows.Forms.Label
	''' <summary>
	''' Hidden until Show_Pic is called from outside the form.
	''' </summary>
	Private WithEvents pictureBoxMessage As System.Windows.Forms.PictureBox
	Public WithEvents txttimer As System.Windows.Forms.TextBox
	Public WithEvents ilbbill As System.Windows.Forms.Label
	Public WithEvents lblCancelDate As System.Windows.Forms.Label
	Public WithEvents txtSpecialRequest As System.Windows.Forms.ComboBox
	Public WithEvents cboPayment As System.Windows.Forms.ComboBox
	Public WithEvents txtAirport As System.Windows.Forms.TextBox
	Public WithEvents txtAccountsRemarks As System.Windows.Forms.TextBox
	Public WithEvents lblAmount As System.Windows.Forms.Label
	Public WithEvents txtPaytoResort As System.Windows.Forms.TextBox
	Public WithEvents TxtResortRemarks As System.Windows.Forms.TextBox
	Public WithEvents txtArrInvoice As System.Windows.Forms.TextBox


    Private Sub updateEditedRow()
        Try

        Catch ex As Exception


        End Try

    End Sub

    ''' <summary>
    ''' Starts the thread held in trd. A Thread instance can be started only once, so a second call
    ''' on the same object throws ThreadStateException.
    ''' </summary>
    Private Sub ThreadTask()

        trd.Start()

    End Sub


    Private Sub cboClienthandling_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboClienthandling.KeyDown
        ' KeyCode keeps only the key itself, without modifier bits.
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Modifier flags sit above bit 16 of KeyData, so integer division by &H10000 isolates
        ' them. For Shift+Enter, KeyData is &H10000 + 13, which gives Shift = 1.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Simulates Tab so focus moves to the next control in tab order.
            System.Windows.Forms.SendKeys.Send("{Tab}")
        End If

    End Sub

    Private Sub cboResortStatus_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboResortStatus.KeyDown

    End Sub

    Private Sub cboStatus_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboStatus.SelectedIndexChanged


        ' Maps the status index to an option button: 0 Confirm, 1 Booking, 2 WaitList, 3
        ' UnabletoConfirm. Index 4 clears all four. Index -1 or anything above 4 leaves the
        ' buttons unchanged.
        If cboStatus.SelectedIndex = 0 Then
            optConfirm.Checked = True
        End If
        If cboStatus.SelectedIndex = 1 Then
            optBooking.Checked = True
        End If
        If cboStatus.SelectedIndex = 2 Then
            optWaitList.Checked = True
        End If
        If cboStatus.SelectedIndex = 3 Then
            optUnabletoConfirm.Checked = True
        End If
        If cboStatus.SelectedIndex = 4 Then
            optUnabletoConfirm.Checked = False
            optConfirm.Checked = False
            optBooking.Checked = False
            optWaitList.Checked = False
        End If

        ' Tests the displayed text rather than the index. It only hides meWaitDate; nothing in
        ' this handler makes it visible again.
        If cboStatus.Text = ("Unable to Confirm") Then
            meWaitDate.Visible = False
        End If

    End Sub

    Private Sub cboStatus_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboStatus.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Enter with no status selected does nothing, so focus stays on the combo.
            If cboStatus.SelectedIndex > -1 Then
                ' The wait date gets focus first when visible. Otherwise focus skips to
                ' cboToStatus, which is enabled here because it may still be disabled.
                If meWaitDate.Visible = True Then
                    meWaitDate.Focus()
                Else
                    cboToStatus.Enabled = True
                    cboToStatus.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub cboStatus_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboStatus.Leave

        ' Leaving the combo without a selection shows a hint and pulls focus back, so the user
        ' cannot tab past an empty status.
        If Me.cboStatus.SelectedIndex = -1 Then
            Me.StatusBar1.Panels(1).Text = " Select a Valid  Reservation  Status "
            cboStatus.SelectedIndex = -1
            cboStatus.Focus()

        End If
    End Sub

    Private Sub cboToStatus_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboToStatus.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            cboResortStatus.Enabled = True
            cboResortStatus.Focus()
        End If
    End Sub

    Private Sub chkTicketCheck_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkTicketCheck.KeyPress
        Try

            ' Enter arrives as character 13, which equals the numeric value of Keys.Enter, so the
            ' comparison works across the two types.
            If Asc(e.KeyChar) = System.Windows.Forms.Keys.Enter Then

                ' Without blnMresort, Enter goes back to the tour operator. With it, OPen_File
                ' runs and focus moves to the master grid.
                If blnMresort = False Then

                    cmbTOName.Focus()

                Else

                    OPen_File()
                    If ugMasterGrid.Rows.Count > 0 Then
                        ugMasterGrid.Focus()
                        ' Selects the first row so keyboard navigation in the grid starts at the
                        ' top. With no rows, focus stays on this control.
                        ugMasterGrid.Rows(0).Selected = True
                    Else
                        chkTicketCheck.Focus()

                    End If

                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, gstrMsgBoxCaption)
        End Try

    End Sub

    Private Sub chkTicketCheck_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTicketCheck.SelectedIndexChanged
        Dim i As Integer
        ' Copies the selected value, as a string, into cell 21 of every pax row, overwriting any
        ' per-row value.
        For i = 0 To UgpaxDetails.Rows.Count - 1

            UgpaxDetails.Rows(i).Cells(21).Value = CStr(chkTicketCheck.SelectedValue)

        Next
    End Sub

    Private Sub chkTicketCheck_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles chkTicketCheck.KeyDown

    End Sub

    Private Sub chkTicketCheck_Scroll()


    End Sub

    Private Sub cmbResortName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbResortName.Enter

        ' A resort cannot be chosen before a tour operator. Entering this combo with none selected
        ' warns the user and sends focus back to cmbTOName.
        If cmbTOName.SelectedIndex < 0 Or Trim(cmbTOName.Text) = "" Then
            CaldanixMsgBox.Show("Select any one of the T/O name", gstrMsgBoxCaption, CYButtons.OK, CYIcon.Exclamation)
            cmbTOName.Enabled = True
            cmbTOName.Focus()
        End If

        ' strAction "V" suppresses the status-bar hint here and in cmbTOName_Enter.
        If strAction <> "V" Then
            Me.StatusBar1.Panels(1).Text = " Select  Resort name"
        End If

        ' Selects from the current selection start to the end of the text, so typing replaces the
        ' existing resort name.
        cmbResortName.SelectionLength = Len(cmbResortName.Text)


    End Sub

    Private Sub cmbResortName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000


        ' Any runtime error in this handler is shown as a message instead of propagating.
        On Error GoTo Errhandler

        If KeyCode = System.Windows.Forms.Keys.Enter Then

            If cmbResortName.SelectedIndex > -1 Then

            End If
        End If

        Exit Sub

Errhandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, gstrMsgBoxCaption)

    End Sub

    Private Sub cmbResortName_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmbResortName.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

    End Sub


    Private Sub cmbTOName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTOName.Click

    End Sub

    Private Sub cmbTOName_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim iRes As Short

        Try

            ' Tag is filled only by cmbTOName_Leave, so a change before the combo has ever been
            ' left passes silently.
            If IsNothing(cmbTOName.Tag) Then Exit Try
            ' A non-zero intCboFlag suppresses the confirmation, so programmatic changes made
            ' while it is set do not prompt.
            If intCboFlag <> 0 Then Exit Try
            If strAction = "E" And iRes > 0 Then
                intCboFlag = 1
                intCboFlag = 0
                CaldanixMsgBox.Show("Performa invoice generated,cannot chage touroperator " & vbCrLf & "Cancel the proforma for change T/O", gstrMsgBoxCaption, CYButtons.OK, CYIcon.Exclamation)
                Exit Try
            Else
                ' Answering No exits without touching the form. Answering Yes clears the operator
                ' reference number.
                If CaldanixMsgBox.Show("Changing the Operator  will clear off all the booking details... Continue ? ", gstrMsgBoxCaption, CYButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
                    intCboFlag = 1
                    intCboFlag = 0
                    Exit Try
                End If
                txtTORefNo.Text = ""
            End If


        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbTOName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTOName.Enter


        If strAction <> "V" Then
            Me.StatusBar1.Panels(1).Text = " Select Tour Operator"
        End If
    End Sub

    Private Sub cmbTOName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        On Error GoTo Errhandler

        If KeyCode = System.Windows.Forms.Keys.Enter Then

            ' Enter moves on only when an operator is actually selected.
            If cmbTOName.SelectedIndex <> -1 Then
                System.Windows.Forms.SendKeys.Send("{Tab}")

            End If
        End If

        Exit Sub

Errhandler:
        MsgBox(Err.Description, MsgBoxStyle.Information, gstrMsgBoxCaption)

    End Sub

    Private Sub cmbTOName_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmbTOName.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000


    End Sub
    Private Sub cmbTOName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Me.StatusBar1.Panels(1).Text = "  "
        If cmbTOName.SelectedIndex > -1 Then
            ' Keeps the selected item's data value in Tag through the VB6 compatibility helper.
            ' cmbTOName_SelectedIndexChanged reads this Tag.
            cmbTOName.Tag = Microsoft.VisualBasic.Compatibility.VB6.Support.GetItemData(cmbTOName, cmbTOName.SelectedIndex)
        End If
    End Sub

    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click

        Me.TxtResortRemarks.Text = Nothing
        Me.TxtTORemarks.Text = Nothing
        Me.optBooking.Checked = False
        Me.optConfirm.Checked = False
        Me.txtIURemarks.Text = Nothing
        Me.Msgs.Visible = False
        Me.KeyMsg.Visible = False
        Me.StatusBar1.Panels(1).Text = Nothing
        Me.cmbResortName.Text = Nothing
        Me.lblRes.Text = Nothing
        ' Deselecting the operator and refocusing it restarts entry from the first step of the
        ' chain.
        cmbTOName.SelectedIndex = -1
        Me.cmbTOName.Enabled = True
        Me.cmbTOName.Focus()


    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim iRes As Short
        Cursor.Current = System.Windows.Forms.Cursors.Default

        ' The save prompt appears only when bClose is False and both operator and resort are
        ' selected.
        If bClose = False Then
            If cmbTOName.SelectedIndex > -1 And cmbResortName.SelectedIndex > -1 Then
                iRes = CaldanixMsgBox.Show("Do you want to save the changes ?", gstrMsgBoxCaption, CYButtons.YesNo)
                If iRes = System.Windows.Forms.DialogResult.Yes Then

                End If
            End If

        End If
        ' bClose is reset so the next close prompts again.
        bClose = False

        ' These values are reset before closing so they do not carry over into the next use of the
        ' form.
        IntMarket = 0
        intratesheet = 0
        RateType = Nothing
        ' The error handler covers only the steps from here on, including Close. Errors are shown
        ' as a message with the cursor reset.
        On Error GoTo errhandler
        ' strAction is set back to "N" before the form closes.
        strAction = "N"
        Me.Close()

        Exit Sub

errhandler:
        Cursor.Current = System.Windows.Forms.Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Information, gstrMsgBoxCaption)
    End Sub


    Private Sub frmReservationDetails_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

        chk = True
        ' Hides columns by position, so a change in the grids' column order changes which data is
        ' hidden. These run on every activation.
        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(16).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(13).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(14).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(15).Hidden = True
        UgpaxDetails.DisplayLayout.Bands(0).Columns(10).Hidden = True
        UgpaxDetails.DisplayLayout.Bands(0).Columns(12).Hidden = True
        UgpaxDetails.DisplayLayout.Bands(0).Columns(13).Hidden = True
        UgpaxDetails.DisplayLayout.Bands(0).Columns(14).Hidden = True
        UgpaxDetails.DisplayLayout.Bands(0).Columns(15).Hidden = True
        UgpaxDetails.DisplayLayout.Bands(0).Columns(16).Hidden = True
        UgpaxDetails.DisplayLayout.Bands(0).Columns(17).Hidden = True
        UgpaxDetails.DisplayLayout.Bands(0).Columns(18).Hidden = True
        UgpaxDetails.DisplayLayout.Bands(0).Columns(19).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(17).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(10).Hidden = True
        fraPAXDetails.Text = "Pax Details"

        ' optionFlag limits the new-entry defaults to the first activation. It is set only in the
        ' "N" branch, so "E" re-checks on each activation.
        If optionFlag = False Then
            If strAction = "N" Then
                If txtSpecialRequest.Text = "" Then
                    txtSpecialRequest.Text = "None"
                End If
                ' Payment defaults to INVOICE when neither a value nor text is present.
                If cboPayment.SelectedValue = Nothing Or cboPayment.Text = "" Then
                    cboPayment.Text = "INVOICE"
                End If
                OptO.Focus()
                optionFlag = True
            End If
            If strAction = "E" Then
                If txtSpecialRequest.Text = "" Then
                    txtSpecialRequest.Text = " None"
                End If
            End If
        End If


        ' Column 16 is shown, and ToorLdrClr runs, only while OptG is checked.
        If OptG.Checked Then
            ugMasterGrid.DisplayLayout.Bands(0).Columns(16).Hidden = False
            Call ToorLdrClr()
        Else
            ugMasterGrid.DisplayLayout.Bands(0).Columns(16).Hidden = True
        End If


        ' Delete is available only when the pax grid has rows.
        If UgpaxDetails.Rows.Count = 0 Then
            TpDelete.Enabled = False
        Else
            TpDelete.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Public so code outside the form can reveal the message picture.
    ''' </summary>
    Public Sub Show_Pic()
        pictureBoxMessage.Visible = True
    End Sub

    ''' <summary>
    ''' Forces a garbage collection once the form has closed.
    ''' </summary>
    Private Sub frmReservationDetails_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

End Class
