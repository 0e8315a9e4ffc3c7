''' <summary>
''' Lets the user add or edit one transfer type (code, description, view order and a no-invoice
''' flag) for the current company, depending on whether Tag is "NewTransferType" or "edittype". The
''' caller sets Tag, and for editing also sets id, before the form loads. Load fills the fields from
''' the database when editing, and cmdOK_Click validates, checks for duplicates, then inserts or
''' updates with SQL built from the field values. The keyprv flag marks unsaved typing, and blnOK
''' reports whether the last save finished. FormClosing uses both flags to offer a save and to keep
''' the form open when that save fails.
''' </summary>
Public Class frmtransferType
    ''' <summary>
    ''' TransfertypeId of the row being edited; Load and the edit branch of the save filter by it,
    ''' and the edit duplicate checks exclude it.
    ''' </summary>
    Public id As Integer
    ''' <summary>
    ''' Reader shared by Load and every duplicate check in cmdOK_Click; each query replaces the
    ''' previous one.
    ''' </summary>
    Dim dr As System.Data.SqlClient.SqlDataReader
    ''' <summary>
    ''' Set by any form-level KeyDown and cleared after Load and after a successful save, so it
    ''' means the user typed since the last load or save.
    ''' </summary>
    Dim keyprv As Boolean = False
    ''' <summary>
    ''' False while a save is in progress or after it exits early; True only once the whole save
    ''' path completes, and Load starts it at True.
    ''' </summary>
    Dim blnOK As Boolean
    Private Sub frmtransferType_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.txtcode.Focus()
    End Sub
    Private Sub frmtransferType_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        System.GC.Collect()
    End Sub
    Private Sub frmtransferType_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only asks about saving when keys were pressed; Cancel keeps the form open, No lets it
        ' close without saving.
        If keyprv Then
            Dim result As DialogResult = FiesMessageBox.FiesMsgBox.Show("Do you want to save the changes ?", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNoCancel, FiesMessageBox.FiesMsgBox.CYIcon.Question)
            If result = DialogResult.Cancel Then
                e.Cancel = True
                cmdOK.Enabled = True
            End If
            If result = DialogResult.Yes Then
                ' Runs the normal save; if validation or a duplicate check exits early, blnOK
                ' stays False and closing is cancelled so the user can correct the fields.
                cmdOK_Click(cmdOK, New System.EventArgs)
                If blnOK = False Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub
    Private Sub MealsPlan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Any key counts as an edit, including navigation keys, which is enough to trigger the
        ' save prompt on close.
        keyprv = True
        Try
            Select Case CShort(e.KeyCode)
                Case Keys.Escape
                    Me.Close()
            End Select
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub MealsPlan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Asc gives 27 for the Escape character, which equals the numeric value of Keys.Escape, so
        ' Escape typed as a character also closes the form.
        If Asc(e.KeyChar) = Keys.Escape Then Me.Close()
    End Sub
    Private Sub MealsPlan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Starts True so that closing a form nobody edited is never blocked.
            blnOK = True
            clear()
            txtcode.Focus()
            ' Only edit mode reads the existing row; new mode keeps the fields cleared.
            If Me.Tag = "edittype" Then
                dr = objclscommRes.fnReturnRecordset("select Transfertypecode,TransferDescription,dorder,NoInvoice" + _
                                       " from Transfertype where TransfertypeId=" + id.ToString + " And CompanyId =" + intCompanyID.ToString)
                txtcode.Text = dr("Transfertypecode")
                txtdescription.Text = dr("TransferDescription")
                txtvwOrder.Text = dr("dorder")

                Dim noinvoice As String = dr("NoInvoice")
                If noinvoice Then
                    chkinvoice.CheckState = CheckState.Checked
                Else
                    chkinvoice.CheckState = CheckState.Unchecked
                End If
            End If
            txtcode.Focus()
            ' Reset last, because assigning Text above would otherwise look like user edits.
            keyprv = False
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Only records the cancel activity; nothing here closes the form or clears keyprv.
            objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, CommonModule.ClsCommonDB.Activity.Canceled, Me, "None", "None")
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub
    Private Sub clear()
        txtcode.Text = ""
        txtdescription.Text = ""
        txtvwOrder.Text = ""
        chkinvoice.Checked = False
    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            ' Cleared first so that any early Exit Sub below leaves blnOK False for FormClosing.
            blnOK = False
            objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, CommonModule.ClsCommonDB.Activity.Save, Me, "None", "None")
            Dim intnoinvoice As Integer
            ' Comparing a String to Nothing in VB treats Nothing as an empty string, so blank or
            ' space-only input is rejected.
            If Trim(txtcode.Text) = Nothing Then
                FiesMessageBox.FiesMsgBox.Show("Enter Code", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Information)
                txtcode.Text = ""
                txtcode.Focus()
                Exit Sub
            End If
            If Trim(txtdescription.Text) = Nothing Then
                FiesMessageBox.FiesMsgBox.Show("Enter Description", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Information)
                txtdescription.Text = ""
                txtdescription.Focus()
                Exit Sub
            End If
            If Trim(txtvwOrder.Text) = Nothing Then
                FiesMessageBox.FiesMsgBox.Show("Enter View Order", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Information)
                txtvwOrder.Text = ""
                txtvwOrder.Focus()
                Exit Sub
            End If
            ' Stored as 1 or 0 in the noinvoice column.
            If chkinvoice.CheckState = CheckState.Checked Then
                intnoinvoice = 1
            Else
                intnoinvoice = 0
            End If
            ' Doubling each single quote keeps the value inside a quoted SQL literal, for example
            ' O'Neil becomes O''Neil.
            Dim strCode As String = Replace(txtcode.Text, "'", "''")
            Dim strDescription As String = Replace(txtdescription.Text, "'", "''")
            If Me.Tag = "NewTransferType" Then
                ' Val reads the leading number of the text, so "12" and "12abc" both give 12,
                ' which is then checked against this company's existing view orders.
                dr = objclscommRes.fnReturnRecordset("Select DORDER from Transfertype  where companyid = " + intCompanyID.ToString + " and DORDER=" + CStr(Val(txtvwOrder.Text)))
                If dr.HasRows Then
                    FiesMessageBox.FiesMsgBox.Show("View Order Exists", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Information)
                    txtvwOrder.Focus()
                    Exit Sub
                End If
                ' One query rejects the new row if either the code or the description already
                ' exists for the company.
                dr = objclscommRes.fnReturnRecordset("select * from Transfertype where companyID=" + intCompanyID.ToString + _
                        "and ( Transfertypecode = '" & strCode & "' or TransferDescription='" & strDescription & "')")

                If dr.HasRows Then
                    FiesMessageBox.FiesMsgBox.Show("Code or Description Already Exists", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Information)
                    txtcode.Focus()
                    Exit Sub
                End If
                ' The new TransfertypeId comes from fnGetNextMaxNo, limited to this company's
                ' rows.
                Dim nxttrtype As Integer = objclscommRes.fnGetNextMaxNo("Transfertype", "TransfertypeId", " CompanyId=" + intCompanyID.ToString)
                ' The values are positional, so their order must match the table's columns:
                ' company, id, code, description, view order, no-invoice flag.
                objclscommRes.fnInsertRecord("Insert into  Transfertype values( " & intCompanyID.ToString + "," + nxttrtype.ToString + ",'" + strCode + "','" + _
                        strDescription + "' , " & Val(txtvwOrder.Text) & "," & intnoinvoice & ")")
                intIntialindex = 0
            ElseIf Me.Tag = "edittype" Then
                ' Same view-order check as for new rows, but the row's own id is excluded so
                ' keeping its current order passes.
                dr = objclscommRes.fnReturnRecordset("Select DORDER from Transfertype  where companyid = " + intCompanyID.ToString + " and DORDER=" + CStr(Val(txtvwOrder.Text)) + " and  TransfertypeId <>" + id.ToString)
                If dr.HasRows Then
                    FiesMessageBox.FiesMsgBox.Show("View Order exists", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Information)
                    txtvwOrder.Focus()
                    Exit Sub
                End If
                ' Duplicate code or description check that also skips the row being edited.
                dr = objclscommRes.fnReturnRecordset("select * from Transfertype where companyID=" + intCompanyID.ToString + "and  ( Transfertypecode = '" & strCode & "' or TransferDescription='" & strDescription & "') and TransfertypeId <>" + id.ToString)
                If dr.HasRows Then
                    FiesMessageBox.FiesMsgBox.Show("Code or Description Already Exists", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Information)
                    txtcode.Focus()
                    Exit Sub
                End If
                objclscommRes.fnUpdateSelectedRecord("Update Transfertype set Transfertypecode='" + strCode + "', TransferDescription='" & strDescription & "' ,  dorder=" & Val(txtvwOrder.Text) & ",noinvoice=" & intnoinvoice & "  where CompanyID= " + intCompanyID.ToString + " and TransfertypeId =" + id.ToString)
                keyprv = False
                Me.Close()
            End If
            ' After a new row is saved, the grid is refreshed and the fields are cleared so
            ' another transfer type can be entered straight away.
            keyprv = False
            objfrmtransfertype.GridFill()
            clear()
            txtcode.Focus()
            ' Reached only when every step succeeded; FormClosing relies on this to allow the
            ' close.
            blnOK = True
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub txtcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        ' Enter on an empty field keeps focus there; otherwise a Tab keystroke moves to the next
        ' control in tab order.
        If e.KeyCode = Keys.Enter Then
            If txtcode.Text = "" Then
                txtcode.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub
    Private Sub txtcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcode.KeyPress
        ' Keystroke filter for quotes on the code field, alongside the quote doubling done at save
        ' time.
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub
    Private Sub txtdescription_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdescription.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Same Enter handling as the code field: stay while empty, otherwise tab on.
            If txtdescription.Text = "" Then
                txtdescription.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub
    Private Sub txtdescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescription.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub
    Private Sub txtvwOrder_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtvwOrder.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Same Enter handling for the view order field.
            If txtvwOrder.Text = "" Then
                txtvwOrder.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub
    Private Sub txtvwOrder_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtvwOrder.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        ' Also filters keystrokes through IsDataNumeric so that Val at save time reads the typed
        ' number.
        objclscommGen.IsDataNumeric(e)
    End Sub
    Private Sub cmdOK_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdOK.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        ' Runs the quote filter and then EnterKeyNavigate on the same key event.
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub cmdCancel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdCancel.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        ' Same key handling as the OK button.
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub chkinvoice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkinvoice.KeyPress
        ' Only EnterKeyNavigate is applied, since the checkbox holds no text.
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub txtcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcode.TextChanged

    End Sub
End Class
