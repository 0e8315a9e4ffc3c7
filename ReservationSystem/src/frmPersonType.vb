''' <summary>
''' Adds or edits one code-and-description row in one of four company-scoped tables (Market,
''' RoomCategory, Facilities, SpecialReQuest), picking the table and mode from the exact string in
''' Me.Tag. Before showing the form, the caller sets Tag and, for edits, the row key in id. Load
''' fills the two boxes for edit tags. cmdOK_Click validates the input, rejects duplicates, writes
''' the row and asks the owning list form to refresh its grid. The keyprv flag marks unsaved input,
''' and FormClosing uses it with blnOK to offer a save and to stay open when that save fails. New
''' modes stay open and clear for the next entry, while edit modes close after a successful update.
''' </summary>
Public Class frmPersonType
    Public id As Integer
    Dim dr As SqlClient.SqlDataReader
    Public intId As Integer
    ''' <summary>
    ''' Unsaved-input flag. Any form KeyDown sets it, text changes set it only when editKeyPrv is
    ''' True, and a successful save or a reset in Load clears it.
    ''' </summary>
    Dim keyprv As Boolean = False
    ''' <summary>
    ''' Set by the caller to make typing in either text box count as an unsaved change through
    ''' Check_change.
    ''' </summary>
    Public editKeyPrv As Boolean = False
    ''' <summary>
    ''' Result of the last save attempt. cmdOK_Click sets it False on entry and True only after a
    ''' full success, so FormClosing can tell whether an offered save went through.
    ''' </summary>
    Dim blnOK As Boolean
    Private Sub frmPersonType_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, not only the first, so returning to the form always puts the
        ' caret back in the code box.
        txtcode.Focus()
    End Sub
    Private Sub frmPersonType_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Forces a garbage collection once the form has closed.
        System.GC.Collect()
    End Sub
    Private Sub frmPersonType_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only prompts when something marked the form as changed. With keyprv False the close
        ' proceeds silently.
        If keyprv = True Then
            Dim Ret As DialogResult
            Ret = CaldanixMessageBox.CaldanixMsgBox.Show("Do you want to save the changes ?", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNoCancel, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Question)
            ' Cancel keeps the form open and re-enables OK so the user can carry on editing. No
            ' closes without saving because nothing cancels the event.
            If Ret = DialogResult.Cancel Then
                e.Cancel = True
                cmdOK.Enabled = True
            End If
            If Ret = Windows.Forms.DialogResult.Yes Then
                ' Yes runs the same save path as the OK button. If validation or the duplicate
                ' check exits early, blnOK is still False and the close is cancelled, leaving the
                ' message already shown to the user.
                cmdOK_Click(cmdOK, New System.EventArgs)
                If blnOK = False Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub
    Private Sub frmPersonType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Every key sets the flag, including Escape itself, so closing with Escape goes through
        ' the save prompt once this handler has seen the key.
        keyprv = True
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmPersonType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Asc turns the typed character into its code, which is compared with the Escape key value
        ' (27). This catches Escape when it arrives as a character rather than through KeyDown.
        If Asc(e.KeyChar) = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmPersonType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Starts True so that closing before any save attempt is not blocked by a stale
            ' failure.
            blnOK = True
            txtcode.Focus()
            ' Clears any flag left from earlier use, so a fresh open does not prompt on close.
            Me.keyprv = False
            ' Default description limit. Room category tags raise it to 250 further down.
            txtdescription.MaxLength = 50
            ' Each edit tag reads the row for id within the current company, except Market, whose
            ' query filters on MarketID only. The tag strings must match the caller's spelling
            ' exactly, or the form falls to the Clear branch.
            If Me.Tag = "EditMarket" Then
                dr = objclscommRes.fnReturnRecordset("select MarketCode,MarketName from Market where MarketID=" & Me.id)
                ' GetValue is called with no Read here, so the reader returned by
                ' fnReturnRecordset must already sit on a row. If no row matches, the exception
                ' goes to the Catch, which logs it and closes the form.
                txtcode.Text = dr.GetValue(0)
                txtdescription.Text = dr.GetValue(1)
            ElseIf Me.Tag = "EditRoomCategory" Then
                dr = objclscommRes.fnReturnRecordset("select RoomCategoryCode,RoomCategoryDescription from RoomCategory where RoomCategoryID=" & Me.id & " and CompanyID =" & intCompanyID)
                txtcode.Text = dr.GetValue(0)
                txtdescription.Text = dr.GetValue(1)
            ElseIf Me.Tag = "fecilitiesedit" Then
                dr = objclscommRes.fnReturnRecordset("select FsCode,FsDescription from Facilities where FsID=" & Me.id & "" & " and CompanyId =" & intCompanyID)
                txtcode.Text = dr.GetValue(0)
                txtdescription.Text = dr.GetValue(1)
            ElseIf Me.Tag = "editpecialRequestt" Then
                dr = objclscommRes.fnReturnRecordset("select SpecialRequestCode,SpecialRequestDescription from SpecialReQuest where SpecialRequestID=" & Me.id & " and CompanyID =" & intCompanyID)
                txtcode.Text = dr.GetValue(0)
                txtdescription.Text = dr.GetValue(1)
            Else
                ' Any other tag, including the four new-record tags, starts with empty boxes.
                Me.Clear()
                txtcode.Focus()
            End If
            ' Applies after the edit branches, so both the new and the edit room category modes
            ' get the longer limit.
            If Me.Tag = "NewRoomCategory" Or Me.Tag = "EditRoomCategory" Then
                txtdescription.MaxLength = 250
            End If
            txtcode.SelectAll()
        Catch ex As Exception
            ' Logs the failure with the current tag for context, shows the message, then closes
            ' the form rather than leave it half-filled.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            ' Reset first so that any early Exit Sub below reports failure to FormClosing.
            blnOK = False
            ' In Visual Basic a string compared with Nothing is treated as empty, so a code of
            ' only spaces is rejected here.
            If Trim(txtcode.Text) = Nothing Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter Code", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Warning)
                txtcode.Focus()
                Exit Sub
            End If
            If Trim(txtdescription.Text) = Nothing Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter Description", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Warning)
                txtdescription.Focus()
                Exit Sub
            End If
            Dim dr As SqlClient.SqlDataReader
            Dim intcode As Integer
            ' Doubles each single quote so the text stays inside the quoted literals of the SQL
            ' built below. For example, O'Neil becomes O''Neil.
            Dim strCode As String = Replace(txtcode.Text, "'", "''")
            Dim strDescription As String = Replace(txtdescription.Text, "'", "''")
            ' Each mode first searches the company's rows for a match on either code or
            ' description. Any hit blocks the save, so both fields must be unique within the
            ' company.
            If Me.Tag = "NewMarket" Then
                dr = objclscommRes.fnReturnRecordset("select * from Market where companyID=" & intCompanyID & "and  ( MarketCode = '" & strCode & "' or MarketName='" & strDescription & "')")
                If Not dr.HasRows Then
                    ' The next key comes from fnGetNextMaxNo. Market and RoomCategory pass no
                    ' company filter, while Facilities and SpecialReQuest pass a Companyid
                    ' condition.
                    intcode = objclscommRes.fnGetNextMaxNo("Market", "MarketID")
                    ' The value list has no column names, so its order (company, key, code, name)
                    ' must match the table's column order.
                    objclscommRes.fnInsertRecord("Insert into  Market values( " & intCompanyID & "," & intcode & ",'" & strCode & "','" & strDescription & "')")
                    keyprv = False
                    objfrmMastermarket.GridFill()
                Else
                    CaldanixMessageBox.CaldanixMsgBox.Show("Code or Description Already Exists", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Warning)
                    txtcode.Focus()
                    Exit Sub
                End If
                ' Reset only in the new-market branch, after a successful insert.
                intIntialindex = 0
            ElseIf Me.Tag = "EditMarket" Then
                ' Edits leave out the row being edited. For example, editing id 7 with its own
                ' code "DLX" finds nothing, but another row with "DLX" blocks the update.
                dr = objclscommRes.fnReturnRecordset("select * from Market where companyID=" & intCompanyID & "  and ( MarketCode = '" & strCode & "'  " & _
                " or MarketName='" & strDescription & "')  and  MarketID <> " & id)
                If Not dr.HasRows Then
                    objclscommRes.fnUpdateSelectedRecord("Update Market set MarketCode='" & strCode & "', " & _
                    " MarketName='" & strDescription & "' where CompanyID= " & intCompanyID & " and MarketID =" & id)
                    Me.keyprv = False
                    ' The flag is cleared before Close, so FormClosing does not prompt again. The
                    ' grid refresh then runs after the close request.
                    Me.Close()
                    objfrmMastermarket.GridFill()
                Else
                    CaldanixMessageBox.CaldanixMsgBox.Show("Code or Description Already Exists", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Warning)
                    txtcode.Focus()
                    Exit Sub
                End If
            ElseIf Me.Tag = "NewRoomCategory" Then
                dr = objclscommRes.fnReturnRecordset("select * from RoomCategory where companyID=" & intCompanyID & " and  (RoomCategoryCode = '" & strCode & "'  " & _
                " or RoomCategoryDescription='" & strDescription & "' )")
                If Not dr.HasRows Then
                    intcode = objclscommRes.fnGetNextMaxNo("RoomCategory", "RoomCategoryID")
                    objclscommRes.fnInsertRecord("Insert into  RoomCategory(CompanyID,RoomCategoryID,RoomCategoryCode,RoomCategoryDescription) values( " & intCompanyID & "," & intcode & ",'" & strCode & "','" & strDescription & "')") ', Insert the values into the Database.
                    Me.keyprv = False
                    objfrmMasterRoomCategory.GridFill()
                Else
                    CaldanixMessageBox.CaldanixMsgBox.Show("Code or Description Already Exists", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Warning)
                    txtcode.Focus()
                    Exit Sub
                End If
            ElseIf Me.Tag = "EditRoomCategory" Then
                dr = objclscommRes.fnReturnRecordset("select * from RoomCategory where companyID=" & intCompanyID & "  and ( RoomCategoryCode = '" & strCode & "'  " & _
                " or RoomCategoryDescription='" & strDescription & "' ) and RoomCategoryID <> " & id)
                If Not dr.HasRows Then
                    objclscommRes.fnUpdateSelectedRecord("Update RoomCategory set RoomCategoryCode='" & strCode & "', " & _
                    " RoomCategoryDescription='" & strDescription & "' where CompanyID= " & intCompanyID & " and RoomCategoryID =" & id)
                    ' Unlike Market, this branch refreshes the grid before closing.
                    objfrmMasterRoomCategory.GridFill()
                    Me.keyprv = False
                    Me.Close()
                Else
                    CaldanixMessageBox.CaldanixMsgBox.Show("Code or Description Already Exists", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Warning)
                    txtcode.Focus()
                    Exit Sub
                End If
            ElseIf Me.Tag = "newfecilities" Then
                dr = objclscommRes.fnReturnRecordset("select * from Facilities where companyID=" & intCompanyID & " and  (FsCode = '" & strCode & "'  " & _
                " or FsDescription='" & strDescription & "' ) ")
                If Not dr.HasRows Then
                    ' Here the next key is scoped to the current company through the extra
                    ' condition argument.
                    intcode = objclscommRes.fnGetNextMaxNo("Facilities", "FsID", "Companyid=" & intCompanyID)
                    objclscommRes.fnInsertRecord("Insert into  Facilities values( " & intCompanyID & "," & intcode & ",'" & strCode & "','" & strDescription & "')") ', Insert the values into the Database.
                    objfrmpersonfacilities.GridFill()
                    Me.keyprv = False
                Else
                    CaldanixMessageBox.CaldanixMsgBox.Show("Code or Description Already Exists", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Warning)
                    txtcode.Focus()
                    Exit Sub
                End If
            ElseIf Me.Tag = "fecilitiesedit" Then
                dr = objclscommRes.fnReturnRecordset("select * from Facilities where companyID=" & intCompanyID & " and ( FsCode = '" & strCode & "'  " & _
                " or FsDescription='" & strDescription & "' ) and FsID <>" & id)
                If Not dr.HasRows Then
                    objclscommRes.fnUpdateSelectedRecord("Update Facilities set FsCode='" & strCode & "', " & _
                    " FsDescription='" & strDescription & "' where CompanyId= " & intCompanyID & " and FsID =" & id)
                    objfrmpersonfacilities.GridFill()
                    Me.keyprv = False
                    Me.Close()
                Else
                    CaldanixMessageBox.CaldanixMsgBox.Show("Code or Description Already Exists", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Warning)
                    txtcode.Focus()
                    Exit Sub
                End If
            ElseIf Me.Tag = "newspecialRequest" Then
                dr = objclscommRes.fnReturnRecordset("select * from SpecialReQuest where companyID=" & intCompanyID & "  and  (SpecialRequestCode = '" & strCode & "'  " & _
                " or SpecialRequestDescription='" & strDescription & "')")
                If Not dr.HasRows Then
                    intcode = objclscommRes.fnGetNextMaxNo("SpecialReQuest", "SpecialRequestID", "Companyid=" & intCompanyID)
                    objclscommRes.fnInsertRecord("Insert into  SpecialReQuest values( " & intCompanyID & "," & intcode & ",'" & strCode & "','" & strDescription & "')") ', Insert the values into the Database.
                    objfrmspecialrequest.GridFill()
                    Me.keyprv = False
                Else
                    CaldanixMessageBox.CaldanixMsgBox.Show("Code or Description Already Exists", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Warning)
                    txtcode.Focus()
                    Exit Sub
                End If
            ElseIf Me.Tag = "editpecialRequestt" Then
                dr = objclscommRes.fnReturnRecordset("select * from SpecialReQuest where companyID=" & intCompanyID & "  and  (SpecialRequestCode = '" & strCode & "'  " & _
                " or SpecialRequestDescription='" & strDescription & "') and SpecialRequestID <>" & id)
                If Not dr.HasRows Then
                    objclscommRes.fnUpdateSelectedRecord("Update SpecialReQuest set SpecialRequestCode='" & strCode & "', " & _
                    " SpecialRequestDescription='" & strDescription & "' where CompanyID= " & intCompanyID & " and SpecialRequestID =" & id)
                    objfrmspecialrequest.GridFill()
                    Me.keyprv = False
                    Me.Close()
                Else
                    CaldanixMessageBox.CaldanixMsgBox.Show("Code or Description Already Exists", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Warning)
                    txtcode.Focus()
                    Exit Sub
                End If
            End If
            ' Reached after every successful branch, and also when Tag matches no branch, in which
            ' case nothing is written but the save is still logged.
            Me.keyprv = False
            blnOK = True
            ' For new modes this empties the boxes for the next entry. Edit modes have already
            ' asked the form to close.
            clear()
            objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Save, Me, "None", "None")
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Empties both boxes and returns focus to the code box. Load and the end of a successful save
    ''' call it, and it is public for outside callers.
    ''' </summary>
    Public Sub Clear()
        txtcode.Text = ""
        txtdescription.Text = ""
        txtcode.Focus()
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Only records a Cancel activity. Nothing here closes the form or clears the boxes.
        objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Cancel, Me, "None", "None")
    End Sub
    Private Sub txtcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        ' Enter moves on to the description only when a code has been typed. Otherwise focus stays
        ' on the code box.
        If e.KeyCode = Keys.Enter Then
            If txtcode.Text = "" Then
                Me.txtcode.Focus()
            Else
                Me.txtdescription.Focus()
            End If
        End If
    End Sub
    Private Sub txtcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcode.KeyPress
        ' Each keystroke in the code box is first passed to the shared NoSingleQuotesValidation
        ' helper along with the event arguments.
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub
    Private Sub txtdescription_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdescription.KeyDown
        ' Enter moves to the OK button only when a description is present.
        If e.KeyCode = Keys.Enter Then
            If Me.txtdescription.Text = "" Then
                Me.txtdescription.Focus()
            Else
                Me.cmdOK.Focus()
            End If
        End If
    End Sub
    Private Sub txtdescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescription.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub
    Private Sub Check_change(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcode.TextChanged, txtdescription.TextChanged 'Handles all textvariables
        ' Text changes count as unsaved input only when the caller has turned on editKeyPrv.
        ' Otherwise just the form's KeyDown marks the form as changed.
        If editKeyPrv = True Then
            keyprv = True
        End If
    End Sub
End Class
