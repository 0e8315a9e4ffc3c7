' Handles the booking-type and remarks area of the reservation form. Switching to an ordinary
' booking clears group data after asking for confirmation. The Enter key moves focus along the
' entry fields. Entering a remarks box shows a hint in status-bar panel 1 unless strAction is "V",
' and leaving clears it. createGrid builds the empty table that ugMasterGrid binds to. The
' blnFirst flag is shared state that stops the confirmation prompt when this code changes the
' option buttons itself.
Option Strict Off
Option Explicit On
Imports Infragistics.Win.UltraWinGrid
Imports FiesMessageBox.FiesMsgBox.CYButtons
Imports FiesMessageBox.FiesMsgBox.CYIcon
Imports FiesMessageBox.FiesMsgBox.CYDefaultButton
Partial Friend Class frmReservationDetails
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This runs on both checking and unchecking of OptO, so the code reads OptO.Checked itself
    ''' rather than assuming the new state.
    ''' </summary>
    Private Sub OptO_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptO.CheckedChanged
        ' When blnFirst is True, the prompt and the clearing of group flags are skipped, but the
        ' ordinary-booking layout below still applies if OptO is checked.
        If blnFirst = False Then

            Call ToorLdrClr()

            If txtGroupName.Text <> "" Then
                ' The confirmation appears only while a group name is present. An empty name
                ' switches to ordinary without asking.
                If FiesMessageBox.FiesMsgBox.Show("Are you sure you want to make this Group Reservation as an Ordinary Reservation ?", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.btn_YesNo, FiesMessageBox.FiesMsgBox.CYIcon.icon_ExclamationMark) = System.Windows.Forms.DialogResult.No Then
                    ' blnFirst is raised before OptG is checked so that the CheckedChanged event
                    ' this causes does not prompt again. It is lowered afterwards so that later
                    ' user clicks prompt normally.
                    blnFirst = True
                    OptG.Focus()
                    OptG.Checked = True
                    blnFirst = False
                    Exit Sub
                Else
                    Dim J As Integer
                    For J = 0 To UgpaxDetails.Rows.Count - 1
                        ' Val turns a blank or non-numeric cell into 0, so only cells holding 1
                        ' (as a number or as the text "1") are reset.
                        If Val(UgpaxDetails.Rows(J).Cells(10).Value) = 1 Then
                            UgpaxDetails.Rows(J).Cells(10).Value = 0
                        End If
                    Next
                    Call ToorLdrClr()
                End If
            End If
        End If
        If OptO.Checked = True Then
            txtGroupName.Visible = False
            lblGN.Visible = False
            txtGroupName.Text = ""
            ' optchechkd is called only when the master grid has no rows.
            If ugMasterGrid.Rows.Count <= 0 Then

                optchechkd()
            End If
            If chk = True Then
                UgpaxDetails.DisplayLayout.Bands(0).Columns(10).Hidden = True
                ' In the table built by createGrid, column 16 is "Tour Leader". The index must
                ' stay in step with that column order.
                ugMasterGrid.DisplayLayout.Bands(0).Columns(16).Hidden = True
            End If
            Dim J As Integer
            For J = 0 To UgpaxDetails.Rows.Count - 1
                ' Every pax row gets the text "0" here, whatever the earlier loop did, so even
                ' rows skipped by blnFirst end up cleared.
                UgpaxDetails.Rows(J).Cells(10).Value = "0"
            Next
        End If
    End Sub
    ''' <summary>
    ''' Builds a new 19-column table and binds it to ugMasterGrid. This replaces whatever the grid
    ''' showed before, so any earlier rows are dropped.
    ''' </summary>
    Public Sub createGrid()
        Dim dt As New DataTable
        dt.Clear()
        ' Columns.Add with no arguments creates a String column with a default name. The next line
        ' renames it by position, so adds and renames must stay in the same order.
        dt.Columns.Add()
        dt.Columns(0).ColumnName = "resid"

        dt.Columns.Add()
        dt.Columns(1).ColumnName = "Room Category"
        dt.Columns.Add()
        dt.Columns(2).ColumnName = "Room Type"
        dt.Columns.Add()
        dt.Columns(3).ColumnName = "Meal Plan"
        dt.Columns.Add()
        dt.Columns(4).ColumnName = "Rooms"

        dt.Columns.Add()
        dt.Columns(5).ColumnName = "Adults"

        dt.Columns.Add()
        dt.Columns(6).ColumnName = "Child"

        dt.Columns.Add()
        dt.Columns(7).ColumnName = "Infant"

        dt.Columns.Add()
        dt.Columns(8).ColumnName = "Arr Date"

        dt.Columns.Add()
        dt.Columns(9).ColumnName = "Dep Date"

        dt.Columns.Add()
        dt.Columns(10).ColumnName = "B Nights"


        dt.Columns.Add()
        dt.Columns(11).ColumnName = "Free Nights"

        dt.Columns.Add()
        dt.Columns(12).ColumnName = "Extra Person"

        dt.Columns.Add()
        dt.Columns(13).ColumnName = "RCategoryID"

        dt.Columns.Add()
        dt.Columns(14).ColumnName = "TypeID"

        dt.Columns.Add()
        dt.Columns(15).ColumnName = "RMPlanID"

        dt.Columns.Add()
        dt.Columns(16).ColumnName = "Tour Leader"

        dt.Columns.Add()
        dt.Columns(17).ColumnName = "Same Pax"


        dt.Columns.Add()
        dt.Columns(18).ColumnName = "Bed Nights"

        ugMasterGrid.DataSource = dt
        ' With autofit off, the columns keep their own widths instead of being stretched to the
        ' grid's width.
        ugMasterGrid.DisplayLayout.AutoFitStyle = AutoFitStyle.None
    End Sub

    Private Sub OptO_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles OptO.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Enter enables txtTORefNo before focusing it, because a disabled control cannot take
        ' focus.
        If KeyCode = Keys.Enter Then
            txtTORefNo.Enabled = True
            txtTORefNo.Focus()
        End If

    End Sub

    Private Sub optWaitList_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optWaitList.CheckedChanged
        ' The handler acts only when optWaitList becomes checked. Unchecking it leaves meWaitDate
        ' as it was.
        If eventSender.Checked Then
            If optWaitList.Checked = True Then
                meWaitDate.Visible = True
                meWaitDate.Enabled = True
            Else
                meWaitDate.Visible = False
            End If
        End If
    End Sub

    Private Sub optWaitList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optWaitList.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = Keys.Enter Then
            ' Unlike the CheckedChanged handler, Enter shows and focuses the wait date whether or
            ' not the option is checked.
            meWaitDate.Visible = True
            meWaitDate.Enabled = True
            meWaitDate.Focus()
        End If
    End Sub

    Private Sub txtGroupName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGroupName.Enter
        ' lblGN is shown again on entry because OptO_CheckedChanged hides it together with the
        ' text box.
        lblGN.Visible = True
    End Sub

    Private Sub txtGroupName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtGroupName.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = Keys.Enter Then
            txtTORefNo.Enabled = True
            txtTORefNo.Focus()
        End If
    End Sub

    Private Sub txtIURemarks_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIURemarks.Enter
        If strAction <> "V" Then
            ' Panel index 1 is the second status-bar panel. The matching Leave handler resets it
            ' to blanks.
            StatusBar1.Panels.Item(1).Text = " Enter  Internal remarks if any......"
        End If
    End Sub

    Public Sub Prepare_ReservationDetails()

    End Sub

    
    Public Sub Prepare_MFGpaxdetails()

    End Sub

    ''' <summary>
    ''' There is no Handles clause here, so this runs only when it is called directly.
    ''' </summary>
    Private Sub txtRemarks_GotFocus()
        If strAction <> "V" Then
            StatusBar1.Panels.Item(1).Text = " Enter remarks if any......"
        End If
    End Sub

    ''' <summary>
    ''' This uses ByRef key parameters instead of KeyEventArgs and has no Handles clause, so it
    ''' fires only when called with those values.
    ''' </summary>
    Private Sub TxtRemarks_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)
        If KeyCode = Keys.Enter Then
            ' The special-request box is both enabled and made visible because Focus does nothing
            ' on a hidden or disabled control.
            txtSpecialRequest.Enabled = True
            txtSpecialRequest.Visible = True
            txtSpecialRequest.Focus()
        End If
    End Sub

    Private Sub txtIURemarks_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtIURemarks.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = Keys.Enter Then
            ' Sending a Tab moves focus to the next control in tab order, so Enter acts like Tab
            ' in this box.
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtIURemarks_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIURemarks.Leave
        StatusBar1.Panels.Item(1).Text = "  "
    End Sub

    Private Sub TxtResortRemarks_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtResortRemarks.Enter
        If strAction <> "V" Then
            StatusBar1.Panels.Item(1).Text = " Enter messages to Resorts......."
        End If
        ' The selection runs from the current SelectionStart to the end. With the caret at 0, for
        ' example, a 12-character remark is selected in full.
        TxtResortRemarks.SelectionLength = Len(TxtResortRemarks.Text)
    End Sub

    
    Private Sub txtResvStatus_GotFocus()
        If strAction <> "V" Then
            StatusBar1.Panels.Item(1).Text = " Enter Reservation Status if any......"
        End If
    End Sub

    ''' <summary>
    ''' Like the other ByRef key handlers, this has no Handles clause. It moves focus to the
    ''' internal remarks box.
    ''' </summary>
    Private Sub txtResvStatus_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)
        If KeyCode = Keys.Enter Then
            txtIURemarks.Enabled = True
            txtIURemarks.Focus()
        End If
    End Sub

    Public Sub Load_Records_RoomNo()

    End Sub


    Private Sub TxtResortRemarks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtResortRemarks.KeyPress

    End Sub

    Private Sub TxtResortRemarks_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtResortRemarks.Leave
        StatusBar1.Panels.Item(1).Text = "  "
    End Sub

    Private Sub TxtSpecialRequest_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpecialRequest.Enter
        If strAction <> "V" Then
            StatusBar1.Panels.Item(1).Text = "Enter Special Request....if any ........  "
        End If
        ' Selects the existing request text from the caret onward, so typing replaces it.
        txtSpecialRequest.SelectionLength = Len(txtSpecialRequest.Text)
    End Sub

    Private Sub txtTORefNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTORefNo.KeyPress

    End Sub

    Private Sub txtTORefNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTORefNo.TextChanged
        ' The tooltip mirrors the full reference, so a value too long for the box can still be
        ' read on hover.
        ToolTip1.SetToolTip(Me.txtTORefNo, txtTORefNo.Text)
    End Sub


    Private Sub txtTORefNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTORefNo.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = Keys.Enter Then
            ' Enter is turned into a Tab, so focus follows the form's tab order instead of a fixed
            ' control.
            System.Windows.Forms.SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub TxtTORemarks_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtTORemarks.Enter
        If strAction <> "V" Then
            StatusBar1.Panels.Item(1).Text = " Enter  Messages to Tour Operator..."
        End If
        ' This matches the other remarks boxes: the hint is shown only outside "V", and the text
        ' is selected on entry.
        TxtTORemarks.SelectionLength = Len(TxtTORemarks.Text)
    End Sub

End Class
