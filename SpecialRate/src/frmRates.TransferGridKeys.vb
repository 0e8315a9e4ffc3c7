' Keyboard handling for the transfer-details grid: Enter steps the cursor through a period's rows
' column by column, inserts a new transfer row for the period, or moves on to another tab; Delete
' removes a row unless it is the period's last; Tab, Up and Down move between cells. A row belongs
' to a period by the value in cell 1, and Enter first finds the first and last rows of the active
' period before choosing where to go. Numeric cells with no fractional part are rewritten to two
' decimals through HasZeroFraction before the cursor leaves them. When strSelectedMode is "Tour
' Operator", rows are never inserted or deleted from the keyboard. A separate handler suppresses
' data errors on the facility grid.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports FiesMessageBox
Imports Infragistics.Win.UltraWinGrid

Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form

#Region "FacilityDetails"

    ''' <summary>
    ''' The key branches run one after another in a single call, and later branches read ActiveCell
    ''' after earlier ones may have moved it. Any exception is logged and reported rather than
    ''' leaving the event.
    ''' </summary>
    Private Sub ugTransferDetails_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugTransferDetails.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                CmdClose.Focus()
            End If
            If e.KeyCode = Keys.Enter Then
                Dim cntr As Integer = -1
                Dim blnFirstMatch As Boolean = True
                Dim EndRow As Integer
                Dim StartRow As Integer
                Dim Column As Integer
                Dim flag As Integer
                ' Column stays 0 unless Enter was pressed in column 2, 3 or 7. It keeps the
                ' starting column because ActiveCell moves during the handler, and only Column = 7
                ' allows a row to be added below.
                If ugTransferDetails.ActiveCell.Column.Index = 3 Then
                    Column = 3
                End If
                If ugTransferDetails.ActiveCell.Column.Index = 7 Then
                    Column = 7
                End If
                If ugTransferDetails.ActiveCell.Column.Index = 2 Then
                    Column = 2
                End If
                strPeriod = ugTransferDetails.ActiveRow.Cells(1).Value
                ' Counts the rows whose cell 1 equals the active period and remembers the first
                ' one. Because cntr starts at -1, it ends as the number of matches minus one.
                For i = 0 To ugTransferDetails.Rows.Count - 1
                    If ugTransferDetails.Rows(i).Cells(1).Value = strPeriod Then
                        If blnFirstMatch = True Then
                            StartRow = i
                            blnFirstMatch = False
                        End If
                        cntr = cntr + 1
                    End If
                Next
                ' StartRow ends on the first row of the active period and EndRow on its last,
                ' provided the period's rows are contiguous. Period rows 4, 5 and 6 give StartRow 4,
                ' cntr 2 and EndRow 6.
                EndRow = StartRow + cntr
                ' Enter on the type column (2) only moves to column 3 of the same row in edit
                ' mode, then stops.
                If ugTransferDetails.ActiveRow.Cells(2).IsActiveCell Then
                    Me.ugTransferDetails.ActiveRow.Cells(3).Activated = True
                    SendKeys.Send("{F2}")
                    Exit Sub
                End If
                intrCount = ugTransferDetails.ActiveCell.Row.Index
                ' Column 3 moves down within the period. On the period's last row it wraps to
                ' column 4 of the period's first row, and flag = 1 records that wrap so the column
                ' 4 block below does not act on the cell it just activated.
                If ugTransferDetails.ActiveRow.Cells(3).IsActiveCell Then
                    If intrCount = EndRow Then
                        flag = 1
                        Me.ugTransferDetails.Rows(StartRow).Cells(4).Activated = True
                        SendKeys.Send("{F2}")
                    Else
                        ' A true result means the text has no fractional digits worth keeping, so
                        ' it is rewritten with two decimals: "45" becomes "45.00", while "45.75"
                        ' is left alone.
                        If HasZeroFraction(ugTransferDetails.ActiveCell.Text.ToString) Then
                            ugTransferDetails.ActiveCell.Value = Format(Val(Me.ugTransferDetails.ActiveCell.Text), "###.00")
                        End If
                        ' Leaving edit mode commits the value, and BelowCell moves to the same
                        ' column on the next row. e.Handled stops the grid's own Enter handling
                        ' before edit mode resumes on the new cell.
                        ugTransferDetails.PerformAction(UltraGridAction.ExitEditMode, False, False)
                        ugTransferDetails.PerformAction(UltraGridAction.BelowCell, False, False)
                        e.Handled = True
                        ugTransferDetails.PerformAction(UltraGridAction.EnterEditMode, False, False)
                    End If
                End If
                If flag <> 1 Then
                    ' Column 4 follows the same pattern as column 3, but wraps from the period's
                    ' last row to column 7 of its first row.
                    If ugTransferDetails.ActiveRow.Cells(4).IsActiveCell Then
                        If intrCount = EndRow Then
                            flag = 1
                            Me.ugTransferDetails.Rows(StartRow).Cells(7).Activated = True
                            SendKeys.Send("{F2}")
                            Exit Sub
                        Else
                            If HasZeroFraction(ugTransferDetails.ActiveCell.Text.ToString) Then
                                ugTransferDetails.ActiveCell.Value = Format(Val(Me.ugTransferDetails.ActiveCell.Text), "###.00")
                            End If
                            ugTransferDetails.PerformAction(UltraGridAction.ExitEditMode, False, False)
                            ugTransferDetails.PerformAction(UltraGridAction.BelowCell, False, False)
                            e.Handled = True
                            ugTransferDetails.PerformAction(UltraGridAction.EnterEditMode, False, False)
                        End If
                    End If
                End If
                ' Column 7 is the last stop on a row. The period and the values in cells 5 and 6
                ' are saved into form-level fields here.
                If ugTransferDetails.ActiveRow.Cells(7).IsActiveCell Then
                    strPeriod = ugTransferDetails.ActiveRow.Cells(1).Value
                    strStartDat = CStr(ugTransferDetails.ActiveRow.Cells(5).Value)
                    strEndDat = CStr(ugTransferDetails.ActiveRow.Cells(6).Value)
                    ' An empty type on any row but the last blocks moving on. An empty type on the
                    ' last row is treated as an abandoned row: it is dropped unless it is the only
                    ' row, and tab 4 is selected. The ElseIf repeats the outer test, so it is
                    ' reached only on the last row.
                    If ugTransferDetails.ActiveRow.Cells(2).Value = Nothing Then
                        If ugTransferDetails.ActiveRow.Index <> ugTransferDetails.Rows.Count - 1 Then
                            FiesMsgBox.Show("Please Enter Transfer Type", GStrMsgBoxCaption, FiesMsgBox.CYButtons.Ok, FiesMsgBox.CYIcon.Critical)
                            Me.ugTransferDetails.ActiveRow.Cells(2).Activated = True
                            SendKeys.Send("{F2}")
                        ElseIf ugTransferDetails.ActiveRow.Cells(2).Value = Nothing Then
                            If ugTransferDetails.Rows.Count > 1 Then
                                ugTransferDetails.Rows(ugTransferDetails.Rows.Count - 1).Delete(False)
                            End If
                            ugMstrTab.Tabs(4).Selected = True
                            Exit Sub
                        End If
                    ElseIf strSelectedMode = "Tour Operator" And ugTransferDetails.ActiveRow.Index = ugTransferDetails.Rows.Count - 1 Then
                        If flag = 1 Then
                        ElseIf ugTransferDetails.ActiveRow.Cells(7).IsActiveCell Then
                            If ugSuppleDetails.Rows.Count > 0 Then
                                ugMstrTab.Tabs(4).Selected = True
                                Exit Sub
                            ElseIf ugFacilityDetails.Rows.Count > 0 Then
                                ugMstrTab.Tabs(5).Selected = True
                                Exit Sub
                            Else
                                ugMstrTab.Tabs(6).Selected = True
                            End If
                        End If
                    Else
                        ' This covers a typed row in every other case. The current cell is
                        ' normalised first, and then the next row decides the move.
                        intrCount = ugTransferDetails.ActiveCell.Row.Index
                        intcCount = ugTransferDetails.ActiveCell.Column.Index
                        If HasZeroFraction(Me.ugTransferDetails.Rows(intrCount).Cells(intcCount).Text.ToString) Then
                            Me.ugTransferDetails.Rows(intrCount).Cells(intcCount).Value = Format(Val(Me.ugTransferDetails.Rows(intrCount).Cells(intcCount).Text), "###.00")
                        End If
                        If intrCount <> Me.ugTransferDetails.Rows.Count - 1 Then
                            ' If the next row is in the same period, Enter moves down exactly as
                            ' it does in columns 3 and 4.
                            If strPeriod = Me.ugTransferDetails.Rows(intrCount + 1).Cells(1).Value Then
                                If flag <> 1 Then
                                    If HasZeroFraction(ugTransferDetails.ActiveCell.Text.ToString) Then
                                        ugTransferDetails.ActiveCell.Value = Format(Val(Me.ugTransferDetails.ActiveCell.Text), "###.00")
                                    End If
                                    ugTransferDetails.PerformAction(UltraGridAction.ExitEditMode, False, False)
                                    ugTransferDetails.PerformAction(UltraGridAction.BelowCell, False, False)
                                    e.Handled = True
                                    ugTransferDetails.PerformAction(UltraGridAction.EnterEditMode, False, False)
                                End If
                            ElseIf strSelectedMode <> "Tour Operator" And Column = 7 Then
                                ugTransferDetails.DisplayLayout.Bands(0).AddNew()
                                TypeRowCount = ugTransferDetails.Rows.Count
                                ugTransferDetails.Rows(intrCount + 1).Cells(2).Activated = True
                                ' F4 is sent to the type cell just activated on the inserted row.
                                SendKeys.Send("{F4}")
                                For i = TypeRowCount - 1 To intrCount + 1 Step -1
                                    ugTransferDetails.Rows(i).Cells(1).Value = ugTransferDetails.Rows(i - 1).Cells(1).Value
                                    ugTransferDetails.Rows(i).Cells(2).Value = ugTransferDetails.Rows(i - 1).Cells(2).Value
                                    ugTransferDetails.Rows(i).Cells(3).Value = ugTransferDetails.Rows(i - 1).Cells(3).Value
                                    ugTransferDetails.Rows(i).Cells(4).Value = ugTransferDetails.Rows(i - 1).Cells(4).Value
                                    ugTransferDetails.Rows(i).Cells(5).Value = ugTransferDetails.Rows(i - 1).Cells(5).Value
                                    ugTransferDetails.Rows(i).Cells(6).Value = ugTransferDetails.Rows(i - 1).Cells(6).Value
                                    ugTransferDetails.Rows(i).Cells(7).Value = ugTransferDetails.Rows(i - 1).Cells(7).Value
                                    If i = intrCount + 1 Then
                                        ugTransferDetails.Rows(intrCount + 1).Cells(2).Value = Nothing
                                        ugTransferDetails.Rows(intrCount + 1).Cells(3).Value = Nothing
                                        ugTransferDetails.Rows(intrCount + 1).Cells(4).Value = Nothing
                                        ugTransferDetails.Rows(intrCount + 1).Cells(7).Value = Nothing
                                    End If
                                Next
                            End If
                        ElseIf Column = 7 And strSelectedMode <> "Tour Operator" Then
                            ugTransferDetails.DisplayLayout.Bands(0).AddNew()
                            ugTransferDetails.Rows(intrCount + 1).Cells(2).Activated = True
                            SendKeys.Send("{F4}")
                            ugTransferDetails.Rows(intrCount + 1).Cells(1).Value = ugTransferDetails.Rows(intrCount).Cells(1).Value
                            ugTransferDetails.Rows(intrCount + 1).Cells(5).Value = ugTransferDetails.Rows(intrCount).Cells(5).Value
                            ugTransferDetails.Rows(intrCount + 1).Cells(6).Value = ugTransferDetails.Rows(intrCount).Cells(6).Value

                        ElseIf strSelectedMode <> "Tour Operator" Then
                            If ugTransferDetails.ActiveRow.Cells(7).IsActiveCell Then
                                ugMstrTab.Tabs(4).Selected = True
                                Exit Sub
                            End If
                        End If
                    End If
                Else
                    ' Enter in any column other than 7 ends here. Outside "Tour Operator" mode, F2
                    ' is sent to the grid twice.
                    If strSelectedMode <> "Tour Operator" Then
                        SendKeys.Send("{F2}")
                        SendKeys.Send("{F2}")
                    End If
                End If
            End If
            ' Delete works only outside "Tour Operator" mode and when there is more than one row.
            ' It counts the rows of the active row's period, so every period keeps at least one
            ' row.
            If ugTransferDetails.Rows.Count > 1 And strSelectedMode <> "Tour Operator" Then
                If e.KeyCode = Keys.Delete Then
                    Dim intRowCount As Integer = 0
                    For i = 0 To ugTransferDetails.Rows.Count - 1
                        If ugTransferDetails.Rows(i).Cells(1).Value = ugTransferDetails.ActiveRow.Cells(1).Value Then
                            intRowCount = intRowCount + 1
                        End If
                    Next
                    If intRowCount > 1 Then
                        If FiesMsgBox.Show("Are you sure you want to delete?", GStrMsgBoxCaption, FiesMsgBox.CYButtons.YesNo, FiesMsgBox.CYIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            ugTransferDetails.ActiveRow.Delete(False)
                            If ugTransferDetails.Rows.Count > 0 Then
                                ' After a deletion the cursor goes to column 4 of the grid's last
                                ' row, not to the row next to the one deleted.
                                Me.ugTransferDetails.Rows(ugTransferDetails.Rows.Count() - 1).Cells(4).Activated = True
                                SendKeys.Send("{F2}")
                            Else
                                cmdOk.Focus()
                            End If
                        End If
                    Else
                        FiesMsgBox.Show("You cannot delete the whole period details", GStrMsgBoxCaption, FiesMsgBox.CYButtons.Ok, FiesMsgBox.CYIcon.Critical)
                    End If
                End If
            End If
            If e.KeyCode = Keys.Tab Then
                ' Tab normalises every column from 3 up except 5 and 6, the columns whose values
                ' are saved as strStartDat and strEndDat.
                If ugTransferDetails.ActiveCell.Column.Index >= 3 AndAlso ugTransferDetails.ActiveCell.Column.Index <> 5 AndAlso ugTransferDetails.ActiveCell.Column.Index <> 6 Then
                    intrCount = ugTransferDetails.ActiveCell.Row.Index
                    intcCount = ugTransferDetails.ActiveCell.Column.Index
                    If HasZeroFraction(Me.ugTransferDetails.Rows(intrCount).Cells(intcCount).Text.ToString) Then
                        Me.ugTransferDetails.Rows(intrCount).Cells(intcCount).Value = Format(Val(Me.ugTransferDetails.Rows(intrCount).Cells(intcCount).Text), "###.00")
                    End If
                End If
                ' On a forward Tab from column 7 that is not on the last row, other modes send one
                ' more Tab, while "Tour Operator" mode jumps straight to the type cell of the next
                ' row. Shift+Tab gets no special handling here.
                If Not e.Shift Then
                    If ugTransferDetails.ActiveCell.Column.Index = 7 Then
                        intrCount = Me.ugTransferDetails.Rows.Count
                        If ugTransferDetails.ActiveRow.Index <> intrCount - 1 Then
                            If strSelectedMode <> "Tour Operator" Then
                                SendKeys.Send("{Tab}")
                            Else
                                Me.ugTransferDetails.Rows(ugTransferDetails.ActiveRow.Index + 1).Cells(2).Activated = True
                            End If
                        Else
                            If ugTransferDetails.ActiveRow.Cells(2).Value = Nothing And ugTransferDetails.Rows.Count > 1 Then
                                ' On the last row, Tab from column 7 drops the row if its type is
                                ' empty and it is not the only row, then moves to tab 4.
                                Me.ugTransferDetails.Rows(ugTransferDetails.Rows.Count - 1).Delete(False)
                            End If
                            ugMstrTab.Tabs(4).Selected = True
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Up and Down in columns 3 and beyond keep the grid in edit mode while moving up or
            ' down. They normalise the cell being left, except in columns 5 and 6, and e.Handled
            ' stops the grid from acting on the arrow a second time.
            If e.KeyCode <> Keys.Delete Then
                If ugTransferDetails.ActiveCell.Column.Index >= 3 Then
                    Select Case e.KeyValue
                        Case Keys.Down
                            If ugTransferDetails.ActiveCell.Column.Index <> 5 AndAlso ugTransferDetails.ActiveCell.Column.Index <> 6 AndAlso HasZeroFraction(ugTransferDetails.ActiveCell.Text.ToString) Then
                                ugTransferDetails.ActiveCell.Value = Format(Val(Me.ugTransferDetails.ActiveCell.Text), "###.00")
                            End If
                            ugTransferDetails.PerformAction(UltraGridAction.ExitEditMode, False, False)
                            ugTransferDetails.PerformAction(UltraGridAction.BelowCell, False, False)
                            e.Handled = True
                            ugTransferDetails.PerformAction(UltraGridAction.EnterEditMode, False, False)
                        Case Keys.Up
                            If ugTransferDetails.ActiveCell.Column.Index <> 5 AndAlso ugTransferDetails.ActiveCell.Column.Index <> 6 AndAlso HasZeroFraction(ugTransferDetails.ActiveCell.Text.ToString) Then
                                ugTransferDetails.ActiveCell.Value = Format(Val(Me.ugTransferDetails.ActiveCell.Text), "###.00")
                            End If
                            ugTransferDetails.PerformAction(UltraGridAction.ExitEditMode, False, False)
                            ugTransferDetails.PerformAction(UltraGridAction.AboveCell, False, False)
                            e.Handled = True
                            ugTransferDetails.PerformAction(UltraGridAction.EnterEditMode, False, False)
                    End Select
                End If
            End If
        Catch ex As Exception
            ' The exception is logged along with the company, user and interface ids, then shown
            ' to the user through the same logging object.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    ''' <summary>
    ''' For data errors on the facility grid, Cancel suppresses the grid's default error handling.
    ''' Other error types pass through untouched.
    ''' </summary>
    Private Sub ugFacilityDetails_Error(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ErrorEventArgs) Handles ugFacilityDetails.Error
        If e.ErrorType = Infragistics.Win.UltraWinGrid.ErrorType.Data Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Text with no dot is true if it is not blank: "12" gives True, while "" and "  " give False.
    ''' Otherwise Val reads the digits after the last dot: "12.00" and "12." give 0, so True;
    ''' "12.50" gives 50, so False.
    ''' </summary>
    Private Function HasZeroFraction(ByVal strText As String) As Boolean
        Dim intDot As Integer = strText.LastIndexOf(".")
        If intDot < 0 Then
            Return strText.Trim <> ""
        End If
        Return Val(strText.Substring(intDot + 1)) = 0
    End Function
#End Region

End Class
