' Event handlers for the client-handling form: the tour operator combo shows a prompt in the first
' status bar panel while it has focus, Enter moves focus onward, Escape closes the form, and
' closing asks whether to save pending edits. The closing prompt appears only when blnformkeypress
' is True, and it relies on CmdOk_Click reporting its result through blnOk. Each guarded handler
' logs an exception with the company, user and interface ids, shows the error, then closes the
' form, and that close runs the same closing prompt.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine

Partial Friend Class frmClientHandling
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents cmbResortName As System.Windows.Forms.ComboBox
    Public WithEvents txtPAXNo As System.Windows.Forms.TextBox
    Private WithEvents StatusBar As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
#End Region 

	Private Sub cmbTOName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTOName1.Enter
        Try
            ' Panel 0 carries the prompt; cmbTOName_Leave clears that same panel, so the text
            ' shows only while the combo has focus.
            StatusBar.Panels(0).Text = "Select Tour Operator"
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)

            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmbTOName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Try
            Dim KeyCode As Short = CShort(eventArgs.KeyCode)
            ' Dividing KeyData by &H10000 keeps only the modifier bits, e.g. Shift+Enter is
            ' &H1000D, giving 1.
            Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)

            ' Enter is sent on as a Tab keystroke, so focus moves to the next control in tab
            ' order.
            If KeyCode = System.Windows.Forms.Keys.Enter Then Windows.Forms.SendKeys.Send("{Tab}")
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)

            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmbTOName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)

            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmbTOName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTOName1.Leave
        Try
            StatusBar.Panels(0).Text = ""
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)

            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub frmClientHandling_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' This runs on every activation, so focus returns to txtNo whenever the user switches back
        ' to this form.
        txtNo.Focus()
    End Sub

    Private Sub frmClientHandling_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If blnformkeypress = True Then
            Dim msResponse As System.Windows.Forms.DialogResult
            ' Yes saves, No closes without saving, and Cancel keeps the form open with focus on
            ' the remarks box.
            msResponse = FiesMessageBox.FiesMsgBox.Show("Do you want to save the changes ?", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYYesNoCancel, FiesMessageBox.FiesMsgBox.CYIcon.CYQuestion)
            If msResponse = System.Windows.Forms.DialogResult.Yes Then
                e.Cancel = False
                ' Saving goes through the OK button handler; if it leaves blnOk False, the close
                ' is cancelled and the edits stay on screen.
                CmdOk_Click(CmdOk, New System.EventArgs())
                If blnOk = False Then
                    e.Cancel = True
                End If
            ElseIf msResponse = System.Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                txtRemarks.Focus()
            End If
        End If

    End Sub

    Private Sub frmClientHandling_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Escape closes the form, which raises FormClosing and so brings up the save prompt
            ' when edits are pending.
            If e.KeyChar = Chr(System.Windows.Forms.Keys.Escape) Then
                Me.Close()
            End If

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)

            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
End Class
