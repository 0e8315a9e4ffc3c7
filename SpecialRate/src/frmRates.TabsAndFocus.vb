' Moves keyboard focus into the grid on whichever page of ugMstrTab is selected, activating a cell
' in the first row and queuing F2 or F4 keystrokes with SendKeys. It also keeps a status-bar hint
' and the grid context menu in step with focus. Two paths share the work through the form field
' intKeyPress. An Alt combination in the form KeyDown sets it to 1, SelectedTabChanged then skips
' grid focusing for pages 0 to 5, and the tab control's GotFocus does the focusing and sets the
' flag back to 0. Both handlers also write the shared column index intcCount.
#Region "  Imports  "
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Drawing.Color
Imports Microsoft.Office.Interop

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid.ExcelExport
#End Region

Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form

#Region "  Variable Declaration  "
#End Region
#Region "  Tab Change Property"

    ''' <summary>
    ''' Acts only after an Alt combination has set intKeyPress to 1. A page's grid gets focus only
    ''' when it has at least one row, so an empty grid leaves focus on the tab control. The flag is
    ''' cleared after every page check, so one Alt combination causes at most one redirect.
    ''' </summary>
    Private Sub ugMstrTab_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ugMstrTab.GotFocus
        Try
            If intKeyPress = 1 Then
                If ugMstrTab.Tabs(0).Selected = True Then
                    If ugRoomRateMstr.Rows.Count > 0 Then
                        ' The search starts at column 5, so the first five band columns are never
                        ' chosen. For example, if columns 5 and 6 are hidden and column 7 is
                        ' visible, intcCount becomes 7 and row 0 cell 7 is activated. If no column
                        ' from 5 upward is visible, intcCount keeps whatever value an earlier pass
                        ' of either handler left.
                        For i = 5 To ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count - 1
                            If ugRoomRateMstr.DisplayLayout.Bands(0).Columns(i).Hidden = False Then
                                intcCount = i
                                Exit For
                            End If
                        Next
                        ' The grid takes focus before the cell is activated, so the activation and
                        ' the queued keys land in the grid that now holds the keyboard.
                        ugRoomRateMstr.Focus()
                        ugRoomRateMstr.Rows(0).Cells(intcCount).Activated = True
                    End If
                End If
                If ugMstrTab.Tabs(1).Selected = True Then
                    If ugChildRateMstr.Rows.Count > 0 Then
                        ' The child-rate search begins at column 3 rather than 5, with the same
                        ' fallback to the previous intcCount.
                        For i = 3 To ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count - 1
                            If ugChildRateMstr.DisplayLayout.Bands(0).Columns(i).Hidden = False Then
                                intcCount = i
                                Exit For
                            End If
                        Next
                        ugChildRateMstr.Focus()
                        ugChildRateMstr.Rows(0).Cells(intcCount).Activated = True
                    End If
                End If
                If ugMstrTab.Tabs(2).Selected = True Then
                    If ugTourLeader.Rows.Count > 0 Then
                        ugTourLeader.Focus()
                        ' The tour-leader grid always uses cell 1, whatever the mode.
                        ugTourLeader.Rows(0).Cells(1).Activated = True
                        System.Windows.Forms.SendKeys.Send("{F2}")
                    End If
                End If
                If ugMstrTab.Tabs(3).Selected = True Then
                    If ugTransferDetails.Rows.Count > 0 Then
                        ugTransferDetails.Focus()
                        ' The cell depends on strSelectedMode: "resort" uses cell 2 and "Tour
                        ' Operator" uses cell 3. Any other value leaves the grid focused with no
                        ' cell activated and no key sent. The same rule applies to the supplement
                        ' and facility grids.
                        If strSelectedMode = "resort" Then
                            ugTransferDetails.Rows(0).Cells(2).Activated = True
                            SendKeys.Send("{F2}")
                        End If
                        If strSelectedMode = "Tour Operator" Then
                            ugTransferDetails.Rows(0).Cells(3).Activated = True
                            SendKeys.Send("{F2}")
                        End If
                    End If
                End If
                If ugMstrTab.Tabs(4).Selected = True Then
                    If ugSuppleDetails.Rows.Count > 0 Then
                        ugSuppleDetails.Focus()
                        If strSelectedMode = "resort" Then
                            ugSuppleDetails.Rows(0).Cells(2).Activated = True
                            SendKeys.Send("{F2}")
                        End If
                        If strSelectedMode = "Tour Operator" Then
                            ugSuppleDetails.Rows(0).Cells(3).Activated = True
                            SendKeys.Send("{F2}")
                        End If
                    End If
                End If
                If ugMstrTab.Tabs(5).Selected = True Then
                    If ugFacilityDetails.Rows.Count > 0 Then
                        ugFacilityDetails.Focus()
                        If strSelectedMode = "resort" Then
                            ugFacilityDetails.Rows(0).Cells(2).Activated = True
                            SendKeys.Send("{F2}")
                        End If
                        If strSelectedMode = "Tour Operator" Then
                            ugFacilityDetails.Rows(0).Cells(3).Activated = True
                            SendKeys.Send("{F2}")
                        End If
                    End If
                End If
                ' Tab 6 is the notes box and tab 7 the cancellation grid, as in SelectedTabChanged.
                If ugMstrTab.Tabs(7).Selected = True Then
                    If ugCancellationGrid.Rows.Count > 0 Then
                        ugCancellationGrid.Focus()
                        ugCancellationGrid.Rows(0).Cells(1).Activated = True
                        ' On this path the cancellation grid receives F4, while the tab-change
                        ' path sends F2 to the same cell.
                        SendKeys.Send("{F4}")
                    End If
                End If
                If ugMstrTab.Tabs(6).Selected = True Then
                    txtNotes.Focus()
                End If
                ' This reset sits inside the flag check, so later GotFocus events do nothing until
                ' another Alt combination sets the flag again.
                intKeyPress = 0
            End If
        Catch ex As Exception
            ' An exception while focusing or activating is written to the event log through objLog
            ' and then shown to the user. The reset above is skipped in that case, so intKeyPress
            ' stays at 1.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every page change, including those caused by the Alt combinations and by Tab in
    ''' txtNotes. For pages 0 to 5 it focuses the grid only when intKeyPress is 0 and otherwise
    ''' leaves that to GotFocus. Pages 6 and 7 are handled whatever the flag is. Unlike GotFocus it
    ''' has no Try block, so an exception here is not logged.
    ''' </summary>
    Private Sub ugMstrTab_SelectedTabChanged(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles ugMstrTab.SelectedTabChanged
        If ugMstrTab.Tabs(0).Selected = True Then
            ugMstrTab.Tabs(0).Selected = True
            If ugRoomRateMstr.Rows.Count > 0 Then
                ' The column search runs even when the flag is 1, so intcCount changes here before
                ' GotFocus searches again.
                For i = 5 To ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count - 1
                    If ugRoomRateMstr.DisplayLayout.Bands(0).Columns(i).Hidden = False Then
                        intcCount = i
                        Exit For
                    End If
                Next
                If intKeyPress = 0 Then
                    ugRoomRateMstr.Focus()
                    ugRoomRateMstr.Rows(0).Cells(intcCount).Activated = True

                    ' Strmode adds keystrokes after the activation: "Next new period" queues two
                    ' F2 presses.
                    If Strmode = "Next new period" Then
                        SendKeys.Send("{F2}")
                        SendKeys.Send("{F2}")
                    End If
                    ' For "edit", focus passes through the tab control and back to the grid, and
                    ' the cell is also selected before two F2 presses are queued.
                    If Strmode = "edit" Then
                        ugMstrTab.Focus()
                        ugRoomRateMstr.Focus()
                        ugRoomRateMstr.Rows(0).Cells(intcCount).Selected = True
                        SendKeys.Send("{F2}")
                        SendKeys.Send("{F2}")

                    End If
                    ' intF2Flag adds one more F2. It is set True just below whenever page 0 has
                    ' rows, whether or not the flag branch ran. So after one pass the extra F2 is
                    ' sent on later passes for as long as the field stays True.
                    If intF2Flag = True Then
                        SendKeys.Send("{F2}")
                    End If
                End If
                intF2Flag = True
            End If

        End If
        If ugMstrTab.Tabs(1).Selected = True Then
            If ugChildRateMstr.Rows.Count > 0 Then
                For i = 3 To ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count - 1
                    If ugChildRateMstr.DisplayLayout.Bands(0).Columns(i).Hidden = False Then
                        intcCount = i
                        Exit For
                    End If
                Next
                ' From column 3 on, the child-rate grid is activated and always given one F2, with
                ' no dependence on Strmode.
                If intKeyPress = 0 Then
                    ugChildRateMstr.Focus()
                    ugChildRateMstr.Rows(0).Cells(intcCount).Activated = True
                    SendKeys.Send("{F2}")
                End If
            End If
        End If
        If ugMstrTab.Tabs(2).Selected = True Then
            If ugTourLeader.Rows.Count > 0 Then
                If intKeyPress = 0 Then
                    ugTourLeader.Focus()
                    ugTourLeader.Rows(0).Cells(1).Activated = True
                    SendKeys.Send("{F2}")
                End If
            End If
        End If
        If ugMstrTab.Tabs(3).Selected = True Then
            If ugTransferDetails.Rows.Count > 0 Then
                If intKeyPress = 0 Then
                    ugTransferDetails.Focus()
                    If strSelectedMode = "resort" Then
                        ugTransferDetails.Rows(0).Cells(2).Activated = True
                        SendKeys.Send("{F2}")
                    End If
                    If strSelectedMode = "Tour Operator" Then
                        ugTransferDetails.Rows(0).Cells(3).Activated = True
                        SendKeys.Send("{F2}")
                    End If
                End If
            End If
        End If
        If ugMstrTab.Tabs(4).Selected = True Then
            If ugSuppleDetails.Rows.Count > 0 Then
                If intKeyPress = 0 Then
                    ugSuppleDetails.Focus()
                    If strSelectedMode = "resort" Then
                        ugSuppleDetails.Rows(0).Cells(2).Activated = True
                        SendKeys.Send("{F2}")
                    End If
                    If strSelectedMode = "Tour Operator" Then
                        ugSuppleDetails.Rows(0).Cells(3).Activated = True
                        SendKeys.Send("{F2}")
                    End If
                End If
            End If
        End If
        If ugMstrTab.Tabs(5).Selected = True Then
            If ugFacilityDetails.Rows.Count > 0 Then
                If intKeyPress = 0 Then
                    ugFacilityDetails.Focus()
                    If strSelectedMode = "resort" Then
                        ugFacilityDetails.Rows(0).Cells(2).Activated = True
                        SendKeys.Send("{F2}")
                    End If
                    If strSelectedMode = "Tour Operator" Then
                        ugFacilityDetails.Rows(0).Cells(3).Activated = True
                        SendKeys.Send("{F2}")
                    End If
                End If
            End If
        End If
        ' The notes page simply takes text focus; no grid or keystroke is involved.
        If ugMstrTab.Tabs(6).Selected = True Then
            txtNotes.Focus()
        End If
        ' This branch is not gated by intKeyPress. After an Alt combination, both this handler
        ' (F2) and GotFocus (F4) act on the cancellation grid.
        If ugMstrTab.Tabs(7).Selected = True Then
            If ugCancellationGrid.Rows.Count > 0 Then
                ugCancellationGrid.Focus()
                ugCancellationGrid.Rows(0).Cells(1).Activated = True
                SendKeys.Send("{F2}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tab in the notes box selects page 7. Its SelectedTabChanged branch then moves focus into the
    ''' cancellation grid at row 0, cell 1.
    ''' </summary>
    Private Sub txtNotes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNotes.KeyDown
        If e.KeyCode = Keys.Tab Then
            ugMstrTab.Tabs(7).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' The grid LostFocus handlers blank status-bar panel 1, clearing the hint that the GotFocus
    ''' handlers below put there.
    ''' </summary>
    Private Sub ugRoomRateMstr_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugRoomRateMstr.LostFocus
        stsBar.Panels(1).Text = " "
    End Sub

    Private Sub ugChildRateMstr_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugChildRateMstr.LostFocus
        stsBar.Panels(1).Text = " "
    End Sub

    Private Sub ugTourLeader_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugTourLeader.LostFocus
        stsBar.Panels(1).Text = " "
    End Sub

    ''' <summary>
    ''' Shows the navigation hint while this grid has focus, and the matching LostFocus blanks it
    ''' again.
    ''' </summary>
    Private Sub ugTransferDetails_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugTransferDetails.GotFocus
        stsBar.Panels(1).Text = "Use Tab for horizontal move-Use Enter for vertical move"
    End Sub

    Private Sub ugTransferDetails_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugTransferDetails.LostFocus
        stsBar.Panels(1).Text = " "
    End Sub

    Private Sub ugSuppleDetails_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugSuppleDetails.GotFocus
        stsBar.Panels(1).Text = "Use Tab for horizontal move-Use Enter for vertical move"
    End Sub

    Private Sub ugSuppleDetails_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugSuppleDetails.LostFocus
        stsBar.Panels(1).Text = " "
    End Sub

    Private Sub ugFacilityDetails_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugFacilityDetails.GotFocus
        stsBar.Panels(1).Text = "Use Tab for horizontal move-Use Enter for vertical move"
    End Sub

    Private Sub ugFacilityDetails_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugFacilityDetails.LostFocus
        stsBar.Panels(1).Text = " "
    End Sub

    ''' <summary>
    ''' Each of seven Alt combinations (H, R, L, T, S, F, E) only sets intKeyPress to 1. e.Handled
    ''' is left unchanged, and the flag is never cleared here; GotFocus clears it.
    ''' </summary>
    Private Sub frmRates_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.H And e.Alt = True Then
            intKeyPress = 1

        End If
        If e.KeyCode = Keys.R And e.Alt = True Then
            intKeyPress = 1
        End If
        If e.KeyCode = Keys.L And e.Alt = True Then
            intKeyPress = 1
        End If
        If e.KeyCode = Keys.T And e.Alt = True Then
            intKeyPress = 1
        End If
        If e.KeyCode = Keys.S And e.Alt = True Then
            intKeyPress = 1
        End If
        If e.KeyCode = Keys.F And e.Alt = True Then
            intKeyPress = 1
        End If
        If e.KeyCode = Keys.E And e.Alt = True Then
            intKeyPress = 1
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The context menu shows only while ugRoomRateMstr has focus. For any other control it is
    ''' hidden by setting Visible to False rather than by cancelling the event.
    ''' </summary>
    Private Sub GridMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridMenu.Opening
        If ugRoomRateMstr.Focused = True Then
            GridMenu.Visible = True
        Else
            GridMenu.Visible = False
        End If
    End Sub
End Class
