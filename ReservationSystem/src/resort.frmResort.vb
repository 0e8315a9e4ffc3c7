' Saves one resort from this form into two databases: the reservation database through
' objclscommRes and the accounts database through objclscommAcc. insertRecords first rejects a
' duplicate code or name. It then opens both connections and starts one transaction on each. Next
' it writes the resort row, three contact persons and the linked vendor row. It rebuilds the room
' categories, room types, meal plans and transfer types from the first three top-level nodes of
' TreDetails, and the day-use rates from UltraGridResortUse. strModeResort ("new" or "edit") and
' MasterID decide whether rows are inserted or replaced.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports FiesMessageBox

Partial Public Class frmResort
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs strModeResort set to "new" or "edit", with MasterID holding the resort being edited.
    ''' TreDetails must hold categories under node 0, meal plans under node 1 and transfer types
    ''' under node 2, each node's Name being an id. UltraGridViewOrder rows must line up by position
    ''' with the category nodes.
    ''' </summary>
    Private Sub insertRecords()
        Dim resortid As Integer
        Dim vendorid As Integer
        Dim intRoomCategoryId As Integer
        Dim intCategoryCount As Integer
        Dim blnActive As Boolean
        Dim intActive As Integer
        Dim X As Integer
        Dim m As Integer
        Dim intRoomTypeId As Integer
        Dim intRRCID As Integer
        Dim intRoomTypeCount As Integer
        Dim strCriteria As String
        Dim intHeaderNo As Integer
        Dim strPercent As Decimal
        Dim intValue As Integer
        Dim intNoofRooms As Integer
        Dim intPercentage As Integer
        Dim intValidatePax As Integer
        Dim intBlockResort As Integer
        Dim strAccomodation As String
        Dim strFacility As String
        Dim strAgentid As String
        Dim strSupplement As String
        Dim strTransfer As String
        Dim strHandling As String
        Dim strDiscount As String
        Dim intCancel As Integer
        Dim intHandlingcode As Integer
        Dim strCancel As Decimal
        Dim strTransferDisAcc As String
        Dim stSuppDisAcc As String
        Dim strfacDisAcc As String
        Dim strMiscDisAcc As String
        Try
            ' Excluding resortid = MasterID lets an edited resort keep its own code without
            ' matching itself. Doubling quotes keeps apostrophes in the text, so O'Hara is sent as
            ' O''Hara.
            sql = "select resortcode from resort where resortcode='" & txtCode.Text.Replace("'", "''") & "' And CompanyID = " & GintCompanyID & " and resortid<>" & MasterID & "   "
            dr = objclscommRes.fnReturnRecordset(sql)
            ' Any matching row ends the save with a message before any connection is opened or
            ' anything is written.
            If dr.HasRows = True Then
                FiesMsgBox.Show("Resort code already exists", GStrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Critical)
                Exit Sub
            End If

            sql = "select name from resort where name='" & txtName.Text.Replace("'", "''") & "' And CompanyID = " & GintCompanyID & " and resortid<>" & MasterID & " "
            dr = objclscommRes.fnReturnRecordset(sql)
            If dr.HasRows = True Then
                FiesMsgBox.Show("Resort name already exists", GStrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Critical)
                Exit Sub
            End If

        Catch ec As Exception
            ' Errors raised while checking for duplicates are only shown to the user; nothing has
            ' been written yet, so returning here leaves both databases untouched.
            MsgBox(ec.Message)
            Exit Sub
        End Try
        ' ConnectionState.Open has the value 1, so an already open connection is closed and
        ' reopened before BeginTransaction is called on it.
        Res = objclscommRes.ConString
        If Res.State = 1 Then
            Res.Close()
        End If
        Res.Open()

        ' The accounts connection is reset the same way, because the vendor row lives in a second
        ' database with its own transaction.
        Acc = objclscommAcc.ConString
        If Acc.State = 1 Then
            Acc.Close()
        End If
        Acc.Open()

        Try
        ' Two independent transactions, one per connection. Every Transaction* call below passes
        ' the matching pair, so each statement joins the transaction of its own database.
        Restrans = Res.BeginTransaction
        Acctrans = Acc.BeginTransaction

        ' Each id string holds either the selected value or the literal NULL. It is spliced into
        ' the SQL without quotes, so an empty choice stores a database NULL. The agent combo tests
        ' SelectedValue, while the account-head combos test SelectedIndex = -1.
        If Me.cboResAgent.SelectedValue = Nothing Then
            strAgentid = "NULL"
        Else
            strAgentid = CStr(Me.cboResAgent.SelectedValue)
        End If
        ' The checkboxes are written as 1 or 0.
        If Me.chkValidatePax.Checked = True Then
            intValidatePax = 1
        Else
            intValidatePax = 0
        End If

        If Me.chkBlockResort.Checked = True Then
            intBlockResort = 1
        Else
            intBlockResort = 0
        End If
        If Me.cboAccAcHead.SelectedIndex = -1 Then
            strAccomodation = "NULL"
        Else
            strAccomodation = CStr(Me.cboAccAcHead.SelectedValue)
        End If
        If Me.cboFacAcHead.SelectedIndex = -1 Then
            strFacility = "NULL"
        Else
            strFacility = CStr(Me.cboFacAcHead.SelectedValue)
        End If
        If Me.cboSupAcHead.SelectedIndex = -1 Then
            strSupplement = "NULL"
        Else
            strSupplement = CStr(Me.cboSupAcHead.SelectedValue)
        End If
        If Me.cboTransAcHead.SelectedIndex = -1 Then
            strTransfer = "NULL"
        Else
            strTransfer = CStr(Me.cboTransAcHead.SelectedValue)
        End If
        If Me.cboHandlingAcHead.SelectedIndex = -1 Then
            strHandling = "NULL"
        Else
            strHandling = CStr(Me.cboHandlingAcHead.SelectedValue)
        End If
        If Me.cboDisAcHead.SelectedIndex = -1 Then
            strDiscount = "NULL"
        Else
            strDiscount = CStr(Me.cboDisAcHead.SelectedValue)
        End If
        If Me.cboTransdisAcc.SelectedIndex = -1 Then
            strTransferDisAcc = "NULL"
        Else
            strTransferDisAcc = CStr(Me.cboTransdisAcc.SelectedValue)
        End If
        If Me.cboSuppdisAcc.SelectedIndex = -1 Then
            stSuppDisAcc = "NULL"
        Else
            stSuppDisAcc = CStr(Me.cboSuppdisAcc.SelectedValue)
        End If
        If Me.cboFacdisAcc.SelectedIndex = -1 Then
            strfacDisAcc = "NULL"
        Else
            strfacDisAcc = CStr(Me.cboFacdisAcc.SelectedValue)
        End If
        If Me.cboMiscdisAcc.SelectedIndex = -1 Then
            strMiscDisAcc = "NULL"
        Else
            strMiscDisAcc = CStr(Me.cboMiscdisAcc.SelectedValue)
        End If

        If strModeResort = "new" Then
            ' Both new keys are fetched through the open transactions, so the number lookups run
            ' inside the same units of work as the inserts that use them.
            resortid = objclscommRes.TransactionfnGetNextMaxNo("resort", "resortid", Restrans, Res, Nothing)
            vendorid = objclscommAcc.TransactionfnGetNextMaxNo("vendormaster", "vendorid", Acctrans, Acc, Nothing)
        End If

        If strModeResort = "edit" Then

            ' In edit mode the resort keeps its id, and the vendor id is looked up through the
            ' vendormaster row that points back to this resort.
            resortid = MasterID
            vendorid = objclscommAcc.TransactionfnReturnField("select vendorid from vendormaster where resortid=" & MasterID & " and companyid=" & GintCompanyID & "", Acctrans, Acc)

            ' The child rows in these five tables are deleted and then rebuilt below from the
            ' form. The resort and vendor rows themselves are updated, not deleted.
            objclscommRes.TransactionfnDeleteSelectedRecord("ResortRoomCategory", Restrans, Res, " resortid = " & MasterID & " And companyid = " & GintCompanyID & "")
            objclscommRes.TransactionfnDeleteSelectedRecord("resortroomtype", Restrans, Res, " resortid = " & MasterID & " And companyid = " & GintCompanyID & "")
            objclscommRes.TransactionfnDeleteSelectedRecord("resortmealplans", Restrans, Res, " resortid = " & MasterID & " And companyid = " & GintCompanyID & "")
            objclscommRes.TransactionfnDeleteSelectedRecord("resorttransferTypes", Restrans, Res, " resortid = " & MasterID & " And companyid = " & GintCompanyID & "")
            objclscommRes.TransactionfnDeleteSelectedRecord("resortdayuserate", Restrans, Res, " resortid = " & MasterID & " And companyid = " & GintCompanyID & "")
        End If

        If strModeResort = "new" Then


            ' RatesOnPerRoom and BillLastNumber are always written as NULL, while NoOfRooms and
            ' PreLastNumber are sent as quoted text from their boxes.
            sql = "insert into resort (CompanyID,ResortID,ResortCode,Name,Address1,Atoll,PhoneNo,FaxNo,EmailID,WebSite,ContactPerson,Comments,NoOfRooms,RatesOnPerRoom,Prefix,PreLastNumber,BillLastNumber,AgentID,ValidatePax,AccomodationAccid,FacilityAccid,SupplementAccid,TransferAccid,BlockResort,HandlingAccid,DiscountAccid,TransDiscountAccId,SuppDiscountAccId,FacDiscountAccId,MiscDiscountAccId)" & _
                  "values (" & GintCompanyID & "," & resortid & ",'" & txtCode.Text.Replace("'", "''") & "','" & txtName.Text.Replace("'", "''") & "','" & txtAddress1.Text.Replace("'", "''") & "','" & txtAtoll.Text.Replace("'", "''") & "','" & txtTelePhone.Text.Replace("'", "''") & "','" & txtFaxNo.Text.Replace("'", "''") & "','" & txtEmail.Text.Replace("'", "''") & "','" & txtWebSite.Text.Replace("'", "''") & "','" & txtContactPerson.Text.Replace("'", "''") & "','" & txtComments.Text.Replace("'", "''") & "','" & txtNoofRooms.Text.Replace("'", "''") & "',NULL,'" & txtPrefix.Text.Replace("'", "''") & "','" & txtNextNo.Text.Replace("'", "''") & "',NULL," & strAgentid & "," & intValidatePax & "," & strAccomodation & "," & strFacility & "," & strSupplement & "," & strTransfer & "," & intBlockResort & "," & strHandling & "," & strDiscount & "," & strTransferDisAcc & "," & stSuppDisAcc & "," & strfacDisAcc & "," & strMiscDisAcc & ")"
        End If

        If strModeResort = "edit" Then

            ' Sets the same columns as the insert, including the key columns rewritten with their
            ' current values, for the row matching company and resort.
            sql = "update resort set CompanyID=" & GintCompanyID & ",ResortID=" & resortid & ",ResortCode='" & txtCode.Text.Replace("'", "''") & "',Name='" & txtName.Text.Replace("'", "''") & "', Address1='" & txtAddress1.Text.Replace("'", "''") & "',Atoll='" & txtAtoll.Text.Replace("'", "''") & "',PhoneNo='" & txtTelePhone.Text.Replace("'", "''") & "',FaxNo='" & txtFaxNo.Text.Replace("'", "''") & "',EmailID='" & txtEmail.Text.Replace("'", "''") & "',WebSite='" & txtWebSite.Text.Replace("'", "''") & "',ContactPerson='" & txtContactPerson.Text.Replace("'", "''") & "',Comments='" & txtComments.Text.Replace("'", "''") & "',NoOfRooms='" & txtNoofRooms.Text.Replace("'", "''") & "',RatesOnPerRoom=NULL,Prefix='" & txtPrefix.Text.Replace("'", "''") & "',PreLastNumber='" & txtNextNo.Text.Replace("'", "''") & "',BillLastNumber=NULL,AgentID=" & strAgentid & ",ValidatePax=" & intValidatePax & ", AccomodationAccid  = " & strAccomodation & ",FacilityAccid = " & strFacility & ",SupplementAccid =" & strSupplement & ",TransferAccid =" & strTransfer & ", BlockResort=" & intBlockResort & ",HandlingAccid =" & strHandling & ",DiscountAccid = " & strDiscount & " ,TransDiscountAccId = " & strTransferDisAcc & ",SuppDiscountAccId=" & stSuppDisAcc & ",FacDiscountAccId=" & strfacDisAcc & ",MiscDiscountAccId=" & strMiscDisAcc & " where companyid=" & GintCompanyID & " and resortid=" & resortid & " "

        End If

        ' Runs whichever resort statement the mode branch built, on the reservation transaction.
        objclscommRes.TransactionfnInsertRecord(sql, Restrans, Res)
        ' Contact persons are replaced as a whole: after the delete, exactly three rows with
        ' personid 1, 2 and 3 are inserted on every save, even when their boxes are blank. Person
        ' 1 takes its name from txtContactPerson, the same box used for the resort's
        ' ContactPerson.
        sql = "delete from resortContactPerson where resortid=" & resortid & " and companyid=" & GintCompanyID & ""
        objclscommRes.TransactionfnInsertRecord(sql, Restrans, Res)
        sql = "insert into resortContactPerson (companyid,resortid,personid,name,email,mobile,designation) values (" & GintCompanyID & "," & resortid & ",1,'" & txtContactPerson.Text.Replace("'", "''") & "','" & txtCPersonemail1.Text.Replace("'", "''") & "','" & txtCpersonMob1.Text.Replace("'", "''") & "','" & txtCPersonDesig1.Text.Replace("'", "''") & "')"
        objclscommRes.TransactionfnInsertRecord(sql, Restrans, Res)
        sql = "insert into resortContactPerson (companyid,resortid,personid,name,email,mobile,designation) values (" & GintCompanyID & "," & resortid & ",2,'" & txtContactPerson2.Text.Replace("'", "''") & "','" & txtCPersonemail2.Text.Replace("'", "''") & "','" & txtCpersonMob2.Text.Replace("'", "''") & "','" & txtCPersonDesig2.Text.Replace("'", "''") & "')"
        objclscommRes.TransactionfnInsertRecord(sql, Restrans, Res)
        sql = "insert into resortContactPerson (companyid,resortid,personid,name,email,mobile,designation) values (" & GintCompanyID & "," & resortid & ",3,'" & txtContactPerson3.Text.Replace("'", "''") & "','" & txtCPersonemail3.Text.Replace("'", "''") & "','" & txtCpersonMob3.Text.Replace("'", "''") & "','" & txtCPersonDesig3.Text.Replace("'", "''") & "')"
        objclscommRes.TransactionfnInsertRecord(sql, Restrans, Res)

        If strModeResort = "new" Then
            ' The vendor row reuses the resort's name, address, phone, fax, email and code. It
            ' links back through resortid, and the currency is written as a quoted value.
            sql = "insert into vendormaster (vendorid,companyid,vendorname,address1,address2,contactname,phoneno,faxno,emailid,resortid,currencyid,vendorcode,agentid) values(" & vendorid & "," & GintCompanyID & ",'" & txtName.Text.Replace("'", "''") & "','" & txtAddress1.Text.Replace("'", "''") & "','" & txtAddress2.Text.Replace("'", "''") & "'," & "'" & txtContactPerson.Text.Replace("'", "''") & "','" & txtTelePhone.Text.Replace("'", "''") & "','" & txtFaxNo.Text.Replace("'", "''") & "','" & txtEmail.Text.Replace("'", "''") & "'," & "" & resortid & ",'" & cboCurrency.SelectedValue & "','" & txtCode.Text.Replace("'", "''") & "'," & strAgentid & ")"
        End If

        If strModeResort = "edit" Then

            sql = "update vendormaster set vendorid=" & vendorid & ",companyid=" & GintCompanyID & "," & "vendorname='" & txtName.Text.Replace("'", "''") & "',address1='" & txtAddress1.Text.Replace("'", "''") & "', " & "address2='" & txtAddress2.Text.Replace("'", "''") & "',contactname='" & txtContactPerson.Text.Replace("'", "''") & "'," & "phoneno='" & txtTelePhone.Text.Replace("'", "''") & "',faxno='" & txtFaxNo.Text.Replace("'", "''") & "',emailid='" & txtEmail.Text.Replace("'", "''") & "'," & "resortid=" & resortid & ",currencyid='" & cboCurrency.SelectedValue & "',vendorcode='" & txtCode.Text.Replace("'", "''") & "',agentid=" & strAgentid & " where companyid=" & GintCompanyID & " and resortid=" & resortid & " "

        End If

        ' This is the one statement sent on the accounts connection and transaction.
        objclscommAcc.TransactionfnInsertRecord(sql, Acctrans, Acc)

        ' intRRCID numbers ResortRoomCategory rows from 1 in tree order and is the RRCID the room
        ' types point to. For two categories with 3 and 2 types, RRCIDs are 1 and 2, and
        ' RRTIDs are 1,2,3 under RRCID 1 and 1,2 under RRCID 2.
        intRRCID = 1

        ' Each child of node 0 is a room category whose Name is its id. The grid row with the same
        ' index supplies that category's display order, active flag and room count.
        intCategoryCount = TreDetails.Nodes.Item(0).Nodes.Count

        If intCategoryCount > 0 Then
            For X = 0 To intCategoryCount - 1
                ' Resetting the counter makes room-type numbers start again at 1 under each
                ' category.
                intValue = 0
                intDorder = Me.UltraGridViewOrder.Rows(X).Cells(3).Text
                intRoomCategoryId = TreDetails.Nodes.Item(0).Nodes.Item(X).Name
                ' A DBNull active cell counts as inactive rather than failing the CBool
                ' conversion.
                If IsDBNull(Me.UltraGridViewOrder.Rows(X).Cells(4).Value) = True Then
                    blnActive = False
                Else
                    blnActive = CBool(Me.UltraGridViewOrder.Rows(X).Cells(4).Value)
                End If
                ' Val reads only the leading number, so "12 rooms" gives 12 and a blank or
                ' non-numeric cell gives 0.
                intNoofRooms = Val(Me.UltraGridViewOrder.Rows(X).Cells(5).Text)

                If blnActive = True Then
                    intActive = 1
                Else
                    intActive = 0
                End If

                sql = "insert into ResortRoomCategory (RRCID,resortid,roomcategoryid,Companyid,dorder,Active,NoOfRooms)values(" & intRRCID & "," & resortid & "," & intRoomCategoryId & "," & GintCompanyID & "," & intDorder & "," & intActive & "," & intNoofRooms & ")"
                objclscommRes.TransactionfnInsertRecord(sql, Restrans, Res)

                ' Room types sit under the first child of each category node, not directly under
                ' the category, so that extra level must exist for every category.
                intRoomTypeCount = TreDetails.Nodes.Item(0).Nodes.Item(X).Nodes.Item(0).Nodes.Count

                For m = 0 To intRoomTypeCount - 1
                    intValue = intValue + 1
                    intRoomTypeId = TreDetails.Nodes.Item(0).Nodes.Item(X).Nodes.Item(0).Nodes.Item(m).Name

                    sql = "insert into resortroomtype (RRTID,RRCID,roomtypeid,Companyid,resortid)values(" & intValue & "," & intRRCID & "," & intRoomTypeId & "," & GintCompanyID & "," & resortid & ")"
                    objclscommRes.TransactionfnInsertRecord(sql, Restrans, Res)

                Next
                intRRCID = intRRCID + 1
            Next
        End If

        ' Meal plans come from the children of node 1. The node Name is the meal id, converted
        ' into intValue and inserted once per child.
        intHeaderNo = TreDetails.Nodes.Item(1).Nodes.Count

        If intHeaderNo > 0 Then
            For X = 0 To intHeaderNo - 1
                intValue = TreDetails.Nodes.Item(1).Nodes.Item(X).Name
                sql = "insert into resortmealplans (resortid,mealid,companyid) values (" & resortid & "," & intValue & "," & GintCompanyID & ")"
                objclscommRes.TransactionfnInsertRecord(sql, Restrans, Res)
            Next
        End If

        ' Transfer types come from node 2 in the same way, one row per child node id.
        intHeaderNo = TreDetails.Nodes.Item(2).Nodes.Count

        If intHeaderNo > 0 Then
            For X = 0 To intHeaderNo - 1
                intValue = TreDetails.Nodes.Item(2).Nodes.Item(X).Name
                sql = "insert into resorttransferTypes (resortid,transfertypeid,companyid) values (" & resortid & "," & intValue & "," & GintCompanyID & ")"
                objclscommRes.TransactionfnInsertRecord(sql, Restrans, Res)
            Next
        End If
        Dim intDayuseId As Integer
        ' Rows are read by 1-based counter with X - 1 as the index. A blank cell 1 (criteria)
        ' skips the row by jumping to the label at the end of the loop.
        For X = 1 To UltraGridResortUse.Rows.Count

            If Me.UltraGridResortUse.Rows(X - 1).Cells(1).Text = "" Then
                GoTo NextloopHi
            End If
            ' Cell 7 holds the day-use id, which is kept as given rather than renumbered.
            intDayuseId = CInt(Me.UltraGridResortUse.Rows(X - 1).Cells(7).Value)
            strCriteria = Me.UltraGridResortUse.Rows(X - 1).Cells(1).Text
            ' Y gives 1; blank or N gives 0. The result is stored in the percentage column.
            If Me.UltraGridResortUse.Rows(X - 1).Cells(2).Text = "" Then
                intPercentage = 0
            ElseIf Me.UltraGridResortUse.Rows(X - 1).Cells(2).Text = "Y" Then
                intPercentage = 1
            ElseIf Me.UltraGridResortUse.Rows(X - 1).Cells(2).Text = "N" Then
                intPercentage = 0
            End If
            If Me.UltraGridResortUse.Rows(X - 1).Cells(3).Text = "" Then
                strPercent = 0
            Else
                ' Val reads a dot decimal whatever the culture, so "12.5" becomes 12.5 here.
                strPercent = Val(Me.UltraGridResortUse.Rows(X - 1).Cells(3).Text)
            End If
            ' The Y/N flag in cell 4 is saved to percentagebill, and the amount in cell 5 is saved
            ' to ratepercentbill.
            If Me.UltraGridResortUse.Rows(X - 1).Cells(4).Text = "" Then
                intCancel = 0
            ElseIf Me.UltraGridResortUse.Rows(X - 1).Cells(4).Text = "Y" Then
                intCancel = 1
            ElseIf Me.UltraGridResortUse.Rows(X - 1).Cells(4).Text = "N" Then
                intCancel = 0
            End If
            If Me.UltraGridResortUse.Rows(X - 1).Cells(5).Text = "" Then
                strCancel = 0
            Else
                strCancel = Val(Me.UltraGridResortUse.Rows(X - 1).Cells(5).Text)
            End If
            ' The Y/N flag in cell 6 is saved to the active column.
            If Me.UltraGridResortUse.Rows(X - 1).Cells(6).Text = "" Then
                intHandlingcode = 0
            ElseIf Me.UltraGridResortUse.Rows(X - 1).Cells(6).Text = "Y" Then
                intHandlingcode = 1
            ElseIf Me.UltraGridResortUse.Rows(X - 1).Cells(6).Text = "N" Then
                intHandlingcode = 0
            End If

            ' The decimals are formatted with the invariant culture, so 12.5 is written as 12.5
            ' and never as 12,5. Under a comma culture, 12,5 would split into two SQL values and
            ' shift every later column.
            sql = "insert into resortdayuserate(dayuseid,resortid,companyid,criteria,ratepercent,percentage,active,percentagebill,ratepercentbill)values(" & intDayuseId & "," & resortid & "," & GintCompanyID & ",'" & strCriteria.Replace("'", "''") & "'," & strPercent.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & intPercentage & "," & intHandlingcode & "," & intCancel & "," & strCancel.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
            objclscommRes.TransactionfnInsertRecord(sql, Restrans, Res)
NextloopHi:
        Next
        ' The reservation transaction commits before the accounts transaction.
        Restrans.Commit()
        Acctrans.Commit()
        Catch ex As Exception
            ' Each rollback sits in its own empty Try so that a failing rollback cannot replace
            ' the original exception. Throw then rethrows that exception with its stack intact,
            ' after both connections are closed.
            Try
                Restrans.Rollback()
            Catch
            End Try
            Try
                Acctrans.Rollback()
            Catch
            End Try
            Res.Close()
            Acc.Close()
            Throw
        End Try
        ' Runs only after both commits. A rethrown exception skips this cleanup, so the form stays
        ' open with the user's entries still in place.
        clearNodes()
        clearViewOrderGrid()
        cmdEditRT.Enabled = False
        intBtnFlag = 0
        blnFormClosing = True
        blnKeyPress = False
        Me.Close()
    End Sub
End Class
