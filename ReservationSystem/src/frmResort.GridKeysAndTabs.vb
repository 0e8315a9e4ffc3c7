' Handles keyboard, mouse and tab events of the resort master form: two Infragistics grids, the
' tab control, and the text and combo fields on the tabs. The resort-use grid keeps Y/N flags in
' columns 2, 4 and 6, numeric rates in columns 3 and 5, a serial number in column 0 and a day-use
' id in column 7; its key handler toggles flags, deletes and renumbers rows, and appends rows.
' Arrow and Enter keys pass focus in a loop: the view-order grid's last row leads to the
' resort-use grid's first row, whose top row leads back to the view-order grid, and the resort-use
' grid's last row leads to cmdOK. Most plain fields turn Enter into Tab through SendKeys, and a
' grid cell enters edit mode by activating it and then sending F2. Tab changes check the general
' fields and the TreDetails tree, then reset shared Module1 flags.
Imports System.Text.RegularExpressions
Partial Public Class frmResort
    Inherits System.Windows.Forms.Form

    ' variable to keep track of changes in textbox

    'grid keydown event
    Private Sub UltraGridResortUse_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UltraGridResortUse.KeyDown

        ' The day-use id and the reservation count are used by the Delete branch, the next id by
        ' the Enter branch that appends a row, and the column index by the Enter branch that moves
        ' to the next cell.
        Dim intRows, intdayuseid, intMaxdayUseId, intCrntRowIndex As Integer

        ' Several key branches below can run for one keystroke, and they run in order, so an Enter
        ' can first move to the next column and then append a row. Any exception, such as a
        ' missing active cell or a column index past the last column, ends the handler with its
        ' message in a plain message box.
        Try
            'To change Y/N
            '----------------------------------------------------------------------------------------
            'key down event of grid
            If UltraGridResortUse.Rows.Count > 0 Then
                ' Columns 2, 4 and 6 hold Y/N flags, and Left and Right cycle them: empty becomes
                ' Y, Y becomes N, N becomes Y. Marking the key handled keeps the arrow from also
                ' moving the caret or the active cell.
                If UltraGridResortUse.ActiveCell.Column.Index = 2 Or UltraGridResortUse.ActiveCell.Column.Index = 4 Or _
                    UltraGridResortUse.ActiveCell.Column.Index = 6 Then
                    If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then
                        If Me.UltraGridResortUse.ActiveCell.Text = "" Then
                            UltraGridResortUse.ActiveCell.Value = "Y"
                            e.Handled = True
                        ElseIf Me.UltraGridResortUse.ActiveCell.Text = "Y" Then
                            UltraGridResortUse.ActiveCell.Value = "N"
                            e.Handled = True
                        ElseIf Me.UltraGridResortUse.ActiveCell.Text = "N" Then
                            UltraGridResortUse.ActiveCell.Value = "Y"
                            e.Handled = True
                        End If
                    End If
                End If
            End If

            'Key Down Event For Delete Row
            '----------------------------------------------------------------------------------------
            If UltraGridResortUse.Rows.Count > 1 Then
                ' The count check above needs at least two rows, so the last remaining row can
                ' never be deleted from the keyboard.
                If e.KeyCode = Keys.Delete Then
                    intdayuseid = Me.UltraGridResortUse.ActiveRow.Cells(7).Value
                    ' Counts reservationheader rows that point at this resort (Module1.MasterID)
                    ' and at the row's day-use id from column 7. The SQL is built by joining
                    ' strings, so both values go into the query as text.
                    intRows = objclscommRes.fnReturnField("select count(*) from reservationheader where resortid=" & Module1.MasterID & " and dayuseid=" & intdayuseid & "")
                    ' A day-use row that any reservation still references is refused before the
                    ' user is even asked to confirm.
                    If intRows > 0 Then
                        CaldanixMessageBox.CaldanixMsgBox.Show("Data in use.Can't delete", Module1.GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                        Exit Sub
                    End If
                    'message box to prompt the user from the deletion
                    If CaldanixMessageBox.CaldanixMsgBox.Show("Do you want to delete this record?", Module1.GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' Passing False deletes the row without the grid's own confirmation
                        ' prompt, since the Yes/No question above has already been asked.
                        UltraGridResortUse.ActiveRow.Delete(False)
                        i = 0
                        j = 1
                        ' Rewrites the serial in column 0 as 1, 2, 3 and so on after a delete. For
                        ' example, rows numbered 1, 2, 3 become 1, 2 when the second is removed.
                        ' The day-use ids in column 7 are left as they are.
                        For i = 0 To UltraGridResortUse.Rows.Count - 1
                            UltraGridResortUse.Rows(i).Cells(0).Value = j
                            j = j + 1
                        Next
                    End If
                End If
            End If
            'Key Down Event For Enter Key
            '----------------------------------------------------------------------------------------
            If e.KeyCode = Keys.Enter Then
                ' Activates the cell one column to the right in the same row, then sends F2 so it
                ' opens for editing. This runs before the add-row branch below, so that branch
                ' sees the new active cell.
                intCrntRowIndex = UltraGridResortUse.ActiveCell.Column.Index
                UltraGridResortUse.ActiveRow.Cells(intCrntRowIndex + 1).Activated = True
                SendKeys.Send("{F2}")
            End If
            'Key Down Event For Up Arrow Key
            '----------------------------------------------------------------------------------------

            If UltraGridResortUse.ActiveCell.Column.Index > 0 Then
                Select Case e.KeyValue
                    Case Keys.Up
                        ' Up on the first row leaves this grid and goes to column 3 of the last
                        ' view-order row. This pairs with the view-order handler, which sends Down
                        ' or Enter from its last row back here.
                        If Me.UltraGridResortUse.ActiveRow.Index = 0 Then
                            If Me.UltraGridViewOrder.Rows.Count > 0 Then
                                Me.UltraGridViewOrder.Focus()
                                Me.UltraGridViewOrder.Rows(Me.UltraGridViewOrder.Rows.Count - 1).Cells(3).Activated = True
                                SendKeys.Send("{F2}")
                            End If
                            Exit Select
                        End If
                        ' Edit mode is left before moving and entered again after, so the cell
                        ' above opens ready for typing; the key is marked handled so the grid does
                        ' not move a second time.
                        UltraGridResortUse.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.ExitEditMode, False, False)
                        UltraGridResortUse.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.AboveCell, False, False)
                        e.Handled = True
                        UltraGridResortUse.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                    Case Keys.Down
                        ' Down on the last row moves focus to cmdOK instead of going past the
                        ' grid's end.
                        If Me.UltraGridResortUse.ActiveRow.Index = Me.UltraGridResortUse.Rows.Count - 1 Then
                            Me.cmdOK.Focus()
                        Else
                            UltraGridResortUse.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.ExitEditMode, False, False)
                            UltraGridResortUse.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.BelowCell, False, False)
                            e.Handled = True
                            UltraGridResortUse.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                        End If
                End Select
            End If
            'To add new row
            '----------------------------------------------------------------------------------------
            i = UltraGridResortUse.Rows.Count
            If e.KeyCode = Keys.Enter Then
                ' Column 7 is already active here when Enter was pressed in column 6, because the
                ' Enter branch above has just moved activation one column right.
                If Me.UltraGridResortUse.ActiveRow.Cells(7).IsActiveCell Then
                    Dim intLastRowIndex As Integer
                    intLastRowIndex = UltraGridResortUse.ActiveCell.Row.Index
                    If intLastRowIndex = UltraGridResortUse.Rows.Count - 1 Then
                        If UltraGridResortUse.ActiveCell.Row.Cells(1).Text <> "" Then
                            If UltraGridResortUse.ActiveCell.Row.Cells(3).Text <> "" Then
                                ' The new day-use id is the last row's id plus one; for example, 4
                                ' becomes 5. Only the last row is consulted, not the largest id in
                                ' the grid.
                                intMaxdayUseId = UltraGridResortUse.ActiveCell.Row.Cells(7).Value + 1
                                Me.UltraGridResortUse.DisplayLayout.Bands(0).AddNew()
                                Me.UltraGridResortUse.Rows(i).Cells(7).Value = intMaxdayUseId
                                Me.UltraGridResortUse.Rows(i).Cells(0).Value = i + 1
                                Me.UltraGridResortUse.Rows(i).Cells(1).Activated = True
                                SendKeys.Send("{F2}")
                                ' F2 is sent twice, after the row is added, once for the row and
                                ' once to open its column 1 cell for editing.
                                SendKeys.Send("{F2}")
                            Else
                                ' A row that has a name in column 1 but no rate in column 3 cannot
                                ' be followed by a new row. The user is sent back to the rate cell
                                ' instead.
                                MsgBox("Enter rate for" + UltraGridResortUse.ActiveCell.Row.Cells(1).Value)
                                Me.UltraGridResortUse.ActiveRow.Cells(3).Activated = True
                                SendKeys.Send("{f2}")
                            End If
                        Else
                            ' An empty column 1 on the last row finishes entry, and focus moves to
                            ' cmdOK rather than adding a row.
                            Me.cmdOK.Focus()
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    'grid keypress event
    Private Sub UltraGridResortUse_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles UltraGridResortUse.KeyPress
        'condition to restrict all values other than y,Y,n,N from entering
        If Me.UltraGridResortUse.Rows.Count > 0 Then
            ' In the flag columns every keystroke is swallowed. Only the Y/y and N/n character
            ' codes change the value, to "Y" or "N", so the cell never holds any other text.
            If UltraGridResortUse.ActiveCell.Column.Index = 2 Or UltraGridResortUse.ActiveCell.Column.Index = 4 Or _
                UltraGridResortUse.ActiveCell.Column.Index = 6 Then
                If Asc(e.KeyChar) = 89 Or Asc(e.KeyChar) = 121 Then
                    ' The cell is cleared and then set, so the value always ends up as exactly one
                    ' letter, even if it already held that letter.
                    UltraGridResortUse.ActiveCell.Value = ""
                    UltraGridResortUse.ActiveCell.Value = "Y"
                    e.Handled = True
                Else
                    e.Handled = True
                End If
                If Asc(e.KeyChar) = 78 Or Asc(e.KeyChar) = 110 Then
                    UltraGridResortUse.ActiveCell.Value = ""
                    UltraGridResortUse.ActiveCell.Value = "N"
                    e.Handled = True
                Else
                    e.Handled = True
                End If
            End If
        End If
        'Condition added to accept only numbers for dayrate (single and double)
        '------------------------------------------------------------------------------
        If Me.UltraGridResortUse.ActiveRow IsNot Nothing AndAlso Me.UltraGridResortUse.ActiveRow.Cells(3).IsActiveCell Then
            ' Columns 3 and 5 hold the rates; the shared IsDataNumeric helper filters the key
            ' event that was passed in.
            objclscommGen.IsDataNumeric(e)
        End If
        'Condition added to accept only numbers for NE dayrate (single and double)
        '------------------------------------------------------------------------------
        If Me.UltraGridResortUse.ActiveRow IsNot Nothing AndAlso Me.UltraGridResortUse.ActiveRow.Cells(5).IsActiveCell Then
            objclscommGen.IsDataNumeric(e)
        End If
    End Sub

    ''' <summary>
    ''' When the general tab (index 0) becomes active, it checks that code, name and currency are
    ''' filled in. Trim of an empty box compares equal to Nothing in Visual Basic string comparison.
    ''' </summary>
    Private Sub UltraTabControl1_ActiveTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs)
        If Not blnTabFirst And ugMasterTab.Tabs(0).Selected Then
            If Trim(txtCode.Text) = Nothing Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter Code", Module1.GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                txtCode.Text = ""
                txtCode.Focus()
                ' blnTabFirst is raised while the general tab is re-activated, so the tab-change
                ' event this causes skips the checks instead of re-entering them. It is lowered
                ' again right after.
                blnTabFirst = True
                ugMasterTab.Tabs("general").Active = True
                blnTabFirst = False
                Exit Sub
            End If
            If Trim(txtName.Text) = Nothing Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter Name", Module1.GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                txtName.Text = ""
                txtName.Focus()
                blnTabFirst = True
                ugMasterTab.Tabs("general").Active = True
                blnTabFirst = False
                Exit Sub
            End If
            If Trim(cboCurrency.Text) = "" Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Select Currency", Module1.GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                cboCurrency.Text = ""
                cboCurrency.Focus()
                blnTabFirst = True
                ugMasterTab.Tabs("general").Active = True
                blnTabFirst = False
                Exit Sub
            End If
        End If
    End Sub

    Private Sub txtNextNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Filters the key to numeric input, and Enter then moves to the next control as a Tab
        ' press would.
        objclsComnGen.IsDataNumeric(e)
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub UltraGridViewOrder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UltraGridViewOrder.KeyDown
        ' Tab leaves this grid for the first row of the resort-use grid and opens its column 1
        ' cell. That grid must have at least one row here.
        If e.KeyCode = Keys.Tab Then
            Me.UltraGridResortUse.Focus()
            Me.UltraGridResortUse.Rows(0).Cells(1).Activated = True
            SendKeys.Send("{F2}")
        End If
        ' Custom arrow and Enter handling applies only in column 3, the one numeric column this
        ' grid lets the user edit by keyboard.
        If UltraGridViewOrder.ActiveCell IsNot Nothing AndAlso UltraGridViewOrder.ActiveCell.Column.Index = 3 Then
            Select Case e.KeyValue
                Case Keys.Up
                    UltraGridViewOrder.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.ExitEditMode, False, False)
                    UltraGridViewOrder.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.AboveCell, False, False)
                    e.Handled = True
                    UltraGridViewOrder.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                Case Keys.Down
                    ' Down and Enter behave the same: they move one row down in edit mode, or, on
                    ' the last row, pass to the first resort-use row to close the focus loop.
                    If Me.UltraGridViewOrder.ActiveRow.Index <> Me.UltraGridViewOrder.Rows.Count - 1 Then
                        UltraGridViewOrder.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.ExitEditMode, False, False)
                        UltraGridViewOrder.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.BelowCell, False, False)
                        e.Handled = True
                        UltraGridViewOrder.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                    Else
                        Me.UltraGridResortUse.Focus()
                        Me.UltraGridResortUse.Rows(0).Cells(1).Activated = True
                        SendKeys.Send("{F2}")
                    End If
                Case Keys.Enter
                    If Me.UltraGridViewOrder.ActiveRow.Index <> Me.UltraGridViewOrder.Rows.Count - 1 Then
                        UltraGridViewOrder.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.ExitEditMode, False, False)
                        UltraGridViewOrder.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.BelowCell, False, False)
                        e.Handled = True
                        UltraGridViewOrder.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                    Else
                        Me.UltraGridResortUse.Focus()
                        Me.UltraGridResortUse.Rows(0).Cells(1).Activated = True
                        SendKeys.Send("{F2}")
                    End If
            End Select
        End If
    End Sub

    Private Sub ugMasterTab_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' OptRoomType takes focus first. When tab 2 is selected and the view-order grid has rows,
        ' focus moves on again to its first row, column 3, in edit mode.
        OptRoomType.Focus()
        If ugMasterTab.Tabs(2).Selected Then
            If Me.UltraGridViewOrder.Rows.Count > 0 Then
                Me.UltraGridViewOrder.Focus()
                Me.UltraGridViewOrder.Rows(0).Cells(3).Activated = True
                SendKeys.Send("{F2}")
            End If
        End If
    End Sub

    Private Sub ugMasterTab_SelectedTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs)
        ' Tab 2 opens only when each of the three TreDetails top nodes (room details, meal plan,
        ' transfer type) has child nodes. The first empty one is named, and tab 1 is selected
        ' again.
        If ugMasterTab.SelectedTab.Index = 2 Then
            If TreDetails.Nodes(0).Nodes.Count = 0 Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter Room Details", Module1.GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                ugMasterTab.Tabs(1).Selected = True
                Exit Sub
            End If
            If TreDetails.Nodes(1).Nodes.Count = 0 Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter Meal Plan", Module1.GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                ugMasterTab.Tabs(1).Selected = True
                Exit Sub
            End If
            If TreDetails.Nodes(2).Nodes.Count = 0 Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter Transfer Type", Module1.GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                ugMasterTab.Tabs(1).Selected = True
                Exit Sub
            End If
        End If
        ' On tab 2, a Tab keystroke moves focus off the tab strip into the tab's contents.
        If ugMasterTab.Tabs(2).Selected Then
            SendKeys.Send("{Tab}")
        End If
        If ugMasterTab.SelectedTab.Index = 3 Then
            ' Tab 3 is refused only when all three tree sections are empty; one filled section is
            ' enough.
            If TreDetails.Nodes(0).Nodes.Count = 0 And TreDetails.Nodes(1).Nodes.Count = 0 And TreDetails.Nodes(2).Nodes.Count = 0 Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter the data in Room Details", Module1.GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                ugMasterTab.Tabs(1).Selected = True
                Exit Sub
            End If
        End If
        ' Every tab change that passes the checks clears the three option buttons, resets the
        ' Module1 entry flags, disables cmdEditRT and empties the room-category list. Any
        ' half-entered room, meal or transfer choice is dropped.
        OptRoomType.Checked = False
        OptMealPlan.Checked = False
        OptTransferType.Checked = False
        Module1.blnRoomEnterResort = False
        Module1.blnMealsEnter = False
        Module1.blnTransferEnter = False
        cmdEditRT.Enabled = False
        lstRoomcategory.Items.Clear()
    End Sub

    Private Sub txtCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' An empty code keeps focus in the box on Enter; a filled one moves on with Tab.
            If txtCode.Text = "" Then
                txtCode.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub

    Private Sub cboResAgent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Enter acts as Tab, moving to the next control in tab order; the same pattern repeats for
        ' the plain text and check-box fields below.
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtAddress1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtAddress2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtAtoll_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtTelePhone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Telephone, fax and room-count fields pass keys through IsDataNumeric before the
        ' Enter-to-Tab step.
        objclsComnGen.IsDataNumeric(e)
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtFaxNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        objclsComnGen.IsDataNumeric(e)
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtEmail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtNoofRooms_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        objclsComnGen.IsDataNumeric(e)
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtWebSite_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtComments_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtPrefix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub chkValidatePax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub chkBlockResort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkBlockResort.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Close runs first and the state reset follows. When blnCloseFlag is set, the delete
            ' flag becomes 1, the view-order grid and tree nodes are cleared, cmdEditRT is
            ' disabled, and Module1.blnFirstTime and intBtnFlag are reset.
            Me.Close()
            If blnCloseFlag Then
                intdeleteFlag = 1
                clearViewOrderGrid()
                clearNodes()
                cmdEditRT.Enabled = False
                Module1.blnFirstTime = False
                intBtnFlag = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub UltraGridViewOrder_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles UltraGridViewOrder.KeyPress
        ' Only column 3 of the view-order grid is filtered to numbers; other columns accept any
        ' key.
        If UltraGridViewOrder.ActiveCell IsNot Nothing AndAlso UltraGridViewOrder.ActiveCell.Column.Index = 3 Then
            objclscommGen.IsDataNumeric(e)
        End If
    End Sub

    Private Sub UltraGridResortUse_DoubleClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickCellEventArgs) Handles UltraGridResortUse.DoubleClickCell
        ' Double-clicking a flag column cycles it in the same order as the Left and Right keys:
        ' empty to Y, Y to N, N to Y.
        If UltraGridResortUse.ActiveCell.Column.Index = 2 Or UltraGridResortUse.ActiveCell.Column.Index = 4 Or _
            UltraGridResortUse.ActiveCell.Column.Index = 6 Then
            If Me.UltraGridResortUse.ActiveCell.Text = "" Then
                UltraGridResortUse.ActiveCell.Value = "Y"
            ElseIf Me.UltraGridResortUse.ActiveCell.Text = "Y" Then
                UltraGridResortUse.ActiveCell.Value = "N"
            ElseIf Me.UltraGridResortUse.ActiveCell.Text = "N" Then
                UltraGridResortUse.ActiveCell.Value = "Y"
            End If
        End If
    End Sub

    Private Sub txtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' Enter on an empty name stays in the box, so a required field cannot be skipped with
            ' Enter.
            If txtName.Text = "" Then
                txtName.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub

    Private Sub cboCurrency_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' The currency combo follows the same Enter rule, which matches the currency check
            ' done when the general tab is re-activated.
            If cboCurrency.Text = "" Then
                cboCurrency.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub

    Private Sub txtContactPerson_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            If txtContactPerson.Text = "" Then
                txtContactPerson.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the view-order grid as changed on any text change. No change is recorded while
    ''' blnFirstKeyPress is set, so changes made while the form is filling the grid are not counted.
    ''' </summary>
    Public Sub fnCheckKeyPress(ByVal sender As Object, ByVal e As System.EventArgs) Handles UltraGridViewOrder.TextChanged
        If Not blnFirstKeyPress Then
            blnKeyPress = True
        End If
    End Sub

    Private Sub cboAccAcHead_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboAccAcHead.KeyPress
        ' The four account-head combos share the Enter-to-Tab behaviour of the text fields.
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub cboFacAcHead_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboFacAcHead.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub cboSupAcHead_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboSupAcHead.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub cboTransAcHead_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTransAcHead.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Function EmailAddressCheck(ByVal emailAddress As String) As Boolean
        Dim blnValid As Boolean
        Dim objMatch As Match
        Dim strPattern As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        ' \w in .NET also matches the underscore and non-ASCII letters, so those characters are
        ' accepted inside both parts.
        objMatch = Regex.Match(emailAddress, strPattern)
        If objMatch.Success Then
            blnValid = True
        Else
            blnValid = False
        End If
        Return blnValid
    End Function

End Class
