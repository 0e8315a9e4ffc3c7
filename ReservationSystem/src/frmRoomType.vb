' Lets the user create or edit one room type (code, description, pax and adult counts, view order)
' for the current company, with the mode chosen by the form's Tag, "RoomTypenew" or
' "RoomTypeedit". In edit mode, Load fills the fields from the stored row using the public id. OK
' validates the fields, checks the view order and the code/description against other rows of the
' same company, then inserts or updates and refreshes the master room type grid. A dirty flag set
' by key presses and a success flag set by the save together drive the save prompt in FormClosing.
' One data reader field is reused by both Load and the save.
Imports System.Data.SqlClient.SqlDataReader
Imports System.Data.Common
Imports System.Data.SqlClient
Imports CommonModule
Public Class frmRoomType

#Region "Variable Declaration"
    ''' <summary>
    ''' RoomTypeID of the row being edited; Load and the edit branch of the save read it with the
    ''' company id, and the edit checks use it to exclude the row itself.
    ''' </summary>
    Public id As Int32
    ''' <summary>
    ''' Reader reused for every query in the form; the save reassigns it several times and closes it
    ''' in Finally.
    ''' </summary>
    Dim dr As SqlDataReader
    ''' <summary>
    ''' Dirty flag: set True by the form KeyDown handler on any key, cleared after Load and after a
    ''' save, and read by FormClosing to decide whether to prompt.
    ''' </summary>
    Dim keyprv As Boolean = False
    ''' <summary>
    ''' Save result: cleared at the start of cmdOK_Click and set True only when the save reaches its
    ''' end, so FormClosing can keep the form open when a prompted save fails or is rejected.
    ''' </summary>
    Dim blnOk As Boolean
#End Region 'Variable Declaration

#Region "Private Sub cmdCancel_Click"
    ''' <summary>
    ''' Only logs a Cancel activity; nothing in this handler closes the form or clears the fields.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, ClsCommonDB.Activity.Cancel, Me, "None", "None")
    End Sub
#End Region 'Private Sub cmdCancel_Click

#Region "Sub Clear()"
    ''' <summary>
    ''' Empties all five inputs; used on load and after a successful save so the form is ready for
    ''' the next entry. It does not reset keyprv.
    ''' </summary>
    Public Sub clear()
        txtNoofAdult.Text = ""
        txtNoofPax.Text = ""
        txtcode.Text = ""
        txtdescription.Text = ""
        txtvwOrder.Text = ""
    End Sub
#End Region 'Sub Clear()

