' Creates or edits one tour operator, stores a matching customer row in the accounts database, and
' stores up to three contact-person rows. Load fills the lookup combos, and when Tag is
' "Editopretor" it copies the stored operator, customer and contact rows into the controls.
' Picking a country reloads the city list once BlnFirst is set. cmdOK_Click validates the input,
' checks for duplicate names and codes and checks the prefix numbering. It then writes through two
' connections, each in its own transaction, and refreshes the list on objfrmmanuOprator. keyprv
' marks that a key was pressed so FormClosing can offer to save, and blnOk tells FormClosing
' whether that save got through.
Imports CommonModule
Imports FiesMessageBox

Public Class frmTourOperatorDetails
    ''' <summary>
    ''' Baseline for the next reservation number, taken from txtNextNo on Activated. TestPrefix
    ''' resets it to 1 when no reservation uses the prefix and otherwise compares the entered next
    ''' number against it.
    ''' </summary>
    Dim intPreNo As Integer
    Dim strPrePrefix As String
    ''' <summary>
    ''' TOID that fnGetNextMaxNo hands out on each save. Only the new-operator path uses it, as the
    ''' operator key and as the toid of the customer and contact rows.
    ''' </summary>
    Dim MaxNo As Integer
    ''' <summary>
    ''' One reader shared by every query in the form. Each fnReturnRecordset call replaces it, so a
    ''' value must be read before the next query runs.
    ''' </summary>
    Dim dr As SqlClient.SqlDataReader
    ''' <summary>
    ''' TOID of the operator being edited. Nothing in this class assigns it; Load and the edit
    ''' branch of cmdOK_Click read it as the row to load and update.
    ''' </summary>
    Public id As Integer
    ''' <summary>
    ''' Keeps the country SelectedIndexChanged handler from loading cities while Load is still
    ''' filling the country combo. Load sets it to True right after that fill, so later country
    ''' selections reload cbocity.
    ''' </summary>
    Dim BlnFirst As Boolean
    Dim ds As DataSet
    ''' <summary>
    ''' Dirty flag: set by the form's KeyDown, cleared after Load and after a successful save.
    ''' FormClosing prompts to save only while it is True.
    ''' </summary>
    Dim keyprv As Boolean
    ''' <summary>
    ''' Outcome of the last cmdOK_Click. It is set False on entry and back to True only when the
    ''' save runs to its end, so any validation exit or error leaves it False.
    ''' </summary>
    Dim blnOk As Boolean
    Dim strRight As String
    ''' <summary>
    ''' Runs each time the form is activated. It resets focus and captures the shown next number
    ''' (for example "25" gives intPreNo 25) as the lower bound TestPrefix enforces.
    ''' </summary>
    Private Sub frmTourOperatorDetails_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            txtcode.Focus()
            intPreNo = Val(txtNextNo.Text)
            strPrePrefix = Trim(txtPrefix.TextAlign)
        Catch ex As Exception
            ' Any error here is logged with the form's Tag, shown to the user, and the form is
            ' closed.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub frmTourOperatorDetails_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Save prompt on close. Cancel keeps the form open. Yes runs the full save and keeps the form
    ''' open if blnOk comes back False. No closes without saving.
    ''' </summary>
    Private Sub frmTourOperatorDetails_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If keyprv = True Then
            Dim dlg As DialogResult = FiesMsgBox.Show("Do you want to save the changes ?", GStrMsgBoxCaption, FiesMsgBox.CYButtons.YesNoCancel, FiesMsgBox.CYIcon.Question)
            If dlg = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                ' Re-enables OK so the user can still save after backing out of the close.
                cmdOK.Enabled = True
            End If
            If dlg = Windows.Forms.DialogResult.Yes Then
                ' The save runs synchronously inside the closing event, so blnOk is already final
                ' when it is checked on the next line.
                cmdOK_Click(cmdOK, New System.EventArgs)
                If Not blnOk Then
                    e.Cancel = True
                End If

            End If
        End If
    End Sub

    Private Sub frmTourOperatorDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Any key counts as a change, including Escape itself, so closing with Escape while this
        ' handler runs will raise the save prompt.
        keyprv = True
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub frmTourOperatorDetails_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Keys.Escape has the value 27, the same as the character code of Esc, so this catches
        ' Escape arriving as a character.
        If Asc(e.KeyChar) = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Order matters: rights are read first, then the form is cleared and the combos filled. Only
    ''' then can the edit branch select values in them.
    ''' </summary>
    Private Sub frmTourOperatorDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            blnOk = True
            ' Rights flag for interface 1833. "" or "N" disables the stop-sales box and "Y"
            ' enables it; any other value leaves the designer setting.
            strRight = objclscommRes.fnReturnField("select FunctionRights from Userrightsdetails where userid=" & intUserID & " and interfaceid=1833 and companyID =" & intCompanyID & " ")
            If strRight = "" Or strRight = "N" Then
                chkStopSales.Enabled = False
            Else
                If strRight = "Y" Then
                    chkStopSales.Enabled = True
                End If
            End If

            Clear()

            cboCurrency.Enabled = True
            cbocity.DataSource = ds
            objclscommAcc.PopulateCombo(cboCurrency, "currencyMaster", "currencyName", "currencyID", "CompanyID =" & intCompanyID & " order by currencyName")
            ' With BlnFirst False, filling the country combo does not trigger a city query.
            ' Setting it True afterwards lets the edit branch's country selection below load that
            ' country's cities.
            BlnFirst = False
            objclscommRes.PopulateCombo(cbocountry, "Country", "CountryName", "CountryID", "CompanyId =" & intCompanyID & " order by CountryName")
            BlnFirst = True
            objclscommRes.PopulateCombo(cbosalesPerson, "salespersondetails", "SalespersonName", "SalespersonID", "CompanyId =" & intCompanyID & " order by SalespersonName")

            ' Any other Tag leaves the cleared controls for a new entry.
            If Me.Tag = "Editopretor" Then
                ' The operator row is read field by field straight from the reader, which assumes
                ' the reader is already positioned on that row.
                dr = objclscommRes.fnReturnRecordset("select *  from TourOperator where TOID=" & id & " And CompanyID =" & intCompanyID)
                txtcode.Text = dr("TOCode")
                txtHR.Text = dr("HandlingRate")
                txtname.Text = dr("TOName")
                txtaddress.Text = dr("Address")
                ' A null sales person leaves the combo with no selection; otherwise the stored id
                ' is selected through Val.
                If IsDBNull(dr("salespersonid")) Then
                    cbosalesPerson.SelectedIndex = -1
                Else
                    cbosalesPerson.SelectedValue = CInt(Val(dr("salespersonid")))
                End If

                ' The city id is kept aside because cbocity only holds this country's cities after
                ' the country selection below repopulates it. A null CityID becomes "" and then 0,
                ' which skips the selection.
                Dim intCity As Integer = Val(dr("CityID").ToString)

                ' Cleared here because the credit limit comes from the accounts customer row
                ' further down, not from TourOperator.
                txtCredit.Text = ""
                txtemail.Text = dr("EmailId")
                txtphoneno.Text = dr("PhoneNo")
                txtfaxno.Text = dr("FaxNo")
                txtcontactperson.Text = dr("ContactPerson")
                txtJobTitle.Text = dr("JobTitle")
                txtPrefix.Text = dr("Prefix")
                txtNextNo.Text = Val(dr("PreLastNumber"))
                txtLastInvNum.Text = Val(dr("invlastNumber"))
                chkStopSales.Checked = dr("StopSales")
                If IsDBNull(dr("countryid")) Then
                    cbocountry.SelectedIndex = -1
                Else
                    ' Selecting the country fires the change handler, which reloads cbocity. That
                    ' is why the city is selected only after this step.
                    cbocountry.SelectedValue = CInt(Val(dr("countryid")))
                End If
                If intCity <> 0 Then
                    cbocity.SelectedValue = intCity
                End If
                ' If any reservation already refers to this operator, the currency is locked so it
                ' cannot be changed.
                dr = objclscommRes.fnReturnRecordset("select *  from reservationheader where   TOID=" & id & " And CompanyID =" & intCompanyID)
                If dr.HasRows = True Then

                    cboCurrency.Enabled = False

                End If

                ' The linked customer row in the accounts database is found by TOID.
                dr = objclscommAcc.fnReturnRecordset("select *  from customermaster  where TOID=" & id & " And CompanyID =" & intCompanyID)
                ' Any failure reading the credit limit is ignored, for example when there is no
                ' customer row, and txtCredit stays empty.
                Try
                    txtCredit.Text = dr("creditlimit").ToString
                Catch ex As Exception

                End Try
                ' When a customer row exists, its city, currency and contact name replace the
                ' values taken from TourOperator.
                If dr.HasRows = True Then
                    cbocity.SelectedValue = CInt(Val(dr("city").ToString))
                    cboCurrency.SelectedValue = CInt(Val(dr("currencyid").ToString))
                    txtcontactperson.Text = dr("Contactname")

                End If

                ' Contact rows are keyed by personid: 1 fills the main contact fields (overwriting
                ' txtcontactperson again), 2 and 3 fill the second and third slots, and any other
                ' id is ignored.
                dr = objclscommRes.fnReturnRecordset("select * from TOContactPerson where TOID=" & id & " and companyid=" & GintCompanyID & "")
                If dr.HasRows Then
                    ' A Do...Loop While processes the current row before the first Read, so it
                    ' relies on the reader already sitting on the first row, as the direct reads
                    ' above do.
                    Do
                        Select Case dr("personid")
                            Case 1
                                txtcontactperson.Text = dr("name")
                                txtCPersonemail1.Text = dr("email")
                                txtCpersonMob1.Text = dr("mobile")
                                txtCPersonDesig1.Text = dr("designation")

                            Case 2
                                txtContactPerson2.Text = dr("name")
                                txtCPersonemail2.Text = dr("email")
                                txtCpersonMob2.Text = dr("mobile")
                                txtCPersonDesig2.Text = dr("designation")

                            Case 3
                                txtContactPerson3.Text = dr("name")
                                txtCPersonemail3.Text = dr("email")
                                txtCpersonMob3.Text = dr("mobile")
                                txtCPersonDesig3.Text = dr("designation")

                        End Select

                    Loop While dr.Read
                End If

            End If
            ' Filling the controls may have raised key or change activity, so the dirty flag is
            ' reset and a freshly loaded form closes without a prompt.
            keyprv = False
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Empties the operator's text fields and deselects the combos. The second and third contact
    ''' slots, the contact email, mobile and designation fields, and chkStopSales keep their values.
    ''' </summary>
    Private Sub Clear()
        txtcode.Text = ""
        txtHR.Text = ""
        txtname.Text = ""
        txtaddress.Text = ""
        ' Only the city text is cleared; the city list loaded for the last country stays in
        ' cbocity.
        cbocity.Text = ""
        txtCredit.Text = ""
        txtemail.Text = ""
        txtphoneno.Text = ""
        txtfaxno.Text = ""
        txtcontactperson.Text = ""
        txtJobTitle.Text = ""
        txtPrefix.Text = ""
        txtNextNo.Text = ""
        txtLastInvNum.Text = ""
        ' Under Mono the first -1 on a data-bound combo lands on its first item; the second empties it.
        cbocountry.SelectedIndex = -1
        cbocountry.SelectedIndex = -1
        cboCurrency.SelectedIndex = -1
        cboCurrency.SelectedIndex = -1
        cbosalesPerson.SelectedIndex = -1
        cbosalesPerson.SelectedIndex = -1
        txtcode.Focus()
    End Sub


    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            ' Cleared first so that every early Exit Sub below reports a failed save to
            ' FormClosing.
            blnOk = False
            ' The save attempt is logged before validation, so attempts rejected by the checks
            ' below are logged too.
            objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, ClsCommonDB.Activity.Saved, Me, "None", "None")

            ' Required fields are checked in order: code, name, country, currency. The first empty
            ' one shows its message, takes focus and stops the save.
            If MandatoryFldAvailable(txtcode, "T/O Code") = False Then
                Exit Sub
            End If
            If MandatoryFldAvailable(txtname, "T/O Name") = False Then
                Exit Sub
            End If
            If MandatoryFldAvailable(cbocountry, "Country") = False Then
                Exit Sub
            End If
            If MandatoryFldAvailable(cboCurrency, "Currency") = False Then
                Exit Sub
            End If

            ' These strings are pasted into the SQL as they are. "null" gives a SQL NULL and a
            ' selection gives its numeric id, for example CountryID 4 gives "4". Text that matches
            ' no list item is rejected.
            Dim strCountry As String = "null"

            If cbocountry.SelectedIndex > -1 Then
                ' Country and currency already passed the mandatory check, so their text is
                ' non-empty. They reach SQL either as an id or not at all; only the city can be
                ' written as null.
                strCountry = Val(cbocountry.SelectedValue)
            Else
                If Len(cbocountry.Text) > 0 Then
                    FiesMsgBox.Show("Select Country ", GStrMsgBoxCaption, FiesMsgBox.CYButtons.OKOnly, FiesMsgBox.CYIcon.Error_Renamed)
                    cbocountry.Focus()
                    Exit Sub
                End If
            End If
            Dim strCity As String = "null"
            If cbocity.SelectedIndex > -1 Then
                strCity = Val(cbocity.SelectedValue)
            Else
                If Len(cbocity.Text) > 0 Then
                    FiesMsgBox.Show("Select City ", GStrMsgBoxCaption, FiesMsgBox.CYButtons.OKOnly, FiesMsgBox.CYIcon.Error_Renamed)
                    cbocity.Focus()
                    Exit Sub
                End If
            End If
            Dim strcurrency As String = "null"
            If cboCurrency.SelectedIndex > -1 Then
                strcurrency = Val(cboCurrency.SelectedValue)
            Else
                If Len(cboCurrency.Text) > 0 Then
                    FiesMsgBox.Show("Select Currency ", GStrMsgBoxCaption, FiesMsgBox.CYButtons.OKOnly, FiesMsgBox.CYIcon.Error_Renamed)
                    cboCurrency.Focus()
                    Exit Sub
                End If
            End If
            ' In VB a string compared with Nothing is compared with "", so a contact name of only
            ' spaces is treated as missing.
            If Trim(txtcontactperson.Text) = Nothing Then
                FiesMsgBox.Show(" Enter the Contact Person details for this T/O ", GStrMsgBoxCaption, FiesMsgBox.CYButtons.OKOnly, FiesMsgBox.CYIcon.Error_Renamed)
                txtcontactperson.Enabled = True
                txtcontactperson.Focus()
                Exit Sub
            End If

            ' The email is optional and is checked against EmailAddressCheck only when something
            ' was typed.
            If txtemail.Text <> "" Then
                If EmailAddressCheck(txtemail.Text) = False Then
                    FiesMsgBox.Show("Enter a valid E-mail Id", GStrMsgBoxCaption, FiesMsgBox.CYButtons.OKOnly, FiesMsgBox.CYIcon.Error_Renamed)
                    txtemail.Focus()
                    Exit Sub
                End If
            End If


            If TestPrefix() = False Then
                Exit Sub
            End If

            ' The next TOID is fetched on both paths but used only when inserting a new operator.
            MaxNo = objclscommRes.fnGetNextMaxNo("TourOperator", "TOID", " CompanyID =" & intCompanyID)
            Dim intSelCity As Integer
            Dim strLocation As String

            intSelCity = cbocity.SelectedValue

            ' The selected sales person id, or "null", goes into the salespersonID column.
            If cbosalesPerson.SelectedIndex > -1 Then
                strLocation = cbosalesPerson.SelectedValue
            Else
                strLocation = "null"
            End If

            ' The checkbox becomes 1 or 0 for the StopSales column.
            Dim intStopSales As Integer
            If chkStopSales.Checked = True Then
                intStopSales = 1
            Else
                intStopSales = 0
            End If

            If Me.Tag = "newopretor" Then
                ' Name and code are checked separately within the company, with single quotes
                ' doubled, so each clash gets its own message.
                dr = objclscommRes.fnReturnRecordset("Select *  from TourOperator  where  companyid =" & intCompanyID & " and  ToName='" & txtname.Text.Replace("'", "''") & "' ")
                If dr.HasRows Then
                    FiesMsgBox.Show("TO Description already exists", GStrMsgBoxCaption, FiesMsgBox.CYButtons.OKOnly, FiesMsgBox.CYIcon.Error_Renamed)
                    txtname.Focus()
                    Exit Sub
                End If
                dr = objclscommRes.fnReturnRecordset("Select *  from TourOperator  where  companyid =" & intCompanyID & " and  ToCode = '" & txtcode.Text.Replace("'", "''") & "'")
                If dr.HasRows Then
                    FiesMsgBox.Show("TO Code already exists", GStrMsgBoxCaption, FiesMsgBox.CYButtons.OKOnly, FiesMsgBox.CYIcon.Error_Renamed)
                    txtcode.Focus()
                    Exit Sub
                End If

                ' TourOperator and its contacts go on the reservation connection, the customer on the
                ' accounts one, each in its own transaction; a failed write rolls both back.
                Dim Res As SqlClient.SqlConnection = objclscommRes.ConString
                ' Each shared connection is closed if open and reopened, so its transaction starts
                ' on a fresh open.
                If Res.State = ConnectionState.Open Then Res.Close()
                Res.Open()
                Dim Acc As SqlClient.SqlConnection = objclscommAcc.ConString
                If Acc.State = ConnectionState.Open Then Acc.Close()
                Acc.Open()
                Dim Restrans As SqlClient.SqlTransaction = Res.BeginTransaction
                Dim Acctrans As SqlClient.SqlTransaction = Acc.BeginTransaction
                Try
                ' Numbers go through Val, so empty or non-numeric text becomes 0. Credit is
                ' rounded to two places, for example "1234.567" becomes 1234.57.
                objclscommRes.TransactionfnInsertRecord("Insert into  TourOperator(CompanyID,TOID,TOCode,TOName,Address,countryid,CityID,PhoneNo,EmailId,FaxNo,ContactPerson,JobTitle,HandlingRate,Prefix,prelastnumber,invlastNumber,StopSales,CreditLimit,salespersonID) values( " & intCompanyID & "," & MaxNo & ",'" & Trim(txtcode.Text).Replace("'", "''") & "','" & Trim(txtname.Text).Replace("'", "''") & "' , '" & Trim(txtaddress.Text).Replace("'", "''") & "'," & strCountry & "," & strCity & ",'" & txtphoneno.Text.Replace("'", "''") & "', '" & txtemail.Text.Replace("'", "''") & "', '" & txtfaxno.Text.Replace("'", "''") & "','" & txtcontactperson.Text.Replace("'", "''") & "','" & txtJobTitle.Text.Replace("'", "''") & "' , " & Val(txtHR.Text) & " ,'" & txtPrefix.Text.Replace("'", "''") & "', " & Val(txtNextNo.Text) & ", " & Val(txtLastInvNum.Text) & "," & intStopSales & "," & Math.Round(Val(txtCredit.Text), 2) & ", " & strLocation & " )", Restrans, Res)

                Dim intCustId As Integer
                ' The customer id is taken inside the accounts transaction on the same connection.
                intCustId = objclscommAcc.TransactionfnGetNextMaxNo("customermaster", "customerid", Acctrans, Acc, " companyid =" & intCompanyID)

                Dim strsql As String

                ' The customer row carries MaxNo as toid, which is the link Load and the edit path
                ' use to find it, and uses the operator code as customercode.
                strsql = "Insert into  customermaster(customerid,toid,customername,companyid,address1,countryid,city,currencyid,Contactname,phoneno,faxno,emailid,creditlimit,customercode) values( " & intCustId & "," & MaxNo & ",'" & Trim(txtname.Text).Replace("'", "''") & "'," & intCompanyID & ",'" & Trim(txtaddress.Text).Replace("'", "''") & "'," & strCountry & ", " & strCity & ", " & strcurrency & ", '" & txtcontactperson.Text.Replace("'", "''") & "', '" & txtphoneno.Text.Replace("'", "''") & "','" & txtfaxno.Text.Replace("'", "''") & "','" & txtemail.Text.Replace("'", "''") & "'," & Math.Round(Val(txtCredit.Text), 2) & ",'" & Trim(txtcode.Text).Replace("'", "''") & "')"

                objclscommAcc.TransactionfnInsertRecord(strsql, Acctrans, Acc)

                ' All three contact rows are inserted with personid 1 to 3, even when a slot is
                ' blank. Slot 1 takes its name from the main contact person field.
                objclscommRes.TransactionfnInsertRecord("insert into TOContactPerson (companyid,TOid,personid,name,email,mobile,designation) values (" & GintCompanyID & "," & MaxNo & ",1,'" & txtcontactperson.Text.Replace("'", "''") & "','" & txtCPersonemail1.Text.Replace("'", "''") & "','" & txtCpersonMob1.Text.Replace("'", "''") & "','" & txtCPersonDesig1.Text.Replace("'", "''") & "')", Restrans, Res)

                objclscommRes.TransactionfnInsertRecord("insert into TOContactPerson (companyid,TOid,personid,name,email,mobile,designation) values (" & GintCompanyID & "," & MaxNo & ",2,'" & txtContactPerson2.Text.Replace("'", "''") & "','" & txtCPersonemail2.Text.Replace("'", "''") & "','" & txtCpersonMob2.Text.Replace("'", "''") & "','" & txtCPersonDesig2.Text.Replace("'", "''") & "')", Restrans, Res)

                objclscommRes.TransactionfnInsertRecord("insert into TOContactPerson (companyid,TOid,personid,name,email,mobile,designation) values (" & GintCompanyID & "," & MaxNo & ",3,'" & txtContactPerson3.Text.Replace("'", "''") & "','" & txtCPersonemail3.Text.Replace("'", "''") & "','" & txtCpersonMob3.Text.Replace("'", "''") & "','" & txtCPersonDesig3.Text.Replace("'", "''") & "')", Restrans, Res)
                ' The reservation side commits before the accounts side.
                Restrans.Commit()
                Acctrans.Commit()
                Catch
                    Restrans.Rollback()
                    Acctrans.Rollback()
                    Throw
                End Try

            Else
                If Me.Tag = "Editopretor" Then
                    ' One query catches a code or a name clash with any other operator in the
                    ' company; the operator's own TOID is excluded so unchanged values pass.
                    dr = objclscommRes.fnReturnRecordset("Select *  from TourOperator  where  companyid =" & intCompanyID & " and ( ToCode = '" & txtcode.Text.Replace("'", "''") & "' or ToName='" & txtname.Text.Replace("'", "''") & "' )  and TOID <>" & id & " ")
                    If dr.HasRows = False Then
                        ' The same two transactions as for a new operator.
                        Dim Res As SqlClient.SqlConnection = objclscommRes.ConString
                        If Res.State = ConnectionState.Open Then Res.Close()
                        Res.Open()
                        Dim Acc As SqlClient.SqlConnection = objclscommAcc.ConString
                        If Acc.State = ConnectionState.Open Then Acc.Close()
                        Acc.Open()
                        Dim Restrans As SqlClient.SqlTransaction = Res.BeginTransaction
                        Dim Acctrans As SqlClient.SqlTransaction = Acc.BeginTransaction
                        Try
                        objclscommRes.TransactionfnUpdateSelectedRecord("Update TourOperator set TOCode= '" & Trim(txtcode.Text).Replace("'", "''") & "', TOName='" & Trim(txtname.Text).Replace("'", "''") & "' ,  Address='" & Trim(txtaddress.Text).Replace("'", "''") & "' ,countryid=" & strCountry & " ,  CityID=" & strCity & " ,  PhoneNo='" & txtphoneno.Text.Replace("'", "''") & "', EmailId ='" & txtemail.Text.Replace("'", "''") & "', FaxNo='" & txtfaxno.Text.Replace("'", "''") & "' , ContactPerson ='" & txtcontactperson.Text.Replace("'", "''") & "',JobTitle= '" & txtJobTitle.Text.Replace("'", "''") & "' , HandlingRate = " & Val(txtHR.Text) & " ,Prefix='" & txtPrefix.Text.Replace("'", "''") & "',prelastnumber=" & Val(txtNextNo.Text) & ",invlastNumber=" & Val(txtLastInvNum.Text) & " ,StopSales =" & intStopSales & "  , CreditLimit= " & Math.Round(Val(txtCredit.Text), 2) & ",salespersonID= " & strLocation & " where TOID=" & id & " And CompanyID =" & intCompanyID, Restrans, Res)


                        ' The customer row is matched by toid, the link set when the operator was
                        ' created.
                        objclscommAcc.TransactionfnUpdateSelectedRecord("Update customermaster set  customername='" & Trim(txtname.Text).Replace("'", "''") & "',customercode= '" & Trim(txtcode.Text).Replace("'", "''") & "',address1='" & Trim(txtaddress.Text).Replace("'", "''") & "',countryid=" & strCountry & " ,city=" & strCity & " ,currencyid= " & strcurrency & ",Contactname= '" & txtcontactperson.Text.Replace("'", "''") & "' ,phoneno= '" & txtphoneno.Text.Replace("'", "''") & "' ,faxno='" & txtfaxno.Text.Replace("'", "''") & "' ,emailid ='" & txtemail.Text.Replace("'", "''") & "' ,creditlimit =" & Math.Round(Val(txtCredit.Text), 2) & "  where toid = " & id & " And companyid = " & intCompanyID, Acctrans, Acc)

                        ' Contacts are replaced rather than updated: the operator's contact rows
                        ' are deleted, then the three slots are inserted again with personid 1 to
                        ' 3.
                        objclscommRes.TransactionfnDeleteSelectedRecord("TOContactPerson", Restrans, Res, "toid = " & id & " And companyid = " & GintCompanyID & "")

                        objclscommRes.TransactionfnInsertRecord("insert into TOContactPerson (companyid,TOid,personid,name,email,mobile,designation) values (" & GintCompanyID & "," & id & ",1,'" & txtcontactperson.Text.Replace("'", "''") & "','" & txtCPersonemail1.Text.Replace("'", "''") & "','" & txtCpersonMob1.Text.Replace("'", "''") & "','" & txtCPersonDesig1.Text.Replace("'", "''") & "')", Restrans, Res)

                        objclscommRes.TransactionfnInsertRecord("insert into TOContactPerson (companyid,TOid,personid,name,email,mobile,designation) values (" & GintCompanyID & "," & id & ",2,'" & txtContactPerson2.Text.Replace("'", "''") & "','" & txtCPersonemail2.Text.Replace("'", "''") & "','" & txtCpersonMob2.Text.Replace("'", "''") & "','" & txtCPersonDesig2.Text.Replace("'", "''") & "')", Restrans, Res)

                        objclscommRes.TransactionfnInsertRecord("insert into TOContactPerson (companyid,TOid,personid,name,email,mobile,designation) values (" & GintCompanyID & "," & id & ",3,'" & txtContactPerson3.Text.Replace("'", "''") & "','" & txtCPersonemail3.Text.Replace("'", "''") & "','" & txtCpersonMob3.Text.Replace("'", "''") & "','" & txtCPersonDesig3.Text.Replace("'", "''") & "')", Restrans, Res)
                        Restrans.Commit()
                        Acctrans.Commit()
                        Catch
                            Restrans.Rollback()
                            Acctrans.Rollback()
                            Throw
                        End Try

                        ' The flag is reset before closing so FormClosing does not ask again.
                        ' Execution then continues to the grid refresh below.
                        keyprv = False
                        Me.Close()
                    Else
                        FiesMsgBox.Show("Code or Description Already Exists", GStrMsgBoxCaption, FiesMsgBox.CYButtons.OKOnly, FiesMsgBox.CYIcon.Error_Renamed)
                        txtcode.Focus()
                        Exit Sub
                    End If
                End If
            End If
            ' Both paths end here: the operator list is refreshed and the form cleared. A
            ' new-operator save leaves the form open for the next entry.
            objfrmmanuOprator.GridFill()
            Clear()
            ' Reached only when every step above succeeded, which lets FormClosing allow the close
            ' after a Yes.
            blnOk = True
            keyprv = False
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Looks for reservations in this company whose toreqno starts with the trimmed, upper-cased
    ''' prefix. An empty prefix makes the pattern just "%", which matches them all. With no match
    ''' the bound drops to 1 and the check is skipped.
    ''' </summary>
    Public Function TestPrefix() As Boolean
        dr = objclscommRes.fnReturnRecordset("select * from reservationheader where companyid = " & intCompanyID & " and toreqno like '" & Trim(UCase(txtPrefix.Text)).Replace("'", "''") & "%'")
        If dr.HasRows = True Then
        Else
            intPreNo = 1
        End If
        TestPrefix = True

            ' Example: reservations exist, intPreNo is 25 and the user enters 20. The message is
            ' shown, the box is reset to 25 and False stops the save. Entering 25 or more passes.
            If intPreNo > 1 Then
                If Val(txtNextNo.Text) < intPreNo Then
                    FiesMsgBox.Show("Sorry. The Next no. must be greater than " & intPreNo, GStrMsgBoxCaption, FiesMsgBox.CYButtons.OKOnly, FiesMsgBox.CYIcon.Error_Renamed)
                    txtNextNo.Text = intPreNo
                    TestPrefix = False
                End If
            End If
    End Function

    ''' <summary>
    ''' Returns True only when the control has non-blank text. Combos get a "Select" message and
    ''' other controls an "Enter" message. Blank-looking text is cleared to "" before focus moves
    ''' back.
    ''' </summary>
    Public Function MandatoryFldAvailable(ByVal cntrl As Control, ByVal Message As String) As Boolean
        MandatoryFldAvailable = False
        If TypeOf cntrl Is ComboBox Then
            If Trim(cntrl.Text) = "" Then
                FiesMsgBox.Show("Select " & Message, GStrMsgBoxCaption, FiesMsgBox.CYButtons.OKOnly, FiesMsgBox.CYIcon.Error_Renamed)
                cntrl.Text = ""
                cntrl.Focus()
                Exit Function
            End If
        Else
            If Trim(cntrl.Text) = "" Then
                FiesMsgBox.Show("Enter " & Message, GStrMsgBoxCaption, FiesMsgBox.CYButtons.OKOnly, FiesMsgBox.CYIcon.Error_Renamed)
                cntrl.Text = ""
                cntrl.Focus()
                Exit Function
            End If
        End If
        MandatoryFldAvailable = True
    End Function

    ''' <summary>
    ''' Only records the cancel in the activity log; nothing in this handler closes the form.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, ClsCommonDB.Activity.Cancel, Me, "None", "None")
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    Private Sub cbocountry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub cbocountry_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    Private Sub cbocountry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Enter on an empty code keeps the focus here; with text, SendKeys sends Tab to move to the
    ''' next control. The name, contact, currency and country boxes use the same pattern.
    ''' </summary>
    Private Sub txtcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtcode.Text = "" Then
                txtcode.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub

    Private Sub txtcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcode.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub

    Private Sub txtHR_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHR.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        ' The handling rate takes numeric keys only, and Enter moves on.
        objclscommGen.IsDataNumeric(e)
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub chkPercentage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkPercentage.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub txtname_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtname.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtname.Text = "" Then
                txtname.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub

    Private Sub txtname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtname.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub

    ''' <summary>
    ''' Enter moves on only when the address is empty. With text present, Enter is left to the text
    ''' box.
    ''' </summary>
    Private Sub txtaddress_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtaddress.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtaddress.Text = "" Then
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub

    Private Sub txtaddress_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub

    ''' <summary>
    ''' Enter always leaves the city combo, because the city is optional.
    ''' </summary>
    Private Sub cbocity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbocity.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub cboCurrency_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCurrency.KeyDown
        If e.KeyCode = Keys.Enter Then
            If cboCurrency.Text = "" Then
                cboCurrency.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub

    Private Sub cboCurrency_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCurrency.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub

    ''' <summary>
    ''' The credit limit takes numeric keys only; cmdOK_Click later rounds it to two decimals.
    ''' </summary>
    Private Sub txtCredit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCredit.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
        objclscommGen.IsDataNumeric(e)
    End Sub

    Private Sub txtemail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtemail.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    ''' <summary>
    ''' Phone and fax are limited to numeric keys, yet they are stored as quoted text.
    ''' </summary>
    Private Sub txtphoneno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtphoneno.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
        objclscommGen.IsDataNumeric(e)
    End Sub

    Private Sub txtfaxno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtfaxno.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
        objclscommGen.IsDataNumeric(e)
    End Sub

    Private Sub txtcontactperson_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcontactperson.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtcontactperson.Text = "" Then
                txtcontactperson.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub

    Private Sub txtcontactperson_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontactperson.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub

    Private Sub txtJobTitle_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtJobTitle.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub txtPrefix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrefix.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    ''' <summary>
    ''' The next number takes numeric keys only. TestPrefix compares it against intPreNo when
    ''' saving.
    ''' </summary>
    Private Sub txtNextNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNextNo.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
        objclscommGen.IsDataNumeric(e)
    End Sub

    Private Sub txtLastInvNum_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLastInvNum.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
        objclscommGen.IsDataNumeric(e)
    End Sub

    Private Sub chkStopSales_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkStopSales.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub cbosalesPerson_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbosalesPerson.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{tab}")
        End If
    End Sub
    Private Function EmailAddressCheck(ByVal emailAddress As String) As Boolean

        Dim pattern As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        Dim emailAddressMatch As System.Text.RegularExpressions.Match = _
            System.Text.RegularExpressions.Regex.Match(emailAddress, pattern)
        If emailAddressMatch.Success Then
            EmailAddressCheck = True
        Else
            EmailAddressCheck = False
        End If
    End Function

    Private Sub cbocountry_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbocountry.KeyDown
        If e.KeyCode = Keys.Enter Then
            If cbocountry.Text = "" Then
                cbocountry.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub

    Private Sub cbocountry_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbocountry.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub

	''' <summary>
	''' After Load has set BlnFirst, picking a country clears the city text and reloads cbocity with
	''' that company's cities for the country. For example, CountryID 4 filters on CountryID=4. A
	''' cleared selection (-1) leaves the city list as it was.
	''' </summary>
	Private Sub cbocountry_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbocountry.SelectedIndexChanged
		If BlnFirst Then
			If cbocountry.SelectedIndex > -1 Then
				cbocity.Text = ""
				objclscommRes.PopulateCombo(Me.cbocity, "City", "CityName", "CityId", "CompanyId =" & intCompanyID & " and CountryID=" & Val(cbocountry.SelectedValue.ToString) & "  order by CityName")
			End If
		End If

	End Sub

    Private Sub txtaddress_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtaddress.KeyPress

    End Sub

    Private Sub txtaddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtaddress.TextChanged

    End Sub

    Private Sub txtname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtname.TextChanged

    End Sub
End Class
