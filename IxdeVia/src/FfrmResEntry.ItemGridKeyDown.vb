' Handles keyboard navigation and data entry in the reservation item grid ugItemDetails. Arrow
' keys move between cells in a fixed column order, or between rows in the same column. Enter walks
' the same order by opening the next cell's editor, fills in blank counts and default dates, and
' on the last row either focuses cmdOK or adds a new row. Delete is passed to TpDelete_Click, and
' Tab moves focus to cmdOK. The TL column is part of the sequence only while
' objfrmReservationDetails1.OptG is checked, and the handler sets the form-level flags keyprv and
' blnDeleteKey for other code.
Option Strict Off
Option Explicit On
Imports FiesMessageBox.FiesMsgBox
Imports occupancy.ClsOccupancy
Imports occupancy.ClsOccupancy.enmQueryType
Imports IxdeVia.ClsReservation
Imports CommonModule.ClsCommonLibrary
Imports RelChart.ClsChartPrint
Imports EmailClient.ClsSendMail
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports FlightSchedule


Partial Friend Class FfrmResEntry
    Inherits System.Windows.Forms.Form
#Region "Declaration"

#End Region



#Region "KeyPress Event of Item Recs Grid"
    ''' <summary>
    ''' Each branch that moves the active cell sets e.Handled, so the grid does not also apply its
    ''' own handling of the key. Branches that leave e.Handled unset let the grid handle the key
    ''' normally.
    ''' </summary>
    Private Sub ugItemDetails_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugItemDetails.KeyDown
        With ugItemDetails
            ' Right arrow follows this order: Room Category, Room Type, Meal Plan, Rooms, Total
            ' Pax, Adult, Child, Infant, Arr Date, Dep Date, Free Nights, and then TL. Sending F2
            ' after activating a cell opens it for editing, so typing can start at once.
            If e.KeyCode = Windows.Forms.Keys.Right Then
                Select Case .ActiveCell.Column.Key
                    Case "Room Category"
                        .ActiveRow.Cells("Room Type").Activated = True
                        SendKeys.Send("{F2}")
                        e.Handled = True
                    Case "Room Type"
                        .ActiveRow.Cells("Meal Plan").Activated = True
                        SendKeys.Send("{F2}")
                        e.Handled = True
                    Case "Meal Plan"
                        .ActiveRow.Cells("Rooms").Activated = True
                        SendKeys.Send("{F2}")
                        e.Handled = True
                    Case "Rooms"
                        .ActiveRow.Cells("Total Pax").Activated = True
                        SendKeys.Send("{F2}")
                        e.Handled = True
                    Case "Total Pax"
                        .ActiveRow.Cells("Adult").Activated = True
                        SendKeys.Send("{F2}")
                        e.Handled = True
                    Case "Adult"
                        .ActiveRow.Cells("Child").Activated = True
                        SendKeys.Send("{F2}")
                        e.Handled = True
                    Case "Child"
                        .ActiveRow.Cells("Infant").Activated = True
                        SendKeys.Send("{F2}")
                        e.Handled = True
                    Case "Infant"
                        .ActiveRow.Cells("Arr Date").Activated = True
                        SendKeys.Send("{F2}")
                        e.Handled = True
                    Case "Arr Date"
                        .ActiveRow.Cells("Dep Date").Activated = True
                        SendKeys.Send("{F2}")
                        e.Handled = True
                    Case "Dep Date"
                        .ActiveRow.Cells("Free Nights").Activated = True
                        SendKeys.Send("{F2}")
                        e.Handled = True
                    Case "Free Nights"
                        ' TL is only reached when OptG is checked. Otherwise Right on Free Nights
                        ' is left unhandled and the grid moves as it normally would.
                        If objfrmReservationDetails1.OptG.Checked Then
                            .ActiveRow.Cells("TL").Activated = True
                            SendKeys.Send("{F2}")
                            e.Handled = True
                        End If
                End Select
            ElseIf e.KeyCode = Keys.Left Then
                Select Case .ActiveCell.Column.Key
                    Case "Room Category"
                        ' Room Category is the first column in the order, so Left leaves the event
                        ' unhandled and the grid's default behaviour applies.
                        Exit Sub
                    Case "Room Type"
                        .ActiveRow.Cells("Room Category").Activated = True
                        SendKeys.Send("{F2}")
                        e.Handled = True
                    Case "Meal Plan"
                        .ActiveRow.Cells("Room Type").Activated = True
                        SendKeys.Send("{F2}")
                        e.Handled = True
                    Case "Rooms"
                        .ActiveRow.Cells("Meal Plan").Activated = True
                        SendKeys.Send("{F2}")
                        e.Handled = True
                    Case "Total Pax"
                        .ActiveRow.Cells("Rooms").Activated = True
                        SendKeys.Send("{F2}")
                        e.Handled = True
                    Case "Adult"
                        .ActiveRow.Cells("Total Pax").Activated = True
                        SendKeys.Send("{F2}")
                        e.Handled = True
                    Case "Child"
                        .ActiveRow.Cells("Adult").Activated = True
                        SendKeys.Send("{F2}")
                        e.Handled = True
                    Case "Infant"
                        .ActiveRow.Cells("Child").Activated = True
                        SendKeys.Send("{F2}")
                        e.Handled = True
                    Case "Arr Date"
                        .ActiveRow.Cells("Infant").Activated = True
                        SendKeys.Send("{F2}")
                        e.Handled = True
                    Case "Dep Date"
                        .ActiveRow.Cells("Arr Date").Activated = True
                        SendKeys.Send("{F2}")
                        e.Handled = True
                    Case "Free Nights"
                        .ActiveRow.Cells("Dep Date").Activated = True
                        SendKeys.Send("{F2}")
                        e.Handled = True
                    Case "TL"
                        ' Left from TL goes back to Free Nights only when OptG is checked,
                        ' matching the Right-arrow rule.
                        If objfrmReservationDetails1.OptG.Checked Then
                            .ActiveRow.Cells("Free Nights").Activated = True
                            SendKeys.Send("{F2}")
                            e.Handled = True
                        End If
                End Select
            ElseIf e.KeyCode = Keys.Up Then
                Dim introwindex As Integer
                Dim intColIndex As Integer
                introwindex = .ActiveRow.Index
                intColIndex = .ActiveCell.Column.Index
                ' The first row has no row above it, so Up is left to the grid.
                If introwindex = 0 Then Exit Sub

                ' Up and Down are not intercepted on Room Category, Room Type or Meal Plan, so the
                ' grid handles those keys itself in these columns.
                If .ActiveCell.Column.Key <> "Room Category" And .ActiveCell.Column.Key <> "Room Type" And .ActiveCell.Column.Key <> "Meal Plan" Then
                    ' The column index is kept, so the cell in the same column of the row above
                    ' becomes active and opens for editing.
                    .Rows(introwindex - 1).Cells(intColIndex).Activated = True
                    SendKeys.Send("{F2}")
                    e.Handled = True
                End If
            ElseIf e.KeyCode = Keys.Down Then
                Dim introwindex As Integer
                Dim intColIndex As Integer
                introwindex = .ActiveRow.Index
                intColIndex = .ActiveCell.Column.Index
                ' The last row has no row below it, so Down is left to the grid.
                If introwindex = .Rows.Count - 1 Then Exit Sub

                If .ActiveCell.Column.Key <> "Room Category" And .ActiveCell.Column.Key <> "Room Type" And .ActiveCell.Column.Key <> "Meal Plan" Then
                    .Rows(introwindex + 1).Cells(intColIndex).Activated = True
                    SendKeys.Send("{F2}")
                    e.Handled = True
                End If
            ElseIf e.KeyCode = Keys.Tab Then
                ' Tab leaves the grid entirely and moves focus to the OK button instead of the
                ' next cell.
                cmdOK.Focus()
                e.Handled = True
            Else
                ' keyprv is set only for keys that reach this branch (not arrows or Tab), and only
                ' once blnFirstTime is False.
                If blnFirstTime = False Then keyprv = True
                ' Delete is acted on only when more than one row exists, so the last remaining row
                ' cannot be removed from the keyboard. With a single row, Delete falls through and
                ' does nothing.
                If .Rows.Count > 1 Then
                    If e.KeyCode = Keys.Delete Then
                        ' The flag is set before the delete handler is called, so it is already
                        ' true while TpDelete_Click runs.
                        Me.blnDeleteKey = True
                        Call TpDelete_Click(TpDelete, New System.EventArgs)
                        Exit Sub
                    End If
                End If

                If e.KeyCode = Keys.Enter Then
                    Dim i, j As Integer
                    Dim BlnLastAdd As Boolean = False
                    ' The loop checks whether any cell in any row is activated and stops at the
                    ' first one found. With no rows, or no activated cell, BlnLastAdd stays False
                    ' and Enter does nothing.
                    For i = 0 To .Rows.Count - 1
                        For j = 0 To .DisplayLayout.Bands(0).Columns.Count - 1
                            If .Rows(i).Cells(j).Activated = True Then
                                BlnLastAdd = True
                                Exit For
                            Else
                                BlnLastAdd = False
                            End If
                        Next
                        If BlnLastAdd = True Then Exit For
                    Next
                    If BlnLastAdd = True Then
                        ' The end of a row is Free Nights, or TL when OptG is checked. Only there
                        ' does Enter decide whether to add a row.
                        If .ActiveCell.Column.Key = "Free Nights" Or (objfrmReservationDetails1.OptG.Checked And .ActiveCell Is .ActiveRow.Cells("TL")) Then
                            Dim i0ActiveRowIndex As Integer = .ActiveCell.Row.Index
                            ' Blank Infant, Child and Adult counts become 0. Adult is tested
                            ' through its Text rather than its Value.
                            If Trim(.ActiveRow.Cells("Infant").Value) = "" Then .ActiveRow.Cells("Infant").Value = 0
                            If Trim(.ActiveRow.Cells("Child").Value) = "" Then .ActiveRow.Cells("Child").Value = 0
                            If Trim(.ActiveRow.Cells("Adult").Text) = "" Then .ActiveRow.Cells("Adult").Value = 0
                            ' A blank Total Pax is not defaulted. Instead its cell is selected and
                            ' its dropdown opened for the user to fill in.
                            If Trim(.ActiveRow.Cells("Total Pax").Value) = "" Then
                                .ActiveRow.Cells("Total Pax").Selected = True
                                .ActiveRow.Cells("Total Pax").DroppedDown = True
                            End If
                            ' On a row that is not the last, Enter just sends a Tab, so rows are
                            ' only appended from the bottom row.
                            If i0ActiveRowIndex = .Rows.Count - 1 Then
                                ' If Room Type or Meal Plan is blank, focus moves to OK. If Rooms
                                ' or Total Pax is blank, the row stays as it is. Only a row with
                                ' all four filled gets a serial number and a next step.
                                If Trim(.ActiveRow.Cells("Room Type").Value) = "" Or Trim(.ActiveRow.Cells("Meal Plan").Value) = "" Then
                                    Me.cmdOK.Focus()

                                ElseIf Trim(.ActiveRow.Cells("Rooms").Value) = "" Or Trim(.ActiveRow.Cells("Total Pax").Value) = "" Then
                                    Exit Sub
                                Else
                                    ' Because this is the last row, the row count equals its
                                    ' position. For example, the third of three rows gets SlNo 3.
                                    .ActiveRow.Cells("SlNo").Value = .Rows.Count
                                    ' With OptG checked, Enter on Free Nights opens the TL
                                    ' dropdown instead of adding a row. A new row is added only
                                    ' from TL.
                                    If objfrmReservationDetails1.OptG.Checked And .ActiveCell Is .ActiveRow.Cells("Free Nights") Then
                                        .PerformAction(UltraGridAction.EnterEditMode, False, False)
                                        .ActiveRow.Cells("TL").Selected = True
                                        .ActiveRow.Cells("TL").DroppedDown = True
                                    Else
                                        If objfrmReservationDetails1.OptG.Checked And .ActiveCell Is .ActiveRow.Cells("TL") Then
                                            ' AddNew makes the new row the active row, so the Room
                                            ' Category steps below act on the new row, not the
                                            ' finished one.
                                            .DisplayLayout.Bands(0).AddNew()
                                        ElseIf Not objfrmReservationDetails1.OptG.Checked And .ActiveCell Is .ActiveRow.Cells("Free Nights") Then
                                            .DisplayLayout.Bands(0).AddNew()
                                            ' Same Pax is set to True only for rows added while
                                            ' OptG is unchecked.
                                            .ActiveRow.Cells("Same Pax").Value = True
                                        End If
                                        .ActiveRow.Cells("Room Category").Selected = True
                                        .PerformAction(UltraGridAction.EnterEditMode, False, False)
                                        .ActiveRow.Cells("Room Category").DroppedDown = True
                                        ' The value is cleared after the dropdown opens, so the
                                        ' new row's Room Category starts empty.
                                        .ActiveRow.Cells("Room Category").Value = Nothing
                                    End If
                                End If
                            Else
                                System.Windows.Forms.SendKeys.Send(vbTab)
                            End If

                        ' Enter on Infant moves on to Arr Date and fills a default arrival date
                        ' only if the cell is empty.
                        ElseIf .ActiveCell Is .ActiveRow.Cells("Infant") Then
                            StatusBar1.Panels(0).Text = "Select Arrival Date"
                            If .Rows(.ActiveRow.Index).Cells("Arr Date").Value = Nothing Then
                                ' The first row takes DTPArrDate. A later row whose previous row
                                ' departs on DTPDepDate takes both form dates. Otherwise the row
                                ' arrives on the previous row's departure date; for example, if
                                ' the previous row departs on day 3 of the stay, this row arrives
                                ' on day 3.
                                If .ActiveRow.Index = 0 Then
                                    .Rows(.ActiveRow.Index).Cells("Arr Date").Value = DTPArrDate.Value
                                ElseIf .Rows(.ActiveRow.Index - 1).Cells("Dep Date").Value = DTPDepDate.Value Then
                                    .Rows(.ActiveRow.Index).Cells("Dep Date").Value = DTPDepDate.Value
                                    .Rows(.ActiveRow.Index).Cells("Arr Date").Value = DTPArrDate.Value
                                Else
                                    .Rows(.ActiveRow.Index).Cells("Arr Date").Value = .Rows(.ActiveRow.Index - 1).Cells("Dep Date").Value
                                End If
                            End If
                            .ActiveRow.Cells("Arr Date").Selected = True
                            .PerformAction(UltraGridAction.EnterEditMode, False, False)
                            .ActiveRow.Cells("Arr Date").DroppedDown = True
                        ElseIf .ActiveCell Is .ActiveRow.Cells("Arr Date") Then
                            StatusBar1.Panels(0).Text = "Select Departure Date"
                            ' Dep Date defaults to DTPDepDate only when it is empty. An existing
                            ' departure date is kept.
                            If Not .Rows(.ActiveRow.Index).Cells("Dep Date").Value = Nothing Then
                            ElseIf .Rows(.ActiveRow.Index).Cells("Dep Date").Value = Nothing Then
                                .Rows(.ActiveRow.Index).Cells("Dep Date").Value = DTPDepDate.Value
                            End If
                            .ActiveRow.Cells("Dep Date").Selected = True
                            .PerformAction(UltraGridAction.EnterEditMode, False, False)
                            .ActiveRow.Cells("Dep Date").DroppedDown = True
                        ElseIf .ActiveCell Is .ActiveRow.Cells("Dep Date") Then
                            ' The departure is checked through IsDate on the cell text. An invalid
                            ' entry shows a message and keeps the user on Dep Date instead of
                            ' moving on to Free Nights.
                            If IsDate(.ActiveCell.Text) Then
                                .ActiveRow.Cells("Free Nights").Selected = True
                                .PerformAction(UltraGridAction.EnterEditMode, False, False)
                                .ActiveRow.Cells("Free Nights").DroppedDown = True
                            Else
                                FiesMessageBox.FiesMsgBox.Show("Enter a valid Departure Date", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.byOK, FiesMessageBox.FiesMsgBox.CYIcon.byInformation)
                                .ActiveRow.Cells("Dep Date").Activated = True
                            End If
                        ' The rest of the sequence opens each next cell's dropdown in turn: Room
                        ' Category to Room Type to Meal Plan.
                        ElseIf .ActiveCell Is .ActiveRow.Cells("Room Category") Then
                            .ActiveRow.Cells("Room Type").Selected = True
                            .PerformAction(UltraGridAction.EnterEditMode, False, False)
                            .ActiveRow.Cells("Room Type").DroppedDown = True
                        ElseIf .ActiveCell Is .ActiveRow.Cells("Room Type") Then
                            .ActiveRow.Cells("Meal Plan").Selected = True
                            .PerformAction(UltraGridAction.EnterEditMode, False, False)
                            .ActiveRow.Cells("Meal Plan").DroppedDown = True
                        ElseIf .ActiveCell Is .ActiveRow.Cells("Meal Plan") Then
                            ' Rooms is entered by activating the cell and sending F2 plus entering
                            ' edit mode, not by opening a dropdown.
                            .ActiveRow.Cells("Rooms").Activated = True
                            System.Windows.Forms.SendKeys.Send("{F2}")
                            ugItemDetails.PerformAction(UltraGridAction.EnterEditMode, False, False)
                        ElseIf .ActiveCell Is .ActiveRow.Cells("Rooms") Then
                            .ActiveRow.Cells("Total Pax").Selected = True
                            .PerformAction(UltraGridAction.EnterEditMode, False, False)
                            .ActiveRow.Cells("Total Pax").DroppedDown = True
                        ' Total Pax to Adult, Adult to Child and Child to Infant select the next
                        ' cell and drop it down without entering edit mode first.
                        ElseIf .ActiveCell Is .ActiveRow.Cells("Total Pax") Then
                            .ActiveRow.Cells("Adult").Selected = True
                            .ActiveRow.Cells("Adult").DroppedDown = True
                        ElseIf .ActiveCell Is .ActiveRow.Cells("Adult") Then
                            .ActiveRow.Cells("Child").Selected = True
                            .ActiveRow.Cells("Child").DroppedDown = True
                        ElseIf .ActiveCell Is .ActiveRow.Cells("Child") Then
                            .ActiveRow.Cells("Infant").Selected = True
                            .ActiveRow.Cells("Infant").DroppedDown = True
                        ElseIf .ActiveCell Is .ActiveRow.Cells("Infant") Then
                            System.Windows.Forms.SendKeys.Send(vbTab)
                        End If
                    End If
                End If
            End If
        End With

    End Sub

#End Region
End Class
