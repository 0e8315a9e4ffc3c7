' Adds or edits one payment mode for the current company, with the mode chosen by the form's Tag
' ("newpayment" or "editpayment") and id holding the ModeId being edited. OK rejects a blank
' description and refuses a name already used by another mode of the company. It then inserts a
' row with the next ModeId or updates the existing one, refreshes the payment master grid and logs
' the save. keyprv marks that keys were pressed since loading or saving, and blnOK records whether
' the last OK reached the end of a save. FormClosing uses both to ask about unsaved changes and to
' keep the form open when a requested save fails.
Option Explicit On
Imports System.Data.SqlClient
Imports CommonModule
Imports CaldanixMessageBox
Public Class frmPayment
    ''' <summary>
    ''' ModeId of the record being edited; Load and the edit branch of OK read it.
    ''' </summary>
    Public id As Integer
    ''' <summary>
    ''' Set by the form's KeyDown and cleared after loading and saving; when set, closing asks
    ''' whether to save.
    ''' </summary>
    Dim keyprv As Boolean
    ''' <summary>
    ''' Set False at the start of OK and True only at the end of a completed save; FormClosing reads
    ''' it after calling OK.
    ''' </summary>
    Dim blnOK As Boolean

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, ClsCommonDB.Activity.Cancel, Me)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            Dim intchk As Integer
            Dim MaxModeId As Integer
            Dim sqlDr As SqlDataReader
            blnOK = False

            ' Trim turns a whitespace-only description into "", which VB treats as equal to
            ' Nothing, so spaces alone are rejected.
            If Trim(txtdescription.Text) = Nothing Then
                CaldanixMsgBox.Show("Enter Description", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Ok, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Stop1)
                txtdescription.Focus()
                Exit Sub
            End If

            If Me.Tag = "newpayment" Then
                ' Single quotes are doubled so that a name containing an apostrophe is matched as
                ' literal text in the duplicate check.
                sqlDr = objclscommRes.fnReturnRecordset("select Companyid,ModeId , PaymentMode ,ShowinVoucher  from PaymentMode where companyID=" & _
                intCompanyID & " and PaymentMode = '" & Replace(txtdescription.Text, "'", "''") & "'")

                If sqlDr.HasRows = False Then
                    ' The check box is stored as 1 or 0 in ShowinVoucher.
                    If InvCheck.Checked Then
                        intchk = 1
                    Else
                        intchk = 0
                    End If
                    MaxModeId = objclscommRes.fnGetNextMaxNo("PaymentMode", "ModeId", "Companyid=" & intCompanyID)
                    ' The insert has no column list, so the values must follow the table's column
                    ' order: company, ModeId, name, flag.
                    objclscommRes.fnInsertRecord("Insert into  PaymentMode values( " & intCompanyID & "," & MaxModeId & ",'" & Replace(txtdescription.Text, "'", "''") & "'," & intchk & ")")
                    ' The fields are cleared after an insert so the form stays ready for another
                    ' new mode.
                    Clear()
                Else
                    CaldanixMsgBox.Show("Payment Mode already exists", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Ok, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Stop1)
                    Exit Sub
                End If

                intIntialindex = 0


            ElseIf Me.Tag = "editpayment" Then
                ' ModeId <> id leaves out the edited row itself, so saving an edit that keeps the
                ' same name is not reported as a duplicate.
                sqlDr = objclscommRes.fnReturnRecordset("select Companyid,ModeId , PaymentMode ,ShowinVoucher  from PaymentMode where companyID=" & _
                intCompanyID & " and PaymentMode = '" & Replace(txtdescription.Text, "'", "''") & "' and ModeId <>" & id)
                If sqlDr.HasRows = False Then
                    If InvCheck.Checked Then
                        intchk = 1
                    Else
                        intchk = 0
                    End If
                    objclscommRes.fnUpdateSelectedRecord("Update PaymentMode set PaymentMode.PaymentMode='" & Replace(txtdescription.Text, "'", "''") & "', ShowinVoucher='" & intchk & "'  " & _
                         " where CompanyID= " & intCompanyID & " and  ModeId=" & id)
                    ' keyprv is cleared before Close so the closing handler does not ask to save
                    ' again.
                    keyprv = False
                    Me.Close()
                Else
                    CaldanixMsgBox.Show("Payment Mode already exists", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Ok, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Stop1)
                    Exit Sub
                End If

            End If

            ' This point is also reached after the edit branch has already called Close.
            blnOK = True
            keyprv = False
            ' The master grid is refreshed so the added or changed mode appears there.
            objfrmMasterPayment.GridFill()

            txtdescription.Focus()
            objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, ClsCommonDB.Activity.Saved, Me)
        Catch ex As Exception
            Call objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try


    End Sub

    Private Sub Clear()
        txtdescription.Text = ""
        InvCheck.Checked = False
    End Sub

    Private Sub frmPayment_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmPayment_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If keyprv Then
            Dim Response As DialogResult
            Response = CaldanixMsgBox.Show("Do you want to save the changes ?", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNoCancel, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information)
            If Response = DialogResult.Cancel Then
                ' Choosing Cancel keeps the form open and re-enables OK.
                e.Cancel = True
                cmdOK.Enabled = True
            End If
            If Response = DialogResult.Yes Then
                cmdOK_Click(cmdOK, New System.EventArgs)
                ' If the save stopped on a blank description or a duplicate, blnOK is still False,
                ' so the form stays open for correction.
                If Not blnOK Then e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frmPayment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Every key sets the flag, including Escape itself, so pressing Escape always leads to the
        ' save prompt.
        keyprv = True
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()

        End Select
    End Sub

    Private Sub frmPayment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim sqlDr As SqlDataReader
            ' Starts True so that closing the form before any save attempt is not blocked.
            blnOK = True
            Call Clear()
            txtdescription.Focus()
            If Me.Tag = "editpayment" Then
                sqlDr = objclscommRes.fnReturnRecordset("select PaymentMode,ShowinVoucher  from PaymentMode where ModeId=" & id & " And Companyid =" & intCompanyID)
                txtdescription.Text = sqlDr("PaymentMode")
                ' ShowinVoucher holds 1 or 0, which converts to the check box's Checked state.
                InvCheck.Checked = sqlDr("ShowinVoucher")
            End If
            txtdescription.SelectAll()
            ' Cleared last so that a form closed without typing closes without a prompt.
            keyprv = False
        Catch ex As Exception
            Call objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtdescription_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdescription.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on an empty description keeps focus in the box; otherwise a Tab is sent to
            ' move to the next control.
            If txtdescription.Text = "" Then
                txtdescription.Focus()
                Exit Sub
            End If
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtdescription_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescription.KeyPress
        objclscommGen.NoSingleQuotesValidation(e)
    End Sub
    Private Sub InvCheck_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles InvCheck.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub
End Class
