Option Strict Off
Option Explicit On
Imports VelraLia

''' <summary>
''' Login form for the application. On load it checks the regional settings, opens both database
''' connections and reads the version caption. It makes sure a company exists and reads which
''' company is in settinglog. UserLogin checks the user name and password against the users table,
''' then the lock date stored in settinglog, and only then hands control to objfrmcompany.
''' </summary>
Friend Class frmLogin
    Inherits System.Windows.Forms.Form
    Dim Objcrypt, objdb As Object
    ''' <summary>
    ''' Set to 1 in UserLogin just before the lock-date test, which only runs its expiry checks
    ''' while this is positive.
    ''' </summary>
    Dim inttmpcompanyid As Short
    ''' <summary>
    ''' Whole days from today to the decrypted lock date, computed in UserLogin. Negative means
    ''' expired, 0 to 9 shows a warning, and 10 or more passes silently.
    ''' </summary>
    Dim intdatedif As Short
    Dim strtempcmpname As String
    ''' <summary>
    ''' Name of the company whose id is held in settinglog. Its first four characters, upper-cased,
    ''' form the tail of the key that UserLogin uses to decrypt the lock date.
    ''' </summary>
    Dim strCompanyName As String
    Dim objLog As New WriteEventLog
    ''' <summary>
    ''' Set after a failed login so that the Enter key-up reaching txtPassword right after the error
    ''' box does not jump focus to the date picker. txtPassword_KeyUp clears it again.
    ''' </summary>
    Dim blnWrongpwd As Boolean

    Private Declare Function CreateRoundRectRgn Lib "gdi32" (ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal X3 As Integer, ByVal Y3 As Integer) As Integer
    Private Declare Function SetWindowRgn Lib "User32" (ByVal hWnd As Integer, ByVal hRgn As Integer, ByVal bRedraw As Boolean) As Integer
    Private Declare Function DeleteObject Lib "gdi32" (ByVal hObject As Integer) As Integer

    Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCancel.Click
    End Sub
    Private Sub frmLogin_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub frmLogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F2 opens the configuration dialog modally from anywhere on the form, since this handler
        ' is attached to the form itself.
        If e.KeyCode = Keys.F2 Then
            frmConfig.ShowDialog()
        End If
    End Sub

    Private Sub frmLogin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub

    Private Sub frmLogin_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Try
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
            ' At form level F9 reveals the company picker whatever intExpiryCompanyid holds,
            ' unlike the handlers on the three input controls.
            If e.KeyCode = Keys.F9 Then
                cboCompany.Visible = True
                cmdSetCompany.Visible = True
            End If
        Catch ex As Exception
            ' Errors are written to the event log with the current company, user and interface ids
            ' before the message is shown and the form closes.
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
       
    End Sub

    ''' <summary>
    ''' Every check below closes the form and leaves on failure, so the connections and queries
    ''' further down run only once culture and date patterns match. UserLogin later turns formatted
    ''' strings back into Date values using the current culture, so day and month would swap for
    ''' days 1 to 12 if the short date pattern were month-first.
    ''' </summary>
    Private Sub frmLogin_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            Dim objformats As System.Globalization.DateTimeFormatInfo
            Dim intruncnt As Integer
            Dim registry As Microsoft.Win32.RegistryKey
            Dim rgn As Region
            Dim strSystemRegister As String

            blnWrongpwd = False

            ' The culture name must be exactly en-GB. Other English cultures are refused here,
            ' even before their date patterns are looked at.
            If Threading.Thread.CurrentThread.CurrentCulture.Name <> "en-GB" Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Please set Region as English[United Kingdom] from Start-->Settings-->Control Panel-->Regional and Language Options.Then proceed", strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                Me.Close()
                Exit Sub
            End If

            objformats = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat
            If objformats.LongDatePattern <> "dd MMMM yyyy" Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Please set the Long date format as dd MMMM yyyy from Start-->Settings-->Control Panel-->Regional and Language Options.Then proceed", strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                Me.Close()
                Exit Sub
            End If
            If objformats.ShortDatePattern <> "dd/MM/yyyy" Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Please set the Short date format as dd/MM/yyyy from Start-->Settings-->Control Panel-->Regional and Language Options.Then proceed", strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                Me.Close()
                Exit Sub
            End If

            If objformats.LongTimePattern <> "HH:mm:ss" Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Please set the time format as HH:mm:ss from Start-->Settings-->Control Panel-->Regional and Language Options.Then proceed", strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                Me.Close()
                Exit Sub
            End If

            ' The processing date defaults to today. UserLogin copies it into the session globals
            ' and GdtLockdate.
            dtpProccessDate.Value = Now
            ' Both connections must be open before the fnReturnField calls below. The version
            ' query goes through objclsRes and the company queries through objclsAcc.
            ConnectionForAccounts()
            ConnectionForReservation()

            'Start EMS-5.2:Change for Date 08-01-2009
            strSystemRegister = objclsRes.fnReturnField("select Version from Build where BuildId = (select MAX(BuildId) from Build)")
            ' A missing or blank version ends the whole application through End rather than just
            ' closing this form.
            If Trim(strSystemRegister) = "" Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Unable to load Albatross without Version. Please contact CALDANIX Support.", "Albatross", CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                End
            Else
                ' The version string becomes the caption used by every later message box in this
                ' form.
                strMsgCaption = strSystemRegister
            End If
            'End EMS-5.2:Change for Date 08-01-2009

            gstrAdm = "adm"
            gstrAcc = "acc"
            gstrResvr = "res"
            gstrBudg = "bgt"

            ' The company picker and its button stay hidden until F9 is pressed.
            cboCompany.Visible = False
            cmdSetCompany.Visible = False
            lblcopyrights.Text = "© 2012 Caldanix Systems Pvt Ltd.All rights reserved"

            ' With no rows in companymaster, the company entry dialog opens modally in "New" mode.
            ' If it reports a close click, the login form closes instead of continuing.
            intruncnt = objclsAcc.fnReturnField("select count(companyid) from companymaster")
            blnDirectCompanyMaster = False
            'EMS-5 Date 2008 Dec 3 Create new register form if no company exists
            If intruncnt = 0 Then
                blnDirectCompanyMaster = True
                objfrmCompanyEntry.Tag = "New"
                objfrmCompanyEntry.ShowDialog()
                If objfrmCompanyEntry.blnCloseClick = True Then
                    Me.Close()
                    Exit Sub
                End If
            End If

            ' The join keeps only the company referenced by settinglog, so the name comes from
            ' whichever company was set as master.
            strtempcmpname = Trim(objclsAcc.fnReturnField("select name from companymaster c, settinglog s where c.CompanyID=s.CompanyId"))
            strCompanyName = strtempcmpname

            ' Val turns an empty or non-numeric result into 0. That marks "no master company",
            ' shows the expiry notice and fills the picker with named companies sorted by name.
            intExpiryCompanyid = Val(objclsAcc.fnReturnField("select companyid from settinglog"))
            If intExpiryCompanyid = 0 Then
                lblExpirymessage.Visible = True
                objclsAcc.PopulateCombo(cboCompany, "companymaster", "Name", "companyid", "name is not null order by name")
            End If
            registry = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("software\Albatross2008", True)
            If registry IsNot Nothing Then registry.Close()
        Catch ex As Exception
            ' Any failure during load is shown with its message, and the form closes.
            CaldanixMessageBox.CaldanixMsgBox.Show(ex.Message, strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Critical)
            Me.Close()
        End Try
    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Same path as pctOk_Click. Both buttons end in UserLogin.
        Call UserLogin()
    End Sub

    ''' <summary>
    ''' Logs the activity through objclsRes before closing. If logging fails, the error is recorded
    ''' and the form still closes.
    ''' </summary>
    Private Sub cmdCancel_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Try
            objclsRes.LogActivity(intCompanyid, intUserid, intInterfaceID, CommonModule.ClsCommonDB.Activity.InApplication, Me, "None", "None")
            Me.Close()

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub dtpProccessDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpProccessDate.KeyPress
        ' Enter in the date picker submits the login, so the keyboard path runs user name, then
        ' password, then date, then login.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            cmdOK_Click(cmdOK, New System.EventArgs())
        End If
    End Sub
    Private Sub txtUserName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUserName.KeyUp
        ' F9 on the input controls only reveals the picker while no master company is set.
        If intExpiryCompanyid = 0 Then
            If e.KeyCode = Keys.F9 Then
                cboCompany.Visible = True
                cmdSetCompany.Visible = True
            End If
        End If
        ' Enter moves on to the password box, enabling it first.
        If e.KeyCode = Keys.Enter Then
            txtPassword.Enabled = True
            txtPassword.Focus()
        Else

        End If
    End Sub

    Private Sub txtPassword_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPassword.KeyUp
        If intExpiryCompanyid = 0 Then
            If e.KeyCode = Keys.F9 Then
                cboCompany.Visible = True
                cmdSetCompany.Visible = True
            End If
        End If
        ' Skips the focus move for exactly one key-up after a wrong password. The flag is cleared
        ' below whatever key was released.
        If blnWrongpwd = False Then
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                dtpProccessDate.Focus()
            End If
        End If
        blnWrongpwd = False
    End Sub

    Private Sub dtpProccessDate_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpProccessDate.KeyUp
        If intExpiryCompanyid = 0 Then
            If e.KeyCode = Keys.F9 Then
                cboCompany.Visible = True
                cmdSetCompany.Visible = True
            End If
        End If
    End Sub

    Private Sub cmdSetCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetCompany.Click
        Dim strtem As String
        ' A company must be chosen before any settinglog row is touched.
        If cboCompany.SelectedIndex = -1 Then
            CaldanixMessageBox.CaldanixMsgBox.Show("Select Master Company for Expiry key", "ALbatross2008", CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
            cboCompany.Focus()
        Else
            ' Blanks every existing settinglog row first. The delete after the insert then removes
            ' those blanked rows by their empty tempchar, while the new row survives because its
            ' tempchar is non-empty.
            objclsAcc.fnUpdateSelectedRecord("update accounts.dbo.settinglog set instdate='',lockdate='',extensionno='',tempchar='',companyid=''")
            ' Picks a random number from 1 to 999999, zero-padded to six digits. For example, Rnd
            ' 0.5 gives Int(500000.5) = 500000. The result is encrypted twice with a key ending in
            ' the first four upper-cased letters of the chosen company.
            strtem = objencode.EnCrypt(Format(Int(999999 * Rnd() + 1), "000000"), "<ENCRYPTION-KEY>" & UCase(cboCompany.Text).Remove(4))
            strtem = objencode.EnCrypt(strtem, "<ENCRYPTION-KEY>" & UCase(cboCompany.Text.Remove(4)))
            ' Inserts extension "00", a lock date of yesterday and an install time of now, each
            ' encrypted with the same company-based key, plus the plain company id. With the lock
            ' date one day back, the next login computes a difference of -1 and takes the
            ' register/renew branch.
            objclsAcc.fnInsertRecord("insert into settinglog  (tempchar ,extensionno ,lockdate  ,instdate,companyid ) values ('" & Replace(strtem, "'", "''") & "', '" & Replace(objencode.EnCrypt(Format(0, "00"), "<ENCRYPTION-KEY>" & UCase(cboCompany.Text.Remove(4))), "'", "''") & "', '" & Replace(objencode.EnCrypt(Date.Now.Date.AddDays(-1), "<ENCRYPTION-KEY>" & UCase(cboCompany.Text.Remove(4))), "'", "''") & "' , '" & Replace(objencode.EnCrypt(Date.Now, "<ENCRYPTION-KEY>" & UCase(cboCompany.Text.Remove(4))), "'", "''") & "'," & cboCompany.SelectedValue & ")")
            objclsAcc.fnDeleteSelectedRecord("settinglog", "tempchar=''")
            CaldanixMessageBox.CaldanixMsgBox.Show("This is only a temporary registeration.Please contact Caldanix support with the renewal key excel sheet for the Product Key.", strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
            ' Re-reads the company name and id so that UserLogin decrypts with the new company's
            ' key and no longer sees id 0.
            strtempcmpname = Trim(objclsAcc.fnReturnField("select name from companymaster c, settinglog s where c.CompanyID=s.CompanyId"))

            strCompanyName = strtempcmpname

            intExpiryCompanyid = Val(objclsAcc.fnReturnField("select companyid from settinglog"))
            Me.Height = 331
            lblExpirymessage.Visible = False
        End If
    End Sub

    Private Sub pctOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctOk.Click
        Call UserLogin()
    End Sub

    Private Sub pctCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctCancel.Click
        Try
            objclsRes.LogActivity(intCompanyid, intUserid, intInterfaceID, CommonModule.ClsCommonDB.Activity.InApplication, Me, "None", "None")
            Me.Close()

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Refuses to log in until a master company is set. Otherwise it checks the credentials, then
    ''' the lock date, and on success stores the session globals and shows objfrmcompany modally.
    ''' </summary>
    Private Sub UserLogin()
        Dim objdatepar As Date
        Dim strdate As String
        Dim objdtrrights As SqlClient.SqlDataReader
        Dim strsql, strorgpwd As String
        If intExpiryCompanyid = 0 Then
            CaldanixMessageBox.CaldanixMsgBox.Show("Please set the master company for generating expiry key", strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
        Else
            ' The chosen processing date is stored as GdtLockdate in day/month/year form before
            ' any validation.
            GdtLockdate = Format(dtpProccessDate.Value, "dd/MM/yyyy")

            Try
                ' Cleared on every attempt so that a registration type from an earlier attempt
                ' does not carry over. Only the two registration branches below set it.
                strRegisterType = ""
                If Trim(txtUserName.Text) = "" Then
                    CaldanixMessageBox.CaldanixMsgBox.Show("Enter User Name", strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                    txtUserName.Focus()
                    Exit Sub
                Else
                    StrShortDateFormat = fGetUserLocaleInfo(lLCID, LOCALE_SSHORTDATE)
                    If IsNothing(Trim(txtPassword.Text)) Then
                        txtPassword.Focus()
                        Exit Sub
                    Else
                        ' The password is encrypted with a key ending in the trimmed, upper-cased
                        ' user name and compared in that form. The same password therefore stores
                        ' differently per user, and the case of the typed name does not matter.
                        strorgpwd = objencode.EnCrypt(Trim(txtPassword.Text), "<ENCRYPTION-KEY>" & UCase(Trim(txtUserName.Text)))
                        ' Single quotes are doubled in both values before they are placed into the
                        ' SQL text.
                        strsql = "select userid from users where username = '" & Replace(Trim(txtUserName.Text), "'", "''") & "' and userpwd= '" & Replace(strorgpwd, "'", "''") & "'"
                        objdtrrights = objclsAcc.fnReturnRecordset(strsql)
                        ' The reader is closed on both branches before any further query runs on
                        ' the same connection.
                        If objdtrrights.HasRows Then
                            intUserid = objdtrrights("userid")
                            objdtrrights.Close()
                            Dim strlockdate As String
                            inttmpcompanyid = 1
                            ' An empty lock date falls through to the same registration handling
                            ' as an expired one.
                            strlockdate = objclsAcc.fnReturnField("select lockdate from settinglog")
                            If strlockdate <> "" Then
                                objdatepar = objencode.DeCrypt(strlockdate, "<ENCRYPTION-KEY>" & UCase(strCompanyName).Remove(4))
                                ' Formatting and re-assigning keeps only the day, month and year,
                                ' through a string round-trip that relies on the dd/MM/yyyy
                                ' pattern checked at load.
                                objdatepar = Format(objdatepar, "dd/MM/yyyy")
                                strdate = Format(objdatepar, "dd/MM/yyyy")
                                ' Counts whole days from today to the lock date. A lock date three
                                ' days ahead gives 3 and the "within 3 day(s)" warning, while
                                ' yesterday gives -1, which counts as expired.
                                intdatedif = DateDiff(DateInterval.Day, Date.Today, objdatepar)
                                If inttmpcompanyid > 0 Then
                                    If intdatedif < 0 Then
                                        ' Only user id 1 is offered registration. Any other user
                                        ' sees the notice and the application ends.
                                        If intUserid = 1 Then
                                            ' On Yes, objfrmcompany opens in "Register" mode with
                                            ' only edit and close enabled, and the login form
                                            ' closes without setting the session globals. On No,
                                            ' End terminates the application.
                                            If CaldanixMessageBox.CaldanixMsgBox.Show("Please Register/Renewal this Installation , Do you want to register now? ", strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYYesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.CYQMark) = System.Windows.Forms.DialogResult.Yes Then
                                                Me.Hide()
                                                objfrmcompany.cmdOpen.Enabled = False
                                                objfrmcompany.cmdNew.Enabled = False
                                                objfrmcompany.cmdEdit.Enabled = True
                                                objfrmcompany.cmdDelete.Enabled = False
                                                objfrmcompany.cmdClose.Enabled = True
                                                objfrmcompany.chkregister.Checked = True
                                                ' In this expired branch the register check box
                                                ' stays editable, while the missing-lock-date branch
                                                ' below disables it.
                                                objfrmcompany.chkregister.Enabled = True
                                                objfrmcompany.chkRegisterCompany.Enabled = False
                                                Me.Hide()
                                                objfrmcompany.Tag = "Register"
                                                strRegisterType = "product renewal"
                                                objfrmcompany.ShowDialog()
                                                Me.Close()
                                                Exit Sub
                                            Else
                                                End
                                            End If
                                        Else
                                            CaldanixMessageBox.CaldanixMsgBox.Show("Please Register/Renewal this Installation ", strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                                            End
                                        End If
                                    ElseIf intdatedif < 10 Then
                                        ' A warning only: login continues to the session setup
                                        ' below.
                                        CaldanixMessageBox.CaldanixMsgBox.Show("Installation will expire within " & intdatedif & " day(s) , Please register ", strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Critical)
                                    End If
                                End If
                            Else
                                ' Reached when settinglog has no lock date. It applies the same
                                ' user-1 rule as the expired case.
                                If intUserid = 1 Then
                                    If CaldanixMessageBox.CaldanixMsgBox.Show("Please Register/Renewal this Installation , Do you want to register now? ", strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYYesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.CYQMark) = System.Windows.Forms.DialogResult.Yes Then
                                        objfrmcompany.cmdOpen.Enabled = False
                                        objfrmcompany.cmdNew.Enabled = False
                                        objfrmcompany.cmdEdit.Enabled = True
                                        objfrmcompany.cmdDelete.Enabled = False
                                        objfrmcompany.cmdClose.Enabled = True
                                        objfrmcompany.chkregister.Checked = True
                                        objfrmcompany.chkregister.Enabled = False
                                        Me.Hide()
                                        objfrmcompany.Tag = "Register"
                                        strRegisterType = "product renewal"
                                        objfrmcompany.chkRegisterCompany.Enabled = False
                                        objfrmcompany.ShowDialog()
                                        Me.Close()
                                        Exit Sub
                                    Else
                                        End
                                    End If
                                Else
                                    CaldanixMessageBox.CaldanixMsgBox.Show("Please Register/Renewal this Installation ", strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                                    End
                                End If
                            End If
                            ' The session globals are set only after the lock-date checks pass.
                            ' strUserPassword keeps the encrypted form, not the typed text.
                            strUserName = Trim(txtUserName.Text)
                            strUserPassword = strorgpwd
                            gstrProccessDate = dtpProccessDate.Value
                            gprossdate = dtpProccessDate.Value

                            ' Init runs before GetNewValues, and both run before objfrmcompany is
                            ' shown.
                            objclsRes.Init()
                            objclsRes.GetNewValues(Me)

                            ' The login form is hidden while objfrmcompany runs modally and closes
                            ' once that dialog returns.
                            Me.Hide()

                            objfrmcompany.ShowDialog()
                            Me.Close()
                        Else
                            objdtrrights.Close()
                            CaldanixMessageBox.CaldanixMsgBox.Show("The User Name/Password Entered is Not Valid", strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                            ' Flags the wrong password for txtPassword_KeyUp and selects the whole
                            ' entry so that retyping replaces it.
                            blnWrongpwd = True
                            txtPassword.SelectionStart = 0
                            txtPassword.SelectionLength = Len(txtPassword.Text)
                            txtPassword.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Any failure during login is logged with the current ids, shown to the user, and
                ' the form closes.
                objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
                objLog.DisplayMessage(Err, strMsgCaption)
                Me.Close()
            End Try
        End If
    End Sub
End Class
