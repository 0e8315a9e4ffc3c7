' Adds rate rows to the parent rate form's room-rate and child-rate grids for the room categories,
' room types and meal plans ticked in this popup, limited to the rate period of the room grid's
' active row. fnInsertAccomodation first unhides the checked meal-plan columns and whitens their
' cells in that period. Then, for each grid, it finds the block of rows that belong to the period,
' opens empty rows directly below the block by shifting later rows down, and fills them for
' combinations the period lacks. It works through form-level fields shared across the partial
' class, such as intChkedFlag, intStartIndex, intEndIndex and strIndex, and it needs the room grid
' to have an active row.
Imports ArrayList = System.Collections.ArrayList
Imports System.Object
Partial Friend Class frmRateSheetPopup
	Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Acts only when intAccoFlag is 2 and otherwise leaves both grids untouched. Any exception is
    ''' caught, logged and shown rather than propagated, including one raised when the room grid has
    ''' no active row. A failure part way through therefore leaves in place whatever rows were
    ''' already shifted or filled.
    ''' </summary>
    Private Sub fnInsertAccomodation()
        Dim intIndex As Integer
        Dim strActivePeriod As String

        Try
            'Accomodation
            If intAccoFlag = 2 Then
                ' The period in cell 2 of the room grid's active row is the key for every later
                ' match. Child-grid rows carry the same period in cell 1.
                strActivePeriod = CStr(objfrmRates.ugRoomRateMstr.ActiveRow.Cells(2).Value)
                ' Meal plans are matched to grid columns by caption, comparing each list item's
                ' SubItems(1) text with the header of each candidate column. Candidates are
                ' room-grid columns from 5 and child-grid columns from 3, with one candidate per
                ' meal plan in the list.
                For i = 0 To lvwMealPlans.Items.Count - 1
                    'RoomRate Grid
                    For intCnt = 5 To 5 + lvwMealPlans.Items.Count - 1
                        mealplan = lvwMealPlans.Items(i).SubItems(1).Text
                        ' This branch and the Else branch end the same way for a checked plan
                        ' whose caption matches: the column is unhidden and its cells in
                        ' active-period rows turn white. Unchecked plans and non-matching columns
                        ' are left as they are, so nothing is hidden here.
                        If mealplan = objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(intCnt).Header.Caption And objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(0).Hidden = True Then
                            If lvwMealPlans.Items(i).Checked = True Then
                                objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(intCnt).Hidden = False
                                For j = 0 To objfrmRates.ugRoomRateMstr.Rows.Count - 1
                                    If objfrmRates.ugRoomRateMstr.Rows(j).Cells(2).Value = strActivePeriod Then
                                        objfrmRates.ugRoomRateMstr.Rows(j).Cells(intCnt).Appearance.BackColor = System.Drawing.Color.White
                                    End If
                                Next
                            End If
                        Else
                            If lvwMealPlans.Items(i).Checked = True Then
                                If mealplan = objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(intCnt).Header.Caption Then
                                    If lvwMealPlans.Items(i).Checked = True Then
                                        objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(intCnt).Hidden = False
                                        For j = 0 To objfrmRates.ugRoomRateMstr.Rows.Count - 1
                                            If objfrmRates.ugRoomRateMstr.Rows(j).Cells(2).Value = strActivePeriod Then
                                                objfrmRates.ugRoomRateMstr.Rows(j).Cells(intCnt).Appearance.BackColor = System.Drawing.Color.White
                                            End If
                                        Next
                                    End If
                                End If
                            End If
                        End If
                    Next

                    'Childrate Grid
                    For intCnt = 3 To 3 + lvwMealPlans.Items.Count - 1
                        mealplan = lvwMealPlans.Items(i).SubItems(1).Text
                        ' Same caption match on the child grid, with the period read from cell 1
                        ' instead of cell 2.
                        If mealplan = objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(intCnt).Header.Caption And objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(0).Hidden = True Then
                            If lvwMealPlans.Items(i).Checked = True Then
                                objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(intCnt).Hidden = False
                                For j = 0 To objfrmRates.ugChildRateMstr.Rows.Count - 1
                                    If objfrmRates.ugChildRateMstr.Rows(j).Cells(1).Value = strActivePeriod Then
                                        objfrmRates.ugChildRateMstr.Rows(j).Cells(intCnt).Appearance.BackColor = System.Drawing.Color.White
                                    End If
                                Next
                            End If
                        Else
                            If lvwMealPlans.Items(i).Checked = True Then
                                If mealplan = objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(intCnt).Header.Caption Then
                                    objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(intCnt).Hidden = False
                                    For j = 0 To objfrmRates.ugChildRateMstr.Rows.Count - 1
                                        If objfrmRates.ugChildRateMstr.Rows(j).Cells(1).Value = strActivePeriod Then
                                            objfrmRates.ugChildRateMstr.Rows(j).Cells(intCnt).Appearance.BackColor = System.Drawing.Color.White
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    Next
                Next


                ' Despite its name, intOldRowCount holds the room grid's column count. The last
                ' two columns of the active row hold the start and end dates that are copied into
                ' every inserted row.
                intOldRowCount = objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count
                strActivePeriod = CStr(objfrmRates.ugRoomRateMstr.ActiveRow.Cells(2).Value)
                strStartDat = CStr(objfrmRates.ugRoomRateMstr.ActiveRow.Cells(intOldRowCount - 2).Value)
                strEndDate = CStr(objfrmRates.ugRoomRateMstr.ActiveRow.Cells(intOldRowCount - 1).Value)

                ' Finds the first and last row index of the active period, and later steps treat
                ' the rows between them as one block. For example, period rows at 3, 4 and 5 give
                ' intStartIndex 3 and intEndIndex 5.
                blnFirstTime = True
                intEndIndex = 0
                For i = 0 To objfrmRates.ugRoomRateMstr.Rows.Count - 1
                    strCheckPeriod = CStr(objfrmRates.ugRoomRateMstr.Rows(i).Cells(2).Value)
                    If strActivePeriod = strCheckPeriod Then
                        If blnFirstTime Then
                            intStartIndex = objfrmRates.ugRoomRateMstr.Rows(i).Index
                        End If
                        If blnFirstTime = False Then
                            intEndIndex = objfrmRates.ugRoomRateMstr.Rows(i).Index
                        End If
                        blnFirstTime = False
                    End If
                Next
                ' intEndIndex stays 0 when only one row has the period, so the block is then that
                ' single row.
                If intEndIndex = 0 Then
                    intEndIndex = intStartIndex
                End If

                ' First pass: each checked category and checked room type pair that has no row in
                ' the active period gets one empty slot opened below the period block.
                For rcount = 0 To lvwRoomCategory.Items.Count - 1
                    If lvwRoomCategory.Items(rcount).Checked Then
                        For roomTypeIndex = 0 To lvwRoomType.Items.Count - 1
                            If lvwRoomType.Items(roomTypeIndex).Checked = True Then
                                For i = 0 To objfrmRates.ugRoomRateMstr.Rows.Count - 1
                                    ' A row with the same category text (cell 3), room type text
                                    ' (cell 4) and period marks the pair as present and jumps to
                                    ' sk. Otherwise each other row of the period resets the flag
                                    ' to 0.
                                    If ((objfrmRates.ugRoomRateMstr.Rows(i).Cells(3).Value = lvwRoomCategory.Items(rcount).Text) And (objfrmRates.ugRoomRateMstr.Rows(i).Cells(4).Value = lvwRoomType.Items(roomTypeIndex).Text)) And (strActivePeriod = objfrmRates.ugRoomRateMstr.Rows(i).Cells(2).Value) Then
                                        intChkedFlag = 1
                                        GoTo sk
                                    Else
                                        If strActivePeriod = objfrmRates.ugRoomRateMstr.Rows(i).Cells(2).Value Then
                                            intChkedFlag = 0
                                        End If
                                    End If
                                Next
