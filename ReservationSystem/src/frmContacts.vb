Imports CommonModule
Imports CaldanixMessageBox

''' <summary>
''' Entry dialog of the Contacts list. Tag "NewContacts" adds a row to contactMaster, "EditContact"
''' changes the row whose ContactId is in id; both for the current company.
''' </summary>
Public Class frmContacts
    ''' <summary>
    ''' ContactId of the row to edit, set by the caller before showing the form with Tag
    ''' EditContact; adding ignores it except in the duplicate check, which uses 0 instead.
    ''' </summary>
    Public id As Integer
    ''' <summary>
    ''' Set by the form's KeyDown handler and cleared after a save; while it is set, closing the
    ''' form asks whether to save.
    ''' </summary>
    Dim keyprv As Boolean
    ''' <summary>
    ''' Tells FormClosing whether the save it started succeeded; only the edit path sets it True, so
    ''' answering Yes for a new contact saves, clears the fields and keeps the form open.
    ''' </summary>
    Dim blnOK As Boolean

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            ' Cleared first so that every early exit below leaves it False.
            blnOK = False
            If Trim(txtContactName.Text) = vbNullString Then
                CaldanixMsgBox.Show("Enter Name", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.HAND)
                txtContactName.Focus()
                Exit Sub
            End If
            Dim intOtherID As Integer = 0
            ' For a new contact intOtherID stays 0, so only ContactId 0 is excluded; for an edit
            ' the row itself is excluded, so it may keep its own name.
            If Me.Tag = "EditContact" Then intOtherID = id
            ' Names must be unique within the company, and the trimmed text is what is compared,
            ' just as it is stored.
            If fnReturnTableParam("select ContactId from contactMaster where CompanyID=@p0 and ContactName=@p1 and ContactId<>@p2", intCompanyID, Trim(txtContactName.Text), intOtherID).Rows.Count > 0 Then
                CaldanixMsgBox.Show("Name already exists", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.HAND)
                txtContactName.Focus()
                Exit Sub
            End If
            If Me.Tag = "NewContacts" Then
                ' The new ContactId comes from fnGetNextMaxNo, limited to this company's rows.
                Dim intNewID As Integer = objclscommRes.fnGetNextMaxNo("contactMaster", "ContactId", " CompanyID=" & intCompanyID)
                fnExecuteParam("insert into contactMaster (CompanyID, ContactId, ContactName, EmailID, Title, BusinessPhone, HomePhone, Mobile, Address, Notes) values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)", intCompanyID, intNewID, Trim(txtContactName.Text), Trim(txtEmailID.Text), Trim(txtTitle.Text), Trim(txtBusinessPhone.Text), Trim(txtHomePhone.Text), Trim(txtMobile.Text), Trim(txtAddress.Text), Trim(txtNotes.Text))
                objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, ClsCommonDB.Activity.Save, Me, "None", "None")
                ' After a new contact is saved the list is refilled, and the form clears and stays
                ' open for the next entry instead of closing.
                intIntialindex = 0
                objfrmContact.GridFill()
                keyprv = False
                clear()
            ElseIf Me.Tag = "EditContact" Then
                ' The update is keyed on both company and id, so only the row being edited
                ' changes.
                fnExecuteParam("update contactMaster set ContactName=@p0, EmailID=@p1, Title=@p2, BusinessPhone=@p3, HomePhone=@p4, Mobile=@p5, Address=@p6, Notes=@p7 where CompanyID=@p8 and ContactId=@p9", Trim(txtContactName.Text), Trim(txtEmailID.Text), Trim(txtTitle.Text), Trim(txtBusinessPhone.Text), Trim(txtHomePhone.Text), Trim(txtMobile.Text), Trim(txtAddress.Text), Trim(txtNotes.Text), intCompanyID, id)
                objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, ClsCommonDB.Activity.Save, Me, "None", "None")
                objfrmContact.GridFill()
                ' Both flags are set before Close, so the FormClosing it raises neither prompts
                ' again nor cancels.
                blnOK = True
                keyprv = False
                Me.Close()
            End If
        Catch ex As Exception
            ' Any failure is logged and shown and the form closes, leaving blnOK False.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Empties every field and puts the cursor back on the name.
    ''' </summary>
    Private Sub clear()
        txtContactName.Text = ""
        txtEmailID.Text = ""
        txtTitle.Text = ""
        txtBusinessPhone.Text = ""
        txtHomePhone.Text = ""
        txtMobile.Text = ""
        txtAddress.Text = ""
        txtNotes.Text = ""
        txtContactName.Focus()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Logs a close activity; the save prompt in FormClosing still appears if keys were
        ' pressed.
        objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, ClsCommonDB.Activity.Close_Click, Me, "None", "None")
        Me.Close()
    End Sub

    Private Sub frmContacts_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel keeps the form open; Yes saves through cmdOK_Click and cancels the close unless
        ' that save set blnOK; No closes without saving.
        If keyprv = True Then
            Dim result As System.Windows.Forms.DialogResult
            result = CaldanixMsgBox.Show("Do you want to save the changes ?", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYYesNoCancel, CaldanixMsgBox.CYIcon.QUESTION)
            If result = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            ElseIf result = Windows.Forms.DialogResult.Yes Then
                ' Cleared before the save so that the Close in the edit path does not prompt a
                ' second time.
                keyprv = False
                cmdOK_Click(cmdOK, New System.EventArgs)
                If blnOK = False Then e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frmContacts_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        keyprv = True
    End Sub

    Private Sub frmContacts_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape closes through FormClosing, so pending changes still raise the save prompt.
        If Asc(e.KeyChar) = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmContacts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            clear()
            ' Each load starts with no pending changes and with blnOK True.
            blnOK = True
            keyprv = False
            ' In edit mode the fields are filled from the row with ContactId id; if no row is
            ' found they stay empty.
            If Me.Tag = "EditContact" Then
                Dim dt As DataTable = fnReturnTableParam("select ContactName, EmailID, Title, BusinessPhone, HomePhone, Mobile, Address, Notes from contactMaster where CompanyID=@p0 and ContactId=@p1", intCompanyID, id)
                If dt.Rows.Count > 0 Then
                    txtContactName.Text = dt.Rows(0)("ContactName").ToString()
                    txtEmailID.Text = dt.Rows(0)("EmailID").ToString()
                    txtTitle.Text = dt.Rows(0)("Title").ToString()
                    txtBusinessPhone.Text = dt.Rows(0)("BusinessPhone").ToString()
                    txtHomePhone.Text = dt.Rows(0)("HomePhone").ToString()
                    txtMobile.Text = dt.Rows(0)("Mobile").ToString()
                    txtAddress.Text = dt.Rows(0)("Address").ToString()
                    txtNotes.Text = dt.Rows(0)("Notes").ToString()
                End If
            End If
            ' Selecting the name lets the first typing replace a loaded value.
            txtContactName.SelectAll()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtContactName.KeyPress, txtEmailID.KeyPress, txtTitle.KeyPress, txtBusinessPhone.KeyPress, txtHomePhone.KeyPress, txtMobile.KeyPress, txtAddress.KeyPress, txtNotes.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub

End Class
