' Handles cell edits in three detail grids (transfer, supplement, facility) and keyboard
' navigation in the room-rate grid of the rates form. Each detail handler follows the same two
' steps. First, it flags a row whose type column (cell 2) repeats another row's type over the same
' start and end dates. Second, it refuses values in later columns until a type is chosen. The
' handlers share form-level fields (TypeRowCount, sDate, eDate, j, k, CellColor, intFirstCol)
' rather than locals. Option Strict Off lets the untyped cell Values be compared directly.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form

#Region "Declaration Variables"
#End Region

    ''' <summary>
    ''' Runs on every keystroke or selection in the transfer grid. Here the dates sit in cells 5 and
    ''' 6, and cells 3 and 4 depend on the type chosen in cell 2.
    ''' </summary>
    Private Sub ugTransferDetails_CellChange(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugTransferDetails.CellChange
        Try
            Dim rowIndex As Integer
            ' Changing the type invalidates the values picked for the old type, so both dependent
            ' cells are emptied before any duplicate check runs.
            If ugTransferDetails.ActiveRow.Cells(2).IsActiveCell = True Then
                ugTransferDetails.ActiveRow.Cells(3).Value = ""
                ugTransferDetails.ActiveRow.Cells(4).Value = ""
            End If
            ' A duplicate needs at least two rows. Resetting the color to black first removes the
            ' red marking left by an earlier duplicate once the user edits again.
            If ugTransferDetails.Rows.Count > 1 Then
                ugTransferDetails.ActiveRow.Cells(2).Appearance.ForeColor = Color.Black
                If ugTransferDetails.ActiveRow.Cells(2).IsActiveCell = True Then
                    ' These are form fields, so every grid's handler overwrites the same sDate,
                    ' eDate and TypeRowCount.
                    TypeRowCount = ugTransferDetails.Rows.Count
                    sDate = ugTransferDetails.ActiveRow.Cells(5).Value
                    eDate = ugTransferDetails.ActiveRow.Cells(6).Value
                    rowIndex = ugTransferDetails.ActiveRow.Index
                    For i = 0 To TypeRowCount - 1
                        ' VB's And does not short-circuit, so every row's dates are read even for
                        ' the active row; the Not (i = rowIndex) test only keeps a row from
                        ' matching itself. Example: rows 0 and 1 both run from the same start to
                        ' the same end date and row 0 holds type "A"; picking "A" in row 1 matches
                        ' at i = 0.
                        If sDate = ugTransferDetails.Rows(i).Cells(5).Value And eDate = ugTransferDetails.Rows(i).Cells(6).Value And Not (i = rowIndex) Then
                            If ugTransferDetails.ActiveRow.Cells(2).Text = ugTransferDetails.Rows(i).Cells(2).Text Then
                                ' The clash is shown by replacing the type with a marker text in
                                ' red rather than by a message box. Exit For stops after the first
                                ' match.
                                ugTransferDetails.ActiveRow.Cells(2).Value = "Existing Data"
                                ugTransferDetails.ActiveRow.Cells(2).Appearance.ForeColor = Color.Red
                                ugTransferDetails.ActiveRow.Cells(2).Activated = True
                                ' Sends an F4 keystroke to the reactivated type cell so the user
                                ' can choose again.
                                SendKeys.Send("{F4}")
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If
            If ugTransferDetails.Rows.Count > 0 Then
                If ugTransferDetails.ActiveRow.Cells(3).IsActiveCell Then
                    ' In VB a string compared with Nothing is equal when it is empty, so a blank
                    ' type cell counts as unselected here.
                    If ugTransferDetails.ActiveRow.Cells(2).Text = Nothing And Not ugTransferDetails.ActiveRow.Cells(3).Text = "" Then
                        CaldanixMessageBox.CaldanixMsgBox.Show("Please select Transfer type", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.iInformation)
                        ugTransferDetails.ActiveRow.Cells(3).Value = ""
                        Exit Sub
                    End If
                End If
                If ugTransferDetails.ActiveRow.Cells(4).IsActiveCell Then
                    ' Unlike the cell-3 check, this one tests the type cell's Value and also
                    ' returns focus to the type cell with F4.
                    If ugTransferDetails.ActiveRow.Cells(2).Value = Nothing And Not ugTransferDetails.ActiveRow.Cells(4).Text = "" Then
                        CaldanixMessageBox.CaldanixMsgBox.Show("Please select Transfer type", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.iInformation)
                        ugTransferDetails.ActiveRow.Cells(4).Value = ""
                        ugTransferDetails.ActiveRow.Cells(2).Activated = True
                        SendKeys.Send("{F4}")
                        Exit Sub
                    End If
                End If
            End If
        Catch excp As Exception
            ' Errors here only show their message. The other detail handlers write to the event
            ' log instead.
            MsgBox(excp.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same checks as the transfer grid, but the dates are in cells 4 and 5 and only cell 3 depends
    ''' on the type.
    ''' </summary>
    Private Sub ugSuppleDetails_CellChange(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugSuppleDetails.CellChange
        Try
            Dim rowIndex As Integer
            If ugSuppleDetails.ActiveRow.Cells(2).IsActiveCell = True Then
                ugSuppleDetails.ActiveRow.Cells(3).Value = ""
            End If
            If ugSuppleDetails.Rows.Count > 1 Then
                ugSuppleDetails.ActiveRow.Cells(2).Appearance.ForeColor = Color.Black
                If ugSuppleDetails.ActiveRow.Cells(2).IsActiveCell = True Then
                    TypeRowCount = ugSuppleDetails.Rows.Count
                    sDate = ugSuppleDetails.ActiveRow.Cells(4).Value
                    eDate = ugSuppleDetails.ActiveRow.Cells(5).Value
                    rowIndex = ugSuppleDetails.ActiveRow.Index
                    For i = 0 To TypeRowCount - 1
                        If sDate = ugSuppleDetails.Rows(i).Cells(4).Value And eDate = ugSuppleDetails.Rows(i).Cells(5).Value And Not (i = rowIndex) Then
                            If ugSuppleDetails.ActiveRow.Cells(2).Text = ugSuppleDetails.Rows(i).Cells(2).Text Then
                                ugSuppleDetails.ActiveRow.Cells(2).Value = "Existing Data"
                                ugSuppleDetails.ActiveRow.Cells(2).Appearance.ForeColor = Color.Red
                                ugSuppleDetails.ActiveRow.Cells(2).Activated = True
                                SendKeys.Send("{F4}")
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If
            If ugSuppleDetails.Rows.Count > 0 Then
                If ugSuppleDetails.ActiveRow.Cells(3).IsActiveCell Then
                    ' Entering a detail before a supplement type empties the entry, then sends
                    ' focus and F4 back to the type cell.
                    If ugSuppleDetails.ActiveRow.Cells(2).Value = Nothing And Not ugSuppleDetails.ActiveRow.Cells(3).Text = "" Then
                        CaldanixMessageBox.CaldanixMsgBox.Show("Please select Supplement details", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.iInformation)
                        ugSuppleDetails.ActiveRow.Cells(3).Value = ""
                        ugSuppleDetails.ActiveRow.Cells(2).Activated = True
                        SendKeys.Send("{F4}")
                        Exit Sub
                    End If
                End If
            End If
        Catch excp As Exception
            ' Errors are logged with company, user and interface IDs, then shown through the same
            ' logging object.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", excp, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    ''' <summary>
    ''' Same logic as the supplement grid: the dates are in cells 4 and 5 and cell 3 depends on the
    ''' type in cell 2.
    ''' </summary>
    Private Sub ugFacilityDetails_CellChange(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugFacilityDetails.CellChange
        Try
            Dim rowIndex As Integer
            If ugFacilityDetails.ActiveRow.Cells(2).IsActiveCell = True Then
                ugFacilityDetails.ActiveRow.Cells(3).Value = ""
            End If
            If ugFacilityDetails.Rows.Count > 1 Then
                ugFacilityDetails.ActiveRow.Cells(2).Appearance.ForeColor = Color.Black
                If ugFacilityDetails.ActiveRow.Cells(2).IsActiveCell = True Then
                    TypeRowCount = ugFacilityDetails.Rows.Count
                    sDate = ugFacilityDetails.ActiveRow.Cells(4).Value
                    eDate = ugFacilityDetails.ActiveRow.Cells(5).Value
                    rowIndex = ugFacilityDetails.ActiveRow.Index
                    For i = 0 To TypeRowCount - 1
                        If sDate = ugFacilityDetails.Rows(i).Cells(4).Value And eDate = ugFacilityDetails.Rows(i).Cells(5).Value And Not (i = rowIndex) Then
                            If ugFacilityDetails.ActiveRow.Cells(2).Text = ugFacilityDetails.Rows(i).Cells(2).Text Then
                                ugFacilityDetails.ActiveRow.Cells(2).Value = "Existing Data"
                                ugFacilityDetails.ActiveRow.Cells(2).Appearance.ForeColor = Color.Red
                                ugFacilityDetails.ActiveRow.Cells(2).Activated = True
                                SendKeys.Send("{F4}")
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If
            If ugFacilityDetails.Rows.Count > 0 Then
                If ugFacilityDetails.ActiveRow.Cells(3).IsActiveCell Then
                    ' A detail entered with no facility type is cleared, and the user is sent back
                    ' to the type cell.
                    If ugFacilityDetails.ActiveRow.Cells(2).Value = Nothing And Not ugFacilityDetails.ActiveRow.Cells(3).Text = "" Then
                        CaldanixMessageBox.CaldanixMsgBox.Show("Please select Facility details", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.iInformation)
                        ugFacilityDetails.ActiveRow.Cells(3).Value = ""
                        ugFacilityDetails.ActiveRow.Cells(2).Activated = True
                        SendKeys.Send("{F4}")
                        Exit Sub
                    End If
                End If
            End If
        Catch excp As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", excp, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    ''' <summary>
    ''' Cells painted CellColor are treated as already done. When one of them is activated, focus
    ''' jumps to the next editable rate cell, and F2 puts that cell into edit mode.
    ''' </summary>
    Private Sub ugRoomRateMstr_AfterCellActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugRoomRateMstr.AfterCellActivate
        Try
            Dim iLastVisibleRateIndex As Integer
            Dim iFirstNoncompleteIndex As Integer
            Dim iActivate As Integer

            With ugRoomRateMstr
                Dim blnIsLastCell As Boolean

                ' Only runs when the newly active cell carries CellColor. Activating a target cell
                ' raises this event again, so a target that is also colored is passed over in
                ' turn.
                If .ActiveCell.Appearance.BackColor = CellColor Then

                    '''To get current row completed status
                    For i = 4 To .DisplayLayout.Bands(0).Columns.Count - 1
                        ' Scanning columns from index 4 leaves iLastVisibleRateIndex at the
                        ' rightmost visible rate column.
                        If Not .DisplayLayout.Bands(0).Columns(i).Hidden Then
                            iLastVisibleRateIndex = i
                            If .ActiveRow.Cells(i).Appearance.BackColor <> CellColor Then
                                iFirstNoncompleteIndex = i
                            End If
                        End If
                    Next
                    ' j and k are form fields holding the active column and row indexes.
                    j = .ActiveCell.Column.Index
                    k = .ActiveRow.Index

                    ' Example: visible rate columns 4 to 7 make iLastVisibleRateIndex 7. A colored
                    ' cell at column 7 on row 2 of five rows sends focus to row 3 at column
                    ' intFirstCol + 1.
                    If j = iLastVisibleRateIndex And k <> .Rows.Count - 1 Then
                        .Rows(k + 1).Cells(intFirstCol + 1).Activated = True
                        System.Windows.Forms.SendKeys.Send("{F2}")
                    Else
                        iActivate = 0
                        ' The scan starts at the active column, which is colored and so never
                        ' chosen, and stops before the final column. Example: j = 5 with cell 6
                        ' uncolored activates cell 6.
                        For i = j To .DisplayLayout.Bands(0).Columns.Count - 2   'multi tariff
                            If Not .DisplayLayout.Bands(0).Columns(i).Hidden And .Rows(k).Cells(i).Appearance.BackColor <> CellColor Then
                                .Rows(k).Cells(i).Activated = True
                                System.Windows.Forms.SendKeys.Send("{F2}")
                                iActivate = 1
                                Exit For
                            End If
                        Next
                        ' No open cell was found to the right, so focus wraps to the first rate
                        ' column of the next row, or of the same row when on the last row.
                        If iActivate = 0 Then
                            'activate next row first visible tariff column
                            blnIsLastCell = (.ActiveRow.Index = .Rows.Count - 1)
                            If blnIsLastCell Then
                                .Rows(.ActiveRow.Index).Cells(intFirstCol + 1).Activated = True
                            Else
                                .Rows(.ActiveRow.Index + 1).Cells(intFirstCol + 1).Activated = True
                            End If
                            System.Windows.Forms.SendKeys.Send("{F2}")
                        End If
                    End If
                End If
            End With
        Catch excp As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", excp, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            ' Ends the handler after logging so no navigation runs after a failure.
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' The navigation hint is shown only when the grid has rows, and the status bar is not reset
    ''' when it is empty.
    ''' </summary>
    Private Sub ugRoomRateMstr_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugRoomRateMstr.GotFocus
        With ugRoomRateMstr
            If .Rows.Count > 0 Then
                stsBar.Panels(1).Text = "Use Tab for horizontal move-Use Enter for vertical move"
            End If
        End With
    End Sub
End Class
