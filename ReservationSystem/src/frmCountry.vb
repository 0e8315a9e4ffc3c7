''' <summary>
''' Lets the user add a country or edit one, storing its market, code, name, telephone code and
''' nationality in the Country table for the current company. The caller picks the mode through Tag
''' ("NewCountry" or "EditCountry") and, for editing, sets id to the CountryID. Load then fills the
''' market list and, when editing, the fields. The OK handler validates the inputs, rejects
''' duplicates, writes the row and refreshes the grid on objfrmMastercountry. Keystrokes set keyprv
''' so that closing with unsaved edits asks to save, and blnOk tells that prompt whether the save
''' went through.
''' </summary>
Public Class frmCountry
    Public id As Integer
    Public intID As Integer
    ''' <summary>
    ''' Reader shared by Load and the OK handler; each query replaces the previous one.
    ''' </summary>
    Private dr As SqlClient.SqlDataReader
    ''' <summary>
    ''' Set by any form key press and cleared after a load, save or error; while True, FormClosing
    ''' asks whether to save.
    ''' </summary>
    Private keyprv As Boolean = False
    ''' <summary>
    ''' True only when the last OK run reached the end of a successful save; FormClosing keeps the
    ''' form open when a Yes-save leaves it False.
    ''' </summary>
    Dim blnOk As Boolean

    ''' <summary>
    ''' Validates the fields in a fixed order, stopping at the first failure with a message and
    ''' focus on that control, then inserts or updates depending on Tag.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim intMaxNo As Integer
        Try
            ' Cleared first so that every early Exit Sub or exception reports failure to
            ' FormClosing.
            blnOk = False
            If cboRegion.SelectedValue = Nothing Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Select Market Name", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                cboRegion.Text = ""
                cboRegion.Focus()
                Exit Sub
            End If
            If cboRegion.Text = Nothing Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Select Region", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                cboRegion.Focus()
                Exit Sub
            End If
            ' Trim turns whitespace-only input into an empty string, which equals Nothing in a VB
            ' string comparison, so "   " is rejected. Telephone code is the one field not
            ' checked.
            If Trim(txtCode.Text) = Nothing Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter Country Code", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                txtCode.Text = ""
                txtCode.Focus()
                Exit Sub
            End If
            If Trim(txtName.Text) = Nothing Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter Country  Name", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                txtName.Text = ""
                txtName.Focus()
                Exit Sub
            End If
            If Trim(txtNationality.Text) = Nothing Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter Nationality", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                txtNationality.Text = ""
                txtNationality.Focus()
                Exit Sub
            End If
            If Me.Tag = "NewCountry" Then

                ' A clash on either the code or the name within this company blocks the insert.
                ' Single quotes are doubled so a value like O'Neil goes into the SQL literal as
                ' O''Neil.
                dr = objclscommRes.fnReturnRecordset("select * from Country where CompanyId=" & intCompanyID & "and  (CountryCode = '" & Replace(txtCode.Text, "'", "''") & "' or CountryName='" & Replace(txtName.Text, "'", "''") & "')")
                If Not dr.HasRows Then
                    intMaxNo = objclscommRes.fnGetNextMaxNo("Country", "CountryID", "CompanyId=" & intCompanyID)
                    ' Values are positional, so they must follow the table's column order:
                    ' company, country ID, market, code, name, telephone code, nationality.
                    objclscommRes.fnInsertRecord("Insert into  Country values( " & intCompanyID & "," & intMaxNo & "," & cboRegion.SelectedValue & ",'" & Replace(txtCode.Text, "'", "''") & "','" & Replace(txtName.Text, "'", "''") & "','" & Replace(txtTelePhoneCode.Text, "'", "''") & "','" & Replace(txtNationality.Text, "'", "''") & "')")
                Else
                    CaldanixMessageBox.CaldanixMsgBox.Show("Code or Description Already Exists", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                    txtCode.Focus()
                    Exit Sub
                End If
                intIntialindex = 0
                objfrmMastercountry.GridFill()
            ElseIf Me.Tag = "EditCountry" Then
                ' Same duplicate test as for a new country but excluding this row, so saving
                ' country 5 with its own unchanged code finds no clash.
                dr = objclscommRes.fnReturnRecordset("select * from Country where CompanyId=" & intCompanyID & " and  (CountryCode = '" & Replace(txtCode.Text, "'", "''") & "' or CountryName='" & Replace(txtName.Text, "'", "''") & "' )and CountryID <> " & id & "")
                If Not dr.HasRows Then
                    ' CountryID is written back with its own value, so the key does not change.
                    objclscommRes.fnUpdateSelectedRecord("Update Country set MarketID=" & cboRegion.SelectedValue & ",CountryID=" & id & " , CountryCode='" & Replace(txtCode.Text, "'", "''") & "' ,  CountryName='" & Replace(txtName.Text, "'", "''") & "' ,  CountryTelephoneCode='" & Replace(txtTelePhoneCode.Text, "'", "''") & "' ,  Nationality='" & Replace(txtNationality.Text, "'", "''") & "' where CompanyID= " & intCompanyID & " and CountryID =" & id)
                    ' Cleared before Close so FormClosing does not prompt again. Close returns to
                    ' this Sub, so the grid refresh, clear and activity log below still run after
                    ' an edit.
                    keyprv = False
                    Me.Close()
                Else
                    CaldanixMessageBox.CaldanixMsgBox.Show("Code or Description Already Exists", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Default, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information)
                    txtCode.Focus()
                    Exit Sub
                End If
            End If
            objfrmMastercountry.GridFill()


            clear()
            cboRegion.Focus()
            cboRegion.Text = ""
            keyprv = False
            ' Reached only after a completed insert or update.
            blnOk = True
            objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.SavedRecord, Me, "None", "None")
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            ' Cleared so the Close below goes through without the save prompt.
            keyprv = False
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Empties the four text boxes but leaves the market combo as it is; the OK handler blanks
    ''' cboRegion.Text separately.
    ''' </summary>
    Public Sub clear()
        txtName.Text = ""
        txtCode.Text = ""
        txtNationality.Text = ""
        txtTelePhoneCode.Text = ""

        cboRegion.Focus()

    End Sub

    Private Sub frmCountry_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        cboRegion.Focus()
    End Sub

    Private Sub frmCountry_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Forces a garbage collection once the form has closed.
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Prompts only when keyprv is set. Cancel keeps the form open; Yes runs the OK handler and
    ''' keeps the form open unless that save succeeded; No closes without saving.
    ''' </summary>
    Private Sub frmCountry_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If keyprv = True Then
            Dim result As DialogResult
            result = CaldanixMessageBox.CaldanixMsgBox.Show("Do you want to save the changes ?", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNoCancel, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Question)
            If result = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                cmdOK.Enabled = True
            End If
            If result = Windows.Forms.DialogResult.Yes Then
                cmdOK_Click(cmdOK, New System.EventArgs)
                If blnOk = False Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    Private Sub frmCountry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        keyprv = True
    End Sub

    ''' <summary>
    ''' blnOk starts True so the form counts as closable before any save attempt. The combo lists
    ''' only this company's markets, sorted by name.
    ''' </summary>
    Private Sub frmCountry_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            blnOk = True
            clear()
            objclscommRes.PopulateCombo(cboRegion, "Market", "MarketName", "MarketID", "companyid =" & intCompanyID & " order by MarketName")
            If Me.Tag = "NewCountry" Then
                cboRegion.Focus()
            ElseIf Me.Tag = "EditCountry" Then
                Dim intRegion As Integer
                dr = objclscommRes.fnReturnRecordset("select MarketID,CountryCode,CountryName,CountryTelephoneCode,Nationality from Country where CountryID=" & id & " And CompanyId =" & intCompanyID)
                ' Columns are read by position from the select list: 0 MarketID, 1 code, 2 name, 3
                ' telephone code, 4 nationality.
                intRegion = dr.GetValue(0)
                txtName.Text = dr.GetValue(2)
                txtCode.Text = dr.GetValue(1)
                txtNationality.Text = dr.GetValue(4)
                txtTelePhoneCode.Text = dr.GetValue(3)
                ' The combo is set by the market's display name, looked up from the MarketID read
                ' above.
                cboRegion.Text = objclscommRes.fnReturnField("select MarketName from market where MarketID= " & intRegion & "And CompanyId =" & intCompanyID)
            End If
            ' Reset so that opening and closing the form without typing does not prompt.
            keyprv = False
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Only records the cancel in the activity log; this handler does not close the form.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Cancel, Me, "None", "None")
    End Sub

    ''' <summary>
    ''' Enter on an empty code keeps focus here; otherwise focus jumps straight to txtName rather
    ''' than following the tab order.
    ''' </summary>
    Private Sub txtCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCode.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtCode.Text = "" Then
                txtCode.Focus()
            Else
                txtName.Focus()
            End If
        End If
    End Sub

    Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress

        objclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub

    Private Sub txtCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged

    End Sub

    ''' <summary>
    ''' Enter moves on by sending a Tab keystroke only when the box has text, so the next control
    ''' comes from the form's tab order.
    ''' </summary>
    Private Sub txtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtName.Text = "" Then
                txtName.Focus()
            Else
                SendKeys.Send("{tab}")
            End If
        End If
    End Sub

    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress

        objclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub

    ''' <summary>
    ''' Same Enter rule as the name box, so an empty market choice holds the focus.
    ''' </summary>
    Private Sub cboRegion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboRegion.KeyDown
        If e.KeyCode = Keys.Enter Then
            If cboRegion.Text = "" Then
                cboRegion.Focus()
            Else
                SendKeys.Send("{tab}")
            End If
        End If
    End Sub

    Private Sub cboRegion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboRegion.KeyPress

        objclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub

    Private Sub txtTelePhoneCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTelePhoneCode.KeyPress

        ' Each keystroke passes through the quote, numeric and Enter-navigation helpers in that
        ' order, all on the same event arguments.
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.IsDataNumeric(e)
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    ''' <summary>
    ''' Same Enter rule as the name box; an empty nationality keeps the focus.
    ''' </summary>
    Private Sub txtNationality_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNationality.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtNationality.Text = "" Then
                txtNationality.Focus()
            Else
                SendKeys.Send("{tab}")
            End If
        End If
    End Sub

    Private Sub txtNationality_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNationality.KeyPress

        objclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub
End Class
