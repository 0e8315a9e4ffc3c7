' Lets the user add or edit one allocation period (start and end date, release period, minimum bed
' nights, room category and room count) as a row in the period grid of the open contract form
' objfrmResContract. The form's Tag picks the mode: "New" appends a row and clears the fields for
' the next entry, while "Edit" overwrites the selected row, then loads the next grid row and
' closes after the last one. cmdOk_Click checks the resort's room capacity and the field values
' before writing, and FormClosing can call it and reads blnOk to decide whether the close goes
' ahead. Text changes in the inputs set blnformkeypress, which each programmatic fill clears
' afterwards. The Enter key moves focus along the fields and enables each next control only once
' the current one holds a usable value, and any exception in a handler is logged, shown and closes
' the form.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid

Friend Class frmPeriods
    Inherits System.Windows.Forms.Form
    Dim EFlag As Short
    ''' <summary>
    ''' Holds the grid ID of the row loaded in Edit mode; cmdOk_Click raises it to 1 when it is
    ''' still 0.
    ''' </summary>
    Dim IntRCAID As Short
    Public i As Integer
    Private objLog As New VelraLia.WriteEventLog()
    ''' <summary>
    ''' Dirty flag: Gkeypress sets it on any text change in the inputs and it is cleared after each
    ''' programmatic fill, so FormClosing asks to save only after edits made since the last fill or
    ''' save.
    ''' </summary>
    Private blnformkeypress As Boolean
    ''' <summary>
    ''' Outcome of the last cmdOk_Click run: it stays False until every check passes and the row is
    ''' written, so FormClosing can cancel a close whose save failed.
    ''' </summary>
    Dim blnOk As Boolean
    ''' <summary>
    ''' Room categories for the chosen resort, bound to cboRoomCategory in New mode.
    ''' </summary>
    Dim DtableItemCategory As New DataTable

    Private Sub cboRoomCategory_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboRoomCategory.KeyDown
        Try
            ' Enter with nothing selected is swallowed, so focus stays on the list until a
            ' category is picked. Its key press is not passed on to the list, which would drop the
            ' pick there.
            If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
                eventArgs.SuppressKeyPress = True
                If cboRoomCategory.SelectedIndex = -1 Then
                    eventArgs.Handled = True
                Else
                    ' A picked category unlocks the room count field, the next step in the Enter
                    ' chain.
                    txtRooms.Enabled = True
                    txtRooms.Focus()
                End If
            End If
        Catch excep As Exception
            'ERROR MESSAGE
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", excep, Err)
            ' Error handling used by every handler here: log the exception with the contract
            ' form's Tag, show the error, then close this form.
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub frmPeriods_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Each activation puts focus on the start date, the first field of the entry sequence.
        dtpStartDate.Focus()
    End Sub

    Private Sub cboRoomCategory_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboRoomCategory.KeyPress

    End Sub

    Private Sub Gkeypress(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRoomCategory.TextChanged, txtBN.TextChanged, txtRooms.TextChanged, txtRP.TextChanged, _
                                                                dtpEndDate.TextChanged, dtpStartDate.TextChanged

        ' Programmatic changes to these controls land here too, which is why Load and cmdOk_Click
        ' clear the flag again after they fill the fields.
        blnformkeypress = True
    End Sub

    Private Sub frmPeriods_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Only ask when the flag shows a change since the last fill or save.
            If blnformkeypress = True Then
                Dim resb As System.Windows.Forms.DialogResult
                resb = FiesMessageBox.FiesMsgBox.Show("Do you want to save the changes ?", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNoCancel, FiesMessageBox.FiesMsgBox.CYIcon.QUESTION)

                If resb = Windows.Forms.DialogResult.Yes Then
                    e.Cancel = False
                    ' Saving runs the full OK path, validation included; if any check fails, blnOk
                    ' stays False and the close is cancelled so the user can correct the field the
                    ' message pointed to.
                    cmdOk_Click(cmdOk, New System.EventArgs())
                    If blnOk = False Then
                        e.Cancel = True
                    End If
                ElseIf resb = Windows.Forms.DialogResult.Cancel Then
                    ' Cancel keeps the form open; No falls through and lets the close proceed
                    ' without saving.
                    e.Cancel = True
                    txtBN.Focus()
                End If
            End If
        Catch excep As Exception
            'ERROR MESSAGE
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub frmPeriods_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Escape closes through FormClosing, so unsaved edits still get the save prompt.
            If e.KeyChar = Chr(Keys.Escape) Then
                Me.Close()
            End If
        Catch excep As Exception
            'ERROR MESSAGE
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtBN_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBN.TextChanged
        Try
            ' The tooltip mirrors the field's text, so a value wider than the box can still be
            ' read.
            ToolTip1.SetToolTip(txtBN, txtBN.Text)
        Catch excep As Exception
            'ERROR MESSAGE
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtBN_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBN.Enter
        Try
            ' Selecting all text on entry makes the next digit typed replace the old value instead
            ' of appending to it.
            txtBN.SelectionStart = 0
            txtBN.SelectionLength = Len(txtBN.Text)
        Catch excep As Exception
            'ERROR MESSAGE
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtBN_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtBN.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                ' Val of empty or zero text is 0, so Enter does nothing until a positive bed-night
                ' count is typed; for example "0" keeps focus here, while "3" enables the category
                ' list and moves to it.
                If Val(txtBN.Text) > 0 Then
                    cboRoomCategory.Enabled = True
                    cboRoomCategory.Focus()
                End If
            End If
        Catch excep As Exception
            'ERROR MESSAGE
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtBN_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBN.KeyPress
        Try
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            ' Only digits and backspace (Chr(8)) pass. Any other key beeps and is dropped by
            ' setting KeyChar to Chr(0) and Handled, so letters, signs and decimal points never
            ' reach the box.
            If InStr("1234567890" & Chr(8), Chr(KeyAscii)) = 0 Then
                Beep()
                KeyAscii = 0
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        Catch excep As Exception
            'ERROR MESSAGE
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtRooms_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRooms.TextChanged
        Try
            ToolTip1.SetToolTip(txtRooms, txtRooms.Text)
        Catch excep As Exception
            'ERROR MESSAGE
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtRooms_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRooms.Enter
        Try
            txtRooms.SelectionStart = 0
            txtRooms.SelectionLength = Len(txtRooms.Text)
        Catch excep As Exception
            'ERROR MESSAGE
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtRooms_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRooms.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000

            If KeyCode = System.Windows.Forms.Keys.Enter Then

                ' A positive room count unlocks the OK button and moves focus to it, which ends
                ' the Enter chain.
                If Val(txtRooms.Text) > 0 Then
                    cmdOk.Enabled = True
                    cmdOk.Focus()
                End If

            End If
        Catch excep As Exception
            'ERROR MESSAGE
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtRooms_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRooms.KeyPress
        Try
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            ' Same digit-and-backspace filter as txtBN, so typed room counts are whole numbers
            ' without a sign.
            If InStr("1234567890" & Chr(8), Chr(KeyAscii)) = 0 Then
                Beep()
                KeyAscii = 0
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        Catch excep As Exception
            'ERROR MESSAGE
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtRP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRP.TextChanged
        Try
            ToolTip1.SetToolTip(txtRP, txtRP.Text)
        Catch excep As Exception
            'ERROR MESSAGE
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtRP_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRP.Enter
        Try
            txtRP.SelectionStart = 0
            txtRP.SelectionLength = Len(txtRP.Text)
        Catch excep As Exception
            'ERROR MESSAGE
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtRP_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRP.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000

            If KeyCode = System.Windows.Forms.Keys.Enter Then
                ' Enter here jumps to the bed-night field, which starts the Enter chain through
                ' category and rooms.
                txtBN.Focus()
            End If
        Catch excep As Exception
            'ERROR MESSAGE
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtRP_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRP.KeyPress
        Try
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            If InStr("1234567890" & Chr(8), Chr(KeyAscii)) = 0 Then
                Beep()
                KeyAscii = 0
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        Catch excep As Exception
            'ERROR MESSAGE
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub


    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim objDR As SqlDataReader = Nothing
        Try

            Dim intDetailCount As Integer
            Dim strSql As String
            Dim intNoOfrooms As Integer
            Dim IntAloctedRooms As Short
            Dim Ncount As Integer
            Dim OneRow As UltraGridRow

            Dim I As Object
            ' Reset first, so every early exit below leaves blnOk False for FormClosing.
            blnOk = False

            ' Ncount is the grid row this save writes. In Edit mode it is the index of the last
            ' row in the grid's selection; in New mode it is the row count before AddNew, which is
            ' the index the appended row gets, e.g. 3 existing rows give Ncount 3.
            If Me.Tag = "Edit" Then
                Dim objGridRow As Infragistics.Win.UltraWinGrid.RowEnumerator
                objGridRow = objfrmResContract.ugPeriodDetails.Selected.Rows.GetEnumerator()
                While objGridRow.MoveNext
                    OneRow = CType(objGridRow.Current, UltraGridRow)
                    Ncount = OneRow.Index
                End While
            Else
                Ncount = objfrmResContract.ugPeriodDetails.Rows.Count

            End If
            IntAloctedRooms = 0

            ' The resort ID comes from column 1 of the contract form's selected resort row, and
            ' the query returns that resort's total room count.
            strSql = "Select noofrooms from resort where resortid=" & objfrmResContract.CboResortList.SelectedItem.row(1) & " and Companyid=" & GintCompanyID & " "
            objDR = objclsComnRes.fnReturnRecordset(strSql)

            ' If no resort row is found, the capacity check is skipped and only the field checks
            ' below apply.
            If objDR.HasRows Then

                intNoOfrooms = Val(objDR.Item("noofrooms"))
                If objfrmResContract.ugPeriodDetails.Rows.Count > 0 Then
                    For i = 0 To objfrmResContract.ugPeriodDetails.Rows.Count - 1
                        ' Sums the rooms already given to other rows whose From and To dates both
                        ' exactly equal the dates entered; rows with different or merely
                        ' overlapping dates are not counted. In Edit mode the row being rewritten
                        ' is left out so its old count is not added. Rows with no FromDate are
                        ' skipped.
                        If Not IsDBNull(objfrmResContract.ugPeriodDetails.Rows(i).Cells(ColIndex.FromDate).Value) AndAlso Not (Me.Tag = "Edit" AndAlso i = Ncount) Then
                            If objfrmResContract.ugPeriodDetails.Rows(i).Cells(ColIndex.FromDate).Value = dtpStartDate.Value And _
                            objfrmResContract.ugPeriodDetails.Rows(i).Cells(ColIndex.Todate).Value = dtpEndDate.Value Then
                                IntAloctedRooms = IntAloctedRooms + objfrmResContract.ugPeriodDetails.Rows(i).Cells(ColIndex.NoOfRooms).Value
                            End If
                        End If

                    Next i
                End If

                ' Worked case: the resort has 10 rooms and two other rows for the same dates hold
                ' 4 and 3, so IntAloctedRooms is 7; entering 5 gives 12 > 10, and the message says
                ' only 3 more are allowed. A resort with 0 rooms gets its own message instead.
                If intNoOfrooms < (IntAloctedRooms + Val(txtRooms.Text)) Then
                    If intNoOfrooms = 0 Then
                        FiesMessageBox.FiesMsgBox.Show("No rooms are avialble for contract ", GStrMsgBoxCaption, _
                               FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.INFORMATION)
                        Exit Sub
                    End If
                    FiesMessageBox.FiesMsgBox.Show("Only " & intNoOfrooms - IntAloctedRooms & "   more Rooms allowed  for this period", GStrMsgBoxCaption, _
                          FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.INFORMATION)
                    txtRooms.Enabled = True
                    txtRooms.Focus()
                    Exit Sub
                End If

            End If

            ' The capacity check runs before these field checks, so its message can appear while
            ' other fields are still invalid. Equal dates are rejected, so the end must be
            ' strictly later than the start.
            If dtpStartDate.Value >= dtpEndDate.Value Then
                FiesMessageBox.FiesMsgBox.Show("End date should be larger than the Start date ", GStrMsgBoxCaption, _
                         FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.INFORMATION)
                dtpEndDate.Focus()
                Exit Sub
            End If

            ' Bed nights must be at least 1; empty text gives Val 0 and fails here.
            If Val(txtBN.Text) < 1 Then
                FiesMessageBox.FiesMsgBox.Show("Enter the Minimum Bed nights ", GStrMsgBoxCaption, _
                        FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.INFORMATION)
                txtBN.Focus()
                Exit Sub
            End If

            ' The selected index decides: typed text that matches no list item leaves the index at
            ' -1 and fails.
            If IsNothing(Trim(cboRoomCategory.Text)) Or cboRoomCategory.SelectedIndex < 0 Then
                FiesMessageBox.FiesMsgBox.Show("Select the Room category ", GStrMsgBoxCaption, _
                        FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.INFORMATION)
                cboRoomCategory.Focus()
                Exit Sub
            End If

            If Val(txtRooms.Text) = 0 Then
                FiesMessageBox.FiesMsgBox.Show("Enter the number of Rooms available ", GStrMsgBoxCaption, _
                        FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.INFORMATION)
                txtRooms.Focus()
                Exit Sub
            End If

            ' A zero or empty release period is saved only after the user confirms; No returns
            ' focus to that field.
            If Val(txtRP.Text) = 0 Then
                If FiesMessageBox.FiesMsgBox.Show("Save with out release period ?", GStrMsgBoxCaption, _
                        FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.QUESTION) = Windows.Forms.DialogResult.No Then

                    txtRP.Focus()
                    Exit Sub
                End If
            End If

            If IntRCAID = 0 Then IntRCAID = 1

            ' The category ID is the first column of the combo's bound row and is kept in the
            ' shared intRoomCatId.
            intRoomCatId = CInt(cboRoomCategory.SelectedItem.row(0))

            With objfrmResContract.ugPeriodDetails


                If Me.Tag = "New" Then
                    ' AddNew appends a blank row to band 0, which is the row Ncount now indexes.
                    objfrmResContract.ugPeriodDetails.DisplayLayout.Bands(0).AddNew()

                    ' The first row of an empty grid gets ID 1.
                    If Ncount = 0 Then
                        .Rows(Ncount).Cells(ColIndex.ID).Value = Ncount + 1
                    Else
                        Dim RowChecked As Boolean
                        Dim RowIndex As Integer, J As Short
                        RowChecked = False
                        RowIndex = .Rows(0).Cells(ColIndex.ID).Value
                        ' The loop stops at Rows.Count - 2, so it leaves out the new last row. It
                        ' tracks the largest older ID in RowIndex and looks for a row with the
                        ' same start date; on both paths the new ID is the row count after the
                        ' add, e.g. 3 old rows give ID 4.
                        For J = 0 To .Rows.Count - 2
                            If RowIndex < .Rows(J).Cells(ColIndex.ID).Value Then
                                RowIndex = .Rows(J).Cells(ColIndex.ID).Value
                            End If
                            If dtpStartDate.Value = CDate(.Rows(J).Cells(ColIndex.FromDate).Value) Then

                                .Rows(Ncount).Cells(ColIndex.ID).Value = .Rows.Count
                                RowChecked = True
                                Exit For

                            End If
                        Next
                        If RowChecked = False Then
                            .Rows(Ncount).Cells(ColIndex.ID).Value = .Rows.Count
                        End If

                    End If
                End If

                ' The capacity check reads FromDate, Todate and NoOfRooms from these same
                ' columns.
                .Rows(Ncount).Cells(ColIndex.FromDate).Value = dtpStartDate.Value
                .Rows(Ncount).Cells(ColIndex.Todate).Value = dtpEndDate.Value
                .Rows(Ncount).Cells(ColIndex.ReleasePeriod).Value = Val(txtRP.Text)
                .Rows(Ncount).Cells(ColIndex.MinimumBedNights).Value = Val(txtBN.Text)
                .Rows(Ncount).Cells(ColIndex.RoomCategory).Value = cboRoomCategory.Text
                .Rows(Ncount).Cells(ColIndex.NoOfRooms).Value = Val(txtRooms.Text)
                ' The grid keeps both the category's display text and its ID for the row.
                .Rows(Ncount).Cells(ColIndex.RoomCategoryid).Value = cboRoomCategory.SelectedItem.row(0)
                blnOk = True
                ' The contract now holds a period change that closing it must ask to save.
                objfrmResContract.blnformkeypress = True

                ' Edit mode steps through the grid: after row Ncount is saved, the next row is
                ' selected and its values are loaded into the form so the rows can be edited in
                ' order, and the form closes once the last row is saved.
                If Me.Tag = "Edit" Then
                    blnformkeypress = False
                    Ncount = Ncount + 1

                    If Ncount <= objfrmResContract.ugPeriodDetails.Rows.Count - 1 Then

                        objfrmResContract.ugPeriodDetails.Rows(Ncount).Selected = True
                        dtpStartDate.Value = .Rows(Ncount).Cells(ColIndex.FromDate).Value
                        dtpEndDate.Value = .Rows(Ncount).Cells(ColIndex.Todate).Value
                        txtRP.Text = .Rows(Ncount).Cells(ColIndex.ReleasePeriod).Value
                        txtBN.Text = .Rows(Ncount).Cells(ColIndex.MinimumBedNights).Value
                        cboRoomCategory.Text = .Rows(Ncount).Cells(ColIndex.RoomCategory).Value
                        txtRooms.Text = .Rows(Ncount).Cells(ColIndex.NoOfRooms).Value
                        cboRoomCategory.SelectedItem.row(0) = .Rows(Ncount).Cells(ColIndex.RoomCategoryid).Value
                        dtpStartDate.Focus()
                    Else
                        blnformkeypress = False
                        ' The flag was cleared just before, so this close does not prompt to save
                        ' again.
                        Me.Close()
                    End If
                End If

                ' New mode clears the inputs for the next period, while the dates and txtRP keep
                ' their values. The flag is cleared last because the clearing itself fires
                ' TextChanged, which would set it again.
                If Me.Tag = "New" Then


                    txtBN.Text = ""
                    txtSlno.Text = Nothing
                    cboRoomCategory.Text = Nothing
                    txtRooms.Text = Nothing
                    cboRoomCategory.Text = Nothing
                    txtBN.Focus()
                    blnformkeypress = False
                End If


            End With

        Catch excep As Exception
            'ERROR MESSAGE
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        Finally
            ' Finally also runs on each Exit Sub above, so the reader from the capacity query is
            ' closed on every path.
            If objDR IsNot Nothing Then objDR.Close()
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.fClose, Me, "None", "None")
            Dim count As Integer = objfrmResContract.ugPeriodDetails.Rows.Count
            ' A last row whose ID is still null has not been numbered by cmdOk_Click. It is
            ' selected and deleted, with Delete(False) skipping the confirmation prompt, so no
            ' blank period stays in the contract grid.
            If count > 0 Then
                If IsDBNull(objfrmResContract.ugPeriodDetails.Rows(count - 1).Cells(ColIndex.ID).Value) Then
                    objfrmResContract.ugPeriodDetails.Rows(count - 1).Selected = True
                    objfrmResContract.ugPeriodDetails.Rows(count - 1).Delete(False)
                End If
            End If

            Me.Close()

        Catch excep As Exception
            'ERROR MESSAGE
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub frmPeriods_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' The flag is cleared here and again after filling, so the loads below, which fire
            ' TextChanged, do not count as user edits.
            blnformkeypress = False
            txtBN.Text = ""

            If Me.Tag = "New" Then

                objclsComnGen.ClearTexboxes(Fraperiod)
                ' Taking the Date part leaves only the date, whatever the culture's date order.
                dtpStartDate.Value = Now().Date
                dtpEndDate.Value = Now().Date.AddDays(30)

                ' Only categories linked to the contract's selected resort and marked Active are
                ' listed, in the resort's dorder sequence.
                DtableItemCategory = objclsComnRes.fnReturnDataTable("Select  rc.RoomCategoryID, rc.RoomCategoryCode from  RoomCategory rc , resortroomcategory rrc where rc.companyid = rrc.companyid and rc.roomcategoryid =  rrc.roomcategoryid " &
                                                        " and rc.companyid = " & GintCompanyID & " and rrc.resortid = " & objfrmResContract.CboResortList.SelectedItem.row(1) & " and rrc.Active=1" &
                                                        " order by rrc.dorder ")
                cboRoomCategory.DataSource = DtableItemCategory
                ' Column 1, the category code, is shown and column 0, the ID, is the value,
                ' matching the row(0) reads in cmdOk_Click.
                cboRoomCategory.DisplayMember = DtableItemCategory.Columns(1).Caption
                cboRoomCategory.ValueMember = DtableItemCategory.Columns(0).Caption
                ' With no category preselected, the Enter handler and the OK check require an
                ' explicit pick.
                cboRoomCategory.SelectedIndex = -1
                blnformkeypress = False
            ElseIf Me.Tag = "Edit" Then
                EFlag = 1

                If objfrmResContract.ugPeriodDetails.Rows.Count > 0 Then
                    ' IntRCAID takes the ID of the first selected grid row.
                    IntRCAID = objfrmResContract.ugPeriodDetails.Selected.Rows(0).Cells(ColIndex.ID).Value
                End If

                ' Unlike the New query, this one does not filter on rrc.Active, so categories
                ' linked to the resort load whether active or not.
                objclsComnRes.PopulateComboMultipleTable(cboRoomCategory, "Select  rc.RoomCategoryID, rc.RoomCategoryCode from  RoomCategory rc , resortroomcategory rrc where rc.companyid = rrc.companyid and rc.roomcategoryid =  rrc.roomcategoryid " &
                                                        " and rc.companyid = " & GintCompanyID & " and rrc.resortid = " & objfrmResContract.CboResortList.SelectedItem.row(1) & "order by rrc.dorder ")

                ' All values come from the first selected row; cmdOk_Click writes to the index of
                ' the last selected row, which is the same row when only one row is selected.
                dtpStartDate.Value = CDate(objfrmResContract.ugPeriodDetails.Selected.Rows(0).Cells(ColIndex.FromDate).Value)
                dtpStartDate.Value = CDate(objfrmResContract.ugPeriodDetails.Selected.Rows(0).Cells(ColIndex.FromDate).Value)
                dtpEndDate.Value = CDate(objfrmResContract.ugPeriodDetails.Selected.Rows(0).Cells(ColIndex.Todate).Value)
                txtRP.Text = objfrmResContract.ugPeriodDetails.Selected.Rows(0).Cells(ColIndex.ReleasePeriod).Text
                txtBN.Text = objfrmResContract.ugPeriodDetails.Selected.Rows(0).Cells(ColIndex.MinimumBedNights).Text
                ' Setting Text picks the matching list item when the stored category text is in
                ' the list; otherwise the index stays -1 and the OK check asks for a category.
                cboRoomCategory.Text = objfrmResContract.ugPeriodDetails.Selected.Rows(0).Cells(ColIndex.RoomCategory).Text
                txtRooms.Text = objfrmResContract.ugPeriodDetails.Selected.Rows(0).Cells(ColIndex.NoOfRooms).Text
                blnformkeypress = False

            End If
        Catch excep As Exception
            'ERROR MESSAGE
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()

        End Try
    End Sub

    Private Sub dtpStartDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpStartDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter acts as Tab here and moves focus to the next control in tab order.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub dtpEndDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpEndDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If

    End Sub
End Class
