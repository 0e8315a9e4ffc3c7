' Adds or edits one city record belonging to a country, choosing the mode from the form's Tag
' ("NewCity" or "EditCity"). A caller must set id and Tag before Load. Load fills the country
' list, clears the inputs and, in edit mode, loads the row for id. OK validates, rejects a
' duplicate code or name within the company, then inserts or updates, logs user activity and
' refreshes the master grid. keyprv marks key presses since the last load or save, and blnOk
' reports whether the last OK run finished. Closing with pending keys offers to save through the
' OK handler and stays open if that save did not finish.
Imports CaldanixMessageBox
Public Class frmcity
    'block to declare variables
    Public id As Integer
    ''' <summary>
    ''' Reader shared by Load and OK; each path closes it before issuing the next query.
    ''' </summary>
    Dim dr As SqlClient.SqlDataReader
    Dim Mid As Integer
    ''' <summary>
    ''' Set on every form KeyDown and reset after load and after a successful save, so the closing
    ''' prompt appears only when keys were pressed since then.
    ''' </summary>
    Dim keyprv As Boolean = False
    ''' <summary>
    ''' False while OK runs and set true only when OK reaches its end; the closing handler reads it
    ''' straight after calling OK.
    ''' </summary>
    Dim blnOk As Boolean
    'End of Declarations


    Private Sub frmcity_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cbocountry.Focus()
    End Sub
    Private Sub frmcity_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub
    Private Sub frmcity_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Cancel keeps the form open, Yes saves and blocks the close if the save stopped early,
        ' and No closes without saving.
        If keyprv = True Then
            Dim ans As DialogResult = CaldanixMsgBox.Show("Do you want to save the changes ?", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.YesNoCancel, CaldanixMsgBox.CYIcon.Q)
            If ans = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                cmdOK.Enabled = True
            End If
            If ans = DialogResult.Yes Then
                cmdOK_Click(cmdOK, New System.EventArgs())
                If blnOk = False Then
                    e.Cancel = True
                End If
            End If
        End If

    End Sub
    Private Sub frmcity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Any key counts as a change, including navigation keys and F3 itself, so F3 or Escape
        ' still passes through the save prompt.
        keyprv = True

        'If the F3 key pressed
        If e.KeyCode = Keys.F3 Then
            Me.Close()
        End If
    End Sub
    Private Sub frmcity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        'If the escape key is pressed
        If (Asc(e.KeyChar) = Keys.Escape) Then
            Me.Close()
        End If
    End Sub
    Private Sub frmcity_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Starts true so closing before any save attempt is not blocked by the Yes path.
            blnOk = True
            cbocountry.Focus()
            ' Country names are shown with CountryID as the selected value, limited to the current
            ' company and sorted by name.
            objclscommRes.PopulateCombo(cbocountry, "Country", "CountryName", "CountryID", "companyid =" & intCompanyID & " order by CountryName")

            clear()
            If Me.Tag = "EditCity" Then
                dr = objclscommRes.fnReturnRecordset("select CountryID,CityCode,CityName,AreaCode,ZipCodeFrom,ZipCodeTo  from City where CityId=" & id & " And CompanyId =" & intCompanyID)
                ' Column 0 is CountryID; assigning it to SelectedValue selects the matching
                ' country entry.
                Mid = dr.GetValue(0)
                cbocountry.SelectedValue = Mid
                txtCityCode.Text = dr.Item("CityCode")
                txtCityName.Text = dr.Item("CityName")

                txtAreaCode.Text = dr.Item("AreaCode")
                txtZipCodeFrom.Text = dr.Item("ZipCodeFrom")
                txtZipCodeTo.Text = dr.Item("ZipCodeTo")
                dr.Close()
            End If
            ' Clears the change flag after loading, then snapshots the field values so the
            ' activity log can compare them with the values after saving.
            keyprv = False
            objclsUserActivity.Init()
            objclsUserActivity.GetOldValues(Me)
        Catch exp As Exception
            ' Any failure during load is logged and shown, and the form closes.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, exp, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub


    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        'block to declare variabels
        Dim intCityID As Integer
        'End of Declarations

        Try


            blnOk = False
            ' Checks run in order country, code, name; the first missing one gets focus and OK
            ' exits with blnOk still false. Trim makes a blank-only entry count as empty, while
            ' area and zip codes are optional.
            If cbocountry.SelectedValue = Nothing Then
                CaldanixMsgBox.Show("Select Country Name", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.I)
                cbocountry.Focus()
                Exit Sub
            ElseIf Trim(txtCityCode.Text) = vbNullString Then
                CaldanixMsgBox.Show("Enter City Code", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.I)
                txtCityCode.Focus()
                Exit Sub
            ElseIf Trim(txtCityName.Text) = vbNullString Then
                CaldanixMsgBox.Show("Enter City Name", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.I)
                txtCityName.Focus()
                Exit Sub
            End If

            If Me.Tag = "NewCity" Then
                ' Either match blocks the insert: with an existing code "NYC" named "New York", a
                ' new code "NYC" named "Newark" is rejected. Quotes are doubled so a name such as
                ' O'Hare stays inside the literal.
                dr = objclscommRes.fnReturnRecordset("select * from City where CompanyId=" & intCompanyID & " and  (CityCode = '" & Replace(txtCityCode.Text, "'", "''") & "' or CityName='" & Replace(txtCityName.Text, "'", "''") & "')")

                If Not dr.HasRows Then
                    dr.Close()
                    ' The next CityId is taken per company. The insert supplies values in the
                    ' order company, city id, country, code, name, area code, zip from, zip to.
                    intCityID = objclscommRes.fnGetNextMaxNo("City", "CityId", "CompanyId=" & intCompanyID)
                    objclscommRes.fnInsertRecord("Insert into  City values( " & intCompanyID & "," & intCityID & "," & cbocountry.SelectedValue & ",'" & Replace(txtCityCode.Text, "'", "''") & "','" & Replace(txtCityName.Text, "'", "''") & "','" & Replace(txtAreaCode.Text, "'", "''") & "','" & Replace(txtZipCodeFrom.Text, "'", "''") & "','" & Replace(txtZipCodeTo.Text, "'", "''") & "')")
                    objclsUserActivity.GetNewValues(Me)
                    objclsUserActivity.LogActivityDetail(GintCompanyID, GintUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.InsertRecord, Me, "None", "None", "None")
                Else
                    dr.Close()
                    CaldanixMsgBox.Show("Code or Description Already Exists", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.I)
                    cbocountry.Focus()
                    Exit Sub
                End If
                ' After an insert the shared index is reset to 0 and the form stays open for the
                ' next entry.
                intIntialindex = 0
            ElseIf Me.Tag = "EditCity" Then
                ' Excluding the edited row lets a record be saved with its own unchanged code and
                ' name.
                dr = objclscommRes.fnReturnRecordset("select * from City where  CompanyId=" & intCompanyID & "and  ( CityCode = '" & Replace(txtCityCode.Text, "'", "''") & "' or CityName='" & Replace(txtCityName.Text, "'", "''") & "') and  CityId <> " & id)
                If Not dr.HasRows Then
                    dr.Close()
                    objclscommRes.fnUpdateSelectedRecord("Update City set CountryID=" & cbocountry.SelectedValue & ",CityCode='" & Replace(txtCityCode.Text, "'", "''") & "', CityName='" & Replace(txtCityName.Text, "'", "''") & "' ,  AreaCode='" & Replace(txtAreaCode.Text, "'", "''") & "' ,  ZipCodeFrom='" & Replace(txtZipCodeFrom.Text, "'", "''") & "' ,  ZipCodeTo='" & Replace(txtZipCodeTo.Text, "'", "''") & "' where CompanyID= " & intCompanyID & " and CityId =" & id)
                    ' Cleared before Close so the closing handler does not prompt again for the
                    ' changes just saved.
                    keyprv = False
                    objclsUserActivity.GetNewValues(Me)
                    objclsUserActivity.LogActivityDetail(GintCompanyID, GintUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.InsertRecord, Me, "None", "None", "None")
                    Me.Close()
                Else
                    dr.Close()
                    CaldanixMsgBox.Show("Code or Description Already Exists", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.I)
                    cbocountry.Focus()
                    Exit Sub
                End If
            End If
            ' Runs after both modes: it refreshes the master list, empties the inputs and marks
            ' the save as finished.
            objfrmMastercity.GridFill()
            clear()
            cbocountry.Focus()
            blnOk = True
            keyprv = False
        Catch exp As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, exp, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    'method to empty controls
    Public Sub clear()
        txtCityCode.Text = ""
        txtCityName.Text = ""
        txtAreaCode.Text = ""
        txtZipCodeFrom.Text = ""
        txtZipCodeTo.Text = ""
        cbocountry.Text = ""
        cbocountry.Focus()

    End Sub
    'End of Method
    Private Sub cbocountry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbocountry.KeyDown
        ' Enter moves on with a Tab only when the field has text; an empty field keeps the focus.
        If e.KeyCode = Keys.Enter Then
            If cbocountry.Text = "" Then
                cbocountry.Focus()
            Else
                SendKeys.Send("{tab}")
            End If
        End If
    End Sub
    Private Sub cbocountry_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbocountry.KeyPress
        ' Blocks single quotes as they are typed; the code, name and zip fields apply the same
        ' check.
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub
    Private Sub txtCityCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCityCode.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtCityCode.Text = "" Then
                txtCityCode.Focus()
            Else
                SendKeys.Send("{tab}")
            End If
        End If
    End Sub
    Private Sub txtCityCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCityCode.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub
    Private Sub txtCityName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCityName.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtCityName.Text = "" Then
                txtCityName.Focus()
            Else
                SendKeys.Send("{tab}")
            End If
        End If
    End Sub
    Private Sub txtCityName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCityName.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub
    Private Sub txtAreaCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAreaCode.KeyPress
        ' The area code gets Enter navigation only, with no quote check on typing; its value is
        ' still quote-doubled when saved.
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub txtZipCodeFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZipCodeFrom.KeyPress
        ' Quote filtering runs first, then Enter moves focus to the next control.
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub txtZipCodeTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZipCodeTo.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
    End Sub
End Class