sk:
                                ' intColumnCount is also used by the second pass below to locate
                                ' the two date columns.
                                intColumnCount = objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count
                                If intChkedFlag = 0 Then
                                    ' AddNew appends a row at the end, and the loop below moves
                                    ' every row after the period block down by one.
                                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).AddNew()
                                    intCnt = objfrmRates.ugRoomRateMstr.Rows.Count
                                    ' Trace: with 10 rows after AddNew and intEndIndex 5, j runs
                                    ' from 10 to 8, copying rows 8, 7 and 6 into 9, 8 and 7 and
                                    ' clearing row 6's values. This frees row intEndIndex + 1.
                                    ' intEndIndex is not advanced, so a second insertion pushes
                                    ' that empty row to intEndIndex + 2 and frees intEndIndex + 1
                                    ' again. k insertions leave k empty rows starting at
                                    ' intEndIndex + 1. When the block ends at the last row, the
                                    ' loop does not run and the appended row itself is the slot.
                                    For j = intCnt To intEndIndex + 3 Step -1
                                        For k = 0 To intColumnCount - 1
                                            objfrmRates.ugRoomRateMstr.Rows(j - 1).Cells(k).Value = objfrmRates.ugRoomRateMstr.Rows(j - 2).Cells(k).Value
                                            objfrmRates.ugRoomRateMstr.Rows(j - 1).Cells(k).Appearance.BackColor = objfrmRates.ugRoomRateMstr.Rows(j - 2).Cells(k).Appearance.BackColor
                                            objfrmRates.ugRoomRateMstr.Rows(j - 2).Cells(k).Value = Nothing
                                        Next
                                    Next
                                End If
                            End If
                        Next
                    End If
                Next
                ' Second pass: repeats the same presence test in the same order, so it selects the
                ' pairs that got a slot in the first pass. It fills the slots in order from
                ' intEndIndex + 1, and strIndex is a string counter converted with CInt at each
                ' use.
                strIndex = CType((intEndIndex + 1), String)
                For rcount = 0 To lvwRoomCategory.Items.Count - 1
                    If lvwRoomCategory.Items(rcount).Checked Then
                        For roomTypeIndex = 0 To lvwRoomType.Items.Count - 1
                            If lvwRoomType.Items(roomTypeIndex).Checked = True Then
                                For i = 0 To objfrmRates.ugRoomRateMstr.Rows.Count - 1
                                    If ((objfrmRates.ugRoomRateMstr.Rows(i).Cells(3).Value = lvwRoomCategory.Items(rcount).Text) And (objfrmRates.ugRoomRateMstr.Rows(i).Cells(4).Value = lvwRoomType.Items(roomTypeIndex).Text)) And (strActivePeriod = objfrmRates.ugRoomRateMstr.Rows(i).Cells(2).Value) Then
                                        intChkedFlag = 1
                                        GoTo sk1
                                    Else
                                        If strActivePeriod = objfrmRates.ugRoomRateMstr.Rows(i).Cells(2).Value Then
                                            intChkedFlag = 0
                                        End If
                                    End If
                                Next
