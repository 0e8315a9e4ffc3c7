' Edits the period values of the row selected in the contract form's Ugperiod grid. The form opens
' in "New" or "Edit" mode, chosen by its Tag. Load fills the controls from that row or from
' default dates, the Enter-key handlers move focus through the fields in a fixed order, and OK
' writes the values back to the row. OK then moves the selection to the next row and reloads the
' controls, so the form closes only after the last row. Any text change sets blnformkeypress,
' which FormClosing uses to offer a save through cmdOk_Click, cancelling the close if blnOk stays
' False.
Option Strict Off
Option Explicit On

Imports ElriTec.Module1

Friend Class frmPeriods
	Inherits System.Windows.Forms.Form
	Public intindex As Integer
	Dim EFlag As Short
	Dim IntRCAID As Short
	Public intRowSel As Short
	''' <summary>
	''' Logger shared by the Catch blocks: each one writes the exception, shows the error message
	''' and closes the form.
	''' </summary>
	Dim objLog As New VelraLia.WriteEventLog
	''' <summary>
	''' Dirty flag. Gkeypress sets it on any text change, FormClosing reads it, and only a
	''' cmdOk_Click that reaches its end clears it. Setting control values in Load or in cmdOk_Click
	''' can raise TextChanged and set it too.
	''' </summary>
	Private blnformkeypress As Boolean = False
    ''' <summary>
    ''' Outcome of the last cmdOk_Click. It is reset at the start and set True only just before that
    ''' handler closes the form, so FormClosing can tell whether the save finished.
    ''' </summary>
    Private blnOk As Boolean
	
	Private Sub cboRoomCategory_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboRoomCategory.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            ' Enter in the room-category combo unlocks the rooms box and moves there, because the
            ' rooms box may still be disabled at this point.
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                txtRooms.Enabled = True
                txtRooms.Focus()
            End If
        Catch excep As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub frmPeriods_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
		' Activated fires after Load, so start-date focus replaces the resort focus that Load
		' sets, and it comes back each time the form is reactivated.
		dtpStartDate.Focus()
	End Sub
	
	Private Sub frmPeriods_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
		' The prompt appears only when something was typed or changed. Answering No falls through
		' the Select, so the form closes without writing anything to the grid.
		If blnformkeypress Then
			Select Case CaldanixMessageBox.CaldanixMsgBox.Show("Do you want to save the changes ?", GMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNoCancel, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Question)
				Case System.Windows.Forms.DialogResult.Yes
					e.Cancel = False
					' Yes runs the full OK logic. If OK stops at a check, or advances to a
					' following row instead of closing, blnOk stays False and the close is
					' cancelled. OK clears blnformkeypress before its own Close, so that close
					' does not prompt again.
					Call cmdOk_Click(cmdOk, New System.EventArgs())
                    If Not blnOk Then
                        e.Cancel = True
                    End If
                Case System.Windows.Forms.DialogResult.Cancel
					e.Cancel = True
					txtBN.Focus()
			End Select
		End If
	End Sub
	
    Private Sub frmPeriods_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            objclsComnRes.Init()
            ' Captures the controls' starting values. cmdOk_Click pairs this with GetNewValues
            ' before it logs the activity detail.
            objclsComnRes.GetOldValues(Me)
            If Me.Tag = "New" Then
                ' New mode starts today and ends 30 days later, computed on the OLE Automation
                ' date serial. For example, 10 Jan plus 30 gives 9 Feb. Each date is formatted to
                ' a string and converted back implicitly under Option Strict Off, which drops the
                ' time of day.
                dtpStartDate.Value = Format(Now, "dd/MM/yyyy")
                dtpEndDate.Value = Format(System.DateTime.FromOADate(Now.ToOADate + 30), "dd/MM/yyyy")
                ' Combo items are limited to the current company by a filter string built from
                ' GintCompanyID.
                objclsComnRes.PopulateCombo(cboRoomCategory, "RoomCategory ", "RoomCategoryCode", "RoomCategoryID", "companyid = " & GintCompanyID & "")
            ElseIf Me.Tag = "Edit" Then
                EFlag = 1
                objclsComnRes.PopulateCombo(cboRoomCategory, "RoomCategory ", "RoomCategoryCode", "RoomCategoryID", "companyid = " & GintCompanyID & "")
                ' Edit mode copies grid cells into the controls: 9 category, 2 resort, 3 start, 4
                ' end, 5, 6 and 10. cmdOk_Click writes back only cells 3, 4, 5, 6 and 10, so cells
                ' 2 and 9 are never written.
                cboRoomCategory.Text = objfrmTOContract.Ugperiod.Selected.Rows(0).Cells(9).Text
                CboResort.Text = objfrmTOContract.Ugperiod.Selected.Rows(0).Cells(2).Text
                dtpStartDate.Value = CDate(objfrmTOContract.Ugperiod.Selected.Rows(0).Cells(3).Value)
                dtpEndDate.Value = CDate(objfrmTOContract.Ugperiod.Selected.Rows(0).Cells(4).Value)
                txtRP.Text = objfrmTOContract.Ugperiod.Selected.Rows(0).Cells(5).Text
                txtBN.Text = objfrmTOContract.Ugperiod.Selected.Rows(0).Cells(6).Text
                txtRooms.Text = objfrmTOContract.Ugperiod.Selected.Rows(0).Cells(10).Text
            End If
            CboResort.Focus()
        Catch excep As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
	
	Private Sub txtBN_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBN.TextChanged
        Try
            ToolTip1.SetToolTip(txtBN, txtBN.Text)
        Catch excep As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub txtBN_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtBN.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            ' Enter advances only when Val of the text is above zero. For example, "0", "" or
            ' "abc" gives 0 and focus stays here. The category combo is the next stop unless it is
            ' disabled, in which case focus skips to the rooms box.
            If KeyCode = System.Windows.Forms.Keys.Enter AndAlso Val(txtBN.Text) > 0 Then
                If cboRoomCategory.Enabled = False Then
                    txtRooms.Focus()
                Else
                    cboRoomCategory.Enabled = True
                    cboRoomCategory.Focus()
                End If
            End If
        Catch excep As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub txtBN_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBN.KeyPress

	End Sub
	
	Private Sub txtRooms_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRooms.TextChanged
        Try
            ' Mirrors the whole text into the tooltip so that a value too long for the box can be
            ' read on hover. The txtBN and txtRP handlers do the same.
            ToolTip1.SetToolTip(txtRooms, txtRooms.Text)
        Catch excep As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub txtRooms_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRooms.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            ' A positive room count is what enables the OK button. For example, Enter on "3"
            ' enables OK and focuses it, while Enter on an empty box does nothing.
            If KeyCode = System.Windows.Forms.Keys.Enter AndAlso Val(txtRooms.Text) > 0 Then
                cmdOk.Enabled = True
                cmdOk.Focus()
            End If
        Catch excep As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub txtRooms_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRooms.KeyPress
        Try
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            ' Only digits and backspace (Chr(8)) pass. For example, "5" is found in the list and
            ' kept, while "a" gives InStr 0, so it beeps and becomes Chr(0) with Handled set.
            ' Enter (Chr(13)) is not in the list either, so it is zeroed here too and
            ' EnterKeyNavigate receives the cleared character. Moving on with Enter therefore
            ' comes from the KeyDown handler.
            If InStr("1234567890" & Chr(8), Chr(KeyAscii)) = 0 Then
                Beep()
                KeyAscii = 0
            End If

            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
            objclscommGen.EnterKeyNavigate(eventArgs)
        Catch excep As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub txtRP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRP.TextChanged
        Try
            ToolTip1.SetToolTip(txtRP, txtRP.Text)
        Catch excep As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub txtRP_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRP.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            ' A value of 0 cannot move on by Enter. cmdOk_Click separately asks for confirmation
            ' when this value is 0.
            If KeyCode = System.Windows.Forms.Keys.Enter AndAlso Val(txtRP.Text) > 0 Then
                txtBN.Focus()
            End If
        Catch excep As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub txtRP_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRP.KeyPress
        Try
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            ' Same digit-and-backspace filter as the rooms box, with the same effect on Enter.
            If InStr("1234567890" & Chr(8), Chr(KeyAscii)) = 0 Then
                Beep()
                KeyAscii = 0
            End If

            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
            objclscommGen.EnterKeyNavigate(eventArgs)
        Catch excep As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            ' Logs a Viewed activity before closing. The close still passes through FormClosing,
            ' so unsaved changes still prompt.
            objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.Viewed, Me, "None", "None")
            Me.Close()
        Catch excep As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        Try
            blnOk = False
            ' Captures the new values and logs the Saved detail before the checks below, so this
            ' runs on every press even when a check then exits.
            objclsComnRes.GetNewValues(Me)
            objclsComnRes.LogActivityDetail(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.Saved, Me, objfrmTOResLst.Tag, "None", "None")
            Dim flag As Short = 0
            ' Val returns 0 for both an empty box and "0", and either one triggers the question.
            ' No returns focus to the box with blnOk still False, while Yes continues with 0.
            If Val(txtRP.Text) = 0 Then
                Select Case CaldanixMessageBox.CaldanixMsgBox.Show("Save with out release period ", GMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Question)
                    Case System.Windows.Forms.DialogResult.No
                        txtRP.Focus()
                        Exit Sub
                End Select
            End If
            ' Only a start date later than the end date is rejected here. Equal dates pass, unlike
            ' dtpEndDate_KeyDown, which rejects them on Enter.
            If dtpStartDate.Value > dtpEndDate.Value Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Start Date is Greater than End Date", GMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information)
                txtRooms.Focus()
                Exit Sub
            End If

            If IntRCAID = 0 Then IntRCAID = 1

            ' Writes to the currently selected row whether the form was opened as New or Edit, so
            ' the grid needs a selected row. Val turns an empty box into 0.
            With objfrmTOContract.Ugperiod
                .Selected.Rows(0).Cells(3).Value = dtpStartDate.Value
                .Selected.Rows(0).Cells(4).Value = dtpEndDate.Value
                .Selected.Rows(0).Cells(5).Value = Val(txtRP.Text)
                .Selected.Rows(0).Cells(6).Value = Val(txtBN.Text)
                .Selected.Rows(0).Cells(10).Value = Val(txtRooms.Text)
                Dim rowIndex As Object
                ' While the selected row is not the last one, OK moves the selection down one row,
                ' loads that row into the controls and exits without closing. For example, with 3
                ' rows and row 0 selected, the first OK saves row 0 and loads row 1, and the
                ' second saves row 1 and loads row 2. The third OK saves row 2, which equals Count
                ' - 1, and closes the form.
                If .Selected.Rows(0).Index < .Rows.Count - 1 Then
                    rowIndex = .Selected.Rows(0).Index
                    .Rows(rowIndex).Selected = False
                    rowIndex = (rowIndex + 1)
                    .Rows(rowIndex).Selected = True
                    dtpStartDate.Value = .Rows(rowIndex).Cells(3).Value
                    dtpEndDate.Value = .Rows(rowIndex).Cells(4).Value
                    txtRP.Text = .Rows(rowIndex).Cells(5).Value
                    txtBN.Text = .Rows(rowIndex).Cells(6).Value
                    cboRoomCategory.Text = .Rows(rowIndex).Cells(9).Text
                    txtRooms.Text = .Rows(rowIndex).Cells(10).Value
                    If dtpStartDate.Enabled = True Then dtpStartDate.Focus()
                    Exit Sub
                End If
            End With
            ' Reached only after the last row has been written. Clearing the dirty flag before
            ' Close keeps FormClosing from asking again.
            blnOk = True
            blnformkeypress = False
            Me.Close()
        Catch excep As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub

	
	Private Sub CboResort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboResort.KeyPress
        Try
            ' The combo has no key filter, so each key press goes straight to the shared Enter
            ' navigation.
            objclscommGen.EnterKeyNavigate(e)
        Catch excep As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub cboRoomCategory_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboRoomCategory.KeyPress
		
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch excep As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
        
	End Sub
	
	Private Sub dtpEndDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpEndDate.KeyDown
		
        Try
            If e.KeyCode = Keys.Enter Then
                ' On Enter the end date must be strictly later than the start date. For example,
                ' start 5 May with end 5 May shows the message and keeps focus here. Otherwise a
                ' TAB is sent, moving to the next control in tab order.
                If dtpStartDate.Value >= dtpEndDate.Value Then
                    CaldanixMessageBox.CaldanixMsgBox.Show("End Date should be larger than the Start Date.....", GMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information)
                    Exit Sub
                End If
                System.Windows.Forms.SendKeys.Send("{TAB}")
            End If
        Catch excep As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
        
	End Sub
	
	Private Sub dtpStartDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpStartDate.KeyDown
		
        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter on the start date only tabs forward. The date order is checked when
                ' leaving the end date and again in OK.
                System.Windows.Forms.SendKeys.Send("{TAB}")
            End If
        Catch excep As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
        
	End Sub

   
    Private Sub txtSlno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSlno.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch excep As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmTOResLst.Tag, "Albatross 2008", excep, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Shared TextChanged handler for the seven edit controls. It only marks the form dirty, and
    ''' cmdOk_Click is the only place that clears the mark.
    ''' </summary>
    Private Sub Gkeypress(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRoomCategory.TextChanged, CboResort.TextChanged, txtBN.TextChanged, txtRP.TextChanged, txtRooms.TextChanged, dtpEndDate.TextChanged, dtpStartDate.TextChanged
        blnformkeypress = True
    End Sub
End Class
