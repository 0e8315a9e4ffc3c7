Imports CommonModule
Imports CaldanixMessageBox

''' <summary>
''' Entry dialog of the Resort Agent list. Tag "newresort" adds a row to ResortAgent, "editresort"
''' changes the row whose Agentid is in id; both for the current company.
''' </summary>
Public Class frmResortAgent
    ''' <summary>
    ''' Agentid of the row being edited. It is read only when Tag is "editresort", where it fills
    ''' the form on load, is left out of the duplicate-code check and picks the row to update.
    ''' </summary>
    Public id As Integer
    ''' <summary>
    ''' Set by any key press on the form and reset after a save. While True, closing the form asks
    ''' whether to save.
    ''' </summary>
    Dim keyprv As Boolean
    ''' <summary>
    ''' cmdOK_Click sets this False on entry and True only after an edit is saved, so FormClosing
    ''' can tell whether a save it started went through.
    ''' </summary>
    Dim blnOK As Boolean

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            blnOK = False
            ' Code is the only field that must be filled.
            If Trim(txtcode.Text) = vbNullString Then
                CaldanixMsgBox.Show("Enter Code", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.HAND)
                txtcode.Focus()
                Exit Sub
            End If
            ' In new mode the check excludes Agentid 0, so any row of the company with the same
            ' code counts. In edit mode the edited row is left out, so saving row 5 with its own
            ' unchanged code finds no match.
            Dim intOtherID As Integer = 0
            If Me.Tag = "editresort" Then intOtherID = id
            If fnReturnTableParam("select Agentid from ResortAgent where CompanyID=@p0 and AgentCode=@p1 and Agentid<>@p2", intCompanyID, Trim(txtcode.Text), intOtherID).Rows.Count > 0 Then
                CaldanixMsgBox.Show("Code already exists", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.HAND)
                txtcode.Focus()
                Exit Sub
            End If
            If Me.Tag = "newresort" Then
                ' The new Agentid comes from fnGetNextMaxNo with a CompanyID filter, so numbering
                ' runs per company.
                Dim intNewID As Integer = objclscommRes.fnGetNextMaxNo("ResortAgent", "Agentid", " CompanyID=" & intCompanyID)
                ' The nine values after the SQL text follow the order of @p0 to @p8.
                fnExecuteParam("insert into ResortAgent (CompanyID, Agentid, AgentCode, Name, Atoll, PhoneNo, FaxNo, EmailID, ContactPerson) values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)", intCompanyID, intNewID, Trim(txtcode.Text), Trim(txtName.Text), Trim(txtAtoll.Text), Trim(txtPhoneNo.Text), Trim(txtFaxNo.Text), Trim(txtEmailID.Text), Trim(txtContactPerson.Text))
                objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, ClsCommonDB.Activity.Save, Me, "None", "None")
                ' After an insert the form stays open. The master grid is refilled, the fields are
                ' cleared for the next agent, and keyprv is reset so closing does not prompt.
                intIntialindex = 0
                objfrmMasterResortAgent.GridFill()
                keyprv = False
                clear()
            ElseIf Me.Tag = "editresort" Then
                ' Company and Agentid come last here, as @p7 and @p8.
                fnExecuteParam("update ResortAgent set AgentCode=@p0, Name=@p1, Atoll=@p2, PhoneNo=@p3, FaxNo=@p4, EmailID=@p5, ContactPerson=@p6 where CompanyID=@p7 and Agentid=@p8", Trim(txtcode.Text), Trim(txtName.Text), Trim(txtAtoll.Text), Trim(txtPhoneNo.Text), Trim(txtFaxNo.Text), Trim(txtEmailID.Text), Trim(txtContactPerson.Text), intCompanyID, id)
                objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, ClsCommonDB.Activity.Save, Me, "None", "None")
                objfrmMasterResortAgent.GridFill()
                ' blnOK is set before Close so that a save started from FormClosing lets the close
                ' go ahead.
                blnOK = True
                keyprv = False
                Me.Close()
            End If
        Catch ex As Exception
            ' Any failure is logged and shown, and the form then closes.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub clear()
        txtcode.Text = ""
        txtName.Text = ""
        txtAtoll.Text = ""
        txtPhoneNo.Text = ""
        txtFaxNo.Text = ""
        txtEmailID.Text = ""
        txtContactPerson.Text = ""
        txtcode.Focus()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, ClsCommonDB.Activity.Close_Click, Me, "None", "None")
        Me.Close()
    End Sub

    Private Sub frmResortAgent_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Yes saves through cmdOK_Click, No closes without saving, and Cancel keeps the form open.
        If keyprv = True Then
            Dim result As System.Windows.Forms.DialogResult
            result = CaldanixMsgBox.Show("Do you want to save the changes ?", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYYesNoCancel, CaldanixMsgBox.CYIcon.QUESTION)
            If result = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            ElseIf result = Windows.Forms.DialogResult.Yes Then
                ' keyprv is cleared first because an edit save calls Me.Close, which raises this
                ' event again and must not prompt twice.
                keyprv = False
                cmdOK_Click(cmdOK, New System.EventArgs)
                ' A save stopped by validation leaves blnOK False and keeps the form open. A
                ' new-mode save also leaves it False, so the form stays open with cleared fields.
                If blnOK = False Then e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frmResortAgent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Any key counts as a change, including keys that edit nothing.
        keyprv = True
    End Sub

    Private Sub frmResortAgent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Closing here still goes through FormClosing and its save prompt.
        If Asc(e.KeyChar) = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmResortAgent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            clear()
            blnOK = True
            keyprv = False
            If Me.Tag = "editresort" Then
                Dim dt As DataTable = fnReturnTableParam("select AgentCode, Name, Atoll, PhoneNo, FaxNo, EmailID, ContactPerson from ResortAgent where CompanyID=@p0 and Agentid=@p1", intCompanyID, id)
                ' If no row matches id, the boxes stay empty.
                If dt.Rows.Count > 0 Then
                    txtcode.Text = dt.Rows(0)("AgentCode").ToString()
                    txtName.Text = dt.Rows(0)("Name").ToString()
                    txtAtoll.Text = dt.Rows(0)("Atoll").ToString()
                    txtPhoneNo.Text = dt.Rows(0)("PhoneNo").ToString()
                    txtFaxNo.Text = dt.Rows(0)("FaxNo").ToString()
                    txtEmailID.Text = dt.Rows(0)("EmailID").ToString()
                    txtContactPerson.Text = dt.Rows(0)("ContactPerson").ToString()
                End If
            End If
            txtcode.SelectAll()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcode.KeyPress, txtName.KeyPress, txtAtoll.KeyPress, txtPhoneNo.KeyPress, txtFaxNo.KeyPress, txtEmailID.KeyPress, txtContactPerson.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub

End Class