sk1:                            If intChkedFlag = 0 Then
                                    ' Cells 0 and 1 take SubItems(2) of the category and room type
                                    ' items, cells 3 and 4 take their display text, and cell 2
                                    ' takes the active period.
                                    objfrmRates.ugRoomRateMstr.Rows(CInt(strIndex)).Cells(0).Value = lvwRoomCategory.Items(rcount).SubItems(2).Text
                                    objfrmRates.ugRoomRateMstr.Rows(CInt(strIndex)).Cells(1).Value = lvwRoomType.Items(roomTypeIndex).SubItems(2).Text
                                    objfrmRates.ugRoomRateMstr.Rows(CInt(strIndex)).Cells(2).Value = strActivePeriod
                                    objfrmRates.ugRoomRateMstr.Rows(CInt(strIndex)).Cells(3).Value = lvwRoomCategory.Items(rcount).Text
                                    objfrmRates.ugRoomRateMstr.Rows(CInt(strIndex)).Cells(4).Value = lvwRoomType.Items(roomTypeIndex).Text

                                    ' The new row inherits the active row's start and end dates in
                                    ' the last two columns.
                                    objfrmRates.ugRoomRateMstr.Rows(CInt(strIndex)).Cells(intColumnCount - 2).Value = strStartDat
                                    objfrmRates.ugRoomRateMstr.Rows(CInt(strIndex)).Cells(intColumnCount - 1).Value = strEndDate
                                    strIndex = CType(CDbl(strIndex) + 1, String)
                                End If
                            End If
                        Next
                    End If
                Next

                ' Copies the back colours of the period's first row, from column 4 to the
                ' second-to-last column, onto each following row. It stops at the first row of
                ' another period, so inserted rows match the rest of the block.
                For i = intStartIndex + 1 To objfrmRates.ugRoomRateMstr.Rows.Count - 1
                    If objfrmRates.ugRoomRateMstr.Rows(i).Cells(2).Value = strActivePeriod Then
                        For j = 4 To objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count - 2
                            objfrmRates.ugRoomRateMstr.Rows(i).Cells(j).Appearance.BackColor = objfrmRates.ugRoomRateMstr.Rows(intStartIndex).Cells(j).Appearance.BackColor
                        Next
                    Else
                        Exit For
                    End If
                Next

                'Child Rates
                j = 0
                blnFirstTime = True
                intEndIndex = 0
                ' The start and end are found again from the child grid's own rows; the last
                ' matching row sets intEndIndex. intIndex separately keeps the first child row of
                ' the period as the colour source.
                For i = 0 To objfrmRates.ugChildRateMstr.Rows.Count - 1
                    strCheckPeriod = CStr(objfrmRates.ugChildRateMstr.Rows(i).Cells(1).Value)
                    If strActivePeriod = strCheckPeriod Then
                        If blnFirstTime Then
                            intStartIndex = objfrmRates.ugChildRateMstr.Rows(i).Index
                        End If
                        If j = 0 Then
                            intIndex = objfrmRates.ugChildRateMstr.Rows(i).Index
                        End If
                        j = 1

                        If blnFirstTime = False Then
                            intEndIndex = objfrmRates.ugChildRateMstr.Rows(i).Index
                        End If
                        blnFirstTime = False
                    End If
                Next
                ' With no child rows of the period, new rows go at the end of the grid.
                If j = 0 Then
                    ' intStartIndex becomes the last existing row, so the shift below opens the
                    ' slot right after it. intIndex points at that first new row, which becomes
                    ' the colour source.
                    intStartIndex = objfrmRates.ugChildRateMstr.Rows.Count - 1
                    intIndex = intStartIndex + 1
                End If
                ' As in the room grid, a single period row leaves intEndIndex at 0.
                If intEndIndex = 0 Then
                    intEndIndex = intStartIndex
                End If
                ' Child grid column count, used for the shift and for the start and end date
                ' columns.
                intColumnCount = objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count

                For rcount = 0 To lvwRoomCategory.Items.Count - 1
                    If lvwRoomCategory.Items(rcount).Checked Then
                        For i = 0 To objfrmRates.ugChildRateMstr.Rows.Count - 1
                            ' Child rows are keyed only by category text in cell 2 and period in
                            ' cell 1, so room types play no part in the child grid.
                            If ((objfrmRates.ugChildRateMstr.Rows(i).Cells(2).Value = lvwRoomCategory.Items(rcount).Text)) And (strActivePeriod = objfrmRates.ugChildRateMstr.Rows(i).Cells(1).Value) Then
                                intChkedFlag = 1
                                GoTo sk2
                            Else
                                If strActivePeriod = objfrmRates.ugChildRateMstr.Rows(i).Cells(1).Value Then
                                    intChkedFlag = 0
                                End If
                            End If
                        Next