#Region "Private Sub cmdOK_Click"
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim introomTypeid As Int32
        Try
            ' Cleared first so that any early Exit Sub or exception leaves blnOk False for
            ' FormClosing.
            blnOk = False
            objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, ClsCommonDB.Activity.Save, Me, "None", "None")

            ' Required fields are checked in screen order and the first empty one stops the save;
            ' text made only of spaces counts as empty.
            If MandatoryFldAvailable(txtcode, "Code") = False Then
                txtcode.Focus()
                Exit Sub
            End If
            If MandatoryFldAvailable(txtdescription, "Description") = False Then
                txtdescription.Focus()
                Exit Sub
            End If
            If MandatoryFldAvailable(txtvwOrder, "View Order") = False Then
                txtvwOrder.Focus()
                Exit Sub
            End If
            ' Val reads the leading number and gives 0 for empty text. Adults 3 with pax 2 is
            ' rejected, and adults 2 with empty pax is rejected as 2 > 0. Equal counts pass, and
            ' so do both fields empty (0 > 0).
            If (Val(txtNoofAdult.Text) > Val(txtNoofPax.Text)) Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Number of Adult should be less than Total no of Pax", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                txtNoofAdult.Focus()
                Exit Sub
            End If
            ' The Tag set by the caller chooses insert or update; with any other Tag neither
            ' branch runs and the code goes straight to the grid refresh.
            If Me.Tag = "RoomTypenew" Then
                ' View order must be unique within the company; in new mode any existing row with
                ' the same value rejects the entry.
                dr = objclscommRes.fnReturnRecordset("select DORDER from RoomType where companyID=" & intCompanyID & " and DORDER=" & Val(txtvwOrder.Text) & "")
                If dr.HasRows Then
                    CaldanixMessageBox.CaldanixMsgBox.Show("View Order exists", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                    txtvwOrder.Focus()
                    Exit Sub

                End If
                ' Closed before the reader is reassigned to the next query.
                dr.Close()
                ' Rejects the new row when either the trimmed code or the trimmed description
                ' already exists for the company. Each single quote is doubled, so A'B is written
                ' as A''B inside the literal.
                dr = objclscommRes.fnReturnRecordset("select * from RoomType where companyID=" & intCompanyID & "and ( roomtypecode = '" & Replace(Trim(txtcode.Text), "'", "''") & "' or RoomDescription='" & Replace(Trim(txtdescription.Text), "'", "''") & "')")
                If Not dr.HasRows Then

                    ' The new RoomTypeID comes from the shared next-number helper, restricted to
                    ' rows of this company.
                    introomTypeid = objclscommRes.fnGetNextMaxNo("RoomType", "RoomTypeID", "  Companyid =" & intCompanyID)
                    ' Code and description are trimmed here, as in the duplicate check above.
                    objclscommRes.fnInsertRecord("Insert into  RoomType(Companyid,RoomTypeID,RoomTypeCode,RoomDescription,NoOfPAx,NoOfAdult,dorder) values( " & intCompanyID & "," & introomTypeid & ",'" & Replace(Trim(txtcode.Text), "'", "''") & "','" & Replace(Trim(txtdescription.Text), "'", "''") & "' , " & Val(Trim(txtNoofPax.Text)) & "," & Val(Trim(txtNoofAdult.Text)) & "," & Val(txtvwOrder.Text) & ")")

                Else
                    CaldanixMessageBox.CaldanixMsgBox.Show("Code or Description Already Exists", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                    txtcode.Focus()
                    Exit Sub
                End If
                ' Only the insert path resets intIntialindex to 0; the edit path leaves it
                ' unchanged.
                intIntialindex = 0
            ElseIf Me.Tag = "RoomTypeedit" Then
                ' Same uniqueness rule as in new mode, but the row being edited is excluded by
                ' RoomTypeID, so keeping its own view order passes.
                dr = objclscommRes.fnReturnRecordset("select DORDER from RoomType where companyID=" & intCompanyID & " and DORDER=" & Val(txtvwOrder.Text) & " and RoomTypeID <>" & id & "")
                If dr.HasRows Then
                    CaldanixMessageBox.CaldanixMsgBox.Show("View Order exists", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                    txtvwOrder.Focus()
                    Exit Sub
                End If
                dr.Close()
                ' Unlike the insert check, code and description are not trimmed here or in the
                ' update, so a value with extra spaces is compared and stored as typed.
                dr = objclscommRes.fnReturnRecordset("select * from RoomType where companyID=" & intCompanyID & "and  ( roomtypecode = '" & Replace(txtcode.Text, "'", "''") & "' or RoomDescription='" & Replace(txtdescription.Text, "'", "''") & "') and RoomTypeID <>" & id & "")
                If Not dr.HasRows Then

                    objclscommRes.fnUpdateSelectedRecord("Update RoomType set RoomTypeCode='" & Replace(txtcode.Text, "'", "''") & "', RoomDescription='" & Replace(txtdescription.Text, "'", "''") & "' ,  NoOfPAx=" & Val(Trim(txtNoofPax.Text)) & ", dorder=" & Val(txtvwOrder.Text) & ", NoOfAdult = " & Val(Trim(txtNoofAdult.Text)) & " where Companyid= " & intCompanyID & " and RoomTypeID =" & id & "")
                    ' keyprv is cleared before Me.Close so FormClosing does not ask to save again;
                    ' execution then continues to the grid refresh below.
                    keyprv = False
                    Me.Close()
                Else
                    CaldanixMessageBox.CaldanixMsgBox.Show("Code or Description Already Exists", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                    txtcode.Focus()
                    Exit Sub

                End If

            End If
            ' Reached after a successful insert or update. It refreshes the master list form,
            ' clears the inputs for another entry and marks the save as succeeded.
            objfrmMasterRoomType.GridFill()
            clear()
            blnOk = True
            keyprv = False
            txtcode.Focus()
        Catch ex As Exception
            ' Any error is logged and shown and the form is closed; blnOk stays False.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        Finally
            ' Runs on every exit, including the Exit Sub paths that leave a reader open after a
            ' duplicate is found.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        End Try
    End Sub
#End Region 'Private Sub cmdOK_Click

#Region "Function MandatoryFldAvailable(ByVal cntrl As Control, ByVal Message As String)"
    ''' <summary>
    ''' Returns False after showing an error and focusing the control when its trimmed text is
    ''' empty. Combo boxes get a "Select" message and other controls get "Enter". The text is reset
    ''' to empty, so input made only of spaces is cleared.
    ''' </summary>
    Function MandatoryFldAvailable(ByVal cntrl As Control, ByVal Message As String) As Boolean
        Dim blnResult As Boolean = False
        If TypeOf (cntrl) Is ComboBox Then
            If Trim(cntrl.Text) = "" Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Select " & Message, GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                cntrl.Text = ""
                cntrl.Focus()
                Return blnResult
            End If
        Else
            If Trim(cntrl.Text) = "" Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter " & Message, GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                cntrl.Text = ""
                cntrl.Focus()
                Return blnResult
            End If
        End If

        blnResult = True
        Return blnResult
    End Function
#End Region 'Function MandatoryFldAvailable(ByVal cntrl As Control, ByVal Message As String)

#Region "Private Sub frmRoomType_Activated"
    ''' <summary>
    ''' Puts the cursor back in the code field each time the form becomes active.
    ''' </summary>
    Private Sub frmRoomType_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtcode.Focus()
    End Sub
#End Region 'Private Sub frmRoomType_Activated

#Region "Private Sub frmRoomType_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)"
    Private Sub frmRoomType_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Forces a garbage collection once the form has closed.
        GC.Collect()
    End Sub
#End Region 'Private Sub frmRoomType_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

#Region "Private Sub frmRoomType_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)"
    ''' <summary>
    ''' With unsaved keys, Yes runs the save and cancels the close if it did not succeed, No closes
    ''' without saving, and Cancel keeps the form open and re-enables OK. If no key was pressed, the
    ''' form closes without asking.
    ''' </summary>
    Private Sub frmRoomType_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim result As DialogResult
        If keyprv = True Then
            result = CaldanixMessageBox.CaldanixMsgBox.Show("Do you want to save the changes ?", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNoCancel, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Question)
            If result = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                cmdOK.Enabled = True
            End If
            If result = Windows.Forms.DialogResult.Yes Then
                cmdOK_Click(cmdOK, New System.EventArgs())
                If blnOk = False Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub
#End Region 'Private Sub frmRoomType_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

#Region "Private Sub frmRoomType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)"
    Private Sub frmRoomType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Any key marks the form dirty before Escape is checked, so closing with Escape always
        ' goes through the save prompt.
        keyprv = True
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub
#End Region 'Private Sub frmRoomType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

#Region "Private Sub frmRoomType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)"
    Private Sub frmRoomType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Asc gives 27 for the Escape character, the same value as Keys.Escape, so this also
        ' closes the form.
        If Asc(e.KeyChar) = Keys.Escape Then
            Me.Close()
        End If
    End Sub
#End Region 'Private Sub frmRoomType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

#Region "Private Sub frmRoomType_Load(ByVal sender As Object, ByVal e As System.EventArgs)"
    Private Sub frmRoomType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' blnOk starts True so the form can close before any save is attempted.
            blnOk = True
            clear()
            txtcode.Focus()
            ' In edit mode the fields are filled from the row matching id and the current company.
            If Me.Tag = "RoomTypeedit" Then

                dr = objclscommRes.fnReturnRecordset("select * from RoomType where   RoomTypeID=" & id & "   And Companyid =" & intCompanyID)
                txtcode.Text = dr("RoomTypeCode")
                txtdescription.Text = dr("RoomDescription")
                txtNoofPax.Text = dr("NoOfPAx")
                txtNoofAdult.Text = dr("NoOfAdult")
                txtvwOrder.Text = dr("dorder")
            End If
            txtcode.SelectAll()
            ' Reset after loading so the form opens with no unsaved changes.
            keyprv = False
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
#End Region 'Private Sub frmRoomType_Load(ByVal sender As Object, ByVal e As System.EventArgs)

#Region "Private Sub txtNoofPax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoofPax.KeyPress"
    Private Sub txtNoofPax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoofPax.KeyPress
        Try
            ' Keys.Delete has the value 46, the character code of '.', so a typed period is marked
            ' handled here before the shared numeric filter and Enter-key navigation run.
            If Asc(e.KeyChar) = Keys.Delete Then
                e.Handled = True
            End If
            objclscommGen.IsDataNumeric(e)
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
#End Region 'Private Sub txtNoofPax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoofPax.KeyPress

#Region "Private Sub txtNoofAdult_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoofAdult.KeyPress"
    Private Sub txtNoofAdult_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoofAdult.KeyPress
        Try
            ' Same period suppression and shared filters as the pax field.
            If Asc(e.KeyChar) = Keys.Delete Then
                e.Handled = True
            End If
            objclscommGen.IsDataNumeric(e)
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
#End Region 'Private Sub txtNoofAdult_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoofAdult.KeyPress

#Region "Private Sub txtvwOrder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtvwOrder.KeyDown"
    Private Sub txtvwOrder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtvwOrder.KeyDown
        ' Enter on an empty view order keeps focus here; otherwise focus moves to the OK button.
        If e.KeyCode = Keys.Enter Then
            If txtvwOrder.Text = "" Then
                txtvwOrder.Focus()
            Else

                cmdOK.Focus()
            End If
        End If
    End Sub
#End Region 'Private Sub txtvwOrder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtvwOrder.KeyDown

#Region "Private Sub txtvwOrder_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtvwOrder.KeyPress"
    Private Sub txtvwOrder_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtvwOrder.KeyPress
        Try

            ' Only the shared numeric filter applies here. There is no period check and no Enter
            ' navigation; the KeyDown handler moves focus on Enter instead.
            objclscommGen.IsDataNumeric(e)


        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
#End Region 'Private Sub txtvwOrder_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtvwOrder.KeyPress

#Region "Private Sub txtcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown"
    Private Sub txtcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        ' Enter on an empty code keeps focus; otherwise a Tab keystroke is sent to move to the
        ' next control. Only fully empty text stays, so spaces alone still move on.
        If e.KeyCode = Keys.Enter Then
            If txtcode.Text = "" Then
                txtcode.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub
#End Region 'Private Sub txtcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown

#Region "Private Sub txtcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcode.KeyPress"
    Private Sub txtcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcode.KeyPress
    End Sub
#End Region 'Private Sub txtcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcode.KeyPress

#Region "Private Sub txtdescription_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)"
    ''' <summary>
    ''' Same Enter-to-Tab behaviour as the code field.
    ''' </summary>
    Private Sub txtdescription_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdescription.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtdescription.Text = "" Then
                txtdescription.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub
#End Region 'Private Sub txtdescription_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

#Region "Private Sub txtdescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)"
    Private Sub txtdescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescription.KeyPress
    End Sub
#End Region 'Private Sub txtdescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

End Class
