' Adds or edits one meal plan row in the MealPlans table for the current company. The form's Tag
' picks the mode ("newplan" or "editplan") and the public id field picks the row. Load fills the
' inputs from that row in edit mode. OK checks the required fields and rejects a view order, code
' or description already held by another row of the company, then inserts or updates the row and
' refills the master form's grid. keyprw marks unsaved typing and blnOK records whether the last
' save finished; FormClosing reads both to decide whether to prompt, save or stay open.
Imports System.Data.SqlClient
Imports CommonModule.ClsCommonDB
Imports System.Resources
Imports CaldanixMessageBox.CaldanixMsgBox

Public Class MealsPlan
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' MealId of the row being edited. It must be set before Load when Tag is "editplan", because
    ''' Load reads that row and the duplicate checks in cmdOK_Click exclude it.
    ''' </summary>
    Public id As Integer
    Dim dr As SqlDataReader
    ''' <summary>
    ''' Set by any KeyDown the form receives and cleared after Load and after a save; FormClosing
    ''' prompts to save only while it is True.
    ''' </summary>
    Dim keyprw As Boolean = False
    ''' <summary>
    ''' Cleared at the start of cmdOK_Click and set only at its end, so any early exit leaves it
    ''' False and FormClosing can tell whether a "Yes" save went through.
    ''' </summary>
    Dim blnOK As Boolean

    ''' <summary>
    ''' Activated fires each time the form regains focus, so the code box is focused again each
    ''' time.
    ''' </summary>
    Private Sub MealsPlan_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        txtcode.Focus()
    End Sub

    Private Sub MealsPlan_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Cancel keeps the form open. Yes runs the same save as OK and still keeps the form open if
    ''' validation or a duplicate check stopped it. No lets the close go ahead without saving.
    ''' </summary>
    Private Sub MealsPlan_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If keyprw Then
            Dim intRes As DialogResult = Nothing
            intRes = CaldanixMsgBox.Show("Do you want to save the changes ?", GStrMsgBoxCaption, CYButtons.YesNoCancel, CYIcon.Question)
            If intRes = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                cmdOK.Enabled = True
            End If
            If intRes = Windows.Forms.DialogResult.Yes Then
                cmdOK_Click(cmdOK, New System.EventArgs)
                If Not blnOK Then
                    e.Cancel = True
                End If
            End If

        End If
    End Sub
    Private Sub MealsPlan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        keyprw = True
        ' Closing from here still runs FormClosing, so unsaved edits are prompted for.
        If e.KeyCode = Keys.Escape Then '--- ESC
            Me.Close()
        End If
    End Sub
    Private Sub MealsPlan_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Asc of the Escape character is 27, the same value as Keys.Escape, so the character code
        ' can be compared with the key enum.
        If Asc(e.KeyChar) = Keys.Escape Then '--- ESC
            Me.Close()
        End If
    End Sub

    Private Sub MealsPlan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Starts True so that closing before any save attempt is not treated as a failed save.
            blnOK = True
            clear()
            If Me.Tag = "editplan" Then

                ' The query filters on both MealId and CompanyId, so only a row of the current
                ' company is loaded.
                dr = objclscommRes.fnReturnRecordset("select MealCode,MealDescription,dorder,serviceCharge,adultAmt,childAmt  from MealPlans where MealId=" & id & " And CompanyId =" & intCompanyID)
                txtcode.Text = dr("MealCode")
                txtdescription.Text = dr("MealDescription")
                txtvwOrder.Text = dr("dorder")
                ' The serviceCharge column holds the flag that cmdOK_Click writes as 1 or 0; it is
                ' shown through the check box.
                If dr("serviceCharge") = True Then
                    chkApplyServiceCharge.Checked = True
                Else
                    chkApplyServiceCharge.Checked = False
                End If
                txtAduldamt.Text = dr("adultAmt")
                txtChildamt.Text = dr("childAmt")
            End If
            txtcode.SelectAll()
            ' Filling the boxes must not count as an edit, so the flag is reset after loading.
            keyprw = False
        Catch ex As Exception
            ' Any failure during load is logged and shown, and the form then closes.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Close()
        End Try
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Only logs the close activity; any exception from logging is swallowed.
            objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, CommonModule.ClsCommonDB.Activity.Closed, Me, "None", "None")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Empties every input. Load uses it, and so does a successful new save, which leaves the form
    ''' ready for the next entry.
    ''' </summary>
    Private Sub clear()
        txtcode.Text = ""
        txtdescription.Text = ""
        txtvwOrder.Text = ""
        txtAduldamt.Text = ""
        txtChildamt.Text = ""
        chkApplyServiceCharge.CheckState = CheckState.Unchecked
    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' strnewcode receives the new MealId; vwOrder holds the service-charge flag (1 or 0), not
        ' the view order.
        Dim strnewcode As Integer
        Dim vwOrder As Integer
        Try
            ' Cleared first so every Exit Sub below leaves blnOK False for FormClosing.
            blnOK = False
            objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, CommonModule.ClsCommonDB.Activity.Save, Me, "None", "None")
            ' Trim of a blank or whitespace-only box gives "", which VB treats as equal to
            ' Nothing, so such input counts as missing. The amount boxes are not checked, and Val
            ' of an empty box yields 0.
            If Trim(txtcode.Text) = Nothing Then
                Dim intRes As DialogResult = Nothing
                intRes = CaldanixMsgBox.Show("Enter Code", GStrMsgBoxCaption, CYButtons.OK, CYIcon.Info)
                txtcode.Text = ""
                txtcode.Focus()
                Exit Sub
            ElseIf Trim(txtdescription.Text) = Nothing Then
                Dim intRes As DialogResult = Nothing
                intRes = CaldanixMsgBox.Show("Enter Description", GStrMsgBoxCaption, CYButtons.OK, CYIcon.Info)
                txtdescription.Text = ""
                txtdescription.Focus()
                Exit Sub
            ElseIf Trim(txtvwOrder.Text) = Nothing Then
                Dim intRes As DialogResult = Nothing
                intRes = CaldanixMsgBox.Show("Enter View Order", GStrMsgBoxCaption, CYButtons.OK, CYIcon.Info)
                txtvwOrder.Text = ""
                txtvwOrder.Focus()
                Exit Sub
            End If
          
            If chkApplyServiceCharge.Checked = True Then
                vwOrder = 1
            Else
                vwOrder = 0
            End If
            Dim drplan As SqlDataReader
            If Me.Tag = "newplan" Then
                ' View order must be unique within the company. Val takes the leading number, so
                ' "12abc" is checked and stored as 12.
                drplan = objclscommRes.fnReturnRecordset("Select DORDER from MealPlans " _
                                                          & " where companyid = " & intCompanyID & " and DORDER=" & Val(txtvwOrder.Text))
                If drplan.HasRows Then
                    Dim intRes As DialogResult = Nothing
                    intRes = CaldanixMsgBox.Show("View Order Exists", GStrMsgBoxCaption, CYButtons.OK, CYIcon.Info)
                    txtvwOrder.Focus()
                    Exit Sub
                End If
                ' A match on either code or description rejects the entry. Single quotes are
                ' doubled inside the literals, so O'Neil is sent as O''Neil.
                drplan = objclscommRes.fnReturnRecordset("select * from MealPlans where companyID=" & intCompanyID & "and ( MealCode = '" & Replace(txtcode.Text, "'", "''") & "' or MealDescription='" & Replace(txtdescription.Text, "'", "''") & "')")
                If drplan.HasRows Then
                    Dim intRes As DialogResult = Nothing
                    intRes = CaldanixMsgBox.Show("Code or Description Already Exists", GStrMsgBoxCaption, CYButtons.OK, CYIcon.Info)
                    txtcode.Focus()
                    Exit Sub
                Else
                    ' The new MealId comes from fnGetNextMaxNo, limited to this company's rows.
                    strnewcode = objclscommRes.fnGetNextMaxNo("MealPlans", "MealId", " CompanyId=" & intCompanyID)
                    ' The values are positional: company, id, code, description, view order, adult
                    ' amount, child amount, service flag. The table's column order must match this
                    ' list.
                    objclscommRes.fnInsertRecord("Insert into  MealPlans values( " & intCompanyID & "," & strnewcode & ",'" & Replace(txtcode.Text, "'", "''") & "','" & Replace(txtdescription.Text, "'", "''") & "' , " & Val(txtvwOrder.Text) & "," & Val(txtAduldamt.Text) & "," & Val(txtChildamt.Text) & "," & vwOrder & ")")
                    intIntialindex = 0
                End If
            ElseIf Me.Tag = "editplan" Then
                ' The edited row is excluded, so the row can keep its own view order.
                drplan = objclscommRes.fnReturnRecordset("Select DORDER from MealPlans " _
                                     & " where (companyid = " & intCompanyID & " and DORDER=" & Val(txtvwOrder.Text) & " )and  MealId <>" & id)
                If drplan.HasRows Then
                    Dim intRes As DialogResult = Nothing
                    intRes = CaldanixMsgBox.Show("View Order Exists", GStrMsgBoxCaption, CYButtons.OK, CYIcon.Info)
                    txtvwOrder.Focus()
                    Exit Sub
                End If
                ' Same code/description check as for a new plan, but the row being edited may keep
                ' its own values.
                drplan = objclscommRes.fnReturnRecordset("select * from MealPlans where companyID=" & intCompanyID & "and  ( MealCode = '" & Replace(txtcode.Text, "'", "''") & "' or MealDescription='" & Replace(txtdescription.Text, "'", "''") & "') and MealId <>" & id)
                If drplan.HasRows Then
                    Dim intRes As DialogResult = Nothing
                    intRes = CaldanixMsgBox.Show("Code or Description Already Exists", GStrMsgBoxCaption, CYButtons.OK, CYIcon.Info)
                    txtcode.Focus()
                    Exit Sub
                Else
                    objclscommRes.fnUpdateSelectedRecord("Update MealPlans set MealCode='" & Replace(txtcode.Text, "'", "''") & "', MealDescription='" & Replace(txtdescription.Text, "'", "''") & "', dorder=" & Val(txtvwOrder.Text) & ",serviceCharge=" & vwOrder & ",adultAmt=" & Val(txtAduldamt.Text) & ",childAmt=" & Val(txtChildamt.Text) & "  where CompanyID= " & intCompanyID & " and MealId =" & id)
                    ' Cleared before Close so FormClosing does not ask again about changes that
                    ' were just saved.
                    keyprw = False
                    Me.Close()
                End If
            End If
            ' Reached after both a new save and an edit save, so the master list shows the change
            ' either way.
            objfrmMasterMealplan.GridFill()

            ' In new mode the form stays open with blank inputs for another plan.
            clear()

            keyprw = False
            ' Only a run that reaches this point marks the save as complete.
            blnOK = True
            txtcode.Focus()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Close()
        End Try

    End Sub

    Private Sub txtcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        ' Enter on an empty box keeps focus there. Otherwise the sent Tab moves focus to the next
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
        objclscommGen.NoSingleQuotesValidation(e, Nothing) '----For Removing Single Quotes in Textboxes.
    End Sub

    Private Sub txtdescription_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdescription.KeyDown
        ' Same Enter handling as the code box.
        If e.KeyCode = Keys.Enter Then
            If txtdescription.Text = "" Then
                txtdescription.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub

    Private Sub txtdescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescription.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing) '----For Removing Single Quotes in Textboxes.
    End Sub

    Private Sub txtvwOrder_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtvwOrder.KeyDown
        ' Same Enter handling as the code box.
        If e.KeyCode = Keys.Enter Then
            If txtvwOrder.Text = "" Then
                txtvwOrder.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub

    Private Sub txtvwOrder_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtvwOrder.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing) '----For Removing Single Quotes in Textboxes.
        ' On top of the quote filter, only numeric characters are accepted for the view order.
        objclscommGen.IsDataNumeric(e) '----For allowing numeric validation only.
    End Sub

    Private Sub cmdOK_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdOK.KeyPress
        ' Enter on the buttons moves focus onward instead of staying put.
        objclscommGen.NoSingleQuotesValidation(e, Nothing) '----For Removing Single Quotes in Textboxes.
        objclscommGen.EnterKeyNavigate(e) '----For Navigate the Curser to Next Textboxe while Pressing Enter Key.
    End Sub

    Private Sub cmdCancel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdCancel.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing) '----For Removing Single Quotes in Textboxes.
        objclscommGen.EnterKeyNavigate(e) '----For Navigate the Curser to Next Textboxe while Pressing Enter Key.
    End Sub

    Private Sub txtcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcode.TextChanged

    End Sub

    Private Sub chkApplyServiceCharge_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkApplyServiceCharge.CheckedChanged

    End Sub
    Private Sub enablecontrol()
        ' The adult and child amount boxes are enabled only while the service-charge box is
        ' checked.
        If chkApplyServiceCharge.Checked = True Then
            txtAduldamt.Enabled = True
            txtChildamt.Enabled = True
        Else
            txtAduldamt.Enabled = False
            txtChildamt.Enabled = False
        End If
    End Sub

    
End Class