sk2:
                        If intChkedFlag = 0 Then
                            ' Same shift as the room grid: each missing category opens one more
                            ' empty row at intEndIndex + 1.
                            objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).AddNew()
                            intCnt = objfrmRates.ugChildRateMstr.Rows.Count
                            For j = intCnt To intEndIndex + 3 Step -1
                                For k = 0 To intColumnCount - 1
                                    objfrmRates.ugChildRateMstr.Rows(j - 1).Cells(k).Value = objfrmRates.ugChildRateMstr.Rows(j - 2).Cells(k).Value
                                    objfrmRates.ugChildRateMstr.Rows(j - 1).Cells(k).Appearance.BackColor = objfrmRates.ugChildRateMstr.Rows(j - 2).Cells(k).Appearance.BackColor
                                    objfrmRates.ugChildRateMstr.Rows(j - 2).Cells(k).Value = Nothing
                                Next
                            Next
                        End If

                    End If
                Next
                ' Fills the opened child rows in order from intEndIndex + 1, re-running the same
                ' presence test so the same categories are chosen.
                strIndex = CType((intEndIndex + 1), String)
                For rcount = 0 To lvwRoomCategory.Items.Count - 1
                    If lvwRoomCategory.Items(rcount).Checked Then
                        For i = 0 To objfrmRates.ugChildRateMstr.Rows.Count - 1
                            If ((objfrmRates.ugChildRateMstr.Rows(i).Cells(2).Value = lvwRoomCategory.Items(rcount).Text)) And (strActivePeriod = objfrmRates.ugChildRateMstr.Rows(i).Cells(1).Value) Then
                                intChkedFlag = 1
                                GoTo sk3
                            Else
                                If strActivePeriod = objfrmRates.ugChildRateMstr.Rows(i).Cells(1).Value Then
                                    intChkedFlag = 0
                                End If
                            End If
                        Next
