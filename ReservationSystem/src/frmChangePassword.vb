Imports CaldanixMessageBox
Imports CommonModule

''' <summary>
''' Changes the signed-in user's own password. The password is stored encoded as Main's log-in
''' checks it, in accounts Users and reservation UserHeader alike. An empty stored password counts
''' as first-time setup, so no old password is asked for.
''' </summary>
Friend Class frmChangePassword
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set on load and used in the encoding key, so fnEncode gives the right value only after load
    ''' has filled it.
    ''' </summary>
    Dim strUserName As String
    ''' <summary>
    ''' Encoded password as loaded, with empty meaning first-time setup; after a save it holds the
    ''' new encoded value.
    ''' </summary>
    Dim StrOldPass As String

    ''' <summary>
    ''' Encodes the trimmed text with a key that ends in the upper-cased, trimmed user name; stored
    ''' and typed values are compared only after both pass through here.
    ''' </summary>
    Private Function fnEncode(ByVal strPassword As String) As String
        Return objencode.EnCrypt(Trim(strPassword), "<ENCRYPTION-KEY>" & UCase(Trim(strUserName)))
    End Function

    Private Sub frmChangePassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtOldPassword.Text = ""
            txtNewPassword.Text = ""
            txtConfirmPassword.Text = ""
            ' Reads the signed-in user's row; if none is found, both fields stay empty and the
            ' form acts as first-time setup.
            Dim dt As DataTable = fnReturnAccTableParam("select UserName, UserPwd from Users where UserID=@p0 and CompanyID=@p1", intUserID, intCompanyID)
            strUserName = ""
            StrOldPass = ""
            If dt.Rows.Count > 0 Then
                strUserName = dt.Rows(0)("UserName").ToString()
                StrOldPass = dt.Rows(0)("UserPwd").ToString()
            End If
            ' The first-time panel is shown only when no password is stored.
            panelFirstTime.Visible = (StrOldPass = "")
            GroupBox1.Text = "Change Password - " & Trim(strUserName)
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            ' The old password is checked only when one is stored, by encoding the typed text and
            ' comparing it with the stored value.
            If StrOldPass <> "" AndAlso StrOldPass <> fnEncode(txtOldPassword.Text) Then
                CaldanixMsgBox.Show("The Password Entered is Not Valid", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.CYInformation)
                txtOldPassword.SelectAll()
                txtOldPassword.Focus()
                Exit Sub
            End If
            ' A new password of only spaces is refused, since fnEncode would trim it to nothing.
            If Trim(txtNewPassword.Text) = "" Then
                CaldanixMsgBox.Show("Enter New Password", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.CYInformation)
                txtNewPassword.Focus()
                Exit Sub
            End If
            ' The raw texts are compared, so a difference only in leading or trailing spaces still
            ' fails here even though fnEncode would trim it away.
            If txtNewPassword.Text <> txtConfirmPassword.Text Then
                CaldanixMsgBox.Show("Confirmed Password and the New password should be same", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.CYInformation)
                txtConfirmPassword.Focus()
                Exit Sub
            End If
            Dim strNewPass As String = fnEncode(txtNewPassword.Text)
            ' The two updates run one after the other; if the second throws, the first stays
            ' written and the Catch closes the form.
            fnExecuteAccParam("update Users set UserPwd=@p0 where UserID=@p1 and CompanyID=@p2", strNewPass, intUserID, intCompanyID)
            fnExecuteParam("update UserHeader set UserPwd=@p0 where UserID=@p1 and CompanyID=@p2", strNewPass, intUserID, intCompanyID)
            ' Keeps the field in step with the value now stored, so a later check compares against
            ' it.
            StrOldPass = strNewPass
            objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, ClsCommonDB.Activity.Save, Me, "None", "None")
            CaldanixMsgBox.Show("Password changed succesfully", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.CYInformation)
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub frmChangePassword_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then Me.Close()
    End Sub

    Private Sub txtPassword_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOldPassword.KeyPress, txtNewPassword.KeyPress, txtConfirmPassword.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub
End Class
