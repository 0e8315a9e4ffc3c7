Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
''' <summary>
''' Add/edit form for a single tour-operator contract. strAction chooses the mode, and the form
''' reads its starting selection from objfrmTOResLst. A chain of Enter-key handlers moves the user
''' from operator to signer, terms and remarks, and then to OK. Nothing reaches the database until
''' CmdOK_Click, which rewrites the whole contract inside one transaction.
''' </summary>
Friend Class frmTOContract
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Set by the caller before the form is shown: "A" builds a new contract and "E" rewrites the
	''' one selected in objfrmTOResLst.LstData. Activated, Load and CmdOK_Click all branch on this
	''' exact one-letter value. With any other value, the mode-specific steps are skipped.
	''' </summary>
	Public strAction As String
	''' <summary>
	''' Set True at the end of Load and cleared by the first Activated that reaches the mode setup.
	''' Because of this, enabling or locking controls per mode happens once, not on every
	''' reactivation (for example, after the periods dialog closes).
	''' </summary>
	Dim blnFirstTime As Boolean
	Dim blnGridScroll As Boolean
	Dim blnNoRowCol As Boolean
	''' <summary>
	''' Raised when the date picker gains focus or when an invalid operator choice is rejected. It
	''' is cleared by any key release on the date picker. dtpdate_KeyDown only advances when it is
	''' False, so a key must be released inside the picker before Enter moves on to the signer
	''' field.
	''' </summary>
	Dim blnMsgEnter As Boolean
	Dim blnNoComboClick As Boolean
	Dim dtLastDateofContract As Object
	Public dtmStartDate As Date
	Public dtmEndDate As Date
	''' <summary>
	''' Public one-shot switch. When a caller sets it to 1, the next Activated resets it to 0 and
	''' skips the first-time mode setup.
	''' </summary>
	Public intFocus As Short
	Dim intFontName As Integer
	''' <summary>
	''' Transaction opened on Res by CmdOK_Click. Every delete, insert, update and overlap query of
	''' a save runs through it, so one Rollback undoes the whole save.
	''' </summary>
	Dim Restrans As SqlTransaction
	''' <summary>
	''' Replaced at save time by objclsComnRes.ConString. The New instance here only serves until
	''' the first save.
	''' </summary>
	Dim Res As New SqlConnection
	Public inttoconid As Integer
    ''' <summary>
    ''' Shared reader reused by Edit_TO_Contract and by each lookup in CmdOK_Click. The save path
    ''' closes it after each use on the transaction's connection before issuing the next command.
    ''' </summary>
    Dim dr As SqlDataReader
    ''' <summary>
    ''' Source for the Ugperiod grid, filled by Edit_TO_Contract. CmdOK_Click later reads grid cells
    ''' by position, so the column order of this table matters.
    ''' </summary>
    Dim dt As New DataTable
    Dim dtRates As New DataTable
    ''' <summary>
    ''' Holds "A", "I" or "D" from the three payment option buttons; these are the same codes
    ''' Edit_TO_Contract maps back to buttons. Being a field, it keeps its last value between saves
    ''' on the same form instance.
    ''' </summary>
    Dim strModeOfPayment As String
	''' <summary>
	''' Built as the operator's prefix followed by the contract id, then written into the header's
	''' contractNo column.
	''' </summary>
	Dim StrContractno As String
	Dim strsql As String
	Dim dtFromDate As Date
	Dim dtTodate As Date
    Private objLog As New VelraLia.WriteEventLog
    ''' <summary>
    ''' Dirty flag set by Gkeypress on any edit. Load clears it after filling controls, and a
    ''' successful save clears it before closing. FormClosing asks about saving only while it is
    ''' True.
    ''' </summary>
    Private blnformkeypress As Boolean
    ''' <summary>
    ''' Result of the last CmdOK_Click run. It is forced False on entry and set True only after
    ''' commit. FormClosing reads it after calling the save so a failed save keeps the form open.
    ''' </summary>
    Private blnOk As Boolean

    Private Sub CboTOList_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboTOList.Enter
        Try
            StatusBar.Panels(0).Text = "Select the TO and press Enter....... "
        Catch ex As Exception
            ' Every handler here uses the same failure path: log the exception with the list
            ' form's Tag, show the message, then close. Closing raises FormClosing, which may ask
            ' about saving if the form holds unsaved edits.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try

    End Sub
	''' <summary>
	''' Enter on the operator combo either rejects an empty choice or moves on to the signer field.
	''' </summary>
	Private Sub CboTOList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CboTOList.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' KeyData keeps modifier keys in its high bits, so integer division by &H10000 shifts them
		' down. Shift+Enter gives 1, Ctrl gives 2 and Alt gives 4, each added together when
		' combined.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
        Try
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                ' Checks both the index and the text, so typed text that matches no list item is
                ' still rejected as long as nothing is selected.
                If CboTOList.SelectedIndex <= -1 Or Trim(CboTOList.Text) = "" Then
                    FiesMessageBox.FiesMsgBox.Show("Select any one of the TO Name", GMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Critical)
                    CboTOList.Focus()
                    ' Marks that the Enter produced a message, so the date picker's KeyDown
                    ' handler ignores it until a key is released there.
                    blnMsgEnter = True
                    Exit Sub
                Else
                    blnMsgEnter = False
                    txtSignedBy.Enabled = True
                    txtSignedBy.Focus()
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	''' <summary>
	''' Entering the date picker raises blnMsgEnter. The Enter that brought focus here is then not
	''' treated as confirming the date until its key release has cleared the flag.
	''' </summary>
	Private Sub dtpdate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpdate.Enter
        Try
            StatusBar.Panels(0).Text = " Select the Contract Date and press Enter..."
            blnMsgEnter = True
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub

	''' <summary>
	''' Leaving the date keeps the terms box usable even if an earlier step hid or disabled it.
	''' </summary>
	Private Sub dtpdate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpdate.Leave
        Try
            txtGeneralremarks.Visible = True
            txtGeneralremarks.Enabled = True
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	''' <summary>
	''' Runs on every activation, including return from modal dialogs such as objfrmperiods. The
	''' intFocus and blnFirstTime checks keep mode setup to the first activation only.
	''' </summary>
	Private Sub frmTOContract_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        Try
            ' Focus goes to the operator combo on each activation before any check, so returning
            ' to the form always starts there.
            CboTOList.Focus()
            If intFocus = 1 Then
                intFocus = 0
                Exit Sub
            Else
                If blnFirstTime = True Then
                    ' Lets pending window messages, such as painting and focus changes from Load,
                    ' finish before controls are enabled or locked.
                    Windows.Forms.Application.DoEvents()

                    ' In add mode the signer and date start editable. In edit mode they are locked
                    ' because they come from the stored contract, and OK is enabled at once
                    ' because the form is already filled.
                    If strAction = "A" Then
                        txtSignedBy.Enabled = True
                        txtSignedBy.ReadOnly = False
                        dtpdate.Enabled = True
                    ElseIf strAction = "E" Then
                        txtSignedBy.Enabled = False
                        dtpdate.Enabled = False
                        CmdOK.Enabled = True
                    End If
                    blnFirstTime = False
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub

    ''' <summary>
    ''' Only prompts when blnformkeypress is True. Yes runs the normal save, No lets the form close
    ''' without saving, and Cancel keeps it open with focus on the signer field.
    ''' </summary>
    Private Sub frmTOContract_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If blnformkeypress = True Then
            Dim Msgresult As DialogResult = FiesMessageBox.FiesMsgBox.Show("Do you want to save the changes ?", GMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNoCancel, FiesMessageBox.FiesMsgBox.CYIcon.Question)
            If Msgresult = Windows.Forms.DialogResult.Yes Then
                e.Cancel = False
                ' On success, CmdOK_Click clears blnformkeypress and calls Me.Close itself. That
                ' nested close passes through here without a second prompt. If validation fails,
                ' blnOk stays False and the close below is cancelled.
                CmdOK_Click(CmdOK, New System.EventArgs())
                If blnOk = False Then
                    e.Cancel = True
                End If
            ElseIf Msgresult = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                txtSignedBy.Focus()
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Order matters. The operator list must be filled before Edit_TO_Contract sets its
    ''' SelectedValue. Values carried from objfrmTOResLst then overwrite what the edit load put in.
    ''' The old-value snapshot is taken last so it reflects the final starting state.
    ''' </summary>
    Private Sub frmTOContract_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Try
            blnOk = True
            blnformkeypress = False
            ' Formatting to a day/month/year string and converting back removes the time part. The
            ' string is parsed with the current culture's date order.
            dtpdate.Value = CDate(Format(dtmProductDateTC, "dd/MM/yyyy"))
            txtSignedBy.ReadOnly = False

            txtGeneralremarks.Visible = True
            txtGeneralremarks.Enabled = True
            txtCreditLimit.Text = ""
            ' The last argument is passed as a filter fragment with the ordering appended, so
            ' operators with TOID 0 or below are never offered, and the list is sorted by name.
            objclsComnRes.PopulateCombo(CboTOList, "TourOperator", "TOName", "TOID", " companyid = " & GintCompanyID & " and TOID>0  order by TOname")
            If strAction = "E" Then
                Edit_TO_Contract()
            End If

            ' Operator name, contract number and signer typed on the list form take priority over
            ' the values just loaded for edit.
            If objfrmTOResLst.CboTOList.Text <> "" Then
                CboTOList.Text = objfrmTOResLst.CboTOList.Text
            End If
            If objfrmTOResLst.txtContractNo.Text <> "" Then
                txtContractNo.Text = objfrmTOResLst.txtContractNo.Text
            End If
            If objfrmTOResLst.txtSignedBy.Text <> "" Then
                txtSignedBy.Text = objfrmTOResLst.txtSignedBy.Text
            End If
            blnFirstTime = True
            tabTOP.SelectedIndex = 0
            CboTOList.Focus()
            objclsComnRes.Init()
            ' Snapshot paired with GetNewValues after a successful save; LogActivityDetail uses
            ' both to record the change.
            objclsComnRes.GetOldValues(Me)
            ' Filling the controls above raised TextChanged and ran Gkeypress, so the dirty flag
            ' is reset here to keep an untouched form from prompting on close.
            blnformkeypress = False
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

	Private Sub LstResort_GotFocus()
        Try
            StatusBar.Panels(0).Text = " Select the Resorts............."
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	''' <summary>
	''' In edit mode OK starts enabled from Activated. If it was disabled since, choosing a payment
	''' mode turns it back on. eventSender is late-bound, which Option Strict Off allows.
	''' </summary>
	Private Sub optAdvance_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAdvance.CheckedChanged
        Try
            If eventSender.Checked Then
                If strAction = "E" And CmdOK.Enabled = False Then
                    CmdOK.Enabled = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub optAdvance_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAdvance.Enter
        Try

            StatusBar.Panels(0).Text = " Select the Mode of Payment.."
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	''' <summary>
	''' Enter on any payment option moves straight to the remarks box. The same pattern repeats for
	''' the Direct and Invoice options.
	''' </summary>
	Private Sub optAdvance_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optAdvance.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
        Try
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                txtRem.Enabled = True
                txtRem.Focus()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	''' <summary>
	''' Same rule as the Advance option: picking this mode re-enables OK in edit mode.
	''' </summary>
	Private Sub optDirect_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDirect.CheckedChanged
        Try
            If eventSender.Checked Then
                If strAction = "E" And CmdOK.Enabled = False Then
                    CmdOK.Enabled = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub optDirect_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDirect.Enter
        Try

            StatusBar.Panels(0).Text = " Select the Mode of Payment.."
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub optDirect_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optDirect.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
        Try
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                txtRem.Enabled = True
                txtRem.Focus()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub

    ''' <summary>
    ''' Same rule as the other two payment options.
    ''' </summary>
    Private Sub optInvoice_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optInvoice.CheckedChanged
        Try
            If eventSender.Checked Then
                If strAction = "E" And CmdOK.Enabled = False Then
                    CmdOK.Enabled = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub optInvoice_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optInvoice.Enter
        Try

            StatusBar.Panels(0).Text = " Select the Mode of Payment.."
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub optInvoice_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optInvoice.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
        Try
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                txtRem.Enabled = True
                txtRem.Focus()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub

    Private Sub txtContractNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtContractNo.Enter
        Try
            StatusBar.Panels(0).Text = " Enter the Contract number and press enter...."
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
	
	''' <summary>
	''' Enter on the contract number enables the date picker and moves to it, which sets blnMsgEnter
	''' through dtpdate_Enter.
	''' </summary>
	Private Sub txtContractNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtContractNo.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
        Try
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                If Not IsNothing(Trim(txtContractNo.Text)) Then
                    dtpdate.Enabled = True
                    dtpdate.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub

    Private Sub txtGeneralremarks_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGeneralremarks.Enter
        Try
            StatusBar.Panels(0).Text = " Enter the Contract Terms and conditions...."
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
	
	Private Sub txtGeneralremarks_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtGeneralremarks.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
        Try
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                If IsNothing(txtGeneralremarks.Text) Then
                    tabTOP.SelectedIndex = 0
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub txtRem_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRem.Enter
        Try

            StatusBar.Panels(0).Text = " Enter Remarks if any .."
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	''' <summary>
	''' Enter in the remarks box is the last step of the keyboard chain and hands focus to OK.
	''' </summary>
	Private Sub txtRem_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRem.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
        Try
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                CmdOK.Enabled = True
                CmdOK.Focus()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub

    Private Sub txtSignedBy_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSignedBy.Enter
        Try
            StatusBar.Panels(0).Text = "Enter the Contract reference person name and press enter...."
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
	
    ''' <summary>
    ''' Enter on the signer switches to the second tab, where the terms and conditions are entered,
    ''' and focuses that box.
    ''' </summary>
    Private Sub txtSignedBy_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSignedBy.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Try

            If KeyCode = System.Windows.Forms.Keys.Enter Then
                If Not IsNothing(Trim(txtSignedBy.Text)) Then
                    tabTOP.SelectedIndex = 1
                    txtGeneralremarks.Visible = True
                    txtGeneralremarks.Enabled = True
                    txtGeneralremarks.Focus()
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub mfgRCDetails_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Try

            StatusBar.Panels(0).Text = "Doubleclick  to enter the  Room category details........"
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	''' <summary>
	''' Fills the form from the database for the contract chosen in objfrmTOResLst.LstData. That
	''' list item's ItemData is the contract id. intresid is used as the operator id for the combo
	''' and credit limit. If nothing is selected in the list, every control is left as Load set it.
	''' </summary>
	Public Sub Edit_TO_Contract()
		Dim strsqlstatemnt As String
        Try
            If objfrmTOResLst.LstData.SelectedIndex >= 0 Then
                txtSignedBy.ReadOnly = True
                ' Works only because Load has already bound the combo; the value is matched
                ' against the combo's value member.
                CboTOList.SelectedValue = intresid
                txtCreditLimit.Text = objclsComnRes.fnReturnField("select Creditlimit from TourOperator Where CompanyId=" & GintCompanyID & " and TOID = " & intresid & "")
                dr = objclsComnRes.fnReturnRecordset("Select  * from TOContractHeader where CompanyId=" & GintCompanyID & "and ToContractID = " & VB6.GetItemData(objfrmTOResLst.LstData, objfrmTOResLst.LstData.SelectedIndex) & "")
                If dr.HasRows Then

                    txtContractNo.Text = dr.Item("ContractNO")
                    dtpdate.Value = dr.Item("contractdate")
                    ' Maps the stored one-letter payment code back to its option button, the
                    ' reverse of the mapping in CmdOK_Click. Any other code leaves all three
                    ' buttons as they were.
                    If dr.Item("ModeOfPayment") = "A" Then
                        optAdvance.Checked = True
                    End If
                    If dr.Item("ModeOfPayment") = "I" Then
                        optInvoice.Checked = True
                    End If
                    If dr.Item("ModeOfPayment") = "D" Then
                        optDirect.Checked = True
                    End If

                    ' Remarks may be NULL in the header, and assigning DBNull to Text would fail,
                    ' so it is skipped then.
                    If Not IsDBNull(dr.Item("remarks")) Then
                        txtRem.Text = dr.Item("remarks")
                    End If
                    txtSignedBy.Text = dr.Item("signedby")
                End If

                ' Terms and conditions come from their own table keyed by company and contract id,
                ' one Details value per contract.
                txtGeneralremarks.Text = objclsComnRes.fnReturnField("Select  Details from TOContractTandC where CompanyId=" & GintCompanyID & "and ToContractID = " & VB6.GetItemData(objfrmTOResLst.LstData, objfrmTOResLst.LstData.SelectedIndex) & "")

                ' The select list fixes grid column positions: 0 companyid, 1 contract id, 2
                ' resort name, 3 from, 4 to, 5 release period, 6 min bed nights, 7 resortid, 8
                ' roomcategoryid, 9 room category code, 10 rooms. CmdOK_Click reads cells by these
                ' numbers, so any reordering breaks saving.
                dt = objclsComnRes.fnReturnDataTable("select tcad.companyid,tcad.toContractID,r.name,tcd.fromdate,tcd.todate,tcd.releaseperiod,tcd.Minbednights,tcd.resortid,tcad.roomcategoryid,rc.roomcategorycode,tcad.noofrooms from TOContractAllotmentDetail tcad inner join toContractDetail tcd on tcad.CompanyId=tcd.CompanyId and tcad.toContractID=tcd.toContractID and tcd.toContractDetailID=tcad.tocontractDetailID inner join resort r on r.REsortid=tcd.ResortID and r.companyid = tcd.companyid inner join RoomCategory rc on rc.RoomCategoryId=tcad.roomcategoryid and rc.companyid = tcad.companyid where tcad.companyid=" & GintCompanyID & " and tcad.toContractID=" & VB6.GetItemData(objfrmTOResLst.LstData, objfrmTOResLst.LstData.SelectedIndex) & "")
                Ugperiod.DataSource = dt
                ' Key columns 0, 1, 7 and 8 are hidden but stay in the row, because the save reads
                ' resort and room category ids from columns 7 and 8.
                Ugperiod.DisplayLayout.Bands(0).Columns(0).Hidden = True
                Ugperiod.DisplayLayout.Bands(0).Columns(1).Hidden = True
                Ugperiod.DisplayLayout.Bands(0).Columns(7).Hidden = True
                Ugperiod.DisplayLayout.Bands(0).Columns(8).Hidden = True
                Ugperiod.DisplayLayout.Bands(0).Columns(2).Width = 150
                Ugperiod.DisplayLayout.Bands(0).Columns(3).Width = 75
                Ugperiod.DisplayLayout.Bands(0).Columns(4).Width = 75
                Ugperiod.DisplayLayout.Bands(0).Columns(4).Width = 75
                Ugperiod.DisplayLayout.Bands(0).Columns(6).Width = 60
                Ugperiod.DisplayLayout.Bands(0).Columns(9).Width = 70
                ' Period start and end cannot be typed into the grid; these two columns are
                ' read-only here.
                Ugperiod.DisplayLayout.Bands(0).Columns(3).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                Ugperiod.DisplayLayout.Bands(0).Columns(4).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                Ugperiod.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Resort"
                Ugperiod.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Start Period"
                Ugperiod.DisplayLayout.Bands(0).Columns(4).Header.Caption = "End Period"
                Ugperiod.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Release Period"
                Ugperiod.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Bed Nights"
                Ugperiod.DisplayLayout.Bands(0).Columns(9).Header.Caption = "Room Category"
                Ugperiod.DisplayLayout.Bands(0).Columns(10).Header.Caption = "No Of Rooms"

                Ugperiod.Rows(0).Selected = True

                'rate sheet comes here
                strsqlstatemnt = "Select tr.RateSheetId ,mk.MarketName, rh.RatesheetCode ,rh.RateSheetDesc , rp.StartDate ,rp.EndDate " & _
                                 "from RateSheetHeader rh,TocontractRateSheet tr , Market mk , RateSheetDetail rp  " & _
                                 "Where rh.CompanyId = " & GintCompanyID & " And ToContractID = " & VB6.GetItemData(objfrmTOResLst.LstData, objfrmTOResLst.LstData.SelectedIndex) & _
                                 " and rh.companyid=tr.companyid and  rh.ratesheetid=rp.ratesheetid and rh.companyid=rp.companyid and " & _
                                 " rh.ratesheetid = tr.ratesheetid " & _
                                 "And rh.companyid = tr.companyid " & _
                                 "And rh.companyid = mk.companyid " & _
                                "and rh.marketid=mk.marketid"

                dtRates = objclsComnRes.fnReturnDataTable(strsqlstatemnt)
                If dtRates.Rows.Count > 0 Then

                    ' Headers and widths are set on the grid's band, which comes from the
                    ' DataTable schema, so the same layout applies even when the query returns no
                    ' rows.
                    UgRates.DataSource = dtRates
                    UgRates.DisplayLayout.Bands(0).Columns(0).Hidden = True
                    UgRates.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Market"
                    UgRates.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Rate Code"
                    UgRates.DisplayLayout.Bands(0).Columns(3).Header.Caption = "RateSheet Description"
                    UgRates.DisplayLayout.Bands(0).Columns(3).Width = 250
                    UgRates.DisplayLayout.Bands(0).Columns(4).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                    UgRates.DisplayLayout.Bands(0).Columns(5).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                    UgRates.DisplayLayout.Bands(0).Columns(4).Header.Caption = "From Date"
                    UgRates.DisplayLayout.Bands(0).Columns(5).Header.Caption = "End Date"
                Else
                    UgRates.DataSource = dtRates
                    UgRates.DisplayLayout.Bands(0).Columns(0).Hidden = True
                    UgRates.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Market"
                    UgRates.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Rate Code"
                    UgRates.DisplayLayout.Bands(0).Columns(3).Header.Caption = "RateSheet Description"
                    UgRates.DisplayLayout.Bands(0).Columns(3).Width = 250
                    UgRates.DisplayLayout.Bands(0).Columns(4).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                    UgRates.DisplayLayout.Bands(0).Columns(5).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                    UgRates.DisplayLayout.Bands(0).Columns(4).Header.Caption = "From Date"
                    UgRates.DisplayLayout.Bands(0).Columns(5).Header.Caption = "End Date"

                End If
            End If

        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try

	End Sub
	
	Private Sub txtSignedBy_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSignedBy.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub

    Private Sub txtSignedBy_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSignedBy.Leave
        Try
            txtGeneralremarks.Visible = True
            txtGeneralremarks.Enabled = True
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking the grid requires an operator first. The periods dialog opens in "New" mode
    ''' only when the grid has no rows; with rows, DoubleClickRow handles it instead.
    ''' </summary>
    Private Sub Ugperiod_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ugperiod.DoubleClick
        Try
            If CboTOList.SelectedIndex <= -1 Then
                FiesMessageBox.FiesMsgBox.Show("Select Resort Name", GMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Critical)
                CboTOList.Focus()
                Exit Sub
            End If
            If Ugperiod.Rows.Count < 1 Then
                objfrmperiods.Tag = "New"
                objfrmperiods.ShowDialog()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a selected row opens the periods dialog in "Edit" mode with intindex 0.
    ''' </summary>
    Private Sub Ugperiod_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles Ugperiod.DoubleClickRow
        Try
            If e.Row.Selected = True Then

                If Ugperiod.Rows.Count > 0 Then

                    objfrmperiods.Tag = "Edit"
                    objfrmperiods.intindex = 0
                    objfrmperiods.ShowDialog()
                Else

                    objfrmperiods.Tag = "New"
                    objfrmperiods.ShowDialog()
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' EnterKeyNavigate runs first. Marking Enter as handled then stops the combo from processing
    ''' the key further, while KeyDown has already done the validation and moved focus.
    ''' </summary>
    Private Sub CboTOList_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboTOList.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
            If e.KeyChar = ChrW(13) Then e.Handled = True
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Moves on to the signer field only when blnMsgEnter is clear, meaning a key has been released
    ''' in the picker since it got focus.
    ''' </summary>
    Private Sub dtpdate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpdate.KeyDown
        Try
            If e.KeyCode = Keys.Enter And blnMsgEnter = False Then
                txtSignedBy.Enabled = True
                txtSignedBy.Focus()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub dtpdate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpdate.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try

    End Sub

    Private Sub txtContractNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtContractNo.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The terms and remarks boxes run their keystrokes through NoSingleQuotesValidation, and the
    ''' save still doubles any quote before building SQL literals.
    ''' </summary>
    Private Sub txtGeneralremarks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGeneralremarks.KeyPress
        Try
            objclscommGen.NoSingleQuotesValidation(e, Nothing)
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtRem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRem.KeyPress
        Try
            objclscommGen.NoSingleQuotesValidation(e, Nothing)
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Any key release in the picker clears the flag, so the next Enter press there advances.
    ''' </summary>
    Private Sub dtpdate_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpdate.KeyUp
        Try
            blnMsgEnter = False
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Save path. It validates operator, signer, terms, remarks and at least one period, in that
    ''' order, stopping at the first failure with blnOk False. It then opens a transaction that
    ''' clears old child rows on edit, makes or reuses the header, checks each period for overlap,
    ''' inserts details, allotments and terms, and commits.
    ''' </summary>
    Private Sub CmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdOK.Click
        Dim lngCOntractID As Integer
        Try
            ' Stays False on every early exit, so FormClosing can tell a failed save from a
            ' successful one.
            blnOk = False
            If CboTOList.Text = "" Then
                FiesMessageBox.FiesMsgBox.Show(" Select the T/O Name", GMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Critical)
                CboTOList.Enabled = True
                CboTOList.Focus()
                Exit Sub
            End If
            If txtSignedBy.Text = "" Then
                FiesMessageBox.FiesMsgBox.Show(" Enter the Person signing the contract", GMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Critical)
                txtSignedBy.Enabled = True
                txtSignedBy.Focus()
                Exit Sub
            End If
            If txtGeneralremarks.Text = "" Then
                FiesMessageBox.FiesMsgBox.Show(" Enter the Terms and Conditions", GMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Critical)
                tabTOP.SelectedIndex = 1
                txtGeneralremarks.Enabled = True
                txtGeneralremarks.Focus()
                Exit Sub
            End If
            If txtRem.Text = "" Then
                FiesMessageBox.FiesMsgBox.Show(" Enter the Remarks for this contract", GMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Critical)
                txtRem.Enabled = True
                txtRem.Focus()
                Exit Sub
            End If
            ' A contract needs at least one period row, because the details and allotments below
            ' are built one per grid row.
            If Ugperiod.Rows.Count < 1 Then
                FiesMessageBox.FiesMsgBox.Show(" The Period seems to be Empty", GMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Critical)
                Ugperiod.Focus()
                Exit Sub
            End If
            ' Whatever state ConString returns, the connection is closed if open and then reopened
            ' so BeginTransaction starts on a fresh open connection.
            Res = objclsComnRes.ConString
            If Res.State = ConnectionState.Open Then Res.Close()
            Res.Open()
            Restrans = Res.BeginTransaction
            Try

                ' Editing is a full replace. All allotment, detail, terms, resort, rate-sheet and
                ' occupancy rows for the contract are deleted inside the transaction, the header
                ' row is kept, and the detail rows are rebuilt from the grid below.
                If strAction = "E" Then
                    If objfrmTOResLst.LstData.SelectedIndex > -1 Then
                        objclsComnRes.TransactionfnDeleteSelectedRecord("ToContractAllotmentDetail", Restrans, Res, "CompanyId=" & GintCompanyID & " and  ToContractID = " & VB6.GetItemData(objfrmTOResLst.LstData, objfrmTOResLst.LstData.SelectedIndex) & "")
                        'Delete then the entire details
                        objclsComnRes.TransactionfnDeleteSelectedRecord("ToContractDetail", Restrans, Res, "CompanyId=" & GintCompanyID & " and ToContractID = " & VB6.GetItemData(objfrmTOResLst.LstData, objfrmTOResLst.LstData.SelectedIndex) & "")
                        objclsComnRes.TransactionfnDeleteSelectedRecord("TocontractTandC", Restrans, Res, "CompanyId=" & GintCompanyID & " and ToContractID = " & VB6.GetItemData(objfrmTOResLst.LstData, objfrmTOResLst.LstData.SelectedIndex) & "")
                        objclsComnRes.TransactionfnDeleteSelectedRecord("TourOperatorResortDetail", Restrans, Res, "CompanyId=" & GintCompanyID & " and ToContractID = " & VB6.GetItemData(objfrmTOResLst.LstData, objfrmTOResLst.LstData.SelectedIndex) & "")
                        objclsComnRes.TransactionfnDeleteSelectedRecord("TOContractRateSheet", Restrans, Res, "CompanyId=" & GintCompanyID & " and ToContractID = " & VB6.GetItemData(objfrmTOResLst.LstData, objfrmTOResLst.LstData.SelectedIndex) & "")

                        'for deleting occupancy
                        objclsComnRes.TransactionfnDeleteSelectedRecord("TOContractAllotmentDetail", Restrans, Res, "CompanyId=" & GintCompanyID & " and ToContractID = " & VB6.GetItemData(objfrmTOResLst.LstData, objfrmTOResLst.LstData.SelectedIndex) & "")
                        objclsComnRes.TransactionfnDeleteSelectedRecord("OccuPancyDetail", Restrans, Res, "CompanyId=" & GintCompanyID & " and ToContractID = " & VB6.GetItemData(objfrmTOResLst.LstData, objfrmTOResLst.LstData.SelectedIndex) & "")
                        objclsComnRes.TransactionfnDeleteSelectedRecord("OccuPancyHeader", Restrans, Res, "CompanyId=" & GintCompanyID & " and ToContractID = " & VB6.GetItemData(objfrmTOResLst.LstData, objfrmTOResLst.LstData.SelectedIndex) & "")
                    End If
                End If

                Select Case strAction
                    Case "A"
                        ' A new id is taken as the next number for the company within the
                        ' transaction. The header is inserted with only keys, the cancelled flag
                        ' and operator, and the shared update below fills the remaining columns
                        ' for both modes.
                        lngCOntractID = objclsComnRes.TransactionfnGetNextMaxNo("TOContractheader", "TOcontractid", Restrans, Res, "companyid = " & GintCompanyID & "")
                        ' Column index 1 of the selected combo item's row supplies the operator
                        ' id. It is used here and in every operator filter and update that
                        ' follows.
                        objclsComnRes.TransactionfnInsertRecord("Insert into TOContractheader (companyid,toContractId,cancelled,Toid) values (" & GintCompanyID & "," & lngCOntractID & ",0," & CboTOList.SelectedItem.row(1) & ")", Restrans, Res)
                    Case "E"
                        lngCOntractID = VB6.GetItemData(objfrmTOResLst.LstData, objfrmTOResLst.LstData.SelectedIndex)
                End Select
                ' The three buttons are checked in turn, so if more than one were checked, the
                ' last one tested would win.
                If optAdvance.Checked = True Then
                    strModeOfPayment = "A"
                End If
                If optInvoice.Checked = True Then
                    strModeOfPayment = "I"
                End If
                If optDirect.Checked = True Then
                    strModeOfPayment = "D"
                End If

                ' The contract number is the operator's prefix followed by the id. For example,
                ' prefix "TX" and id 42 give "TX42". With no operator row it starts from a single
                ' space, giving " 42".
                dr = objclsComnRes.TransactionfnReturnRecordset("Select Prefix from TourOperator where TOID =" & CboTOList.SelectedItem.row(1) & "", Restrans, Res)
                StrContractno = " "
                If dr.HasRows Then
                    StrContractno = dr.Item("Prefix")
                    StrContractno = StrContractno & lngCOntractID
                    dr.Close()
                Else
                    dr.Close()
                    StrContractno = StrContractno + lngCOntractID.ToString
                End If
                ' One update writes operator, remarks, date, number, signer and payment mode, and
                ' sets Cancelled to 0. User text has single quotes doubled before it goes into the
                ' literals.
                objclsComnRes.TransactionfnUpdateSelectedRecord("Update TOcontractheader set TOID=" & "" & CboTOList.SelectedItem.row(1) & ", " _
                                                                        & " Remarks='" & Replace(txtRem.Text, "'", "''") & "',contractdate='" & Format(dtpdate.Value, "yyyy/MM/dd") & "',contractNo = '" & StrContractno & "', " _
                                                                        & " Signedby='" & Replace(txtSignedBy.Text, "'", "''") & "',ModeofPayment='" & strModeOfPayment & "',Cancelled = 0 where companyid = " & "" & "" & GintCompanyID & " and ToContractID = " & lngCOntractID & "", Restrans, Res)
                Dim lngrowcount As Object
                ' First pass checks every grid row for overlap before anything is inserted. Two
                ' ranges overlap when the stored start is on or before the new end and the stored
                ' end is on or after the new start. Stored 1–10 against new 10–20 gives 1<=20 and
                ' 10>=10, so touching end days count as overlap.
                For lngrowcount = 0 To Ugperiod.Rows.Count - 1
                If strAction = "A" Then
                    ' Counts other non-cancelled contract allotments for the same company,
                    ' operator, resort and room category whose period intersects this row. Cells 3
                    ' and 4 are this row's start and end, written as yyyyMMdd literals.
                    strsql = "select count(isnull(h.toContractID,0))as intcount " & _
                                     "from tocontractheader h, " & _
                                          "tocontractdetail d , " & _
                                          "toContractAllotmentDetail ad where " & _
                                          "h.CompanyID = d.CompanyID And " & _
                                          "h.toContractID = d.toContractID and d.CompanyID = ad.CompanyID and  d.toContractID = ad.toContractID and d.toContractDetailID =  ad.toContractDetailID and " & _
                                          "FromDate <= '" & Format(Ugperiod.Rows(lngrowcount).Cells(4).Value, "yyyyMMdd") & "' " & _
                                          "and ToDate >= '" & Format(Ugperiod.Rows(lngrowcount).Cells(3).Value, "yyyyMMdd") & "'" & _
                                          " and h.companyid = " & GintCompanyID & _
                                          " and RoomCategoryID = " & Ugperiod.Rows(lngrowcount).Cells(8).Value & _
                                          " and toid = " & CboTOList.SelectedItem.row(1) & _
                                          " and Cancelled = 0 and ResortID = " & Ugperiod.Rows(lngrowcount).Cells(7).Value & ""
                    dr = objclsComnRes.TransactionfnReturnRecordset(strsql, Restrans, Res)

                    If dr.HasRows Then
                        If dr.Item("intcount") > 0 Then
                            FiesMessageBox.FiesMsgBox.Show(" Period " & Ugperiod.Rows(lngrowcount).Cells(3).Value & " to " & Ugperiod.Rows(lngrowcount).Cells(4).Value & " is overlapping for roomcategory " & Ugperiod.Rows(lngrowcount).Cells(9).Value, GMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
                            dr.Close()
                            ' Rollback undoes the edit deletes, or the new header insert, made
                            ' earlier in this save. The grid keeps the user's data, so they can
                            ' fix the period and press OK again.
                            Restrans.Rollback()
                            Exit Sub
                        Else
                            dr.Close()
                        End If

                    Else
                        dr.Close()
                    End If
                Else
                    ' Edit mode uses the same overlap test but excludes rows of this contract id.
                    strsql = "select count(isnull(h.toContractID,0))as intcount " & _
                                     "from tocontractheader h, " & _
                                          "tocontractdetail d , " & _
                                          "toContractAllotmentDetail ad where " & _
                                          "h.CompanyID = d.CompanyID And " & _
                                          "h.toContractID = d.toContractID and d.CompanyID = ad.CompanyID and  d.toContractID = ad.toContractID and d.toContractDetailID =  ad.toContractDetailID and " & _
                                          "FromDate <= '" & Format(Ugperiod.Rows(lngrowcount).Cells(4).Value, "yyyyMMdd") & "' " & _
                                          "and ToDate >= '" & Format(Ugperiod.Rows(lngrowcount).Cells(3).Value, "yyyyMMdd") & "'" & _
                                          " and h.companyid = " & GintCompanyID & _
                                          " and RoomCategoryID = " & Ugperiod.Rows(lngrowcount).Cells(8).Value & _
                                          " and toid = " & CboTOList.SelectedItem.row(1) & _
                                          " and Cancelled = 0 and ResortID = " & Ugperiod.Rows(lngrowcount).Cells(7).Value & "" & _
                                          " and h.toContractID <> " & lngCOntractID & ""
                    dr = objclsComnRes.TransactionfnReturnRecordset(strsql, Restrans, Res)

                    If dr.HasRows Then
                        If dr.Item("intcount") > 0 Then
                            FiesMessageBox.FiesMsgBox.Show(" Period " & Ugperiod.Rows(lngrowcount).Cells(3).Value & " to " & Ugperiod.Rows(lngrowcount).Cells(4).Value & " is overlaping for roomcategory " & Ugperiod.Rows(lngrowcount).Cells(9).Value, GMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
                            dr.Close()
                            Restrans.Rollback()
                            Exit Sub
                        Else
                            dr.Close()
                        End If

                    Else
                        dr.Close()
                    End If
                End If
                Next

                Dim strToDetail As String
                ' Second pass inserts one detail row and one allotment row per grid row. Both keys
                ' come from the row position, so the third grid row gets detail id 3 and allotment
                ' id 3.
                For lngrowcount = 0 To Ugperiod.Rows.Count - 1
                    If IsDate(Ugperiod.Rows(lngrowcount).Cells(3).Value) Then
                        ' Cells are formatted and converted back so only the date part goes into
                        ' the yyyyMMdd literals below.
                        dtFromDate = CDate(Format(Ugperiod.Rows(lngrowcount).Cells(3).Value, "yyyy/MM/dd"))
                    End If
                    If IsDate(Ugperiod.Rows(lngrowcount).Cells(4).Value) Then
                        dtTodate = CDate(Format(Ugperiod.Rows(lngrowcount).Cells(4).Value, "yyyy/MM/dd"))
                    End If
                    strToDetail = "Insert into TOcontractDetail (CompanyID,toContractID,toContractDetailID,ReleasePeriod, MinBedNights," & _
                                  "FromDate,ToDate,resortid) " & _
                                  "values (" & GintCompanyID & "," & lngCOntractID & "," & lngrowcount + 1 & "," & _
                                  "@ReleasePeriod," & _
                                  "@MinBedNights,'" & _
                                  Format(dtFromDate, "yyyyMMdd") & "','" & _
                                  Format(dtTodate, "yyyyMMdd") & "'," & _
                                  "@ResortID)"

                    ' Release period, minimum bed nights and resort id are sent as parameters
                    ' converted to strings; SQL Server converts them to the column types.
                    Using cmdToDetail As New SqlCommand(strToDetail, Res, Restrans)
                        cmdToDetail.Parameters.AddWithValue("@ReleasePeriod", Convert.ToString(Ugperiod.Rows(lngrowcount).Cells(5).Value))
                        cmdToDetail.Parameters.AddWithValue("@MinBedNights", Convert.ToString(Ugperiod.Rows(lngrowcount).Cells(6).Value))
                        cmdToDetail.Parameters.AddWithValue("@ResortID", Convert.ToString(Ugperiod.Rows(lngrowcount).Cells(7).Value))
                        cmdToDetail.ExecuteNonQuery()
                    End Using
                    ' Each allotment row points at the detail row just inserted through the same
                    ' row-position id, and takes room count and room category from cells 10 and 8.
                    Using cmdAllotment As New SqlCommand("Insert into TOContractAllotmentDetail (CompanyID,toContractID,toContractDetailID,TCADID,NoOfRooms," & _
                                                            "RoomCategoryID)  " & _
                                                            "values (" & GintCompanyID & "," & lngCOntractID & "," & lngrowcount + 1 & "," & "" & lngrowcount + 1 & "," & _
                                                            "@NoOfRooms,@RoomCategoryID)", Res, Restrans)
                        cmdAllotment.Parameters.AddWithValue("@NoOfRooms", Ugperiod.Rows(lngrowcount).Cells(10).Value)
                        cmdAllotment.Parameters.AddWithValue("@RoomCategoryID", Ugperiod.Rows(lngrowcount).Cells(8).Value)
                        cmdAllotment.ExecuteNonQuery()
                    End Using
                Next

                ' Terms are stored as one row per contract. On edit, the earlier delete keeps this
                ' insert from adding a second row.
                objclsComnRes.TransactionfnInsertRecord("Insert into TOcontractTandC (CompanyID,toContractID,Details) values (" & GintCompanyID & "," & lngCOntractID & ",'" & Replace(txtGeneralremarks.Text, "'", "''") & "')", Restrans, Res)

                'commit
                Restrans.Commit()
                ' Captured after commit and compared with the Load snapshot when the save is
                ' logged.
                objclsComnRes.GetNewValues(Me)
                objclsComnRes.LogActivityDetail(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.Save, Me, objfrmTOResLst.Tag, "None", "None")
                blnOk = True
                ' Cleared before closing so the FormClosing prompt is skipped for the form that
                ' was just saved.
                blnformkeypress = False
                Me.Close()
            Catch ex As Exception
                ' Any failure after BeginTransaction rolls back every delete, insert and update of
                ' this save before logging. Failures before the transaction fall through to the
                ' outer catch, which has nothing to undo.
                Restrans.Rollback()
                objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
                objLog.DisplayMessage(Err, GMsgBoxCaption)
                Me.Close()
            End Try
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub TabPage1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage1.Enter
        StatusBar.Panels(0).Text = "Enter Contract Details"
    End Sub

    Private Sub TabPage2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage2.Enter
        StatusBar.Panels(0).Text = "Enter Terms and Conditions"
    End Sub

    ''' <summary>
    ''' One handler covers text edits, payment clicks, operator changes and date changes. It also
    ''' fires when code sets these controls, which is why Load resets the flag afterwards.
    ''' </summary>
    Private Sub Gkeypress(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGeneralremarks.TextChanged, txtSignedBy.TextChanged, txtRem.TextChanged, txtCreditLimit.TextChanged, optAdvance.Click, optDirect.Click, optInvoice.Click, CboTOList.TextChanged, dtpdate.TextChanged
        blnformkeypress = True
    End Sub

    ''' <summary>
    ''' Selecting the terms tab, by mouse or from the signer field, puts the cursor in the terms
    ''' box.
    ''' </summary>
    Private Sub tabTOP_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabTOP.SelectedIndexChanged
        If tabTOP.SelectedIndex = 1 Then
            txtGeneralremarks.Focus()
        End If
    End Sub

    Private Sub Ugperiod_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles Ugperiod.InitializeLayout

    End Sub

    Private Sub Ugperiod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Ugperiod.KeyPress
    End Sub
End Class
