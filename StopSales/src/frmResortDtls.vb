' Edits one row of objfrmst.lvwRoomcate, a list whose items hold a room category code, from date,
' to date, remark, category id and number of rooms, in that column order. When
' objfrmst.strAddEditFlag is "A", OK appends a new item; otherwise it overwrites the currently
' selected item. The navigation buttons move that selection and copy the row into the controls
' through MoveRecord. keyprv records unsaved edits, and FormClosing offers to save by calling the
' OK handler, then reads blnOk to decide whether to stay open. Each handler's Catch logs the
' error, shows it and closes the form.
Option Strict Off
Option Explicit On
Friend Class frmResortDtls
    Inherits System.Windows.Forms.Form
    Dim ObjDb, ObjGen As Object
    Dim i As Integer = 0
    ''' <summary>
    ''' Class-level loop counter used only by the duplicate scan in MandoryCheck.
    ''' </summary>
    Dim intcount As Integer
    ''' <summary>
    ''' Dirty flag. It is set by form KeyDown and by changes to the combo, both dates and the
    ''' remark. It is cleared at the end of Load and after a successful OK, and FormClosing prompts
    ''' only while it is True.
    ''' </summary>
    Dim keyprv As Boolean
    ''' <summary>
    ''' Outcome of the last OK click: False from its first line, True only when every step finished,
    ''' so FormClosing can tell a failed save.
    ''' </summary>
    Dim blnOk As Boolean
    ''' <summary>
    ''' Returns True only when a category is chosen, it is not a duplicate and From is not after To.
    ''' The first early exit never assigns the result, so the function falls back to its default of
    ''' False.
    ''' </summary>
    Function MandoryCheck() As Boolean
        Try
            If cborommcate.SelectedIndex = -1 Then
                FiesMessageBox.FiesMsgBox.show("Select Room Category", gStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYCriticals)
                cborommcate.Focus()
                Exit Function
            End If

            ' Scans every existing list row; an empty list skips the scan. The index is intcount -
            ' 1 because the loop counts from 1.
            For intcount = 1 To objfrmst.lvwRoomcate.Items.Count
                If objfrmst.strAddEditFlag = "A" Then
                    If objfrmst.lvwRoomcate.Items.Item(intcount - 1).SubItems(0).Text = cborommcate.Text Then
                        FiesMessageBox.FiesMsgBox.show("Room Category already exists", gStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYCriticals)
                        cborommcate.SelectedIndex = -1
                        cborommcate.Focus()
                        MandoryCheck = False
                        Exit Function
                    End If
                Else
                    ' In edit mode a matching row is rejected only when the selected row's own
                    ' code differs from the combo. Example: rows "DLX" and "STD", editing "STD":
                    ' choosing "DLX" matches row 0 while the selected text is "STD", so it is
                    ' rejected; keeping "STD" passes.
                    If objfrmst.lvwRoomcate.Items.Item(intcount - 1).SubItems(0).Text = cborommcate.Text And objfrmst.lvwRoomcate.SelectedItems(0).SubItems(0).Text <> cborommcate.Text Then
                        FiesMessageBox.FiesMsgBox.show("Room Category already exists", gStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYCriticals)
                        cborommcate.SelectedIndex = -1
                        cborommcate.Focus()
                        MandoryCheck = False
                        Exit Function
                    End If
                End If
            Next
            
            ' Only a strictly later From is rejected, so equal values pass.
            If dtpFromdate.Value > dtpTodate.Value Then
                FiesMessageBox.FiesMsgBox.show("From date should be less than To date ", gStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYCriticals)
                dtpFromdate.Focus()
                MandoryCheck = False
                Exit Function
            End If
            MandoryCheck = True
        Catch ex As Exception
            ' On an exception the result stays False and the form is closed.
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err())
            objLog.DisplayMessage(Err(), gStrMsgBoxCaption)
            Me.Close()
        End Try
    End Function
    ''' <summary>
    ''' Selects the item at Index and copies columns 0, 1, 2, 3 and 5 into the controls. Column 4,
    ''' the category id, is not shown. The stored date text is converted back to dates implicitly
    ''' under Option Strict Off. Filling the controls raises their change handlers, which sets
    ''' keyprv.
    ''' </summary>
    Private Sub MoveRecord(ByRef Index As Integer)
        Try
            objfrmst.lvwRoomcate.Items.Item(Index).Selected = True
            cborommcate.Text = objfrmst.lvwRoomcate.SelectedItems(0).SubItems(0).Text
            dtpFromdate.Value = objfrmst.lvwRoomcate.SelectedItems(0).SubItems(1).Text
            dtpTodate.Value = objfrmst.lvwRoomcate.SelectedItems(0).SubItems(2).Text
            txtRemark.Text = objfrmst.lvwRoomcate.SelectedItems(0).SubItems(3).Text
            TxtNoofRooms.Text = objfrmst.lvwRoomcate.SelectedItems(0).SubItems(5).Text
            ' Enables all four buttons; the First and Last handlers then disable the ones at the
            ' end they reached.
            cmdNext.enabled = True
            cmdLast.enabled = True
            cmdPrev.enabled = True
            cmdFirst.enabled = True
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err())
            objLog.DisplayMessage(Err(), gStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdFirst_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFirst.Click
        Try
            ' Index 0 on an empty list throws and is handled by the Catch below.
            MoveRecord(0)
            cmdNext.enabled = True
            cmdLast.enabled = True
            cmdPrev.enabled = False
            cmdFirst.enabled = False
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err())
            objLog.DisplayMessage(Err(), gStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdLast_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLast.Click
        Try
            MoveRecord(objfrmst.lvwRoomcate.Items.Count() - 1)

            cmdNext.enabled = False
            cmdLast.enabled = False
            cmdPrev.enabled = True
            cmdFirst.enabled = True
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err())
            objLog.DisplayMessage(Err(), gStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    
    Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click
        Try
            ' Moves only if a following row exists. Example: three items with index 2 selected
            ' gives 3 <= 2 as False, so only the button states change, disabling Next and Last.
            If objfrmst.lvwRoomcate.SelectedItems(0).Index + 1 <= objfrmst.lvwRoomcate.Items.Count - 1 Then
                MoveRecord(objfrmst.lvwRoomcate.SelectedItems(0).Index + 1)
            Else
                cmdFirst.enabled = True
                cmdLast.enabled = False
                cmdPrev.enabled = True
                cmdNext.enabled = False
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err())
            objLog.DisplayMessage(Err(), gStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdPrev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrev.Click
        Try
            With objfrmst.lvwRoomcate
                ' An empty list leaves the buttons untouched.
                If .Items.Count = 0 Then
                    Exit Sub
                End If
                ' For any valid selected index the first test holds, so the choice rests on the
                ' index not being 0. At index 0, First and Prev are disabled instead of moving.
                If .Items.Count() - 1 >= .SelectedItems(0).Index - 1 And Not .SelectedItems(0).Index = 0 Then
                    MoveRecord(.SelectedItems(0).Index - 1)
                Else
                    cmdFirst.enabled = False
                    cmdLast.enabled = True
                    cmdPrev.enabled = False
                    cmdNext.enabled = True
                End If
            End With

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err())
            objLog.DisplayMessage(Err(), gStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub


    Private Sub frmResortDtls_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        cborommcate.Focus()
    End Sub

    Private Sub frmResortDtls_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Yes runs the OK handler, and if it did not finish (validation failed or error) the close is
    ''' cancelled so the user can correct the entry. No closes without saving, and Cancel keeps the
    ''' form open.
    ''' </summary>
    Private Sub frmResortDtls_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim result As DialogResult
        If keyprv = True Then
            result = FiesMessageBox.FiesMsgBox.show("Do you want to save the changes?", gStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYYesNoCancel, FiesMessageBox.FiesMsgBox.CYIcon.CYCriticals)
            If result = Windows.Forms.DialogResult.Yes Then
                Me.cmdOK_Click_1(cmdOK, New System.EventArgs)
                If blnOk = False Then e.Cancel = True Else Exit Sub
            ElseIf result = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any key pressed while the form receives key events marks the entry as changed.
    ''' </summary>
    Private Sub frmResortDtls_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        keyprv = True

    End Sub

    Private Sub frmResortDtls_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    End Sub

    ''' <summary>
    ''' Resets the controls to gdtProcessDate and blanks, fills the category combo, and in edit mode
    ''' with rows present loads the list's focused item. Otherwise all navigation buttons are
    ''' disabled.
    ''' </summary>
    Private Sub frmResortDtls_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            dtpFromdate.Value = gdtProcessDate
            dtpTodate.Value = gdtProcessDate
            txtRemark.Text = ""
            TxtNoofRooms.Text = ""

            populateRoomCateogry()
            If objfrmst.lvwRoomcate.Items.Count > 0 Then
                If objfrmst.strAddEditFlag = "E" Then
                    ' A missing FocusedItem throws here and is handled by the Catch.
                    MoveRecord(objfrmst.lvwRoomcate.FocusedItem.Index)
                Else
                    cmdFirst.enabled = False
                    cmdLast.enabled = False
                    cmdPrev.enabled = False
                    cmdNext.enabled = False
                End If
            Else
                cmdFirst.enabled = False
                cmdLast.enabled = False
                cmdPrev.enabled = False
                cmdNext.enabled = False
            End If
          
            ' Cleared last because the assignments above raise the change handlers that set
            ' keyprv.
            keyprv = False
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err())
            objLog.DisplayMessage(Err(), gStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub populateRoomCateogry()
        Try
            ' The query lists the id and code of active categories linked to the current company
            ' and resort, with ids concatenated into the SQL. cmdOK reads column 0 of the selected
            ' item's row as the category id, matching the first column selected here.
            obj.PopulateComboMultipleTable(cborommcate, "Select  rc.RoomCategoryID, RoomCategoryCode from RoomCategory rc, resortroomcategory rrc where rc.companyid = rrc.companyid and rc.roomcategoryid = rrc.roomcategoryid and rc.companyid = " & intCompanyID & "   and rrc.resortid = " & intResortID & " and rrc.Active=1 ")
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err())
            objLog.DisplayMessage(Err(), gStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Logs the save activity before validating, so rejected attempts are logged too. A successful
    ''' save writes to the list, resets the controls for the next entry and updates the parent's
    ''' menus.
    ''' </summary>
    Private Sub cmdOK_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            blnOk = False
            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Save, Me, "None", "None")
            ''necessry chk
            If MandoryCheck() = False Then
                Exit Sub
            End If
            Dim strdt, stredt As String
            Dim intRoomCategoryID As Integer
            Dim li As Windows.Forms.ListViewItem
            Dim intNoRooms As Integer
            If objfrmst.strAddEditFlag = "A" Then
                'add the list items

                li = objfrmst.lvwRoomcate.Items.Add(cborommcate.Text)
                strdt = dtpFromdate.Value
                li.SubItems.Add(strdt)
                stredt = dtpTodate.Value
                li.SubItems.Add(stredt)
                li.SubItems.Add(txtRemark.Text)
                intRoomCategoryID = cborommcate.SelectedItem.row(0)
                li.SubItems.Add(intRoomCategoryID)
                If cborommcate.SelectedValue <> 0 Then
                    cborommcate.SelectedIndex = -1
                End If
                ' Val keeps only the leading number: "12abc" gives 12 and an empty box gives 0.
                ' Edit mode instead stores the raw text.
                intNoRooms = Val(TxtNoofRooms.Text)
                li.SubItems.Add(intNoRooms)

            Else
                objfrmst.lvwRoomcate.SelectedItems(0).SubItems(0).Text = Trim((cborommcate.Text))
                objfrmst.lvwRoomcate.SelectedItems(0).SubItems(1).Text = dtpFromdate.Value
                objfrmst.lvwRoomcate.SelectedItems(0).SubItems(2).Text = dtpTodate.Value
                objfrmst.lvwRoomcate.SelectedItems(0).SubItems(3).Text = txtRemark.Text
                objfrmst.lvwRoomcate.SelectedItems(0).SubItems(4).Text = cborommcate.SelectedItem.row(0)
                objfrmst.lvwRoomcate.SelectedItems(0).SubItems(5).Text = TxtNoofRooms.Text
            End If
            ' Clears the entry controls after either mode so the next addition starts blank.
            If cborommcate.SelectedValue <> -1 Then
                cborommcate.SelectedIndex = -1
            End If
            dtpFromdate.Value = gdtProcessDate
            dtpTodate.Value = gdtProcessDate
            txtRemark.Text = ""
            TxtNoofRooms.Text = ""
            ' The parent's edit and delete menus are enabled only while the list has rows.
            If objfrmst.lvwRoomcate.Items.Count <> 0 Then
                objfrmst.mnuedit.Enabled = True
                objfrmst.mnudelete.Enabled = True
            Else
                objfrmst.mnuedit.Enabled = False
                objfrmst.mnudelete.Enabled = False
            End If
           
            ' Cleared after the resets above, which fire the change handlers. blnOk is set only
            ' once every step has succeeded.
            keyprv = False
            blnOk = True
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err())
            objLog.DisplayMessage(Err(), gStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        Try
            ' Closing still runs FormClosing, so unsaved changes are prompted for.
            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Cancel, Me, "None", "None")

            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err())
            objLog.DisplayMessage(Err(), gStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtRemark_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemark.KeyPress
        objstogen.EnterKeyNavigate(e)
        ' The remark is the only control given the single-quote validation.
        objstogen.NoSingleQuotesValidation(e, Nothing)
    End Sub

    ''' <summary>
    ''' One handler for the change events of the combo, both date pickers and the remark.
    ''' </summary>
    Private Sub checkKeyPress(ByVal sender As Object, ByVal e As System.EventArgs) Handles cborommcate.SelectedIndexChanged, dtpFromdate.ValueChanged, dtpTodate.ValueChanged, txtRemark.TextChanged
        keyprv = True
    End Sub

    Private Sub cborommcate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cborommcate.KeyPress
        objstogen.EnterKeyNavigate(e)
    End Sub

    Private Sub dtpFromdate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpFromdate.KeyPress
        objstogen.EnterKeyNavigate(e)
    End Sub

    Private Sub dtpTodate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpTodate.KeyPress
        objstogen.EnterKeyNavigate(e)
    End Sub

End Class
