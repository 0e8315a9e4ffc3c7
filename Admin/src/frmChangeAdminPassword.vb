' Lets a user change a stored password from a dialog, where the form's Tag picks the target:
' either the ADMIN account or the user selected in the master grid. On load the stored ciphertext
' is read to decide whether the first-time panel shows. On OK it is read again, and the typed old
' password is encrypted with a key built from the upper-cased username and compared with it. New
' and confirm are then checked for equality, and the new ciphertext is written to both the users
' and userheader tables. Key filters keep quotes out of the three text boxes, and every handler
' logs any exception, shows it and closes the form.
Imports CaldanixMessageBox.CaldanixMsgBox
Imports VelraLia.WriteEventLog
Imports CommonModule.ClsCommonDB
Friend Class frmChangeAdminPassword
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Stored ciphertext for the target user, filled by Load and read again by cmdOK_Click before
    ''' comparing; an empty value means no password is set yet.
    ''' </summary>
    Dim StrOldPass As String
    ''' <summary>
    ''' Used by every Catch block to record and display the error before the form closes.
    ''' </summary>
    Dim objLog As New VelraLia.WriteEventLog


    ''' <summary>
    ''' Runs alongside txtConfirmPassword_KeyPress1 on the same event. An apostrophe (39) or double
    ''' quote (34) becomes character 0 and is marked handled, so neither character reaches the box.
    ''' </summary>
    Private Sub txtConfirmPassword_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtConfirmPassword.KeyPress
        Try
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            If KeyAscii = 39 Or KeyAscii = 34 Then
                KeyAscii = 0
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same quote filter for the new password box; it acts only on typed keys, so pasted text is
    ''' not filtered.
    ''' </summary>
    Private Sub txtNewPassword_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNewPassword.KeyPress
        Try
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            If KeyAscii = 39 Or KeyAscii = 34 Then
                KeyAscii = 0
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same quote filter for the old password box.
    ''' </summary>
    Private Sub txtOldPassword_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtOldPassword.KeyPress
        Try
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            If KeyAscii = 39 Or KeyAscii = 34 Then
                KeyAscii = 0
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Records the exit activity before closing; if logging throws, the Catch still closes the
    ''' form.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Try
            objclsRes.LogActivity(intCompanyid, intUserid, 0, Activity.ActivityExited, Me, "None", "None")
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Try
            ' The change-password activity is logged first, so it is recorded even when a check
            ' below rejects the input.
            objclsRes.LogActivity(intCompanyid, intUserid, 0, Activity.ActivityChangePwd, Me, "None", "None")

            If Me.Tag = "Admin" Then

                ' Re-reads the ADMIN row's ciphertext rather than relying on the value Load
                ' stored.
                StrOldPass = objclsAcc.fnReturnField("select userPwd from users where username='" & ("ADMIN") & "'")

                ' An empty stored password skips the old-password check entirely; this is the
                ' first-time case that Load signals with panelFirstTime.
                If StrOldPass <> ("") Then
                    ' The check compares ciphertext. The typed old password is trimmed and
                    ' encrypted with the log-in's key plus the upper-cased username, as
                    ' Main's log-in checks it. Renaming a user without re-encrypting the password
                    ' makes this check fail.
                    If StrOldPass <> (objcryt.EnCrypt(Trim(txtOldPassword.Text), "<ENCRYPTION-KEY>" & UCase("Admin"))) Then
                        CaldanixMessageBox.CaldanixMsgBox.Show(("The Password Entered is Not Valid"), strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.CYInformation)
                        txtOldPassword.SelectionStart = 0
                        txtOldPassword.SelectionLength = Len(txtOldPassword.Text)
                        txtOldPassword.Focus()
                        Exit Sub
                    End If
                End If
                ' Compared before trimming, while the encryption below trims: new "abc " and
                ' confirm "abc" are rejected here, though both would encrypt the same.
                If txtNewPassword.Text <> txtConfirmPassword.Text Then
                    CaldanixMessageBox.CaldanixMsgBox.Show("Confirmed Password and the New password should be same", strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.CYInformation)
                    Exit Sub
                End If

                ' The box is overwritten with the ciphertext and the confirm box is copied from
                ' it, so no plain text remains before the updates run.
                txtNewPassword.Text = objcryt.EnCrypt(Trim(txtNewPassword.Text), "<ENCRYPTION-KEY>" & UCase("Admin"))
                txtConfirmPassword.Text = txtNewPassword.Text

                ' Apostrophes in the ciphertext are doubled to keep the SQL literal intact. The
                ' row is chosen by fixed ids userid 1 and companyid 1, so it must be the same row
                ' the username lookup found.
                objclsAcc.fnUpdateSelectedRecord("update users set UserPwd='" & Replace(txtNewPassword.Text, "'", "''") & "' where userid=1 and companyid=1")
                ' The userheader copy goes through a second data object and must get the same
                ' value, since the old-password check reads only the users table.
                objclsRes.fnUpdateSelectedRecord("update userheader set UserPwd='" & Replace(txtNewPassword.Text, "'", "''") & "' where userid=1 and companyid= 1")


                CaldanixMessageBox.CaldanixMsgBox.Show(("Password changed succesfully"), strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.CYInformation)
                clearfields()
                Me.Close()


            Else
                ' The target name comes from the second cell of the first selected row in
                ' objMaster.ugMaster; with no selected row this throws and the Catch closes the
                ' form.
                StrOldPass = objclsAcc.fnReturnField("select userPwd from users where username='" & Replace(objMaster.ugMaster.Selected.Rows(0).Cells(1).Text, "'", "''") & "'")

                If StrOldPass <> ("") Then
                    ' The key suffix is that grid name upper-cased, e.g. "clerk" gives "CLERK",
                    ' just as the Admin branch uses "ADMIN".
                    If StrOldPass <> (objcryt.EnCrypt(Trim(txtOldPassword.Text), "<ENCRYPTION-KEY>" & UCase(objMaster.ugMaster.Selected.Rows(0).Cells(1).Text))) Then
                        CaldanixMessageBox.CaldanixMsgBox.Show(("The Password Entered is Not Valid"), strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.CYInformation)
                        txtOldPassword.SelectionStart = 0
                        txtOldPassword.SelectionLength = Len(txtOldPassword.Text)
                        txtOldPassword.Focus()
                        Exit Sub
                    End If
                End If
                If txtNewPassword.Text <> txtConfirmPassword.Text Then
                    CaldanixMessageBox.CaldanixMsgBox.Show("Confirmed Password and the New password should be same", strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.CYInformation)
                    Exit Sub
                End If

                txtNewPassword.Text = objcryt.EnCrypt(Trim(txtNewPassword.Text), "<ENCRYPTION-KEY>" & UCase(objMaster.ugMaster.Selected.Rows(0).Cells(1).Text))
                txtConfirmPassword.Text = txtNewPassword.Text

                ' The row is chosen by intUserid and the company id in the grid's third cell,
                ' which is concatenated unquoted and so must be numeric; the lookup above went by
                ' username instead.
                objclsAcc.fnUpdateSelectedRecord("update users set UserPwd='" & Replace(txtNewPassword.Text, "'", "''") & "' where userid=" & CInt(intUserid) & " and companyid= " & objMaster.ugMaster.Selected.Rows(0).Cells(2).Value & "")
                objclsRes.fnUpdateSelectedRecord("update userheader set UserPwd='" & Replace(txtNewPassword.Text, "'", "''") & "' where userid=" & CInt(intUserid) & " and companyid= " & objMaster.ugMaster.Selected.Rows(0).Cells(2).Value & "")

                CaldanixMessageBox.CaldanixMsgBox.Show(("Password changed succesfully"), strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.CYInformation)
                clearfields()
                Me.Close()
            End If

        Catch ex As Exception
            ' Any failure, including a failed update, is logged, shown and ends with the form
            ' closing; by then the text boxes may already hold ciphertext.
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub frmChangeAdminPassword_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            ' Reads as (KeyChar = Escape) = True. The form sees keys typed in its text boxes only
            ' when KeyPreview is on.
            If e.KeyChar = Chr(Keys.Escape) = True Then
                Me.Close()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub frmChangeAdminPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            txtConfirmPassword.Text = ""
            txtNewPassword.Text = ""
            ' The caller must set Tag before the form loads; any value other than "Admin" selects
            ' the grid user.
            If Me.Tag = "Admin" Then
                StrOldPass = objclsAcc.fnReturnField("select userPwd from users where username='" & ("ADMIN") & "'")
            Else
                StrOldPass = objclsAcc.fnReturnField("select userPwd from users where username='" & Replace(objMaster.ugMaster.Selected.Rows(0).Cells(1).Text, "'", "''") & "'")
            End If
            ' Empty ciphertext means no password yet, so the first-time panel is shown and
            ' cmdOK_Click will skip the old-password check.
            If StrOldPass = ("") Then
                panelFirstTime.Visible = True
            Else
                panelFirstTime.Visible = False
            End If
            txtNewPassword.Focus()

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Empties all three boxes, including the ones cmdOK_Click has just filled with ciphertext,
    ''' before the form closes.
    ''' </summary>
    Private Sub clearfields()
        Try
            txtOldPassword.Text = ""
            txtNewPassword.Text = ""
            txtConfirmPassword.Text = ""
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Second handler on the confirm box's KeyPress event; it passes the same event arguments to
    ''' objclscommGen.EnterKeyNavigate.
    ''' </summary>
    Private Sub txtConfirmPassword_KeyPress1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtConfirmPassword.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Second handler on the new password box's KeyPress event, passing it to
    ''' objclscommGen.EnterKeyNavigate.
    ''' </summary>
    Private Sub txtNewPassword_KeyPress1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNewPassword.KeyPress
        Try

            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Second handler on the old password box's KeyPress event, passing it to
    ''' objclscommGen.EnterKeyNavigate.
    ''' </summary>
    Private Sub txtOldPassword_KeyPress1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOldPassword.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
End Class
