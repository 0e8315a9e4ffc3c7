' Event handlers for a reservation entry form and its item-details grid. Count text boxes accept
' only digits, the free-nights box is checked against the bed-night label, and status-bar panels
' show hints that are cleared when the user leaves a control. In the grid, each row's arrival and
' departure are kept inside the header pickers DTPArrDate and DTPDepDate and chained so a row
' begins where the previous one ends. Changing an earlier row's departure trims the rows after it
' and the pax rows on objfrmReservationDetails1. Choosing a room category reloads that row's
' room-type list, and closing the form writes an audit entry first.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win
Imports Infragistics.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.io
Imports System.Math
Imports Infragistics.Win.UltraWinStatusBar
Imports FiesMessageBox
Imports System.IO.Stream

Partial Friend Class FfrmResEntry
    Inherits System.Windows.Forms.Form

#Region "TxtNoOfAdults Event"

    ''' <summary>
    ''' Allows only digits and backspace. Any other character beeps and is swallowed by turning
    ''' KeyChar into Chr(0) and marking the event handled; for example "-" is not found by InStr,
    ''' which returns 0.
    ''' </summary>
    Private Sub TxtNoOfAdults_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Backspace is in the allowed set so the user can still erase digits.
        If InStr("1234567890" & vbBack, Chr(KeyAscii)) = 0 Then
            Beep()
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

#End Region

#Region "txtNoOfInfants KeyPress"

    ''' <summary>
    ''' Same digit-and-backspace filter as the adults box.
    ''' </summary>
    Private Sub TxtNoOfInfants_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If InStr("1234567890" & vbBack, Chr(KeyAscii)) = 0 Then
            Beep()
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

#End Region

#Region "TxtNoOfRooms Events"

    Private Sub TxtNoOfRooms_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)

        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division by &H10000 moves the modifier flags down to small numbers: Shift
        ' (&H10000) gives 1, Control (&H20000) gives 2, Alt (&H40000) gives 4, and Shift+Control
        ' gives 3.
        Dim shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Enter Or KeyCode = System.Windows.Forms.Keys.Right Then
        End If

        If KeyCode = System.Windows.Forms.Keys.Left Then
        End If
    End Sub
    ''' <summary>
    ''' Same digit-and-backspace filter as the other count boxes.
    ''' </summary>
    Private Sub TxtNoOfRooms_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If InStr("1234567890" & vbBack, Chr(KeyAscii)) = 0 Then
            Beep()
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Panel 1 holds field hints; a single space clears it.
    ''' </summary>
    Private Sub TxtNoOfRooms_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        StatusBar1.Panels(1).Text = " "
    End Sub

#End Region

