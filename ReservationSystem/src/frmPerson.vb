' Maintains rows of two lookup tables for the current company, PersonType and Supplements, and
' picks its mode from the form's Tag: NewPerson, EditPerson, newsuppliment or editsuppliment. When
' the form loads, the edit modes read the row keyed by id into the code box, the description box
' and the three options. OK checks the input, rejects a code or description already used by
' another row of the company, then inserts or updates through objclscommRes and refreshes the
' matching master form's grid. New modes stay open and clear for another entry, while edit modes
' close after saving. A key press marks unsaved changes in keyprv, and closing with that flag set
' asks whether to save, using blnOK to learn whether the save went through.
Imports CommonModule
Imports CaldanixMessageBox

Public Class frmPerson
    ''' <summary>
    ''' Key of the PersonType or Supplements row in the edit modes; the load query, the duplicate
    ''' check that skips the row itself, and the update's WHERE clause all use it.
    ''' </summary>
    Public id As Integer
    ''' <summary>
    ''' Shared reader, reassigned by every query in this form.
    ''' </summary>
    Private dr As SqlClient.SqlDataReader

    ''' <summary>
    ''' Unsaved-changes flag: set by any KeyDown on the form and cleared on load and after each
    ''' successful save; FormClosing prompts only while it is True.
    ''' </summary>
    Dim keyprv As Boolean
    ''' <summary>
    ''' Result of the last save attempt, read by FormClosing after it calls cmdOK_Click.
    ''' </summary>
    Dim blnOK As Boolean

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            ' Reset first so that any validation exit below leaves it False.
            blnOK = False
            Dim intNewID, intID As Integer
            Dim strType As String = Nothing
            Dim inthandlingrate As Integer = 0

            ' Both fields are checked after Trim, so a value of only spaces counts as empty and
            ' the handler stops before any database work.
            If Trim(txtcode.Text) = vbNullString Then
                CaldanixMsgBox.Show("Enter Code", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.HAND)
                txtcode.Focus()
                Exit Sub
            End If
            If Trim(txtdescription.Text) = vbNullString Then
                CaldanixMsgBox.Show("Enter Description", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.HAND)
                txtdescription.Focus()
                Exit Sub
            End If
            ' Person types store A, C or I; if no option is checked, strType stays Nothing.
            If optadult.Checked = True Then
                strType = "A"
            ElseIf optChild.Checked = True Then
                strType = "C"
            ElseIf optinfant.Checked = True Then
                strType = "I"
            End If
            If Me.Tag = "NewPerson" Then
                ' Duplicate check: any row of this company whose code or description equals the
                ' input blocks the insert. Single quotes are doubled to stay inside the SQL
                ' literals, so O'Neil is sent as O''Neil.
                dr = objclscommRes.fnReturnRecordset("select * from PersonType where CompanyId=" & intCompanyID & " and  (PersonTypeCode = '" & Replace(txtcode.Text, "'", "''") & "' or PersonTypeDetails='" & Replace(txtdescription.Text, "'", "''") & "')")

                If Not dr.HasRows Then

                    intNewID = objclscommRes.fnGetNextMaxNo("PersonType", "PersonTypeID", " companyID=" & intCompanyID)

                    ' HandlingRate is always written as 0 from this form. With no option checked,
                    ' strType.ToString raises an exception, which the Catch block handles by
                    ' logging it and closing the form.
                    objclscommRes.fnInsertRecord("Insert into  PersonType(CompanyID,PersonTypeID,PersonTypeCode,PersonTypeDetails,Type,HandlingRate) values( " & intCompanyID & "," & intNewID & ",'" & Replace(txtcode.Text, "'", "''") & "','" & Replace(txtdescription.Text, "'", "''") & "' , '" & strType.ToString & "','" & inthandlingrate & "')")
                    keyprv = False
                    blnOK = True

                    ' The form stays open after a new insert, and clear() at the end empties it
                    ' for the next entry.
                    objfrmMasterPerson.GridFill()
                Else
                    CaldanixMsgBox.Show("Code or Description already exists", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.HAND)
                    txtcode.Focus()
                    Exit Sub

                End If
                intIntialindex = 0
            ElseIf Me.Tag = "EditPerson" Then
                ' Excluding the row's own id lets an unchanged save pass. For example, editing id
                ' 5 whose code is unchanged finds only row 5, which the condition filters out, so
                ' the update goes ahead.
                dr = objclscommRes.fnReturnRecordset("select * from PersonType  where CompanyId=" & intCompanyID & "and  (PersonTypeCode = '" & Replace(txtcode.Text, "'", "''") & "' or PersonTypeDetails='" & Replace(txtdescription.Text, "'", "''") & "') and PersonTypeID <> " & id)
                If Not dr.HasRows Then

                    objclscommRes.fnUpdateSelectedRecord("Update PersonType set PersonTypeCode='" & Replace(txtcode.Text, "'", "''") & "', PersonTypeDetails='" & Replace(txtdescription.Text, "'", "''") & "' ,  Type='" & strType & "'  where CompanyID= " & intCompanyID & " and PersonTypeID =" & id)
                    objfrmMasterPerson.GridFill()
                    blnOK = True
                    keyprv = False
                    ' keyprv is already False here, so this close does not bring up the save
                    ' prompt.
                    Me.Close()
                Else
                    CaldanixMsgBox.Show("Code or Description already exists", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.HAND)
                    txtcode.Focus()
                    Exit Sub

                End If
            End If

            If Me.Tag = "newsuppliment" Then
                If optadult.Checked = True Then
                    strType = "A"
                ElseIf optChild.Checked = True Then
                    strType = "C"
                ElseIf optinfant.Checked = True Then
                    strType = "G"
                End If

                dr = objclscommRes.fnReturnRecordset("select * from Supplements where CompanyID =" & intCompanyID & " and (  SupplementCode   = '" & Replace(Trim(txtcode.Text), "'", "''") & "' Or  SupplementDetails  ='" & Replace(Trim(txtdescription.Text), "'", "''") & "')")
                ' A match on either the code or the description stops the save. The trimmed text
                ' is compared here, while the insert below stores the text as typed.
                If dr.HasRows = True Then
                    CaldanixMsgBox.Show("Code and Description already exists", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.HAND)
                    Exit Sub
                End If
                If optadult.Checked = True Then
                    strType = "A"
                ElseIf optChild.Checked = True Then
                    strType = "C"
                ElseIf optinfant.Checked = True Then
                    strType = "G"
                End If
                dr = objclscommRes.fnReturnRecordset("select * from Supplements where CompanyID =" & intCompanyID & " and (  SupplementCode   = '" & Replace(Trim(txtcode.Text), "'", "''") & "' Or  SupplementDetails  ='" & Replace(Trim(txtdescription.Text), "'", "''") & "' )")
                If dr.HasRows = True Then
                    CaldanixMsgBox.Show("Code and Description already exists", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.HAND)
                    Exit Sub
                End If

                ' The new key comes from fnGetNextMaxNo, limited to this company's Supplements
                ' rows.
                intID = objclscommRes.fnGetNextMaxNo("Supplements", "SupplementID", " CompanyID=" & intCompanyID)
                objclscommRes.fnInsertRecord("Insert into  Supplements(CompanyID,SupplementID,SupplementCode,SupplementDetails,SupType)values( " & intCompanyID & "," & intID & ",'" & Replace(txtcode.Text, "'", "''") & "','" & Replace(txtdescription.Text, "'", "''") & "' , '" & strType.ToString & "')")
                keyprv = False
                blnOK = True
                objfrmMastersuppliment.GridFill()
            ElseIf Me.Tag = "editsuppliment" Then
                If optadult.Checked = True Then
                    strType = "A"
                ElseIf optChild.Checked = True Then
                    strType = "C"
                ElseIf optinfant.Checked = True Then
                    strType = "G"
                End If

                ' As in the person edit, the row being edited is excluded from its own duplicate
                ' check.
                dr = objclscommRes.fnReturnRecordset("select * from Supplements where CompanyID =" & intCompanyID & " and  (SupplementCode   = '" & Replace(Trim(txtcode.Text), "'", "''") & "' Or  SupplementDetails  ='" & Replace(Trim(txtdescription.Text), "'", "''") & "' )and SupplementID <>" & id)
                If dr.HasRows = True Then
                    CaldanixMsgBox.Show("Code and Description already exists", "" & GStrMsgBoxCaption & "", CaldanixMsgBox.CYButtons.CYOK, CaldanixMsgBox.CYIcon.HAND)
                    Exit Sub
                End If

                objclscommRes.fnUpdateSelectedRecord("Update Supplements set SupplementCode='" & Replace(txtcode.Text, "'", "''") & "',SupplementDetails='" & Replace(txtdescription.Text, "'", "''") & "' , SupType='" & strType.ToString & "'  where CompanyID= " & intCompanyID & " and SupplementID =" & id)
                objfrmMastersuppliment.GridFill()
                ' Only the supplement edit path records an EditData activity.
                objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, ClsCommonDB.Activity.EditData, Me, "None", "None")
                blnOK = True
                keyprv = False
                txtcode.Focus()

                Me.Close()

            End If
            ' Reached after every save that did not exit early, including the edit paths that have
            ' already called Me.Close; it resets the fields to empty with Adult selected.
            clear()

        Catch ex As Exception
            ' Any failure is logged with the mode taken from Tag, shown to the user, and then the
            ' form closes.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub clear()
        txtcode.Text = ""
        txtdescription.Text = ""
        ' Adult is the default selection for a fresh entry.
        optadult.Checked = True
        optChild.Checked = False
        optinfant.Checked = False

        txtcode.Focus()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Only records the cancel activity; this handler does not close the form itself.
        objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, ClsCommonDB.Activity.Cancel, Me, "None", "None")
    End Sub

    Private Sub frmPerson_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtcode.Focus()
    End Sub

    Private Sub frmPerson_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Forces a garbage collection each time the form has closed.
        GC.Collect()
    End Sub

    Private Sub frmPerson_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Yes saves, No closes without saving, and Cancel keeps the form open.
        If keyprv = True Then
            Dim result As System.Windows.Forms.DialogResult
            result = CaldanixMsgBox.Show("Do you want to save the changes ?", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.CYYesNoCancel, CaldanixMsgBox.CYIcon.QUESTION)
            If result = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                ' Re-enables OK so the user can still save after backing out of the close.
                cmdOK.Enabled = True
            End If
            If result = Windows.Forms.DialogResult.Yes Then
                ' Runs the same save as the button, so all validation applies. A missing field or
                ' a duplicate leaves blnOK False, and the close is cancelled so the input is not
                ' lost.
                cmdOK_Click(cmdOK, New System.EventArgs)

                If blnOK = False Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    Private Sub frmPerson_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Any key counts as a change, including Tab or Escape, so pressing Escape here sets the
        ' flag before the close.
        keyprv = True
    End Sub

    Private Sub frmPerson_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Closing still goes through the save prompt in FormClosing.
        If Asc(e.KeyChar) = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmPerson_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            Dim StrType As String
            clear()
            ' Starts as True so that a close before any save attempt is not blocked by this flag.
            blnOK = True
            txtcode.Focus()
            keyprv = False
            ' Edit modes fill the fields from the stored row, reading columns straight from the
            ' reader returned by fnReturnRecordset.
            If Me.Tag = "EditPerson" Then
                dr = objclscommRes.fnReturnRecordset("select PersonTypeCode,PersonTypeDetails,HandlingRate,dorder,Type  from PersonType where PersonTypeID=" & id & " And CompanyId =" & intCompanyID)

                ' Cleared first, since clear() checked Adult; if the stored Type is not A, C or I,
                ' no option ends up checked.
                optadult.Checked = False

                txtcode.Text = dr.Item("PersonTypeCode")
                txtdescription.Text = dr.Item("PersonTypeDetails")
                StrType = Trim(dr.Item("Type"))
                If StrType = "A" Then
                    optadult.Checked = True
                ElseIf StrType = "C" Then
                    optChild.Checked = True
                ElseIf StrType = "I" Then
                    optinfant.Checked = True
                End If
            ElseIf Me.Tag = "editsuppliment" Then
                dr = objclscommRes.fnReturnRecordset("select SupplementCode,SupplementDetails,SupType  from Supplements where SupplementID=" & id & " And CompanyId =" & intCompanyID)

                optadult.Checked = False

                txtcode.Text = dr.Item("SupplementCode")
                txtdescription.Text = dr.Item("SupplementDetails")
                StrType = Trim(dr.Item("SupType"))
                If StrType = "A" Then
                    optadult.Checked = True
                ElseIf StrType = "C" Then
                    optChild.Checked = True
                ElseIf StrType = "G" Then
                    optinfant.Checked = True
                End If
            End If
            ' Selecting the code lets the user type over it straight away.
            txtcode.SelectAll()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try

    End Sub

    Private Sub optadult_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optadult.KeyPress
        ' Enter on any option is passed to the shared EnterKeyNavigate helper.
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub optChild_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optChild.KeyPress
        objclscommGen.EnterKeyNavigate(e)

    End Sub

    Private Sub optinfant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optinfant.KeyPress
        objclscommGen.EnterKeyNavigate(e)


    End Sub
    Private Sub txtcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        ' Enter moves to the next control with a Tab keystroke only when the box has text; an
        ' empty box keeps the focus.
        If e.KeyCode = Keys.Enter Then
            If txtcode.Text = "" Then
                txtcode.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub

    Private Sub txtdescription_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdescription.KeyDown
        ' Same Enter behaviour for the description box.
        If e.KeyCode = Keys.Enter Then
            If txtdescription.Text = "" Then
                txtdescription.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub

End Class