sk3:
                        If intChkedFlag = 0 Then

                            ' Cell 0 takes the category item's SubItems(2) and cell 2 its text.
                            ' The last two columns take the start and end dates read from the room
                            ' grid's active row.
                            objfrmRates.ugChildRateMstr.Rows(CInt(strIndex)).Cells(0).Value = lvwRoomCategory.Items(rcount).SubItems(2).Text
                            objfrmRates.ugChildRateMstr.Rows(CInt(strIndex)).Cells(1).Value = strActivePeriod
                            objfrmRates.ugChildRateMstr.Rows(CInt(strIndex)).Cells(2).Value = lvwRoomCategory.Items(rcount).Text
                            objfrmRates.ugChildRateMstr.Rows(CInt(strIndex)).Cells(intColumnCount - 2).Value = strStartDat
                            objfrmRates.ugChildRateMstr.Rows(CInt(strIndex)).Cells(intColumnCount - 1).Value = strEndDate
                            strIndex = CType(CDbl(strIndex) + 1, String)
                        End If

                    End If
                Next

                ' Colours columns 1 through the second-to-last of each following period row from
                ' row intIndex, stopping at the first row of another period.
                For i = intIndex + 1 To objfrmRates.ugChildRateMstr.Rows.Count - 1
                    If objfrmRates.ugChildRateMstr.Rows(i).Cells(1).Value = strActivePeriod Then
                        For j = 1 To objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count - 2
                            objfrmRates.ugChildRateMstr.Rows(i).Cells(j).Appearance.BackColor = objfrmRates.ugChildRateMstr.Rows(intIndex).Cells(j).Appearance.BackColor
                        Next
                    Else
                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            ' Logs the exception with the global company, user and interface ids, then shows the
            ' error under the global message-box caption. The sub then returns normally.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub
End Class
