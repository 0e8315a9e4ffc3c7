Imports DotnetEncoding
Imports CaldanixMessageBox

Public Class frmcompany1
    ''' <summary>
    ''' Comma-separated company ids that listcompany reads from the users table for the current user
    ''' name and password, used to filter the grid for non-admin users.
    ''' </summary>
    Dim strCompanyid As String
    ''' <summary>
    ''' Reader shared by several methods; each query assigns a new reader here, replacing the
    ''' previous one.
    ''' </summary>
    Dim dr As SqlClient.SqlDataReader
    Dim strsq As String
    ''' <summary>
    ''' blnAdm is set in Load from the user name. ProcChkModuleId sets blnAcc, blnbudg and blnRsvr
    ''' for the selected company, and cmdNew_Click sets blnAddRec.
    ''' </summary>
    Public blnAddRec, blnAdm, blnAcc, blnRsvr, blnbudg As Boolean
    ''' <summary>
    ''' Full company name that the key paths use to build encryption keys; strtempcmpname holds its
    ''' upper-cased first four characters, which a key must spell out.
    ''' </summary>
    Public strComName As String
    Public strtempcmpname As String
    ''' <summary>
    ''' Upper-cased name of the company joined to settinglog, loaded in Load for ProductRenewal;
    ''' companyNenewal overwrites it with the selected grid name.
    ''' </summary>
    Dim strCompanyName As String
    ''' <summary>
    ''' Despite its name, this holds the twice-encrypted six-digit challenge as text, ready to store
    ''' in tempchar.
    ''' </summary>
    Dim lngrandomno As String
    ''' <summary>
    ''' Six digits taken from fixed positions in the entered key and compared with the decrypted
    ''' stored challenge.
    ''' </summary>
    Dim strrandomkey As String
    ''' <summary>
    ''' Date text built from key characters in the form "xxxx/xx/xx" and later parsed with CDate as
    ''' the new lock date.
    ''' </summary>
    Dim strdateext As String
    ''' <summary>
    ''' Two-digit extension number taken from the key; a key whose extension is zero is rejected.
    ''' </summary>
    Dim strextno As String
    ''' <summary>
    ''' The four characters decoded from the key; they are joined here and compared with
    ''' strtempcmpname.
    ''' </summary>
    Dim strcmpname As String
    Dim strcmpnametmp1 As String
    Dim strcmpnametmp2 As String
    Dim strcmpnametmp3 As String
    Dim strcmpnametmp4 As String
    Dim objLog As New VelraLia.WriteEventLog
    Public blnEditClick As Boolean
    ''' <summary>
    ''' Re-entrancy guard: set while chkregister_CheckedChanged runs, so the companion handler skips
    ''' its body when this handler unchecks chkRegisterCompany.
    ''' </summary>
    Dim blnrenewproduct As Boolean
    ''' <summary>
    ''' Re-entrancy guard: set while chkRegisterCompany_CheckedChanged runs, so the renewal handler
    ''' skips its body when this handler unchecks chkregister.
    ''' </summary>
    Dim blnRegisterCOmpany As Boolean

    Private Sub frmcompany1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' Only user id 1 can tick the product renewal box; the check repeats each time the
            ' form regains focus.
            If intUserid <> 1 Then chkregister.Enabled = False
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub frmcompany1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            ' Keys.Escape (27) and Keys.Enter (13) equal the character codes that Asc returns, so
            ' the key enum can be compared with the typed character.
            If Asc(e.KeyChar) = Keys.Escape Then Me.Close()
            If Asc(e.KeyChar) = Keys.Enter Then
                ' Enter only moves focus to Open and does not open the company; the grid's own
                ' KeyDown handler does the opening.
                If cmdOpen.Enabled Then cmdOpen.Focus()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub frmcompany1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Tab leaves the grid for the next control instead of stepping through its cells.
            ugcompany.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
            ' 389 is the short layout used when key entry is off; the handlers that enable the key
            ' boxes switch to 494.
            Me.Height = 389
            strsq = "select username from users where  userid=" & intUserid & ""
            ' The row is read without calling Read, as everywhere in this form, so
            ' fnReturnRecordset is expected to return a reader already on its first row.
            dr = objclsAcc.fnReturnRecordset(strsq)
            If dr.HasRows = True Then
                ' Admin rights depend only on the user name being ADMIN in any case. Other users
                ' lose New, Edit and Delete.
                If UCase(dr("username")) = "ADMIN" Then
                    blnAdm = True
                    chkregister.Visible = True
                Else
                    chkregister.Visible = False
                    blnAdm = False
                    cmdNew.Enabled = False
                    cmdEdit.Enabled = False
                    cmdDelete.Enabled = False
                End If
            End If

            ' listcompany turns Edit and Delete back on whenever rows exist, so the non-admin
            ' restriction has to be applied again after it.
            listcompany()
            If UCase(strUserName) <> "ADMIN" Then
                cmdEdit.Enabled = False
                cmdDelete.Enabled = False
            End If
            ' Register mode opens the form tall with only Edit and Close usable, so a company can
            ' be edited but not opened or created.
            If Me.Tag = "Register" Then
                Me.Height = 494
                cmdOpen.Enabled = False
                cmdNew.Enabled = False
                cmdEdit.Enabled = True
                cmdDelete.Enabled = False
                cmdClose.Enabled = True
            End If
            ' ProductRenewal takes the first four characters of this name as key material, so
            ' Remove(4) there throws if the name is shorter than four characters.
            strCompanyName = UCase(objclsAcc.fnReturnField("select name from companymaster a, settinglog s where a.CompanyID=s.CompanyId"))
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub listcompany()
        Try
            ' Apostrophes are doubled so that a name or password containing one stays inside its
            ' SQL string literal.
            strsq = "select companyid from users where username = '" & Replace(strUserName, "'", "''") & "' and userpwd= '" & Replace(strUserPassword, "'", "''") & "'"
            dr = objclsAcc.fnReturnRecordset(strsq)
            If dr.HasRows = True Then
                ' Do...Loop While handles the current row before calling Read, so the first row is
                ' not skipped. For example, ids 3 and 7 build "3,7,", and the trailing comma is
                ' then removed to give "3,7".
                Do
                    strCompanyid = strCompanyid & dr("companyid") & ","
                Loop While dr.Read
                If Len(strCompanyid) > 0 Then strCompanyid = strCompanyid.Remove(Len(strCompanyid) - 1, 1)
            End If
            ' Admin sees every company, including inactive ones. Other users see only active
            ' companies whose ids are in strCompanyid.
            If blnAdm = True Then
                ugcompany.DataSource = objclsAcc.fnReturnDataTable("select companyid,name as Company ,active from companymaster order by name")
            Else
                ugcompany.DataSource = objclsAcc.fnReturnDataTable("select companyid,name as Company,active from companymaster where  companyid in (" & strCompanyid & ") and active=1 order by name")
            End If
            ' In Register mode the button states set in Load are kept; otherwise Open, Edit and
            ' Delete follow whether the grid has rows.
            If Me.Tag <> "Register" Then
                If ugcompany.Rows.Count > 0 Then
                    cmdOpen.Enabled = True
                    cmdEdit.Enabled = True
                    cmdDelete.Enabled = True
                Else
                    cmdOpen.Enabled = False
                    cmdEdit.Enabled = False
                    cmdDelete.Enabled = False

                End If
            End If
            ' Column 0 is the company id and column 2 the active flag; both stay hidden but are
            ' read from the selected row by the other handlers.
            ugcompany.DisplayLayout.Bands(0).Columns(0).Hidden = True
            ugcompany.DisplayLayout.Bands(0).Columns(2).Hidden = True
            ' The first row is preselected. The Delete button's caption follows its active flag:
            ' an inactive company shows "Activate" and cannot be opened.
            If ugcompany.Rows.Count > 0 Then
                ugcompany.Rows(0).Selected = True
                If ugcompany.Rows(0).Cells(2).Value = False Then
                    cmdDelete.Text = "Activate"
                    cmdOpen.Enabled = False
                    cmdDelete.TextAlign = ContentAlignment.MiddleRight
                Else
                    cmdDelete.Text = "Deactivate"
                    cmdOpen.Enabled = True
                    cmdDelete.TextAlign = ContentAlignment.MiddleRight

                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            ' The close is logged before the form closes, because the log call takes the form
            ' itself as an argument.
            objclsRes.LogActivity(intCompanyid, intUserid, intInterfaceID, CommonModule.ClsCommonDB.Activity.Closed, Me, "None", "None")
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        Try
            ' The "New" tag tells the company entry form which mode to open in; ShowDialog blocks
            ' until that form is closed.
            blnAddRec = True
            objfrmCompanyEntry.Tag = "New"

            objfrmCompanyEntry.ShowDialog()
            If ugcompany.Rows.Count > 0 Then
                cmdOpen.Enabled = True
                cmdEdit.Enabled = True
                cmdDelete.Enabled = True
            End If
            ' The grid reloads so the new company appears. Note that listcompany re-applies its
            ' own button rules after the lines above.
            listcompany()

            ' Logged as Created after the dialog returns, whatever way it was closed.
            objclsRes.LogActivity(intCompanyid, intUserid, intInterfaceID, CommonModule.ClsCommonDB.Activity.Created, Me, "None", "None")
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' The "Edit" tag puts the shared entry form into edit mode, and blnEditClick stays
            ' True only while its fields are being filled below.
            objfrmCompanyEntry.Tag = ("Edit")
            blnEditClick = True
            ' The id comes from the hidden column 0 of the selected row; an edit with no selection
            ' throws and falls through to the catch block.
            strsq = "select * from companymaster where companyid='" & ugcompany.Selected.Rows(0).Cells(0).Text & "'"
            dr = objclsAcc.fnReturnRecordset(strsq)
            If dr.HasRows = True Then
                intCompanyid = dr("companyid")
                objfrmCompanyEntry.txtComName.Text = dr("Name")
                objfrmCompanyEntry.txtAddress1.Text = dr("Address1")
                objfrmCompanyEntry.txtAddress2.Text = dr("Address2")
                objfrmCompanyEntry.txtAddress3.Text = dr("Address3")
                ' Only emailid is checked for DBNull; the name and address fields are assigned
                ' directly.
                If IsDBNull(dr("emailid")) = False Then
                      objfrmCompanyEntry.txtemail.Text = dr("emailid")
                End If
                ' Reservation is compared with the text "1", so the database value must convert to
                ' that string for the box to be ticked.
                If dr("Reservation") = "1" Then
                    objfrmCompanyEntry.chkReservation.Checked = True
                Else
                    objfrmCompanyEntry.chkReservation.Checked = False
                End If

                ' The name as loaded is kept in the global strSavedCompanyname before any edit in
                ' the dialog.
                strSavedCompanyname = dr("Name")

            End If
            ' The company recorded in settinglog is treated as the master company, and the
            ' checkbox is ticked only when the selected id equals it.
            intExpCompanyid = objclsAcc.fnReturnField("select companyid from settinglog")
            If intExpCompanyid = Val(ugcompany.Selected.Rows(0).Cells(0).Text) Then
                objfrmCompanyEntry.chkMastercompany.Checked = True
            Else
                objfrmCompanyEntry.chkMastercompany.Checked = False
            End If

            blnEditClick = False
            ' The company code lives in Miscsettings rather than companymaster and is loaded just
            ' before the dialog opens.
            objfrmCompanyEntry.txtCompanycode.Text = objclsAcc.fnReturnField("select companycode from Miscsettings where companyid= " & ugcompany.Selected.Rows(0).Cells(0).Text & "")
            objfrmCompanyEntry.ShowDialog()
            ' Reloading after the dialog shows any renamed company or changed active flag.
            listcompany()
            objclsRes.LogActivity(intCompanyid, intUserid, intInterfaceID, CommonModule.ClsCommonDB.Activity.Modified, Me, "None", "None")
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            ' One button serves both actions; listcompany and ugcompany_Click set its caption from
            ' the selected row's active flag, and that caption decides which action runs.
            If cmdDelete.Text = "Deactivate" Then
                If CaldanixMsgBox.Show("Are you sure you want to Deactivate the Company", strMsgCaption, CaldanixMsgBox.CYButtons.YesNo, CaldanixMsgBox.CYIcon.xCExclamation) = Windows.Forms.DialogResult.Yes Then
                    Dim blns As Boolean
                    blns = True
                    If blns = True Then
                        ' Deactivation only clears the active flag; the row stays, and listcompany
                        ' then hides it from non-admin users.
                        objclsAcc.fnUpdateSelectedRecord("update companymaster set active=0 where companyid=" & ugcompany.Selected.Rows(0).Cells(0).Text & "")
                        listcompany()
                        objclsRes.LogActivity(intCompanyid, intUserid, intInterfaceID, CommonModule.ClsCommonDB.Activity.Deleted, Me, "None", "None")
                    End If
                End If
            ElseIf cmdDelete.Text = "Activate" Then
                If CaldanixMsgBox.Show("Are you sure you want to Activate the Company", strMsgCaption, CaldanixMsgBox.CYButtons.YesNo, CaldanixMsgBox.CYIcon.xCExclamation) = Windows.Forms.DialogResult.Yes Then
                    Dim blns As Boolean
                    blns = True
                    If blns = True Then
                        objclsAcc.fnUpdateSelectedRecord("update companymaster set active=1 where companyid=" & ugcompany.Selected.Rows(0).Cells(0).Text & "")
                        listcompany()
                        ' Reactivation is logged as ReInstate, while deactivation is logged as
                        ' Deleted.
                        objclsRes.LogActivity(intCompanyid, intUserid, intInterfaceID, CommonModule.ClsCommonDB.Activity.ReInstate, Me, "None", "None")
                    End If
                End If
            End If

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        Try
            ' This runs first so that intUserid and the module flags match the selected company
            ' before any checks.
            ProcChkModuleId()
            If ugcompany.Rows.Count > 0 Then intCompanyid = Val(ugcompany.Selected.Rows(0).Cells(0).Text)
            Dim strLock As String
            Dim dtlock As Date
            Dim dtproc As String
            Dim lngdatediff As Int16
            Dim strCompanyName1 As String
            Dim strrandmno As String
            ' An empty tempchar in settinglog means the product challenge has been cleared, and no
            ' company can be opened until renewal sets it again.
            strrandmno = objclsAcc.fnReturnField("select tempchar from settinglog")
            If strrandmno = "" Or strrandmno = Nothing Then
                CaldanixMsgBox.Show("Product key has been reset.Please contact FI-ES.", strMsgCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.xCCritical)
                Exit Sub
            End If
            strCompanyName1 = ugcompany.Selected.Rows(0).Cells(1).Text

            ' A company with no stored lock date has never been registered and is refused.
            strLock = objclsAcc.fnReturnField("select lockdate from companymaster where companyid=" & Val(ugcompany.Selected.Rows(0).Cells(0).Text) & "")
            If strLock = "" Or strLock = Nothing Then
                CaldanixMsgBox.Show("This is not an authorised company.Please send the company registration form to Fi-es and register the company.", strMsgCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.xCCritical)
                Exit Sub
            End If
            ' The lock date is decrypted with the fixed key prefix followed by the upper-cased
            ' first four letters of the grid name, then parsed with CDate. A grid name shorter
            ' than four characters throws here.
            dtlock = (Format(CDate(objencode.DeCrypt(strLock, "<ENCRYPTION-KEY>" & UCase(strCompanyName1).Remove(4))), "dd/MM/yyyy"))
            dtproc = Format(dtlock, "dd/MM/yyyy")
            ' This gives the number of days from GdtLockdate to the company's lock date. For
            ' example, a lock date two days before GdtLockdate gives -2 and blocks opening, and
            ' one three days after gives 3. The value is stored in an Int16, so a gap of more than
            ' 32767 days throws.
            lngdatediff = DateDiff(DateInterval.Day, GdtLockdate, dtlock)
            If lngdatediff < 0 Then
                ' An admin gets the registration form exported and is switched into company
                ' registration mode. Ticking chkRegisterCompany runs its handler, which enlarges
                ' the form and enables the key boxes.
                If blnAdm = True Then
                    CaldanixMsgBox.Show("This is not an authorised company.Please send the company registration form to Fi-es and register the company.", strMsgCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.xCCritical)
                    printCompanyRegistration(Val(ugcompany.Selected.Rows(0).Cells(0).Text))
                    strRegisterType = "new company"
                    Me.Height = 494
                    chkRegisterCompany.Enabled = True
                    chkRegisterCompany.Checked = True
                    Exit Sub
                Else
                    CaldanixMsgBox.Show("This is not an authorised company.Please contact administrator", strMsgCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.xCCritical)
                    Exit Sub
                End If

            End If
            ' Values from 0 to 9 only warn; for example, 3 shows "will expire within 3 day(s)" and
            ' the company still opens.
            If lngdatediff < 10 Then
                CaldanixMsgBox.Show("Registration of this company will expire within " & lngdatediff & " day(s) , Please register ", strMsgCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.xCInformation)
            End If
            strsq = "select * from companymaster where companyid='" & ugcompany.Selected.Rows(0).Cells(0).Text & "'"
            dr = objclsAcc.fnReturnRecordset(strsq)
            If dr.HasRows = True Then
                ' The selected company becomes the global current company, and its name and two
                ' address lines are passed to the switch form's labels.
                intCompanyid = dr("companyid")
                objfrmswitch.lblcmpyname.Text = dr("Name")
                objfrmswitch.lbladd1.Text = dr("Address1")
                objfrmswitch.lbladd3.Text = dr("Address3")
            End If
            ' The form stays hidden while the switch form runs modally and closes once that form
            ' returns.
            Me.Hide()
            objclsRes.LogActivity(intCompanyid, intUserid, intInterfaceID, CommonModule.ClsCommonDB.Activity.opened, Me, "None", "Open")
            objfrmswitch.ShowDialog()
            Me.Close()
        Catch ex As Exception
            ' Unlike the other handlers, this catch only shows the message, so the form stays open
            ' after an error here.
            CaldanixMsgBox.Show(ex.Message, strMsgCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.xCCritical)
        End Try
    End Sub

    Private Sub printCompanyRegistration(ByVal intcompanyid As Integer)
        ' Builds a three-column grid under one group header. Column 0 holds the labels and column
        ' 2 the values, while rows 4 and 6 stay empty as spacers.
        Ugexp.DisplayLayout.Bands(0).Reset()
        Ugexp.DisplayLayout.Bands(0).Groups.Add("NEW COMPANY")
        Ugexp.DisplayLayout.Bands(0).Columns.Add(1, "")
        Ugexp.DisplayLayout.Bands(0).Columns(0).Group = Ugexp.DisplayLayout.Bands(0).Groups(0)
        Ugexp.DisplayLayout.Bands(0).Columns.Add(2, "NEW COMPANY ")
        Ugexp.DisplayLayout.Bands(0).Columns(1).Group = Ugexp.DisplayLayout.Bands(0).Groups(0)
        Ugexp.DisplayLayout.Bands(0).Columns.Add(3, "")
        Ugexp.DisplayLayout.Bands(0).Columns(2).Group = Ugexp.DisplayLayout.Bands(0).Groups(0)
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.Rows(0).Cells(0).Value = "Company Name:"
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.Rows(1).Cells(0).Value = "Address:"
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.Rows(2).Cells(0).Value = "Address:"
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.Rows(3).Cells(0).Value = "Address:"
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.Rows(5).Cells(0).Value = "Installation Code:"
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.DisplayLayout.Bands(0).AddNew()
        ' Row 7 gets only its label; its value cell is left empty in this form.
        Ugexp.Rows(7).Cells(0).Value = "Installation Date:"


        Dim strCompanyName As String = objclsAcc.fnReturnField("select name from companymaster where CompanyID=" & intcompanyid & "")
        Dim dr As SqlClient.SqlDataReader
        ' The reader is used without checking HasRows, so an unknown company id throws here.
        dr = objclsAcc.fnReturnRecordset("select Name,Address1,Address2,Address3,tempchar,lockdate from Companymaster where CompanyID=" & intcompanyid & "")
        Ugexp.Rows(0).Cells(2).Value = UCase(dr("Name"))
        Ugexp.Rows(0).Cells(2).Appearance.ForeColor = Color.Red
        Ugexp.Rows(0).Cells(2).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
        Ugexp.Rows(1).Cells(2).Value = dr("Address1")
        Ugexp.Rows(2).Cells(2).Value = dr("Address2")
        Ugexp.Rows(3).Cells(2).Value = dr("Address3")
        ' The installation code is tempchar exactly as stored, that is, the challenge after both
        ' encryptions.
        Ugexp.Rows(5).Cells(2).Value = dr("tempchar")
        Ugexp.Rows(5).Cells(2).Appearance.ForeColor = Color.Red

        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Filter = "Excel (*.xls)|*.xls "
        saveFileDialog1.InitialDirectory = "C:\"
        ' The export happens only when the user confirms a file name; cancelling leaves the grid
        ' filled but writes nothing.
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            UGExcel.Export(Ugexp, saveFileDialog1.FileName)
        End If
    End Sub
    Public Sub ProcChkModuleId()
        Try
            ' The same user name can have one users row per company, so the user id is looked up
            ' again for the selected company.
            intUserid = Val(objclsAcc.fnReturnField("select userid from users where username = '" & Replace(strUserName, "'", "''") & "' and companyid='" & ugcompany.Selected.Rows(0).Cells(0).Text & "'"))
            ' Each module flag becomes True when the returned module code equals the global code;
            ' nothing here sets a flag back to False.
            If gstrAcc = objclsAcc.fnReturnField("select distinct(modulecode) from userrights where userid =" & intUserid & " and modulecode='Acc' and    companyid='" & ugcompany.Selected.Rows(0).Cells(0).Text & "'") Then blnAcc = True
            Dim strText As String
            strText = objclsAcc.fnReturnField("select username from users where username = '" & Replace(strUserName, "'", "''") & "' and companyid='" & ugcompany.Selected.Rows(0).Cells(0).Text & "'")
            If gstrBudg = objclsAcc.fnReturnField("select distinct(modulecode) from userrights where userid =" & intUserid & " and modulecode='bgt' and    companyid='" & ugcompany.Selected.Rows(0).Cells(0).Text & "'") Then blnbudg = True

            ' Reservation rights are read through objclsRes from userrightsdetails, without a
            ' module code filter.
            If gstrResvr = objclsRes.fnReturnField("select distinct(modulecode) from userrightsdetails where userid =" & intUserid & " and  companyid='" & ugcompany.Selected.Rows(0).Cells(0).Text & "'") Then blnRsvr = True
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub chkregister_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkregister.CheckedChanged
        Try
            ' The body is skipped when chkRegisterCompany's handler caused this change, so the two
            ' boxes don't keep resetting each other.
            If blnRegisterCOmpany = False Then
                blnrenewproduct = True
                If chkregister.Checked Then
                    Me.Height = 494
                    txtkey1.Enabled = True : txtkey2.Enabled = True : txtkey3.Enabled = True : txtkey4.Enabled = True : txtkey5.Enabled = True : txtkey6.Enabled = True
                    If cmdClose.Visible = True Then txtkey1.Focus()
                    cmdOk.Text = ("          Renew             Product")
                    ' Unchecking the other box runs its handler, but blnrenewproduct is True at
                    ' that point, so that handler does nothing.
                    chkRegisterCompany.Checked = False
                Else
                    txtkey1.Enabled = False : txtkey2.Enabled = False : txtkey3.Enabled = False : txtkey4.Enabled = False : txtkey5.Enabled = False : txtkey6.Enabled = False
                    Me.Height = 389
                End If
                ' The print caption and strRegisterType are set on both check and uncheck, so
                ' cmdOk stays in renewal mode until the other box changes it.
                cmdprint.Text = (" &Print Product Renewal Form")
                strRegisterType = "product renewal"
                blnrenewproduct = False
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try
            ' Randomize seeds only the VB Rnd generator; the challenges created here come from
            ' NewChallengeNumber instead.
            Randomize()
            ' The mode depends on the last checkbox handler that ran; an empty strRegisterType
            ' makes OK do nothing.
            If strRegisterType = "product renewal" Then
                ProductRenewal()
            ElseIf strRegisterType = "new company" Then
                companyNenewal()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ProductRenewal()
        Try
            Dim strOnlyDate1 As String
            ' Renewal keys are bound to the company linked to settinglog, whose name was loaded in
            ' Load rather than taken from the grid.
            strComName = strCompanyName
            strtempcmpname = UCase(strCompanyName.Remove(4))
            dr = objclsAcc.fnReturnRecordset("select tempchar from settinglog ")
            ' With no challenge stored yet, a first one is created and nothing is validated.
            If IsDBNull(dr("tempchar")) = True Or dr("tempchar") = "" Then
                ' The challenge is formatted as six digits and encrypted twice with the same key.
                ' The check later decrypts it twice in the same way.
                lngrandomno = objencode.EnCrypt(Format(NewChallengeNumber(), "000000"), "<ENCRYPTION-KEY>" & UCase(strCompanyName).Remove(4))
                lngrandomno = objencode.EnCrypt(lngrandomno, "<ENCRYPTION-KEY>" & UCase(strCompanyName.Remove(4)))
                ' A new settinglog row is inserted with extension "00", a lock date of yesterday
                ' and the current time as the installation date. Each value is encrypted with the
                ' same key as the challenge.
                objclsAcc.fnInsertRecord("insert into settinglog " & " (tempchar ,extensionno ,lockdate  ,instdate,companyid ) values ('" & lngrandomno & "', '" & objencode.EnCrypt(Format(0, "00"), "<ENCRYPTION-KEY>" & UCase(strComName.Remove(4))) & "', '" & objencode.EnCrypt(CStr(Date.Now.Date.AddDays(-1)), "<ENCRYPTION-KEY>" & UCase(strComName.Remove(4))) & "' , '" & objencode.EnCrypt(CStr(Date.Now), "<ENCRYPTION-KEY>" & UCase(strComName.Remove(4))) & "'," & intExpiryCompanyid & ")")
                ' Any settinglog row with an empty tempchar is then deleted, so the freshly
                ' inserted row replaces the blank one.
                objclsAcc.fnDeleteSelectedRecord("settinglog", "tempchar=''")
                CaldanixMsgBox.Show("This is only a temporary registeration.Please contact Fi-es support with the renewal key excel sheet for the Product Key.", strMsgCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.xCCritical)
                Exit Sub
            End If
            ' Nothing is validated unless the renewal box is ticked.
            If chkregister.Checked = True Then
                ' Each of the six boxes must hold exactly four characters, 24 characters in all.
                If Len(Me.txtkey1.Text) = 4 And Len(Me.txtkey2.Text) = 4 And Len(Me.txtkey3.Text) = 4 And Len(Me.txtkey4.Text) = 4 And Len(Me.txtkey5.Text) = 4 And Len(Me.txtkey6.Text) = 4 Then
                    ' The six challenge digits come from box 2 positions 1 and 2, box 5 positions
                    ' 3 and 4, and box 6 positions 1 and 4.
                    strrandomkey = Mid(txtkey2.Text, 1, 1) & Mid(txtkey2.Text, 2, 1) & Mid(txtkey5.Text, 3, 1) & Mid(txtkey5.Text, 4, 1) & Mid(txtkey6.Text, 1, 1) & Mid(txtkey6.Text, 4, 1)
                    ' The date is a four-character part, then two, then two, joined by slashes.
                    ' For example, parts "2030", "12" and "31" give "2030/12/31", and Val of that
                    ' text is 2030 because Val stops at the first slash.
                    strdateext = Mid(txtkey4.Text, 3, 1) & Mid(txtkey5.Text, 1, 1) & Mid((txtkey5.Text), 2, 1) & Mid(txtkey6.Text, 3, 1) & "/" & Mid(txtkey3.Text, 1, 1) & Mid(txtkey3.Text, 3, 1) & "/" & Mid(txtkey1.Text, 2, 1) & Mid(txtkey2.Text, 4, 1)
                    strextno = Mid(txtkey2.Text, 3, 1) & Mid(txtkey6.Text, 2, 1)
                    ' Two key characters joined with + (string concatenation) become a number plus
                    ' 64, which gives a character code. For example, "1" and "2" give "12", then
                    ' 76, then "L". If both digits are 0, the result is a space.
                    If Val(Mid(txtkey1.Text, 1, 1)) = 0 And Val(Mid(txtkey1.Text, 3, 1)) = 0 Then strcmpnametmp1 = " " Else strcmpnametmp1 = Chr(Val(Mid(txtkey1.Text, 1, 1) + Mid(txtkey1.Text, 3, 1)) + 64)
                    If Val(Mid(txtkey1.Text, 4, 1)) = 0 And Val(Mid(txtkey3.Text, 2, 1)) = 0 Then strcmpnametmp2 = " " Else strcmpnametmp2 = Chr(Val(Mid(txtkey1.Text, 4, 1) + Mid(txtkey3.Text, 2, 1)) + 64)
                    If Val(Mid(txtkey3.Text, 4, 1)) = 0 And Val(Mid(txtkey4.Text, 1, 1)) = 0 Then strcmpnametmp3 = " " Else strcmpnametmp3 = Chr(Val(Mid(txtkey3.Text, 4, 1) + Mid(txtkey4.Text, 1, 1)) + 64)
                    If Val(Mid(txtkey4.Text, 2, 1)) = 0 And Val(Mid(txtkey4.Text, 4, 1)) = 0 Then strcmpnametmp4 = " " Else strcmpnametmp4 = Chr(Val(Mid(txtkey4.Text, 2, 1) + Mid(txtkey4.Text, 4, 1)) + 64)
                    strcmpname = strcmpnametmp1 & strcmpnametmp2 & strcmpnametmp3 & strcmpnametmp4
                    ' The key is refused when its four decoded characters differ from the name
                    ' prefix, when the extension is 0, or when the date's leading number is 0.
                    If strcmpname <> strtempcmpname Or Val(strextno) = 0 Or Val(strdateext) = 0 Then
                        CaldanixMsgBox.Show("Please check the Product Key", strMsgCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.xCInformation)
                        Me.txtkey1.Focus()
                        Exit Sub
                    End If
                    ' Decrypting twice undoes the two encryptions used when the challenge was
                    ' stored. Val ignores leading zeros, so "000042" matches a key carrying
                    ' 000042.
                    Dim str1 As String = objencode.DeCrypt(objclsAcc.fnReturnField("select tempchar from settinglog"), "<ENCRYPTION-KEY>" & strtempcmpname)
                    str1 = objencode.DeCrypt(str1, "<ENCRYPTION-KEY>" & strtempcmpname)
                    If Val(str1) = Val(strrandomkey) Then
                        Dim dtlockdate As Date
                        Dim dtpdate As Date
                        Dim dtproc As String
                        Dim lngdatediff1 As Int16
                        Dim strkey As String
                        dtpdate = Format(CDate(strdateext), "dd/MM/yyyy")
                        strCompanyName = strComName
                        ' If settinglog has no lock date, lngdatediff1 stays 0 and the
                        ' process-date check below still runs.
                        strOnlyDate1 = objclsAcc.fnReturnField("select lockdate from settinglog")
                        If strOnlyDate1 <> "" Then
                            dtlockdate = (Format(CDate(objencode.DeCrypt(strOnlyDate1, "<ENCRYPTION-KEY>" & UCase(strCompanyName).Remove(4))), "dd/MM/yyyy"))
                            dtproc = Format(dtlockdate, "dd/MM/yyyy")
                            lngdatediff1 = DateDiff(DateInterval.Day, dtlockdate, dtpdate)
                        End If
                        ' A key date that is not later than the current lock date is accepted only
                        ' if it is not before the login processing date. For example, a key date 5
                        ' days before the lock date gives -5, and it then has to be on or after
                        ' that processing date.
                        If lngdatediff1 < 1 Then
                            Dim intdatedif As Int16
                            intdatedif = DateDiff(DateInterval.Day, frmLogin.dtpProccessDate.Value, dtpdate)
                            If intdatedif < 0 Then
                                CaldanixMsgBox.Show("Please check the Product Key", strMsgCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.xCInformation)
                                Me.txtkey1.Focus()
                                Exit Sub
                            End If
                        End If
                        Dim encstrextno, encstrdate As String
                        encstrextno = objencode.EnCrypt(strextno, "<ENCRYPTION-KEY>" & strtempcmpname)
                        encstrdate = objencode.EnCrypt(CStr(CDate(strdateext)), "<ENCRYPTION-KEY>" & strtempcmpname)
                        ' The new extension number and lock date are stored encrypted under the
                        ' fixed prefix plus the name prefix. That matches the key PrintRenewalForm
                        ' uses to decrypt them when the name is unchanged.
                        objclsAcc.fnUpdateSelectedRecord("update settinglog set extensionno = '" & objencode.EnCrypt(strextno, "<ENCRYPTION-KEY>" & UCase(strtempcmpname)) & "'")
                        objclsAcc.fnUpdateSelectedRecord("update settinglog set lockdate = '" & objencode.EnCrypt(CStr(CDate(strdateext)), "<ENCRYPTION-KEY>" & UCase(strtempcmpname)) & "'")
                        ' A new challenge replaces the old one, so the key just entered stops
                        ' matching unless the random draw repeats.
                        lngrandomno = objencode.EnCrypt(Format(NewChallengeNumber(), "000000"), "<ENCRYPTION-KEY>" & UCase(strComName.Remove(4)))
                        lngrandomno = objencode.EnCrypt(lngrandomno, "<ENCRYPTION-KEY>" & UCase(strComName.Remove(4)))
                        objclsAcc.fnUpdateSelectedRecord("update settinglog set tempchar = '" & lngrandomno & "'")
                        objclsAcc.fnUpdateSelectedRecord("update settinglog set companyid = " & intExpiryCompanyid & "")
                        CaldanixMsgBox.Show("Thank you for registering the Product", strMsgCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.xCCritical)
                        ' Unticking the box runs its handler, which disables the key boxes and
                        ' shrinks the form.
                        chkregister.Checked = False
                    Else
                        CaldanixMsgBox.Show("Please check the Product Key", strMsgCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.xCInformation)
                        Me.txtkey1.Focus()
                        Exit Sub
                    End If

                Else
                    CaldanixMsgBox.Show("Please check the Product Key", strMsgCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.xCInformation)
                    Me.txtkey1.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub companyNenewal()
        Try
            Dim strOnlyDate As String
            Dim strsq As String
            ' Company registration is bound to the company selected in the grid and to its own
            ' tempchar and lockdate in companymaster.
            strCompanyName = ugcompany.Selected.Rows(0).Cells(1).Text
            strComName = strCompanyName
            strtempcmpname = UCase(strCompanyName.Remove(4))
            Dim intcompanyid As Integer
            intcompanyid = Val(ugcompany.Selected.Rows(0).Cells(0).Text)
            ' Nothing happens unless the company registration box is ticked; cmdOpen and the user
            ' both tick it.
            If chkRegisterCompany.Checked Then
                If Len(Me.txtkey1.Text) = 4 And Len(Me.txtkey2.Text) = 4 And Len(Me.txtkey3.Text) = 4 And Len(Me.txtkey4.Text) = 4 And Len(Me.txtkey5.Text) = 4 And Len(Me.txtkey6.Text) = 4 Then
                    ' The key layout and decoding are the same as in ProductRenewal, so the worked
                    ' examples there apply here too.
                    strrandomkey = Mid(txtkey2.Text, 1, 1) & Mid(txtkey2.Text, 2, 1) & Mid(txtkey5.Text, 3, 1) & Mid(txtkey5.Text, 4, 1) & Mid(txtkey6.Text, 1, 1) & Mid(txtkey6.Text, 4, 1)
                    strdateext = Mid(txtkey4.Text, 3, 1) & Mid(txtkey5.Text, 1, 1) & Mid((txtkey5.Text), 2, 1) & Mid(txtkey6.Text, 3, 1) & "/" & Mid(txtkey3.Text, 1, 1) & Mid(txtkey3.Text, 3, 1) & "/" & Mid(txtkey1.Text, 2, 1) & Mid(txtkey2.Text, 4, 1)
                    strextno = Mid(txtkey2.Text, 3, 1) & Mid(txtkey6.Text, 2, 1)
                    If Val(Mid(txtkey1.Text, 1, 1)) = 0 And Val(Mid(txtkey1.Text, 3, 1)) = 0 Then strcmpnametmp1 = " " Else strcmpnametmp1 = Chr(Val(Mid(txtkey1.Text, 1, 1) + Mid(txtkey1.Text, 3, 1)) + 64)
                    If Val(Mid(txtkey1.Text, 4, 1)) = 0 And Val(Mid(txtkey3.Text, 2, 1)) = 0 Then strcmpnametmp2 = " " Else strcmpnametmp2 = Chr(Val(Mid(txtkey1.Text, 4, 1) + Mid(txtkey3.Text, 2, 1)) + 64)
                    If Val(Mid(txtkey3.Text, 4, 1)) = 0 And Val(Mid(txtkey4.Text, 1, 1)) = 0 Then strcmpnametmp3 = " " Else strcmpnametmp3 = Chr(Val(Mid(txtkey3.Text, 4, 1) + Mid(txtkey4.Text, 1, 1)) + 64)
                    If Val(Mid(txtkey4.Text, 2, 1)) = 0 And Val(Mid(txtkey4.Text, 4, 1)) = 0 Then strcmpnametmp4 = " " Else strcmpnametmp4 = Chr(Val(Mid(txtkey4.Text, 2, 1) + Mid(txtkey4.Text, 4, 1)) + 64)
                    strcmpname = strcmpnametmp1 & strcmpnametmp2 & strcmpnametmp3 & strcmpnametmp4
                    If strcmpname <> strtempcmpname Or Val(strextno) = 0 Or Val(strdateext) = 0 Then
                        CaldanixMsgBox.Show("Please check the Registration Key", strMsgCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.xCInformation)
                        Me.txtkey1.Focus()
                        Exit Sub
                    End If
                    ' The stored challenge is the one cmdprint_Click created for this company, so
                    ' the registration form has to be printed before a key can match.
                    Dim str11 As String = objencode.DeCrypt(objclsAcc.fnReturnField("select tempchar from companymaster where companyid=" & intcompanyid & ""), "<ENCRYPTION-KEY>" & strtempcmpname)
                    str11 = objencode.DeCrypt(str11, "<ENCRYPTION-KEY>" & strtempcmpname)
                    If Val(str11) = Val(strrandomkey) Then
                        Dim dtlockdate1 As Date
                        Dim dtpdate As Date
                        Dim dtproc1 As String
                        Dim lngdatediff1 As Int16
                        Dim strkey As String
                        dtpdate = Format(CDate(strdateext), "dd/MM/yyyy")
                        strCompanyName = strComName
                        ' An empty lock date leaves lngdatediff1 at 0, so the processing-date
                        ' check below applies.
                        strOnlyDate = objclsAcc.fnReturnField("select lockdate from companymaster where companyid=" & intcompanyid & "")
                        If strOnlyDate <> "" Then
                            dtlockdate1 = (Format(CDate(objencode.DeCrypt(strOnlyDate, "<ENCRYPTION-KEY>" & UCase(strCompanyName).Remove(4))), "dd/MM/yyyy"))
                            dtproc1 = Format(dtlockdate1, "dd/MM/yyyy")
                            lngdatediff1 = DateDiff(DateInterval.Day, dtlockdate1, dtpdate)
                        End If

                        ' A key date that does not move the lock date forward is still accepted if
                        ' it is not before the login processing date.
                        If lngdatediff1 < 1 Then
                            Dim intdate1diff As Int16
                            intdate1diff = DateDiff(DateInterval.Day, frmLogin.dtpProccessDate.Value, dtpdate)
                            If intdate1diff < 0 Then
                                CaldanixMsgBox.Show("Please check the Registration Key", strMsgCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.xCInformation)
                                Me.txtkey1.Focus()
                                Exit Sub
                            End If
                        End If

                        Dim encstrextno, encstrdate As String
                        encstrextno = objencode.EnCrypt(strextno, "<ENCRYPTION-KEY>" & strtempcmpname)
                        encstrdate = objencode.EnCrypt(CStr(CDate(strdateext)), "<ENCRYPTION-KEY>" & strtempcmpname)
                        lngrandomno = objencode.EnCrypt(Format(NewChallengeNumber(), "000000"), "<ENCRYPTION-KEY>" & UCase(strComName.Remove(4)))
                        lngrandomno = objencode.EnCrypt(lngrandomno, "<ENCRYPTION-KEY>" & UCase(strComName.Remove(4)))
                        ' The new challenge and lock date are written in one update, limited to
                        ' the selected company id.
                        objclsAcc.fnUpdateSelectedRecord("update companymaster set tempchar = '" & lngrandomno & "',lockdate = '" & objencode.EnCrypt(CStr(CDate(strdateext)), "<ENCRYPTION-KEY>" & UCase(strtempcmpname)) & "' where companyid=" & intcompanyid & "")
                        CaldanixMsgBox.Show("Thank you for registering the company :" & strCompanyName, strMsgCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.xCCritical)
                        ' Unticking the box runs its handler, which disables the key boxes and
                        ' returns the form to its short height.
                        chkRegisterCompany.Checked = False
                    Else
                        CaldanixMsgBox.Show("Please check the Registration Key", strMsgCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.xCInformation)
                        Me.txtkey1.Focus()
                        Exit Sub
                    End If
                Else
                    CaldanixMsgBox.Show("Please check the Registration Key", strMsgCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.xCInformation)
                    Me.txtkey1.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub txtkey1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtkey1.KeyUp
        Try
            ' When a box reaches four characters, focus moves to the next box, so a key can be
            ' typed without tabbing; box 6 has no such handler.
            If Len(Me.txtkey1.Text) = 4 Then
                Me.txtkey2.Focus()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub txtkey2_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtkey2.KeyUp
        Try
            If Len(Me.txtkey2.Text) = 4 Then
                Me.txtkey3.Focus()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub txtkey3_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtkey3.KeyUp
        Try
            If Len(Me.txtkey3.Text) = 4 Then
                Me.txtkey4.Focus()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub txtkey4_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtkey4.KeyUp
        Try
            If Len(Me.txtkey4.Text) = 4 Then
                Me.txtkey5.Focus()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub txtkey5_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtkey5.KeyUp
        Try
            If Len(Me.txtkey5.Text) = 4 Then
                Me.txtkey6.Focus()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ugcompany_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugcompany.Click
        ' The Activate/Deactivate caption and the Open state follow the clicked row only while no
        ' registration mode has been chosen.
        If strRegisterType = "" Then

            ' Cells(2) is the hidden active flag; an inactive company disables Open and offers
            ' Activate.
            If ugcompany.ActiveRow.Cells(2).Value = False Then
                cmdDelete.Text = "Activate"
                cmdOpen.Enabled = False
                cmdDelete.TextAlign = ContentAlignment.MiddleRight
            Else
                cmdDelete.Text = "Deactivate"
                cmdOpen.Enabled = True
                cmdDelete.TextAlign = ContentAlignment.MiddleRight

            End If
        End If
    End Sub
    Private Sub ugcompany_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugcompany.DoubleClickRow
        Try
            ' A double-click on a row runs the same Open logic as the button.
            Call cmdOpen_Click(cmdOpen, New EventArgs)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub cmdprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        ' The renewal box takes priority; with neither box ticked, nothing is printed.
        If chkregister.Checked Then
            PrintRenewalForm()
        ElseIf chkRegisterCompany.Checked Then
            Dim strlockdate, strlock, strCompanyName, strupdatelockdate As String
            strCompanyName = ugcompany.Selected.Rows(0).Cells(1).Text
            ' Despite the variable name, this reads the company's stored challenge (tempchar), not
            ' its lock date.
            strlockdate = objclsAcc.fnReturnField("select tempchar from companymaster where companyid=" & Val(ugcompany.Selected.Rows(0).Cells(0).Text) & "")
            If strlockdate = Nothing Or strlockdate = "" Then
                strlockdate = ""
                ' With no challenge stored, a new one is created, encrypted twice and saved
                ' together with a lock date of yesterday. That way the exported form always
                ' carries an installation code for companyNenewal to check.
                strlockdate = objencode.EnCrypt(Format(NewChallengeNumber(), "000000"), "<ENCRYPTION-KEY>" & UCase(strCompanyName).Remove(4))
                strlockdate = objencode.EnCrypt(strlockdate, "<ENCRYPTION-KEY>" & UCase(strCompanyName.Remove(4)))
                strupdatelockdate = "update companymaster set tempchar='" & strlockdate & "',lockdate='" & objencode.EnCrypt(CStr(Date.Now.Date.AddDays(-1)), "<ENCRYPTION-KEY>" & UCase(strCompanyName.Remove(4))) & "' where companyid=" & Val(ugcompany.Selected.Rows(0).Cells(0).Text) & ""
                objclsAcc.fnUpdateSelectedRecord(strupdatelockdate)

            End If
            printCompanyRegistration(Val(ugcompany.Selected.Rows(0).Cells(0).Text))
        End If
    End Sub
    Private Sub PrintRenewalForm()
        ' Same layout as the company registration form, plus row 8 for the expiry date.
        Ugexp.DisplayLayout.Bands(0).Reset()
        Ugexp.DisplayLayout.Bands(0).Groups.Add("ORDER/RENEWAL FORM")
        Ugexp.DisplayLayout.Bands(0).Columns.Add(1, "")
        Ugexp.DisplayLayout.Bands(0).Columns(0).Group = Ugexp.DisplayLayout.Bands(0).Groups(0)
        Ugexp.DisplayLayout.Bands(0).Columns.Add(2, "ORDER/RENEWAL FORM")
        Ugexp.DisplayLayout.Bands(0).Columns(1).Group = Ugexp.DisplayLayout.Bands(0).Groups(0)
        Ugexp.DisplayLayout.Bands(0).Columns.Add(3, "")
        Ugexp.DisplayLayout.Bands(0).Columns(2).Group = Ugexp.DisplayLayout.Bands(0).Groups(0)
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.Rows(0).Cells(0).Value = "Company Name:"
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.Rows(1).Cells(0).Value = "Address:"
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.Rows(2).Cells(0).Value = "Address:"
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.Rows(3).Cells(0).Value = "Address:"
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.Rows(5).Cells(0).Value = "Installation Code:"
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.Rows(7).Cells(0).Value = "Installation Date:"
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.Rows(8).Cells(0).Value = "Expiry Date:"
        ' The name comes from the company joined to settinglog, and its upper-cased first four
        ' letters form part of the decryption key.
        strComName = objclsAcc.fnReturnField("select name from companymaster c, settinglog s where c.CompanyID=s.CompanyId")
        Dim dr As SqlClient.SqlDataReader
        dr = objclsAcc.fnReturnRecordset("select cm.[Name],cm.Address1,cm.Address2,cm.Address3,st.tempchar,st.extensionno,st.lockdate,st.instdate from Companymaster cm , settinglog st where cm.CompanyID=st.CompanyId")
        Ugexp.Rows(0).Cells(2).Value = UCase(dr("Name"))
        Ugexp.Rows(1).Cells(2).Value = dr("Address1")
        Ugexp.Rows(2).Cells(2).Value = dr("Address2")
        Ugexp.Rows(3).Cells(2).Value = dr("Address3")
        Ugexp.Rows(5).Cells(2).Value = dr("tempchar")
        Ugexp.Rows(5).Cells(2).Appearance.ForeColor = Color.Red
        ' The installation date is decrypted and shown as dd-MMM-yy.
        Ugexp.Rows(7).Cells(2).Value = Format(CDate(objencode.DeCrypt(dr("instdate"), "<ENCRYPTION-KEY>" & UCase(strComName).Remove(4))), "dd-MMM-yy")
        ' The first settinglog insert stores extension "00", so the expiry date appears only after
        ' at least one renewal has stored a non-zero extension.
        If Val(objencode.DeCrypt(dr("extensionno"), "<ENCRYPTION-KEY>" & UCase(strComName).Remove(4))) > 0 Then
            Ugexp.Rows(8).Cells(2).Value = Format(CDate(objencode.DeCrypt(dr("lockdate"), "<ENCRYPTION-KEY>" & UCase(strComName).Remove(4))), "dd-MMM-yy")
        End If
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Filter = "Excel (*.xls)|*.xls "
        saveFileDialog1.InitialDirectory = "C:\"
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            UGExcel.Export(Ugexp, saveFileDialog1.FileName)
        End If
    End Sub

    Private Sub ugcompany_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugcompany.KeyDown
        Try
            ' Enter in a non-empty grid opens the selected company directly.
            If ugcompany.Rows.Count > 0 Then
                If e.KeyCode = Windows.Forms.Keys.Enter Then
                    Call cmdOpen_Click(cmdOpen, New EventArgs)
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub ugcompany_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugcompany.InitializeLayout

    End Sub
    Private Sub ugcompany_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugcompany.KeyPress
        ' Selects the first row whose company name starts with the typed character, in either
        ' case. For example, typing "b" selects the first name beginning with "B" or "b". The
        ' search always starts at the top, so pressing the same key again does not move on to the
        ' next match.
        Dim strtype1 As String
        strtype1 = CStr(e.KeyChar)
        Dim i As Integer
        For i = 0 To (ugcompany.Rows.Count - 1)
            If Mid(ugcompany.Rows(i).Cells(1).Text, 1, 1) = LCase(strtype1) Or Mid(ugcompany.Rows(i).Cells(1).Text, 1, 1) = UCase(strtype1) Then
                ugcompany.Rows(i).Selected = True
                ugcompany.Rows.GetRowAtVisibleIndex(i).Selected = True
                ugcompany.ActiveRow = ugcompany.Rows(i)
                Exit Sub
            End If
        Next
    End Sub
    Private Sub cmdConfigServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfigServer.Click
        frmConfig.ShowDialog()
    End Sub

    Private Sub chkRegisterCompany_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRegisterCompany.CheckedChanged
        Try
            ' The body is skipped when chkregister's handler caused this change, so the two boxes
            ' don't keep resetting each other.
            If blnrenewproduct = False Then
                blnRegisterCOmpany = True
                ' An ActiveRow index below 0 counts as no selection; the box is unticked again,
                ' which runs this handler once more with the box off.
                If ugcompany.ActiveRow.Index < 0 Then
                    CaldanixMsgBox.Show("Please select the Company.", strMsgCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.xCCritical)
                    chkRegisterCompany.Checked = False
                    Exit Sub
                End If
                If chkRegisterCompany.Checked Then
                    Me.Height = 494
                    txtkey1.Enabled = True : txtkey2.Enabled = True : txtkey3.Enabled = True : txtkey4.Enabled = True : txtkey5.Enabled = True : txtkey6.Enabled = True
                    If cmdClose.Visible = True Then txtkey1.Focus()
                    cmdOk.Text = ("          Register             Company")
                    ' Unticking the renewal box runs its handler, but blnRegisterCOmpany is True
                    ' at that point, so that handler does nothing.
                    chkregister.Checked = False
                Else
                    txtkey1.Enabled = False : txtkey2.Enabled = False : txtkey3.Enabled = False : txtkey4.Enabled = False : txtkey5.Enabled = False : txtkey6.Enabled = False
                    Me.Height = 389
                End If
                cmdprint.Text = ("       &Print Company Reg Form")
                ' Set on both check and uncheck, so OK stays in company registration mode until
                ' the renewal box changes it.
                strRegisterType = "new company"
                blnRegisterCOmpany = False
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, objfrmCompanyEntry.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Function NewChallengeNumber() As Integer
        ' Four bytes from the cryptographic generator are read as an unsigned 32-bit number, then
        ' "Mod 999999" and "+1" map it to the range 1 to 999999. For example, 1000000 gives 1 + 1
        ' = 2, and formatting with "000000" then gives "000002".
        Dim bytes(3) As Byte
        Dim rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
        rng.GetBytes(bytes)
        Return CInt((BitConverter.ToUInt32(bytes, 0) Mod 999999UI) + 1UI)
    End Function

    Private Sub cmdPrintCompReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
