' Handles focus and key events for the resort contract form. It guides entry with status bar
' messages and fills the contract number from the chosen resort's prefix. It also asks whether to
' save when the form closes. Pressing Enter in the resort list checks the pick, looks up the
' prefix, then moves on by sending a Tab. The Enter and key handlers log and show any exception,
' then close the form. Closing goes through FormClosing, which can run the OK command and cancel
' the close.
Imports CrystalDecisions.CrystalReports.Engine
Imports FiesMessageBox
Partial Friend Class frmResortContract
    Inherits System.Windows.Forms.Form
    Private WithEvents StatusBar As Infragistics.Win.UltraWinStatusBar.UltraStatusBar

    Private Sub CboResortList_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboResortList.Enter
        Try
            ToolTip1.SetToolTip((Me.CboResortList), " Use arrow keys to select..")
            Me.StatusBarMessage("Select the Resort and press Enter....... ")
        Catch ex As Exception
            ' The log entry records the company, user, interface and the form's Tag. The Close
            ' that follows still runs the FormClosing save prompt.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub CboResortList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CboResortList.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            ' The modifier keys sit in the upper word of KeyData, so dividing by &H10000 keeps
            ' only them; Shift+Enter gives 1.
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            ' Enter's key press is not passed on to the list, which would drop the pick there.
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                eventArgs.SuppressKeyPress = True
                ' Or evaluates both tests, so the pick is rejected when nothing is selected or
                ' when the text is blank.
                If CboResortList.SelectedIndex <= -1 Or Trim(CboResortList.Text) = "" Then
                    FiesMsgBox.Show("Select any one of the Resort Name", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Critical) 'Please select any one of the Resort Name
                    CboResortList.Focus()
                    ' VB names are case-insensitive, so this is the same flag as blnMsgEnter
                    ' below: True after a rejected pick or on entering the date, False after a
                    ' valid pick.
                    blnmsgenter = True
                    Exit Sub
                Else
                    ' Single quotes are doubled so that a name such as O'Neil stays inside the SQL
                    ' string literal.
                    Me.txtContractNo.Text = objclsComnRes.fnReturnField(" Select Prefix from Resort where Name ='" & Replace(Trim(Me.CboResortList.Text), "'", "''") & "'")
                    blnMsgEnter = False
                    ' Enter was suppressed, so a Tab is sent to move focus to the next control in
                    ' tab order.
                    System.Windows.Forms.SendKeys.Send("{Tab}")
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub dtpdate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpdate.Enter
        Try
            Me.StatusBarMessage(" Select the Contract Date and press Enter...")
            blnMsgEnter = True
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub frmResortContract_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Focus returns to the resort list every time the form is activated, including on return
        ' from another window.
        Me.CboResortList.Focus()
    End Sub

    Private Sub frmResortContract_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim result As System.Windows.Forms.DialogResult
        If blnformkeypress = True Then
            result = FiesMsgBox.Show("Do you want to save the changes ?", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNoCancel, FiesMessageBox.FiesMsgBox.CYIcon.Question)
            If result = DialogResult.Yes Then
                ' The new values are captured and the change is logged before the save is tried,
                ' so the log entry is written even when the save fails.
                Call objclsActivityLog.GetNewValues(Me)
                objclsActivityLog.LogActivityDetail(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.Modify, Me, objfrmResContract.Tag, "None", "None")
                e.Cancel = False
                Call CmdOK_Click(Me.CmdOK, New System.EventArgs())
                ' CmdOK_Click reports its outcome through BlnOK; False keeps the form open.
                If Not BlnOK Then
                    e.Cancel = True
                End If
            ElseIf result = DialogResult.Cancel Then
                ' Cancel keeps the form open with focus on the signed-by box. No falls through and
                ' closes without saving.
                e.Cancel = True
                Me.txtSignedBy.Focus()
            End If
        End If
    End Sub


    Private Sub frmResortContract_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles Me.GiveFeedback


    End Sub


    Private Sub frmResortContract_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Closing from here goes through FormClosing and its save prompt.
            If e.KeyChar = Chr(Keys.Escape) Then
                Me.Close()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

End Class