#Region "TxtOffdays events"

    ''' <summary>
    ''' Free nights must be strictly below bed nights. Val reads the leading number and gives 0 for
    ''' non-numeric text. With 3 bed nights, 3 shows the warning and 2 clears it. This check writes
    ''' to panel 0, while the Enter-key check writes to panel 1.
    ''' </summary>
    Private Sub TxtOffDays_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtOffDays.TextChanged
        If Val(TxtOffDays.Text) >= Val(LblBedNights.Text) Then
            StatusBar1.Panels(0).Text = " Free Nights should be less than BedNights..."
        Else
            StatusBar1.Panels(0).Text = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Sets the selection length to the full text length, so with the caret at the start the next
    ''' keystroke replaces the old value.
    ''' </summary>
    Private Sub txtOffdays_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtOffDays.Enter
        TxtOffDays.SelectionLength = Len(TxtOffDays.Text)
    End Sub

    ''' <summary>
    ''' Enter always moves focus to CmbRoomCategory. Only the valid branch enables it. For example,
    ''' 4 bed nights and 5 free nights shows the hint, and focus moves without enabling the combo.
    ''' </summary>
    Private Sub TxtOffDays_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtOffDays.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = System.Windows.Forms.Keys.Enter Then
            If Val(TxtOffDays.Text) >= Val(LblBedNights.Text) Then
                StatusBar1.Panels(1).Text = " Free Nights should be less than BedNights..."
                TxtOffDays.Enabled = True
                CmbRoomCategory.Focus()

            Else
                CmbRoomCategory.Enabled = True
                CmbRoomCategory.Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Each keypress goes through the shared quote check and then the Enter-navigation helper, in
    ''' that order.
    ''' </summary>
    Private Sub TxtOffDays_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtOffDays.KeyPress
        Call obclscommGen.NoSingleQuotesValidation(eventArgs, Nothing)
        Call obclscommGen.EnterKeyNavigate(eventArgs)

    End Sub
#End Region

    'txtTL text changed event
    Private Sub txtTL_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)


    End Sub
    ''' <summary>
    ''' Shows a hint on panel 1 while the tour-leader box has focus; Leave clears it.
    ''' </summary>
    Private Sub txtTL_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        StatusBar1.Panels(1).Text = "Enter the Number of Tour Leaders .."
    End Sub
    Private Sub txtTL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim shift As Short = eventArgs.KeyData \ &H10000

    End Sub

    Private Sub txtTL_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        StatusBar1.Panels(1).Text = " "
    End Sub

    Private Sub txtTotalPax_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTotalPax.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim shift As Short = eventArgs.KeyData \ &H10000

    End Sub
    ''' <summary>
    ''' Runs the quote check before the numeric check, both through the shared helper.
    ''' </summary>
    Private Sub txtTotalPax_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Call obclscommGen.NoSingleQuotesValidation(eventArgs, Nothing)
        Call obclscommGen.IsDataNumeric(eventArgs)
    End Sub
    Private Sub txtTotalPax_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotalPax.Leave

        StatusBar1.Panels(1).Text = " "

    End Sub

    Private Sub Dayuse_Load()

    End Sub

    ''' <summary>
    ''' The Closed activity is logged with company, user and interface ids before Me.Close, while
    ''' the form reference passed to the logger is still open.
    ''' </summary>
    Private Sub cmdClose_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        'Capture User Audit Log Details
        objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, CommonModule.ClsCommonDB.Activity.Closed, Me, "None", "None")
        Me.Close()


    End Sub

    Private Sub ugItemDetails_AfterCellListCloseUp(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugItemDetails.AfterCellListCloseUp
    End Sub
    Private Sub ugItemDetails_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugItemDetails.AfterCellUpdate

    End Sub
    ''' <summary>
    ''' Keeps each grid row as a date segment inside the header range. Arrival edits are overwritten
    ''' by the chaining rule. A changed departure on a non-last row can delete the rows after it and
    ''' some pax rows. Departure is clamped between the row's arrival and the header departure, and
    ''' free nights are capped by the row's nights. Any exception is caught and discarded, so a
    ''' failed step just ends the handler.
    ''' </summary>
    Private Sub ugItemDetails_CellChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugItemDetails.CellChange
        Dim Row As UltraGridRow

        Dim arrdate, depdate As Boolean
        Dim ChildRow, l, I, J, temp, ChildRowDepend As Integer
        Try
            temp = 1

            If e.Cell.Column.Key = "Arr Date" Then
                StatusBar1.Panels(0).Text = "Select Arrival Date"
                ' Row 0 always starts on the header arrival date.
                If ugItemDetails.ActiveRow.Index = 0 Then
                    ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Arr Date").Value = DTPArrDate.Value
                ElseIf ugItemDetails.Rows(ugItemDetails.ActiveRow.Index - 1).Cells("Dep Date").Value = DTPDepDate.Value Then

                    ' When the previous row already ends on the header departure date, no range is
                    ' left to chain from, so this row is reset to the full header range.
                    ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Dep Date").Value = DTPDepDate.Value
                    ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Arr Date").Value = DTPArrDate.Value
                Else
                    ' Otherwise the row starts where the previous one ends; with header 1st–10th
                    ' and row 0 ending on the 4th, this row's arrival becomes the 4th.
                    ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Arr Date").Value = ugItemDetails.Rows(ugItemDetails.ActiveRow.Index - 1).Cells("Dep Date").Value
                End If


            End If


            ' Counting runs only for rows after the first in a grid of two or more rows. Otherwise
            ' temp stays 1.
            If ugItemDetails.Rows.Count > 1 AndAlso ugItemDetails.ActiveRow.Index <> 0 Then
                ' IsActiveCell tells which date cell is being edited; only that column is counted
                ' below.
                depdate = ugItemDetails.ActiveRow.Cells("Dep Date").IsActiveCell()
                arrdate = ugItemDetails.ActiveRow.Cells("Arr Date").IsActiveCell()

                If depdate Or arrdate Then

                    If depdate Then
                        ' Counting starts at row 1, so temp is 1 plus the later rows matching the
                        ' header date. With 3 rows where rows 1 and 2 both depart on the header
                        ' date, temp is 3, equals Rows.Count, and the handler returns at the next
                        ' check.
                        For I = 1 To ugItemDetails.Rows.Count - 1
                            If ugItemDetails.Rows(I).Cells("Dep Date").Value = DTPDepDate.Value Then
                                temp = temp + 1
                            End If

                        Next

                    ElseIf arrdate Then
                        For l = 1 To ugItemDetails.Rows.Count - 1

                            If ugItemDetails.Rows(l).Cells("Arr Date").Value = DTPArrDate.Value Then
                                temp = temp + 1
                            End If
                        Next
                    End If
                End If
            End If

            ' When every row is counted as matching, the trimming and later validation are
            ' skipped.
            If ugItemDetails.Rows.Count > 1 AndAlso ugItemDetails.Rows.Count = temp Then Exit Sub

            If ugItemDetails.Rows.Count > 1 Then

                ' Trimming applies only when the edited row is not the last one and its departure
                ' cell is active.
                If ugItemDetails.ActiveRow.Index <> ugItemDetails.Rows.Count - 1 Then
                    If ugItemDetails.ActiveRow.Cells("Dep Date").IsActiveCell Then
                        J = ugItemDetails.Rows.Count - 1
                        ' Both branches make ChildRow the row just after the active one.
                        If ugItemDetails.ActiveRow.Index = 0 Then
                            ChildRow = 1
                        Else
                            ChildRow = ugItemDetails.ActiveRow.Index + 1
                        End If

                        ' A departure that no longer reaches the header departure leaves the later
                        ' rows without a start date, so they are deleted. Deletion runs from the
                        ' last row back to ChildRow so the indexes still to be deleted do not
                        ' shift; with 4 rows and row 1 active, rows 3 and then 2 go. Delete(False)
                        ' deletes without a confirmation prompt.
                        If ugItemDetails.ActiveRow.Cells("Dep Date").Value <> DTPDepDate.Value Then
                            For I = J To ChildRow Step -1
                                ugItemDetails.Rows(I).Delete(False)

                            Next
                        End If
                        'Delete Pax Detail

                        ChildRow = objfrmReservationDetails1.UgpaxDetails.Rows.Count - 1

                        ' Runs whether or not grid rows were deleted. It walks the other form's
                        ' pax grid from last to first, so deletions do not shift the rows still to
                        ' be checked, and it removes every row whose cell 12 is not 1 by Val.
                        Do While ChildRow >= 0
                            ''delete from pax detail

                            If Val(objfrmReservationDetails1.UgpaxDetails.Rows(ChildRow).Cells(12).Value) <> 1 Then
                                objfrmReservationDetails1.UgpaxDetails.Rows(ChildRow).Delete(False)
                            End If
                            ChildRow = ChildRow - 1

                        Loop

                    End If

                End If
            End If

            ' Departure edits are completed and clamped here.
            If e.Cell.Column.Key = "Dep Date" Then
                StatusBar1.Panels(0).Text = "Select Departure Date"

                If ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Dep Date").Value = DTPDepDate.Value And ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Arr Date").Value = DTPArrDate.Value AndAlso ugItemDetails.ActiveRow.Index <> 0 Then
                    ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Dep Date").Value = DTPDepDate.Value
                    ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Arr Date").Value = DTPArrDate.Value

                End If
                ' A blank arrival is filled by the same rule as arrival edits: the header arrival
                ' for row 0, the previous departure otherwise.
                If ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Arr Date").Text = Nothing Then


                    If ugItemDetails.ActiveRow.Index = 0 Then
                        ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Arr Date").Value = DTPArrDate.Value
                    Else
                        ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Arr Date").Value() = ugItemDetails.Rows(ugItemDetails.ActiveRow.Index - 1).Cells("Dep Date").Value
                    End If

                End If

                ' A blank text or the default Date value (what Nothing converts to) becomes the
                ' header departure. A later date is pulled back to the header departure, and an
                ' earlier one is raised to the row's arrival. With header 1st–10th and arrival on
                ' the 4th, the 12th becomes the 10th and the 2nd becomes the 4th.
                If ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Dep Date").Text = Nothing OrElse CDate(ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Dep Date").Text) = Nothing Then

                    ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Dep Date").Value = DTPDepDate.Value

                ElseIf ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Dep Date").Text > DTPDepDate.Value Then
                    ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Dep Date").Value = DTPDepDate.Value
                ElseIf ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Dep Date").Text < CDate(ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Arr Date").Value) Then
                    ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Dep Date").Value = CDate(ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Arr Date").Value)


                End If



                ' Delete_DeleteAccdetailsRow runs only after the departure has been clamped, and
                ' only when the edited row is not the last.
                If ugItemDetails.ActiveRow.Index <> ugItemDetails.Rows.Count - 1 Then

                    If ugItemDetails.ActiveRow.Index <> 0 Then
                    End If
                    Call Delete_DeleteAccdetailsRow()

                End If
            End If


            ' DateDiff with "d" counts day boundaries between arrival and departure. For the 4th
            ' to the 7th that is 3, so 5 free nights is reset to 0 while 3 is kept. Unlike the
            ' text-box rule, a value equal to the night count passes.
            If ugItemDetails.ActiveCell.Column.Key = "Free Nights" Then
                'Purpose                        :   To do Validations for Free Nights Which should be always Less than BedNights

                If DateDiff("d", CDate(ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Arr Date").Value), CDate(ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Dep Date").Value)) < Val(ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Free Nights").Text) Then
                    ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Free Nights").Value() = 0
                End If


            End If

        Catch exp As Exception
        End Try

    End Sub

    Private Sub ugItemDetails_CellDataError(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellDataErrorEventArgs) Handles ugItemDetails.CellDataError

    End Sub
    ''' <summary>
    ''' Picking a room type needs a room category on that row first; a missing or zero category
    ''' shows a message, calls fnrowchk, and reopens the category dropdown. Picking a category
    ''' rebuilds that row's room-type list. Errors are shown in a message box instead of being
    ''' discarded.
    ''' </summary>
    Private Sub ugItemDetails_CellListSelect(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugItemDetails.CellListSelect

        Dim List As ValueList

        Dim I, Y, selIndex, pk As Integer
        Dim Text As String
        Try
            List = New ValueList()
            If ugItemDetails.ActiveCell.Column.Key = "Room Type" Then
                pk = ugItemDetails.ActiveRow.Index
                If Not IsDBNull(ugItemDetails.Rows(pk).Cells("Room Category").Value) Then
                    If (Val((ugItemDetails.Rows(pk).Cells("Room Category").Value))) = 0 Then
                        FiesMsgBox.Show(" Select Room Category.", gstrMsgBoxCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYSTOP)
                        Call fnrowchk()
                        ugItemDetails.Rows(pk).Cells("Room Category").Selected = True
                        ugItemDetails.Rows(pk).Cells("Room Category").DroppedDown = True
                        Exit Sub
                    End If
                Else
                    FiesMsgBox.Show(" Select Room Category.", gstrMsgBoxCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYSTOP)
                    Call fnrowchk()
                    ugItemDetails.Rows(pk).Cells("Room Category").Selected = True
                    ugItemDetails.Rows(pk).Cells("Room Category").DroppedDown = True
                    Exit Sub
                End If
            End If

            ' Read before the cell is cleared so the old room type can be restored; 0 means none
            ' was chosen.
            selIndex = Val(ugItemDetails.Rows(e.Cell.Row.Index).Cells("Room Type").Value)

            Y = e.Cell.Row.Index


            I = e.Cell.Column.Index
            With ugItemDetails
                If e.Cell.Column.Key = "Room Category" Then

                    ' Cleared first so a room type from the old category cannot remain; if the old
                    ' id 5 is in the new list it is put back, otherwise the cell stays empty.
                    .Rows(Y).Cells("Room Type").Value = Nothing
                    List = RoomType(ugItemDetails.Rows(Y).Cells("Room Category").Text)

                    ' The list is set per cell, so other rows keep their own room-type lists.
                    ugItemDetails.Rows(Y).Cells("Room Type").ValueList = List

                    If selIndex <> 0 Then

                        Dim J As Integer
                        For J = 0 To List.ValueListItems.Count - 1
                            If List.ValueListItems(J).DataValue = selIndex Then
                                .Rows(Y).Cells("Room Type").Value = selIndex
                                Exit For
                            End If
                        Next
                    End If

                End If

            End With
            With ugItemDetails
                ' This test uses the active cell rather than e.Cell.
                If ugItemDetails.ActiveCell.Column.Key = "Room Category" Then
                    Text = .Rows(e.Cell.Row.Index).Cells(e.Cell.Column.Index).Text
                    CmbRoomCategory.Text = Text
                End If
            End With
        Catch exp As Exception
            FiesMsgBox.Show(exp.Message, gstrMsgBoxCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYSTOP)
        End Try


    End Sub
    Private Sub ugItemDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugItemDetails.Click

    End Sub

    ''' <summary>
    ''' Panel 0 shows which date the cell button is for.
    ''' </summary>
    Private Sub ugItemDetails_ClickCellButton(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugItemDetails.ClickCellButton

        If e.Cell.Column.Key = "Arr Date" Then
            StatusBar1.Panels(0).Text = "Select Arrival Date"
        ElseIf e.Cell.Column.Key = "Dep Date" Then
            StatusBar1.Panels(0).Text = "Select Departure Date"
        End If
    End Sub

    Private Sub ugItemDetails_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugItemDetails.Enter

    End Sub

    ''' <summary>
    ''' Every grid error is reported as a bad date. It is the arrival message when the Arr Date cell
    ''' is active and the departure message otherwise. The matching cell is re-activated, and
    ''' e.Cancel stops the grid's own error handling.
    ''' </summary>
    Private Sub ugItemDetails_Error(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ErrorEventArgs) Handles ugItemDetails.Error

        Dim strBadDate As String
        If ugItemDetails.ActiveRow.Cells("Arr Date").IsActiveCell Then

            FiesMsgBox.Show("Enter a valid Arrival Date", gstrMsgBoxCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYSTOP)
            strBadDate = "a"

        Else
            FiesMsgBox.Show("Enter a valid Departure Date", gstrMsgBoxCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYSTOP)
            strBadDate = "b"

        End If

        If strBadDate = "a" Then
            ugItemDetails.ActiveRow.Cells("Arr Date").Activated = True
        Else
            ugItemDetails.ActiveRow.Cells("Dep Date").Activated = True
        End If


        e.Cancel = True

    End Sub

    Private Sub ugItemDetails_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugItemDetails.GotFocus

        ' Msgs is made visible each time the grid gets focus.
        Msgs.Visible = True

        ' blndayuse is a one-shot flag: the first focus opens the dropdown in row 0, cell 1, then
        ' the flag is cleared so later focus does not reopen it.
        If blndayuse Then
            ugItemDetails.Rows(0).Cells(1).Selected = True
            ugItemDetails.Rows(0).Cells(1).DroppedDown = True
            blndayuse = False
        End If

    End Sub
    ''' <summary>
    ''' Row selectors show each row's index as a number in a narrow 20-pixel column with a 7-point
    ''' font, and rows have no extra spacing above them.
    ''' </summary>
    Private Sub ugItemDetails_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugItemDetails.InitializeLayout
        With e.Layout.Override
            .RowSelectorNumberStyle = RowSelectorNumberStyle.RowIndex

            .RowSelectorWidth = 20
            .RowSelectorAppearance.FontData.SizeInPoints = 7
            .RowSpacingBefore = 0
        End With


    End Sub

End Class
