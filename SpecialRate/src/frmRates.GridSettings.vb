' Sets which cells of the rate form's seven Infragistics grids can be edited and how those grids
' respond to clicks. gridSettingsForToOp opens chosen columns for editing, but keeps some locked
' when strSelectedMode is "Tour Operator". In that mode it also locks each cancellation-grid cell
' whose background is PeachPuff. gridSettings locks every column of all seven grids when
' intChkedFlag is 1, then sets click-to-edit behaviour and turns off sort indicators whatever the
' flag's value. Both methods work only on Bands(0), reuse intcCount as a scratch counter, and pass
' any exception to objLog for logging and a message box instead of rethrowing it.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid
Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form

    'Defining variables


    Private Sub gridSettingsForToOp()

        ' Columns are opened by position, so what each index covers depends on the column order of
        ' each grid's layout. Columns before a loop's start index keep whatever activation they
        ' already had.
        Try

            ' intcCount is overwritten here and again before the child grid loop. With 12 columns
            ' the loop below opens columns 5 to 11 and leaves 0 to 4 untouched. With 5 or fewer
            ' columns the loop body never runs.
            intcCount = ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count

            For i = 5 To intcCount - 1
                ugRoomRateMstr.DisplayLayout.Bands(0).Columns(i).CellActivation = Activation.AllowEdit
            Next i

            intcCount = ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count

            ' The child rate grid opens from column 3 onward, so its columns 0 to 2 keep their
            ' existing activation.
            For i = 3 To intcCount - 1
                ugChildRateMstr.DisplayLayout.Bands(0).Columns(i).CellActivation = Activation.AllowEdit
            Next i

            ' Each row-count check skips a grid that has no rows, which leaves that grid's column
            ' activation as it was.
            If ugTourLeader.Rows.Count > 0 Then
                ugTourLeader.DisplayLayout.Bands(0).Columns(1).CellActivation = Activation.AllowEdit
            End If

            If ugTransferDetails.Rows.Count > 0 Then
                ugTransferDetails.DisplayLayout.Bands(0).Columns(2).CellActivation = Activation.AllowEdit
                ugTransferDetails.DisplayLayout.Bands(0).Columns(3).CellActivation = Activation.AllowEdit
                ugTransferDetails.DisplayLayout.Bands(0).Columns(4).CellActivation = Activation.AllowEdit
                ugTransferDetails.DisplayLayout.Bands(0).Columns(7).CellActivation = Activation.AllowEdit

                ' Column 2 was just set to AllowEdit, so in Tour Operator mode this line reverses
                ' it. The net result is that only columns 3, 4 and 7 are editable in that mode.
                If strSelectedMode = "Tour Operator" Then
                    ugTransferDetails.DisplayLayout.Bands(0).Columns(2).CellActivation = Activation.NoEdit
                End If

            End If

            If ugFacilityDetails.Rows.Count > 0 Then
                ugFacilityDetails.DisplayLayout.Bands(0).Columns(2).CellActivation = Activation.AllowEdit
                ugFacilityDetails.DisplayLayout.Bands(0).Columns(3).CellActivation = Activation.AllowEdit

                ' This follows the transfer grid's pattern: in Tour Operator mode, column 3 is the
                ' only column this block leaves editable.
                If strSelectedMode = "Tour Operator" Then
                    ugFacilityDetails.DisplayLayout.Bands(0).Columns(2).CellActivation = Activation.NoEdit
                End If

            End If

            If ugSuppleDetails.Rows.Count > 0 Then
                ugSuppleDetails.DisplayLayout.Bands(0).Columns(2).CellActivation = Activation.AllowEdit
                ugSuppleDetails.DisplayLayout.Bands(0).Columns(3).CellActivation = Activation.AllowEdit
                ' Likewise, Tour Operator mode leaves column 3 as the only column of
                ' ugSuppleDetails opened here.
                If strSelectedMode = "Tour Operator" Then
                    ugSuppleDetails.DisplayLayout.Bands(0).Columns(2).CellActivation = Activation.NoEdit
                End If

            End If

            If ugCancellationGrid.Rows.Count > 0 Then
                If strSelectedMode = "Tour Operator" Then
                    ' Columns 3 to 10 are fixed, so this loop expects each row to have at least 11
                    ' cells. The column is opened first, and the cell-level setting then decides.
                    ' For example, a PeachPuff cell in column 4 becomes read-only, while a
                    ' differently coloured cell in column 5 of the same row stays editable.
                    For i = 0 To ugCancellationGrid.Rows.Count - 1
                        For j = 3 To 10
                            ugCancellationGrid.Rows(i).Cells(j).Column.CellActivation = Activation.AllowEdit
                            If ugCancellationGrid.Rows(i).Cells(j).Appearance.BackColor = System.Drawing.Color.PeachPuff Then
                                ' Activation is set on each cell, so every cell in columns 3 to
                                ' 10 follows its own colour.
                                ugCancellationGrid.Rows(i).Cells(j).Activation = Activation.NoEdit
                            Else
                                ugCancellationGrid.Rows(i).Cells(j).Activation = Activation.AllowEdit
                            End If
                        Next
                    Next i
                Else
                    ' Outside Tour Operator mode, every column is opened at column level, and cell
                    ' colour is not checked.
                    For i = 0 To ugCancellationGrid.DisplayLayout.Bands(0).Columns.Count - 1
                        ugCancellationGrid.DisplayLayout.Bands(0).Columns(i).CellActivation = Activation.AllowEdit
                    Next i
                End If

            End If

        Catch ex As Exception
            ' The error is logged with the current Err object, shown to the user and then
            ' swallowed. Grids handled before the failure keep their new settings, and the caller
            ' carries on.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try

    End Sub

    ''' <summary>
    ''' Locks every grid when intChkedFlag is 1, then applies the click and sort settings whatever
    ''' the flag's value.
    ''' </summary>
    Private Sub gridSettings()

        Try

            ' Any other flag value leaves the current column activation untouched, including
            ' columns that gridSettingsForToOp has opened.
            If intChkedFlag = 1 Then

                intcCount = ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count
                For i = 0 To intcCount - 1
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns(i).CellActivation = Activation.NoEdit
                Next i
                intcCount = ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count

                For i = 0 To intcCount - 1
                    ugChildRateMstr.DisplayLayout.Bands(0).Columns(i).CellActivation = Activation.NoEdit
                Next i
                intcCount = ugTourLeader.DisplayLayout.Bands(0).Columns.Count
                For i = 0 To intcCount - 1
                    ugTourLeader.DisplayLayout.Bands(0).Columns(i).CellActivation = Activation.NoEdit
                Next i

                intcCount = ugFacilityDetails.DisplayLayout.Bands(0).Columns.Count
                For i = 0 To intcCount - 1
                    ugFacilityDetails.DisplayLayout.Bands(0).Columns(i).CellActivation = Activation.NoEdit
                Next i

                intcCount = ugSuppleDetails.DisplayLayout.Bands(0).Columns.Count
                For i = 0 To intcCount - 1
                    ugSuppleDetails.DisplayLayout.Bands(0).Columns(i).CellActivation = Activation.NoEdit
                Next i

                intcCount = ugTransferDetails.DisplayLayout.Bands(0).Columns.Count
                For i = 0 To intcCount - 1
                    ugTransferDetails.DisplayLayout.Bands(0).Columns(i).CellActivation = Activation.NoEdit
                Next i

                For i = 0 To ugCancellationGrid.DisplayLayout.Bands(0).Columns.Count - 1
                    ugCancellationGrid.DisplayLayout.Bands(0).Columns(i).CellActivation = Activation.NoEdit
                Next i

            End If
            ' Setting CellClickAction on the layout's Override applies it to every column that
            ' does not set its own value. A click then enters edit mode and selects the text, but
            ' a column set to NoEdit still cannot be changed.
            ugRoomRateMstr.DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText
            ugChildRateMstr.DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText
            ugTourLeader.DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText
            ugSuppleDetails.DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText
            ugTransferDetails.DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText
            ugFacilityDetails.DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText
            ugCancellationGrid.DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText

            ' Sort indicators are disabled column by column in six grids; ugCancellationGrid is
            ' not covered by these loops.
            For i = 0 To ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count - 1

                ugRoomRateMstr.DisplayLayout.Bands(0).Columns(i).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            Next

            For i = 0 To ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count - 1

                ugChildRateMstr.DisplayLayout.Bands(0).Columns(i).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            Next

            For i = 0 To ugTourLeader.DisplayLayout.Bands(0).Columns.Count - 1

                ugTourLeader.DisplayLayout.Bands(0).Columns(i).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            Next

            For i = 0 To ugTransferDetails.DisplayLayout.Bands(0).Columns.Count - 1

                ugTransferDetails.DisplayLayout.Bands(0).Columns(i).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            Next

            For i = 0 To ugFacilityDetails.DisplayLayout.Bands(0).Columns.Count - 1

                ugFacilityDetails.DisplayLayout.Bands(0).Columns(i).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            Next

            For i = 0 To ugSuppleDetails.DisplayLayout.Bands(0).Columns.Count - 1

                ugSuppleDetails.DisplayLayout.Bands(0).Columns(i).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            Next
        Catch ex As Exception
            ' Same handling as in gridSettingsForToOp: a failure partway through leaves the
            ' remaining grids with their earlier settings.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try

    End Sub

End Class
