' Saves a user account from this form into two databases, an accounts connection and a
' reservations connection, each under its own transaction. The click handler first validates the
' name, runs the duplicate check and compares the password with its confirmation. It then turns
' each checkbox into a "Y"/"N" flag and writes the user's base rows, the fixed special rights and
' the grid-based rights. A new user gets a fresh id and base rows first; an edited user has its
' rights rows deleted and written again. Any failure while writing rolls back both transactions,
' and both commit only when every step succeeds and blnRights ends up True.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Partial Friend Class frmUser
	Inherits System.Windows.Forms.Form
	
''' <summary>
''' Runs in three phases, and the form's Tag ("New" or "Edit") picks the branch in each: validation
''' with no database transaction open, then flag building, then the transactional writes. Every exit
''' path closes the form, except a failed validation, which keeps it open, and the final "at least
''' one right" check. Most state it uses is held in form-level fields rather than locals.
''' </summary>
Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
    ' Set only in New mode, and read only by the New-mode userheader insert, so it stays Nothing
    ' in Edit mode.
    Dim strlogindate As String
    Dim strsql As String
    Try
        ' The save is logged before any validation, so the log records an attempt even when
        ' validation then rejects it.
        objclsRes.LogActivity(intCompanyid, intUserid, 0, CommonModule.ClsCommonDB.Activity.SAVE, Me, "None", "None")
        ' Reset before the writes; the check near the end needs it to be True, so only code
        ' reached between here and that check can let the save commit.
        blnRights = False
        If Me.Tag = "New" Then
            ' The next id is scoped by companyid. It is assigned to the shared field before
            ' validation, so an early exit below leaves intUserid holding the new number.
            intUserid = objclsAcc.fnGetNextMaxNo("users", "userid", "companyid=" & intCompanyid & "")
            ' Takes the date from the database server rather than the client clock, then formats
            ' it as year/month/day text for the CreatedDay column.
            Dim dtServerNow As Date = objclsAcc.fnReturnField("select CURRENT_TIMESTAMP")
            strlogindate = Format(dtServerNow, "yyyy/MM/dd")

        End If


        ' Whitespace-only names count as empty because of Trim.
        If Trim(Me.txtUserName.Text) = "" Then
            CaldanixMessageBox.CaldanixMsgBox.Show("User Name Required", strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.BYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.IYExclamation)
            Me.txtUserName.Focus()
            Exit Sub
        ElseIf fnUserDupCheck() Then
            Exit Sub
        End If

        ' Both sides are trimmed before comparing, so "abc " and "abc" count as matching. On a
        ' mismatch only the confirmation box is cleared, and the password is selected so the user
        ' can retype it.
        If Trim(Me.txtPassword.Text) <> Trim(Me.txtConfirmPwd.Text) Then

            CaldanixMessageBox.CaldanixMsgBox.Show("Password and the Confirmed Password Should be same", strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.BYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.IYExclamation)
            Me.txtConfirmPwd.Text = ""
            Me.txtPassword.SelectionStart = 0
            Me.txtPassword.SelectionLength = Len(Me.txtPassword.Text)
            Me.txtPassword.Focus()
            Exit Sub

        ElseIf Me.Tag = "Edit" Then
            ' In Edit mode, the typed password is encrypted and compared with the stored value in
            ' grid column 3. The key is built from the log-in's key and the upper-cased name in
            ' grid column 1. The save below builds its key from the name in the text box, so
            ' renaming a user always rewrites the stored password.
            If objcryt.EnCrypt(Trim(Me.txtPassword.Text), "<ENCRYPTION-KEY>" & UCase(objMaster.ugMaster.ActiveRow.Cells(1).Text)) <> objMaster.ugMaster.ActiveRow.Cells(3).Text Then
                ' Declining the change closes the form with nothing written, since no connection
                ' or transaction has been opened yet.
                If CaldanixMessageBox.CaldanixMsgBox.Show("Password changed.Want to make it in effect ?", strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.BYesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.IYQuestion) <> System.Windows.Forms.DialogResult.Yes Then
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If

        ' Each checkbox becomes a "Y" or "N" flag in a form-level field. The write phase puts
        ' these flags straight into the FunctionRights column of userrightsdetails and
        ' SpecialRights rows.
        If ChkShowAlert.Checked Then
            strShowAlert = "Y"
        Else
            strShowAlert = "N"
        End If

        If chkSettings.Checked Then
            strSettings = "Y"
        Else
            strSettings = "N"
        End If

        If chkCustStopSales.Checked Then
            strCustStopSales = "Y"
        Else
            strCustStopSales = "N"
        End If

        If chkBlockRes.Checked Then
            StrblockRes = "Y"
        Else
            StrblockRes = "N"
        End If
        If chkBlockResort.Checked Then
            StrblockResort = "Y"
        Else
            StrblockResort = "N"
        End If
        If chkChequePrinting.Checked Then
            StrchequePrint = "Y"
        Else
            StrchequePrint = "N"
        End If
        If chkResProfit.Checked Then
            StrResprofit = "Y"
        Else
            StrResprofit = "N"
        End If
        If chkEditRes.Checked Then
            StrResEdit = "Y"
        Else
            StrResEdit = "N"
        End If
        If chkProcessDate.Checked Then
            StrprocessDate = "Y"
        Else
            StrprocessDate = "N"
        End If
        If chkWebSettings.Checked Then
            strWebSettings = "Y"
        Else
            strWebSettings = "N"
        End If
        If ChkAccountsTrans.Checked Then
            StrAccTransaction = "Y"
        Else
            StrAccTransaction = "N"
        End If
        If chkChangeExRate.Checked Then
            strChangeExrate = "Y"
        Else
            strChangeExrate = "N"
        End If
        If chkOccupancy.Checked Then
            StrOccupancy = "Y"
        Else
            StrOccupancy = "N"
        End If
        If chkToolsandDoc.Checked Then
            strTools = "Y"
        Else
            strTools = "N"
        End If
        ' Active status is stored as 1 or 0 in the numeric active column, not as "Y"/"N" like the
        ' other flags.
        If chkActiveUser.Checked Then
            intActiveUser = 1
        Else
            intActiveUser = 0
        End If
        ' A connection that is already open is closed first, so each transaction begins on a
        ' freshly opened connection.
        Acc = objclsAcc.ConString
        Res = objclsRes.ConString
        If Acc.State = ConnectionState.Open Then
            Acc.Close()
        End If
        Acc.Open()
        If Res.State = ConnectionState.Open Then
            Res.Close()
        End If
        Res.Open()

        ' There are two separate transactions, one per database. Nothing ties them together beyond
        ' this method rolling back or committing both in turn.
        Acctrans = Acc.BeginTransaction
        Restrans = Res.BeginTransaction

        ' Both shared commands are bound to their connection and transaction here. Every
        ' ExecuteNonQuery below runs inside the matching transaction.
        sqlforAcc.Connection = Acc
        sqlforRes.Connection = Res
        sqlforAcc.Transaction = Acctrans
        sqlforRes.Transaction = Restrans


        Try

            ' The New path creates the base rows, userid and companyid only, in users (accounts)
            ' and userheader (reservations). The update after the branch fills in the rest.
            If Me.Tag = "New" Then

                sqlforAcc.CommandText = "Insert into users (userid,companyid) values (" & intUserid & "," & intCompanyid & ")"
                sqlforRes.CommandText = "Insert into userheader (userid,companyid,CreatedDay) values (" & intUserid & "," & intCompanyid & ",'" & strlogindate & "' )"
                sqlforAcc.ExecuteNonQuery()
                sqlforRes.ExecuteNonQuery()

                ' Counts existing interface 1829 rows for this user id within the reservations
                ' transaction. If any exist, the rights rows are adjusted in place; otherwise they
                ' are inserted.
                intcount = Val(objclsRes.TransactionfnReturnField("select count(*) as intcount from Userrightsdetails where userid=" & intUserid & " and interfaceid=1829 and companyid = " & intCompanyid & "", Restrans, Res))
                If intcount > 0 Then
                    ' Only the three userrightsdetails flags (1829, 1832, 1833) are handled by row
                    ' presence. An unchecked flag deletes its row, and a checked flag leaves its
                    ' row as it is.
                    If strShowAlert = "N" Then
                        objclsRes.TransactionfnDeleteSelectedRecord("Userrightsdetails", Restrans, Res, "userid=" & intUserid & " and interfaceid=1829 and companyid = " & intCompanyid & "")
                    End If
                    If strSettings = "N" Then
                        objclsRes.TransactionfnDeleteSelectedRecord("Userrightsdetails", Restrans, Res, "userid=" & intUserid & " and interfaceid=1832 and companyid = " & intCompanyid & "")
                    End If
                    If strCustStopSales = "N" Then
                        objclsRes.TransactionfnDeleteSelectedRecord("Userrightsdetails", Restrans, Res, "userid=" & intUserid & " and interfaceid=1833 and companyid = " & intCompanyid & "")
                    End If
                    ' SpecialRights rows (1834 to 1844) always exist with a "Y" or "N" value, so
                    ' in this branch they are updated rather than inserted.
                    objclsRes.TransactionfnUpdateSelectedRecord("Update SpecialRights" & " set FunctionRights='" & StrblockRes & "' where userid=" & intUserid & " and interfaceid=1834 and companyid = " & intCompanyid & "", Restrans, Res)
                    objclsRes.TransactionfnUpdateSelectedRecord("Update SpecialRights" & " set FunctionRights='" & StrblockResort & "' where userid=" & intUserid & " and interfaceid=1835 and companyid = " & intCompanyid & "", Restrans, Res)
                    objclsRes.TransactionfnUpdateSelectedRecord("Update SpecialRights" & " set FunctionRights='" & StrchequePrint & "' where userid=" & intUserid & " and interfaceid=1836 and companyid = " & intCompanyid & "", Restrans, Res)
                    objclsRes.TransactionfnUpdateSelectedRecord("Update SpecialRights" & " set FunctionRights='" & StrResprofit & "' where userid=" & intUserid & " and interfaceid=1837 and companyid = " & intCompanyid & "", Restrans, Res)
                    objclsRes.TransactionfnUpdateSelectedRecord("Update SpecialRights" & " set FunctionRights='" & StrResEdit & "' where userid=" & intUserid & " and interfaceid=1838 and companyid = " & intCompanyid & "", Restrans, Res)
                    objclsRes.TransactionfnUpdateSelectedRecord("Update SpecialRights" & " set FunctionRights='" & StrprocessDate & "' where userid=" & intUserid & " and interfaceid=1839 and companyid = " & intCompanyid & "", Restrans, Res)
                    objclsRes.TransactionfnUpdateSelectedRecord("Update SpecialRights" & " set FunctionRights='" & strWebSettings & "' where userid=" & intUserid & " and interfaceid=1840 and companyid = " & intCompanyid & "", Restrans, Res)
                    objclsRes.TransactionfnUpdateSelectedRecord("Update SpecialRights" & " set FunctionRights='" & StrAccTransaction & "' where userid=" & intUserid & " and interfaceid=1841 and companyid = " & intCompanyid & "", Restrans, Res)
                    objclsRes.TransactionfnUpdateSelectedRecord("Update SpecialRights" & " set FunctionRights='" & strChangeExrate & "' where userid=" & intUserid & " and interfaceid=1842 and companyid = " & intCompanyid & "", Restrans, Res)
                    objclsRes.TransactionfnUpdateSelectedRecord("Update SpecialRights" & " set FunctionRights='" & StrOccupancy & "' where userid=" & intUserid & " and interfaceid=1843 and companyid = " & intCompanyid & "", Restrans, Res)
                    objclsRes.TransactionfnUpdateSelectedRecord("Update SpecialRights" & " set FunctionRights='" & strTools & "' where userid=" & intUserid & " and interfaceid=1844 and companyid = " & intCompanyid & "", Restrans, Res)
                Else
                    ' This string is built but never run; the same statement is passed directly in
                    ' the next call.
                    strsql = "insert into userrightsdetails (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1829,'" & strShowAlert & "')"
                    ' In userrightsdetails only checked flags get a row, with FunctionRights "Y".
                    ' An unchecked flag simply has no row.
                    If strShowAlert = "Y" Then
                        objclsRes.TransactionfnInsertRecord("insert into userrightsdetails (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1829,'" & strShowAlert & "')", Restrans, Res)
                    End If
                    If strSettings = "Y" Then
                        objclsRes.TransactionfnInsertRecord("insert into userrightsdetails (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1832,'" & strSettings & "')", Restrans, Res)
                    End If
                    If strCustStopSales = "Y" Then
                        objclsRes.TransactionfnInsertRecord("insert into userrightsdetails (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1833,'" & strCustStopSales & "')", Restrans, Res)
                    End If
                    ' Every SpecialRights flag gets a row whether it is "Y" or "N". ModuleCode is
                    ' 'acc' for 1834, 1841 and 1842 and 'res' for the rest, the same mapping as in
                    ' the Edit branch below.
                    objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'acc',1834,'" & StrblockRes & "')", Restrans, Res)
                    objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1835,'" & StrblockResort & "')", Restrans, Res)
                    objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1836,'" & StrchequePrint & "')", Restrans, Res)
                    objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1837,'" & StrResprofit & "')", Restrans, Res)
                    objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1838,'" & StrResEdit & "')", Restrans, Res)
                    objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1839,'" & StrprocessDate & "')", Restrans, Res)
                    objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1840,'" & strWebSettings & "')", Restrans, Res)
                    objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'acc',1841,'" & StrAccTransaction & "')", Restrans, Res)
                    objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'acc',1842,'" & strChangeExrate & "')", Restrans, Res)
                    objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1843,'" & StrOccupancy & "')", Restrans, Res)
                    objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1844,'" & strTools & "')", Restrans, Res)
                End If

            Else
                ' Edit mode clears all of this user's rows in userrights (accounts),
                ' userrightsdetails and SpecialRights (reservations) and then inserts them again.
                ' The later report-right calls are passed the userrightsdetails and userrights
                ' table names, so these deletes must come before them.
                sqlforAcc.CommandText = "Delete from userrights where userid=" & intUserid & " and companyid=" & intCompanyid & ""
                sqlforRes.CommandText = "Delete from userrightsdetails where userid=" & intUserid & " and companyid=" & intCompanyid & ""
                sqlforAcc.ExecuteNonQuery()
                sqlforRes.ExecuteNonQuery()
                sqlforRes.CommandText = "Delete from SpecialRights where userid=" & intUserid & " and companyid=" & intCompanyid & ""
                sqlforRes.ExecuteNonQuery()
                ' Same rule as the New insert path: checked flags only for userrightsdetails, and
                ' every flag for SpecialRights.
                If strShowAlert = "Y" Then
                    objclsRes.TransactionfnInsertRecord("insert into userrightsdetails (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1829,'" & strShowAlert & "')", Restrans, Res)
                End If
                    If strSettings = "Y" Then
                        objclsRes.TransactionfnInsertRecord("insert into userrightsdetails (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1832,'" & strSettings & "')", Restrans, Res)
                    End If
                    If strCustStopSales = "Y" Then
                        objclsRes.TransactionfnInsertRecord("insert into userrightsdetails (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1833,'" & strCustStopSales & "')", Restrans, Res)
                    End If

                objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'acc',1834,'" & StrblockRes & "')", Restrans, Res)
                objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1835,'" & StrblockResort & "')", Restrans, Res)
                objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1836,'" & StrchequePrint & "')", Restrans, Res)
                objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1837,'" & StrResprofit & "')", Restrans, Res)
                objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1838,'" & StrResEdit & "')", Restrans, Res)
                objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1839,'" & StrprocessDate & "')", Restrans, Res)
                objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1840,'" & strWebSettings & "')", Restrans, Res)
                objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'acc',1841,'" & StrAccTransaction & "')", Restrans, Res)
                objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'acc',1842,'" & strChangeExrate & "')", Restrans, Res)
                objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1843,'" & StrOccupancy & "')", Restrans, Res)
                objclsRes.TransactionfnInsertRecord("insert into SpecialRights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserid & "," & intCompanyid & ",'res',1844,'" & strTools & "')", Restrans, Res)

            End If

            ' Both base tables get the same values. Single quotes in the text fields are doubled,
            ' so O'Neil is stored as O'Neil. The password key uses the upper-cased text box name
            ' as typed, so renaming the user changes the stored ciphertext.
            sqlforAcc.CommandText = "update  users set UserName='" & Trim(Me.txtUserName.Text.Replace("'", "''")) & "',UserPwd='" & objcryt.EnCrypt(Trim(Me.txtPassword.Text), "<ENCRYPTION-KEY>" & UCase(Me.txtUserName.Text)) & "',Designation='" & Trim(txtDesignation.Text.Replace("'", "''")) & "',firstname='" & Trim(txtFname.Text.Replace("'", "''")) & "',Lastname='" & Trim(txtLname.Text.Replace("'", "''")) & "',active=" & intActiveUser & " where userid=" & intUserid & " and companyid=" & intCompanyid & ""
            sqlforRes.CommandText = "update  userheader set UserName='" & Trim(Me.txtUserName.Text.Replace("'", "''")) & "',UserPwd='" & objcryt.EnCrypt(Trim(Me.txtPassword.Text), "<ENCRYPTION-KEY>" & UCase(Me.txtUserName.Text)) & "',Designation='" & Trim(txtDesignation.Text.Replace("'", "''")) & "',firstname='" & Trim(txtFname.Text.Replace("'", "''")) & "',Lastname='" & Trim(txtLname.Text.Replace("'", "''")) & "',active=" & intActiveUser & " where userid=" & intUserid & " and companyid=" & intCompanyid & ""
            sqlforAcc.ExecuteNonQuery()
            sqlforRes.ExecuteNonQuery()

            ' The ElseIf chain runs the right writers in order: res, acc and bgt grids, then the
            ' resR and accR report grids. The first one that returns False rolls back both
            ' databases and closes the form without a message from this method, and the later
            ' writers do not run.
            If InsertUserRight("res", UgResRights) = False Then
                Acctrans.Rollback()
                Restrans.Rollback()
                Me.Close()
                Exit Sub


                
            ElseIf InsertUserRight("acc", UgAcc) = False Then
                Acctrans.Rollback()
                Restrans.Rollback()
                Me.Close()
                Exit Sub

            ElseIf InsertUserRight("bgt", UgBud) = False Then
                Acctrans.Rollback()
                Restrans.Rollback()
                Me.Close()
                Exit Sub

            ElseIf InsertReportRight("'resR'", ugResReport, objclsRes, "userrightsdetails") = False Then
                Acctrans.Rollback()
                Restrans.Rollback()
                Me.Close()
                Exit Sub
            ElseIf InsertReportRight("'accR'", ugAccRep, objclsAcc, "userrights") = False Then
                Acctrans.Rollback()
                Restrans.Rollback()
                Me.Close()
                Exit Sub
            End If

            ' The True branch is empty, so control falls through to the commit. False rolls back
            ' both transactions and leaves the form open, so the user can grant a right and save
            ' again.
            If blnRights = True Then
            Else
                Acctrans.Rollback()
                Restrans.Rollback()
                CaldanixMessageBox.CaldanixMsgBox.Show("Atleast one Right should be given", strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.BYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.IYExclamation)
                Exit Sub

            End If
        Catch ex As Exception
            ' Any exception during the writes undoes both databases, logs it against the current
            ' user id and closes the form.
            Acctrans.Rollback()
            Restrans.Rollback()
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
            Exit Sub

        End Try

        ' Reached only after every write succeeded. The accounts transaction commits first, then
        ' the reservations one.
        Acctrans.Commit()
        Restrans.Commit()

        ' The name and password boxes are cleared before the form closes.
        Me.txtUserName.Text = ""
        Me.txtPassword.Text = ""
        Me.txtConfirmPwd.Text = ""
        Me.Close()
    Catch ex As Exception
        ' Handles failures outside the inner Try, such as in validation or while opening the
        ' connections. This handler does not roll anything back.
        objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
        objLog.DisplayMessage(Err, strMsgCaption)
        Me.Close()
        Exit Sub
    End Try
End Sub

End Class
