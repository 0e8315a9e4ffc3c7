' Loads the user-maintenance form, either blank for a new user or filled with an existing user's
' details and rights when the form's Tag is "Edit". Interface grids for the accounts, budget and
' reservation modules and their report lists are filled first. In Edit mode, one query per module
' code reads the user's stored rights from the accounts or reservation database and passes each
' row to DisRightsFromTable or DisReportsRights with the matching grid. Single Y/N flags follow,
' read from userrightsdetails, userrights and specialrights. Finally the "full rights" boxes are
' set from the filled grids. Any exception is logged and shown, and the form is closed.
Imports System.data.odbc
Imports System.Data.OleDb
Partial Friend Class frmUser
    Inherits System.Windows.Forms.Form

    Private Sub frmUser_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try

            ' These are the starting values for a new user, with the account marked active by
            ' default. In Edit mode the queries below overwrite them.
            txtDesignation.Text = ""
            txtFname.Text = ""
            txtLname.Text = ""

            chkNew.Checked = False
            chkEdit.Checked = False
            chkDelete.Checked = False
            chkPrint.Checked = False
            chkActiveUser.Checked = True

            Dim resstatus As String
            ' The company's reservation flag comes back as text. Only the exact string "False"
            ' disables the reservation controls. "True", an empty result or any other text leaves
            ' them enabled.
            resstatus = objclsAcc.fnReturnField("select reservation from companymaster where companyid = " & intCompanyid & "")

            If resstatus = "False" Then
                chkFullReservationRights.Enabled = False
                UgResRights.Enabled = False
                ugResReport.Enabled = False
                chkFullReservationReports.Enabled = False
            Else
                chkFullReservationRights.Enabled = True
                UgResRights.Enabled = True
                ugResReport.Enabled = True
                chkFullReservationReports.Enabled = True
            End If
            ' The grids are filled here, before the Edit branch passes each stored right to
            ' DisRightsFromTable or DisReportsRights with these same grids. The order must stay as
            ' it is.
            LstInterface("res", UgResRights)
            LstInterface("acc", UgAcc)
            LstInterface("bgt", UgBud)
            ' The two report lists come from different databases whose interface tables have
            ' different names ("interfaces" through objclsRes, "interface" through objclsAcc).
            ' That is why the table and column names are passed in.
            LstReportInterface("resR", ugResReport, objclsRes, "InterfaceName", "InterfaceID", "interfaces")
            LstReportInterface("AccR", ugAccRep, objclsAcc, "InterfaceName", "InterfaceID", "interface")

            ' If the budget module lists no interfaces, the fifth tab (index 4) and its
            ' full-rights box are hidden and removed from the tab order. The checks further down
            ' still run on the empty grid.
            If UgBud.Rows.Count = 0 Then
                Me.tabInterfaceRights.Tabs(4).Visible = False
                Me.UgBud.TabStop = False
                Me.chkfullbudrights.Visible = False
                Me.chkfullbudrights.TabStop = False
            End If


            'reading acc rights

            If Me.Tag = "Edit" Then
                ' The left outer join returns the user row even when the user has no 'Acc' rights,
                ' so the header fields still load. In that case InterfaceID is null, and the
                ' IsDBNull test below skips the grid update. The user id is taken from the first
                ' cell of the row selected in objMaster.ugMaster.
                dr = objclsAcc.fnReturnRecordset("select uh.UserName," _
                & " uh.userid," _
                & " UserPwd," _
                & " ud.InterfaceID, functionrights,uh.Designation,uh.firstname,uh.lastname,uh.active" _
                & " from " _
                & " users uh " _
                & " left outer join userrights ud on uh.userid=ud.userid and uh.companyid=ud.companyid and " _
                & " modulecode='Acc' where " _
                & " uh.userid=" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & " and uh.companyid=" & intCompanyid & "")
                If dr.HasRows Then
                    txtUserName.Text = dr.GetValue(0)
                    ' intUserid is also the value the Catch block logs, so a later failure is
                    ' reported against this user.
                    intUserid = Val(dr.GetValue(1))
                    ' The decryption key is the log-in's key followed by the upper-cased user name.
                    ' txtUserName must therefore be set first, as on the line above. The same name
                    ' gives the same key whatever its case.
                    txtPassword.Text = objcryt.DeCrypt(Trim(dr.GetValue(2)), "<ENCRYPTION-KEY>" & UCase(txtUserName.Text))
                    ' The confirm box gets the same decrypted text, so an unchanged password
                    ' passes any match between the two boxes.
                    txtConfirmPwd.Text = txtPassword.Text


                    txtDesignation.Text = dr.GetValue(5).ToString
                    txtFname.Text = dr.GetValue(6).ToString
                    txtLname.Text = dr.GetValue(7).ToString
                    ' The active flag is read only by the two accounts-database queries. The
                    ' reservation queries do not select it, so the checkbox keeps the value set
                    ' here.
                    If dr.GetValue(8) = True Then
                        chkActiveUser.Checked = True
                    Else
                        chkActiveUser.Checked = False

                    End If
                    ' A Do ... Loop While handles the current row before Read advances. Every
                    ' joined row, including the one the header fields came from, therefore reaches
                    ' DisRightsFromTable with its interface id and function-rights string.
                    Do

                        If Not (IsDBNull(dr.GetValue(3))) Then
                            DisRightsFromTable(UgAcc, dr.GetValue(3), dr.GetValue(4))
                        End If
                    Loop While dr.Read()
                End If

                'reading acc reports rights

                dr = objclsAcc.fnReturnRecordset("select uh.UserName," _
                & " uh.userid ," _
                & " UserPwd ," _
                & " ud.InterfaceID , " _
                & " functionrights,uh.Designation,uh.firstname,uh.lastname,uh.active" _
                & " from " _
                & " users uh " _
                & " left outer join userrights ud on uh.userid=ud.userid and uh.companyid=ud.companyid and " _
                & " modulecode='AccR' where " _
                & " uh.userid=" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & " and uh.companyid=" & intCompanyid & "")
                ' This is the same user, read again for module 'AccR'. The header fields are
                ' simply overwritten with the same values, and the report rights go to ugAccRep.
                If dr.HasRows Then
                    txtUserName.Text = dr.GetValue(0)
                    intUserid = Val(dr.GetValue(1))
                    txtPassword.Text = objcryt.DeCrypt(Trim(dr.GetValue(2)), "<ENCRYPTION-KEY>" & UCase(txtUserName.Text))
                    txtConfirmPwd.Text = txtPassword.Text

                    txtDesignation.Text = dr.GetValue(5).ToString
                    txtFname.Text = dr.GetValue(6).ToString
                    txtLname.Text = dr.GetValue(7).ToString
                    If dr.GetValue(8) = True Then
                        chkActiveUser.Checked = True
                    Else
                        chkActiveUser.Checked = False

                    End If
                    Do
                        If Not (IsDBNull(dr.GetValue(3))) Then
                            ' Report rights carry only the interface id. The function-rights
                            ' column is not passed on.
                            DisReportsRights(ugAccRep, dr.GetValue(3))
                        End If
                    Loop While dr.Read()
                End If

                ' This runs after every 'AccR' row has been applied, so the box reflects the whole
                ' report grid.
                If CheckFullReportsRight(ugAccRep) = True Then
                    chkAccReports.Checked = True
                Else
                    chkAccReports.Checked = False
                End If


                'reading res rights
                dr = objclsRes.fnReturnRecordset("select uh.UserName," _
                & " uh.userid ," _
                & " UserPwd ," _
                & " ud.InterfaceID , " _
                & " functionrights,uh.Designation,uh.firstname,uh.lastname" _
                & " from " _
                & " userheader uh " _
                & " left outer join userrightsdetails ud on uh.userid=ud.userid and uh.companyid=ud.companyid and " _
                & " ud.modulecode='res' where " _
                & " uh.userid=" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & " and uh.companyid=" & intCompanyid & "")
                ' Reservation rights live in the reservation database under different table names
                ' (userheader, userrightsdetails). The header fields from this query replace those
                ' read above, and this query has no active column.
                If dr.HasRows Then
                    txtUserName.Text = dr.GetValue(0)
                    intUserid = Val(dr.GetValue(1))

                    txtPassword.Text = objcryt.DeCrypt(Trim(dr.GetValue(2)), "<ENCRYPTION-KEY>" & UCase(txtUserName.Text))
                    txtConfirmPwd.Text = txtPassword.Text

                    txtDesignation.Text = dr.GetValue(5).ToString
                    txtFname.Text = dr.GetValue(6).ToString
                    txtLname.Text = dr.GetValue(7).ToString
                    Do
                        If Not (IsDBNull(dr.GetValue(3))) Then
                            DisRightsFromTable(UgResRights, dr.GetValue(3), dr.GetValue(4))

                        End If
                    Loop While dr.Read()
                End If
                ' Module 'resR' holds the reservation report rights, read the same way as 'AccR'
                ' above.
                dr = objclsRes.fnReturnRecordset("select uh.UserName," _
                & " uh.userid ," _
                & " UserPwd ," _
                & " ud.InterfaceID , " _
                & " functionrights,uh.Designation ,uh.firstname,uh.lastname" _
                & " from " _
                & " userheader uh " _
                & " left outer join userrightsdetails ud on uh.userid=ud.userid and uh.companyid=ud.companyid and " _
                & " ud.modulecode = 'resR' where " _
                & " uh.userid=" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & " and uh.companyid=" & intCompanyid & "")
                If dr.HasRows Then
                    txtUserName.Text = dr.GetValue(0)
                    intUserid = Val(dr.GetValue(1))
                    txtPassword.Text = objcryt.DeCrypt(Trim(dr.GetValue(2)), "<ENCRYPTION-KEY>" & UCase(txtUserName.Text))
                    txtConfirmPwd.Text = txtPassword.Text

                    txtDesignation.Text = dr.GetValue(5).ToString
                    txtFname.Text = dr.GetValue(6).ToString
                    txtLname.Text = dr.GetValue(7).ToString
                    Do
                        If Not (IsDBNull(dr.GetValue(3))) Then
                            DisReportsRights(ugResReport, dr.GetValue(3))
                            ' Interface 1831 is the one stored under 'resR' that also drives the
                            ' function-rights grid. Its rights string is copied into UgResRights
                            ' as well as the report grid.
                            If dr.GetValue(3) = 1831 Then DisRightsFromTable(UgResRights, 1831, dr.GetValue(4))
                        End If
                    Loop While dr.Read()
                End If
                ' The four column-wide boxes are set only after both the 'res' and 'resR' rows
                ' have been applied, so interface 1831 from the report query is already counted.
                If CheckFullNewRights(UgResRights) = True Then
                    chkNew.Checked = True
                Else
                    chkNew.Checked = False
                End If

                If CheckFullEditRights(UgResRights) = True Then
                    chkEdit.Checked = True
                Else
                    chkEdit.Checked = False
                End If

                If CheckFullDeleteRights(UgResRights) = True Then
                    chkDelete.Checked = True
                Else
                    chkDelete.Checked = False
                End If

                If CheckFullPrintRights(UgResRights) = True Then
                    chkPrint.Checked = True
                Else
                    chkPrint.Checked = False
                End If

                If CheckFullReportsRight(ugResReport) = True Then
                    chkFullReservationReports.Checked = True
                Else
                    chkFullReservationReports.Checked = False
                End If

                'reading bgt rights
                dr = objclsAcc.fnReturnRecordset("select uh.UserName," _
                & " uh.userid ," _
                & " UserPwd ," _
                & " ud.InterfaceID , " _
                & " functionrights" _
                & " from " _
                & " users uh " _
                & " left outer join userrights ud on uh.userid=ud.userid and uh.companyid=ud.companyid and " _
                & " modulecode='bgt' where " _
                & " uh.userid=" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & " and uh.companyid=" & intCompanyid & "")
                ' The budget query selects only five columns. Designation and names keep the
                ' values from the earlier queries, and only UgBud is updated.
                If dr.HasRows Then
                    txtUserName.Text = dr.GetValue(0)
                    intUserid = Val(dr.GetValue(1))
                    txtPassword.Text = objcryt.DeCrypt(Trim(dr.GetValue(2)), "<ENCRYPTION-KEY>" & UCase(txtUserName.Text))
                    txtConfirmPwd.Text = txtPassword.Text
                    Do
                        If Not (IsDBNull(dr.GetValue(3))) Then
                            DisRightsFromTable(UgBud, dr.GetValue(3), dr.GetValue(4))

                        End If
                    Loop While dr.Read()
                End If

                'To read Override alert rights
                dr = objclsRes.fnReturnRecordset("select * from userrightsdetails where userid=" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & " and modulecode='res' and (InterfaceID= 1818 " _
                                                 & "    and companyid =" & intCompanyid & ")")
                If dr.HasRows Then



                    ' The condition is true when "C" appears anywhere in the rights string. InStr
                    ' returns its position, and any non-zero position counts as true. Example:
                    ' "NC" gives 2, so the box is checked.
                    If InStr(1, dr("functionrights"), "C") > 0 = True Or InStr(1, dr("functionrights"), "C") Then
                        ChkStopSalesAmend.Checked = True
                    Else
                        ChkStopSalesAmend.Checked = False
                    End If

                End If

                'Check full reservation rights

                dr = objclsRes.fnReturnRecordset("select * from userrightsdetails where userid=" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & " and modulecode='res' and (InterfaceID= 1818 or InterfaceID= 1509 or interfaceid=1508) and companyid =" & intCompanyid & "")
                If dr.HasRows = True Then
                    Dim strresright As String
                    strresright = dr("functionrights")

                    ' "V" anywhere in the string checks the rate-verify box, and "A" anywhere
                    ' checks the rate-amend box. Both boxes later feed the full-reservation-rights
                    ' decision.
                    If InStr(1, strresright, "V") > 0 Or InStr(1, strresright, "V") Then
                        Chkrateverify.Checked = True
                    Else
                        Chkrateverify.Checked = False
                    End If


                    If InStr(1, strresright, "A") > 0 Or InStr(1, strresright, "A") Then
                        Chkrateament.Checked = True
                    Else
                        Chkrateament.Checked = False
                    End If


                End If
                'End full reservation rights

                'to check the right to invalidate paid rates
                dr = objclsAcc.fnReturnRecordset("select * from userrights where userid=" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & " and modulecode='acc' and  InterfaceID= 3001 and companyid =" & intCompanyid & " ")
                If dr.HasRows Then

                    If InStr(1, dr("functionrights"), "R") > 0 Then
                        chkToinvNo.Checked = True
                    Else
                        chkToinvNo.Checked = False
                    End If

                End If

                'FOR SHOW ALERT FUNCTION
                strShowAlert = objclsRes.fnReturnField("select FunctionRights from userrightsdetails where companyid = " & intCompanyid & " and userid =" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & "  and Interfaceid = 1829")

                ' Each flag from here on uses the same mapping: an empty result or "N" clears the
                ' box, and "Y" checks it. Any other text leaves the box unchanged.
                If strShowAlert = "" Or strShowAlert = "N" Then
                    ChkShowAlert.Checked = False
                ElseIf strShowAlert = "Y" Then
                    ChkShowAlert.Checked = True
                End If



                'FOR SETTINGS FUNCTION
                strSettings = objclsRes.fnReturnField("select FunctionRights from userrightsdetails where companyid = " & intCompanyid & " and userid =" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & "  and Interfaceid = 1832")

                If strSettings = "" Or strSettings = "N" Then
                    chkSettings.Checked = False
                ElseIf strSettings = "Y" Then
                    chkSettings.Checked = True
                End If

                'FOR CUSTOMER STOP SALES FUNCTION
                strCustStopSales = objclsRes.fnReturnField("select FunctionRights from userrightsdetails where companyid = " & intCompanyid & " and userid =" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & "  and Interfaceid = 1833")

                If strCustStopSales = "" Or strCustStopSales = "N" Then
                    chkCustStopSales.Checked = False
                ElseIf strCustStopSales = "Y" Then
                    chkCustStopSales.Checked = True
                End If


                'Block reservation
                StrblockRes = objclsRes.fnReturnField("select FunctionRights from specialrights where companyid = " & intCompanyid & " and userid =" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & "  and Interfaceid = 1834")
                If StrblockRes = "" Or StrblockRes = "N" Then
                    chkBlockRes.Checked = False
                ElseIf StrblockRes = "Y" Then
                    chkBlockRes.Checked = True
                End If

                'BlockResort
                StrblockResort = objclsRes.fnReturnField("select FunctionRights from specialrights where companyid = " & intCompanyid & " and userid =" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & "  and Interfaceid = 1835")
                If StrblockResort = "" Or StrblockResort = "N" Then
                    chkBlockResort.Checked = False
                ElseIf StrblockResort = "Y" Then
                    chkBlockResort.Checked = True
                End If

                'Cheque Printing
                StrchequePrint = objclsRes.fnReturnField("select FunctionRights from specialrights where companyid = " & intCompanyid & " and userid =" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & "  and Interfaceid = 1836")
                If StrchequePrint = "" Or StrchequePrint = "N" Then
                    chkChequePrinting.Checked = False
                ElseIf StrchequePrint = "Y" Then
                    chkChequePrinting.Checked = True
                End If

                'Resprofit
                StrResprofit = objclsRes.fnReturnField("select FunctionRights from specialrights where companyid = " & intCompanyid & " and userid =" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & "  and Interfaceid = 1837")
                If StrResprofit = "" Or StrResprofit = "N" Then
                    chkResProfit.Checked = False
                ElseIf StrResprofit = "Y" Then
                    chkResProfit.Checked = True
                End If

                'ResEdit
                StrResEdit = objclsRes.fnReturnField("select FunctionRights from specialrights where companyid = " & intCompanyid & " and userid =" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & "  and Interfaceid = 1838")
                If StrResEdit = "" Or StrResEdit = "N" Then
                    chkEditRes.Checked = False
                ElseIf StrResEdit = "Y" Then
                    chkEditRes.Checked = True
                End If


                'processDate
                StrprocessDate = objclsRes.fnReturnField("select FunctionRights from specialrights where companyid = " & intCompanyid & " and userid =" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & "  and Interfaceid = 1839")
                If StrprocessDate = "" Or StrprocessDate = "N" Then
                    chkProcessDate.Checked = False
                ElseIf StrprocessDate = "Y" Then
                    chkProcessDate.Checked = True
                End If

                'Web Settings
                strWebSettings = objclsRes.fnReturnField("select FunctionRights from specialrights where companyid = " & intCompanyid & " and userid =" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & "  and Interfaceid = 1840")
                If strWebSettings = "" Or strWebSettings = "N" Then
                    chkWebSettings.Checked = False
                ElseIf strWebSettings = "Y" Then
                    chkWebSettings.Checked = True
                End If

                'AccTransactions
                StrAccTransaction = objclsRes.fnReturnField("select FunctionRights from specialrights where companyid = " & intCompanyid & " and userid =" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & "  and Interfaceid = 1841")
                If StrAccTransaction = "" Or StrAccTransaction = "N" Then
                    ChkAccountsTrans.Checked = False
                ElseIf StrAccTransaction = "Y" Then
                    ChkAccountsTrans.Checked = True
                End If
                'change ExRate
                strChangeExrate = objclsRes.fnReturnField("select FunctionRights from specialrights where companyid = " & intCompanyid & " and userid =" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & "  and Interfaceid = 1842")
                If strChangeExrate = "" Or strChangeExrate = "N" Then
                    chkChangeExRate.Checked = False
                ElseIf strChangeExrate = "Y" Then
                    chkChangeExRate.Checked = True
                End If
                'occupancy
                StrOccupancy = objclsRes.fnReturnField("select FunctionRights from specialrights where companyid = " & intCompanyid & " and userid =" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & "  and Interfaceid = 1843")
                If StrOccupancy = "" Or StrOccupancy = "N" Then
                    chkOccupancy.Checked = False
                ElseIf StrOccupancy = "Y" Then
                    chkOccupancy.Checked = True
                End If
                ' Interface 1844 follows the same empty/N/Y mapping as the flags above.
                strTools = objclsRes.fnReturnField("select FunctionRights from specialrights where companyid = " & intCompanyid & " and userid =" & Val(objMaster.ugMaster.Selected.Rows(0).Cells(0).Value) & "  and Interfaceid = 1844")
                If strTools = "" Or strTools = "N" Then
                    chkToolsandDoc.Checked = False
                ElseIf strTools = "Y" Then
                    chkToolsandDoc.Checked = True
                End If

            Else
                ' For a new user, the name box is enabled so a name can be typed. In Edit mode its
                ' state is not changed here.
                txtUserName.Enabled = True
            End If

            ' These checks run for new and existing users alike. For a new user they test the
            ' grids as filled, with no stored rights applied.
            If CheckFullRights(UgAcc) = True Then
                chkAccRights.Checked = True
            Else
                chkAccRights.Checked = False
            End If
            If CheckFullRights(UgBud) = True Then
                chkfullbudrights.Checked = True
            Else
                chkfullbudrights.Checked = False
            End If
            ' Full reservation rights need more than a complete UgResRights grid. The rate-verify,
            ' rate-amend and stop-sales-amend boxes must also all be checked. Example: a full grid
            ' with no "A" in the rights string leaves this box unchecked.
            If CheckFullRights(UgResRights) = True Then

                If Chkrateverify.Checked = True And Chkrateament.Checked = True And ChkStopSalesAmend.Checked = True Then

                    chkFullReservationRights.Checked = True
                Else

                    chkFullReservationRights.Checked = False
                End If
            Else

                chkFullReservationRights.Checked = False
            End If

            ' This is set after the grid is filled and the rights are shown, so this caption and
            ' visibility have the last word on column 4 of UgAcc.
            UgAcc.DisplayLayout.Bands(0).Columns(4).Hidden = False
            UgAcc.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Update Ledger"
            tabInterfaceRights.Tabs(0).Selected = True
            txtUserName.Focus()
        Catch ex As Exception
            ' The log call uses intUserid, which holds the last user id read if the failure came
            ' after a query. The form is then closed, so it never stays open half-filled.
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()

        End Try
    End Sub


End Class
