''' <summary>
''' Dialog that collects a reason for deletion and hands it to the master form. The OK handler
''' stores the text in objfrmmaster.strcancelreason, logs the activity, disables OK and closes.
''' Closing while OK is still enabled runs the OK handler first and keeps the form open unless text
''' was entered, so normal dismissal needs a reason. Key-up on the text box turns OK on or off to
''' match the trimmed text.
''' </summary>
Friend Class frmcancelreason
    Inherits System.Windows.Forms.Form

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdok.Click

        Try


            ' Blank or space-only input is refused with a message and the form stays open, while
            ' accepted text is stored untrimmed.
            If Trim(txtcanreason.Text) <> "" Then
                objfrmmaster.strcancelreason = txtcanreason.Text
                ' The detail log compares value tables that Init creates; with no values read they are empty.
                objUserActivity.Init()
                objUserActivity.LogActivityDetail(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Ok, Me, GStrMasterNewEditFlag, "None", "None")
                ' Disabling OK before Close matters: FormClosing then sees the button disabled and
                ' lets the close go through without calling this handler again.
                cmdok.Enabled = False
                Me.Close()
            Else
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter reason for deletion", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                Exit Sub
            End If


        Catch exc As Exception
            '    Write Event Log

            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, "", "Albatross 2008", exc, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()

        End Try
    End Sub

    Private Sub frmcancelreason_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        Try
            Me.Text = "Reason For Deletion"
        Catch exc As Exception
            '    Write Event Log

            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, "", "Albatross 2008", exc, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()

        End Try
    End Sub

    Private Sub frmcancelreason_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmcancelreason_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            Dim Cancel As Boolean = eventArgs.Cancel
            Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
            ' For example, closing with the box empty runs the OK handler, which shows the prompt,
            ' and Cancel stays True, so the form remains open.
            If cmdok.Enabled = True Then
                Cancel = True
                cmdOk_Click(cmdok, New System.EventArgs())
                If txtcanreason.Text <> "" Then
                    Cancel = False
                End If
            End If
            eventArgs.Cancel = Cancel
        Catch exc As Exception
            '    Write Event Log

            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, "", "Albatross 2008", exc, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()

        End Try
    End Sub
    Private Sub txtcanreason_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtcanreason.KeyPress

        objstogen.NoSingleQuotesValidation(eventArgs, Nothing)
        objstogen.EnterKeyNavigate(eventArgs)

    End Sub

    Private Sub txtcanreason_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtcanreason.KeyUp
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000

            ' OK follows the trimmed text after each key-up. Until the first key-up it keeps the
            ' True set in Load.
            If Trim(txtcanreason.Text) <> "" Then
                cmdok.Enabled = True
            Else
                cmdok.Enabled = False
            End If
        Catch exc As Exception
            '    Write Event Log

            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, "", "Albatross 2008", exc, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()

        End Try
    End Sub
    Private Sub frmcancelreason_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' The Escape character code 27 equals the Keys.Escape value, so the Asc comparison
        ' matches. The close then passes through FormClosing.
        Select Case Asc(e.KeyChar)
            Case System.Windows.Forms.Keys.Escape
                Me.Close()
        End Select
    End Sub
    Private Sub frmcancelreason_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtcanreason.Text = ""
        ' OK starts enabled so that closing before anything is typed still goes through the OK
        ' handler and its prompt.
        cmdok.Enabled = True
    End Sub
End Class
