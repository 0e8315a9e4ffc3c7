' Offers three ways to leave the current session: log off, switch user, or change the working
' process date. The OK handler logs a logoff activity. It then either ends the process, first
' relaunching Main.exe when switching user, or checks the chosen date against a lock date stored
' in settinglog before updating the global process dates and the main window title. The date
' picker is visible only while the change-date option is selected, and Load fills it with the
' current reservation process date. Each handler's errors are written to the event log, shown to
' the user, and close the form.
Imports CommonModule
Imports FiesMessageBox
Public Class frmLogoffSystem
    Public blnUnload As Boolean
    Private blnRegDLLAttempted As Boolean
    Private blnFirstTime As Boolean
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            blnUnload = True
            If optLogOff.Checked = True Then
                objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, ClsCommonDB.Activity.cLogOff, Me, "None", "None")
                Me.Close()
                ' End stops the whole application at once, so nothing after this branch runs.
                objfrmMain.Nikon.Dispose()
                End
            ElseIf optChgUser.Checked = True Then
                objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, ClsCommonDB.Activity.cLogOff, Me, "None", "None")
                ' A fresh Main.exe is started before this process ends, so the next user can sign
                ' in.
                System.Diagnostics.Process.Start(fnExePath("\Main.exe"))
                Me.Close()
                objfrmMain.Nikon.Dispose()
                End
            ElseIf OptChgDate.Checked = True Then
                Dim dtLockDate As Date
                Dim Period As Long
                Dim strChngDate As String
                Dim strform As String
                Dim strCompName As String
                ' The company name is needed only to build the decryption key for the lock date
                ' below.
                strCompName = Trim(objclscommAcc.fnReturnField("select name from companymaster c, settinglog s where c.CompanyID=s.CompanyId"))
                Dim strLockDate As String
                strLockDate = objclscommAcc.fnReturnField("select lockdate from settinglog")
                ' The key ends with the first four characters of the upper-cased company name. A
                ' name shorter than four characters makes Remove throw, and the Catch block then
                ' logs the error and closes the form. If no lock date is stored, dtLockDate stays
                ' at the default Date.
                If strLockDate <> "" Then dtLockDate = Format(CDate(objencode.DeCrypt(strLockDate, "<ENCRYPTION-KEY>" & UCase(strCompName).Remove(4))), "dd/MM/yyyy")
                ' Gives the number of days from the chosen date to the lock date. For example, a
                ' chosen date five days after the lock date gives -5 and is rejected. With the
                ' default lock date, every chosen date is rejected.
                Period = DateDiff(DateInterval.Day, dtplogDate.Value, dtLockDate)
                If Period < 0 Then
                    FiesMessageBox.FiesMsgBox.Show("This Process date has exceeded the Expiry date. So cannot proceed further", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOk, FiesMessageBox.FiesMsgBox.CYIcon.CYError)
                    Exit Sub
                End If
                ' Both process-date globals are set, so later reservation screens use the new
                ' date.
                gdtProcessDate = dtplogDate.Value
                dtmProductDateR = dtplogDate.Value
                strform = "Reservation"
                ' Despite its name, strChngDate holds the current user's name, which is shown in
                ' brackets at the end of the main window title.
                strChngDate = objclscommRes.fnReturnField("select  UserName from UserHeader where CompanyId=" & intCompanyID & " and UserID =" & intUserID)
                frmmain.Text = "" & Trim(strCompany) & "  - Fi-es " & GStrMsgBoxCaption & "(" & strform & ")-" & Format(gdtProcessDate, "dd/MM/yyyy") & " (" & Trim(strChngDate) & ")"
                Me.Close()
            End If
            ' Reached only on the change-date path or when no option is checked, because the other
            ' two branches end the process first.
            objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, ClsCommonDB.Activity.cLogOff, Me, "None", "None")
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Function fnExePath(ByRef strExe As String) As String
        ' strExe ("\Main.exe") in the parent folder of the application directory; e.g. "C:\App\Bin"
        ' gives "C:\App\Main.exe".
        fnExePath = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(My.Application.Info.DirectoryPath), strExe.TrimStart("\"c))
    End Function
    Private Sub frmLogoffSystem_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If blnFirstTime = True Then
                System.Windows.Forms.Application.DoEvents()
                blnFirstTime = False
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub frmLogoffSystem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' blnUnload is set to True here and again in cmdOK_Click.
            blnUnload = True
            ' Log off is the default choice, so OK with no other selection ends the session.
            optLogOff.Checked = True
            optLogOff.Focus()
            dtplogDate.Value = dtmProductDateR
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The Enter key moves focus to the next control in the same way as in other forms.
    ''' </summary>
    Private Sub optChgUser_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optChgUser.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub   

    Private Sub optLogOff_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optLogOff.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub bntcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntcancel.Click

        ' Cancel records a cCancel activity and closes the form without changing the session.
        objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, ClsCommonDB.Activity.cCancel, Me, "None", "None")
        Me.Close()
    End Sub


    ''' <summary>
    ''' The date picker appears only while change-date is selected.
    ''' </summary>
    Private Sub OptChgDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptChgDate.CheckedChanged
        If OptChgDate.Checked = True Then
            dtplogDate.Visible = True
        Else
            dtplogDate.Visible = False
        End If
    End Sub
End Class
