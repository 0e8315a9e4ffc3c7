Imports CommonModule
Imports CaldanixMessageBox

''' <summary>
''' Entry dialog of the Sales Person list. Tag "NewSalesPerson" adds a row to SalespersonDetails,
''' "editSalesPerson" changes the row whose SalespersonID is in id; both for the current company.
''' </summary>
Public Class frmSalesPerson
    ''' <summary>
    ''' Load reads it to fill the fields. OK reads it as the row to update and as the row the
    ''' duplicate-name check skips. Only the edit tag uses it.
    ''' </summary>
    Public id As Integer
    ''' <summary>
    ''' Dirty flag. Any KeyDown on the form sets it, and Load and a successful save clear it. While
    ''' it is True, closing asks whether to save.
    ''' </summary>
    Dim keyprv As Boolean
    ''' <summary>
    ''' Each OK sets it False at its start, and only the edit path sets it True after its update, so
    ''' FormClosing can tell whether a save it started finished.
    ''' </summary>
    Dim blnOK As Boolean

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            blnOK = False
            ' Trim makes a blank or spaces-only name equal vbNullString, so such a name is
            ' rejected before any database call.
            If Trim(txtName.Text) = vbNullString Then
                CaldanixMsgBox.Show("Enter Name", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.HAND)
                txtName.Focus()
                Exit Sub
            End If
            ' For a new entry the excluded ID is 0. For an edit the row itself is excluded, so
            ' keeping the same name passes but taking another row's name in this company fails.
            Dim intOtherID As Integer = 0
            If Me.Tag = "editSalesPerson" Then intOtherID = id
            If fnReturnTableParam("select SalespersonID from SalespersonDetails where CompanyID=@p0 and SalesPersonName=@p1 and SalespersonID<>@p2", intCompanyID, Trim(txtName.Text), intOtherID).Rows.Count > 0 Then
                CaldanixMsgBox.Show("Name already exists", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.HAND)
                txtName.Focus()
                Exit Sub
            End If
            ' After an insert the dialog stays open and is emptied for the next entry, while an
            ' edit closes it instead. Both refill the list grid first so it shows the change.
            If Me.Tag = "NewSalesPerson" Then
                Dim intNewID As Integer = objclscommRes.fnGetNextMaxNo("SalespersonDetails", "SalespersonID", " CompanyID=" & intCompanyID)
                fnExecuteParam("insert into SalespersonDetails (CompanyID, SalespersonID, SalesPersonName, TargetType) values (@p0, @p1, @p2, @p3)", intCompanyID, intNewID, Trim(txtName.Text), Trim(txtTargetType.Text))
                objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, ClsCommonDB.Activity.Save, Me, "None", "None")
                intIntialindex = 0
                objfrmsalesperson.GridFill()
                ' Cleared so the emptied fields do not count as unsaved changes when the dialog is
                ' next closed.
                keyprv = False
                clear()
            ElseIf Me.Tag = "editSalesPerson" Then
                fnExecuteParam("update SalespersonDetails set SalesPersonName=@p0, TargetType=@p1 where CompanyID=@p2 and SalespersonID=@p3", Trim(txtName.Text), Trim(txtTargetType.Text), intCompanyID, id)
                objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, ClsCommonDB.Activity.Save, Me, "None", "None")
                objfrmsalesperson.GridFill()
                blnOK = True
                keyprv = False
                Me.Close()
            End If
        Catch ex As Exception
            ' Any failure in validation, insert or update is logged and shown, and then the dialog
            ' closes.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub clear()
        txtName.Text = ""
        txtTargetType.Text = ""
        txtName.Focus()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, ClsCommonDB.Activity.Close_Click, Me, "None", "None")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel keeps the dialog open and No closes it without saving. Yes clears keyprv before
    ''' calling OK, so the Me.Close inside OK does not prompt again. blnOK stays False when
    ''' validation stops the save and on the new-entry path, so in those cases the close is
    ''' cancelled.
    ''' </summary>
    Private Sub frmSalesPerson_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If keyprv = True Then
            Dim result As System.Windows.Forms.DialogResult
            result = CaldanixMsgBox.Show("Do you want to save the changes ?", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYYesNoCancel, CaldanixMsgBox.CYIcon.QUESTION)
            If result = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            ElseIf result = Windows.Forms.DialogResult.Yes Then
                keyprv = False
                cmdOK_Click(cmdOK, New System.EventArgs)
                If blnOK = False Then e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frmSalesPerson_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        keyprv = True
    End Sub

    Private Sub frmSalesPerson_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The Escape character is code 27, the same value as Keys.Escape, so this closes the
        ' dialog and goes through the save prompt when keyprv is set.
        If Asc(e.KeyChar) = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmSalesPerson_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            clear()
            blnOK = True
            keyprv = False
            ' For an edit the stored name and target type are loaded. If no row matches id, the
            ' fields stay empty.
            If Me.Tag = "editSalesPerson" Then
                Dim dt As DataTable = fnReturnTableParam("select SalesPersonName, TargetType from SalespersonDetails where CompanyID=@p0 and SalespersonID=@p1", intCompanyID, id)
                If dt.Rows.Count > 0 Then
                    txtName.Text = dt.Rows(0)("SalesPersonName").ToString()
                    txtTargetType.Text = dt.Rows(0)("TargetType").ToString()
                End If
            End If
            ' With the name selected, typing replaces a loaded name at once.
            txtName.SelectAll()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress, txtTargetType.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub

End Class
