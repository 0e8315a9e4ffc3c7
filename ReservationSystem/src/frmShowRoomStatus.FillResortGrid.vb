' Fills the resort room-status grid from one of two stored procedures, chosen by the ChkRC check
' box. When it is checked, each room category gets a block of four columns (allotted, occupied,
' available, occupancy percentage); otherwise it gets a single occupied column. The first
' category's records add one grid row per date. Later categories, whose dates are already in the
' grid, fill the next free columns of those rows by position, and every record also adds its pax,
' allotted and occupied counts into the summary columns at the right of its row. When the reader
' runs out, a bold blue TOTAL row is appended and the availability and percentages for each row
' and for the whole grid are worked out.
Imports Infragistics.Win

Partial Public Class frmShowRoomStatus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs band 0 of ugResortStatus to already hold its columns, because the column count and the
    ''' header captions drive every offset used here. The counters, flags and reader are form
    ''' fields, so they are reset first.
    ''' </summary>
    Private Sub fillResortGridValues()
        ' blnFirst marks that no record has been placed yet. blnRow makes the first revisit of a
        ' category restart at grid row 0, and intRoomId holds the category last written into
        ' existing rows.
        blnFirst = True
        blnDate = False
        blnRow = True
        intRoomCatId = 0
        intRoomId = 0
        strGridDate = Nothing
        k = 0
        intRow = 0
        i = 0
        ' Checked selects the detailed layout with four columns per room category; unchecked
        ' selects the layout with only an occupied column per category.
        If ChkRC.Checked = True Then
            ' Dates go to the procedure as yyyy/MM/dd while grid cells hold dd/MM/yyyy. Single
            ' quotes in strRoomCatId are doubled so the value stays inside its quoted literal.
            sql = "spresortRoomStatusDupForQualaLor '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ," & GintCompanyID & ",'" & Replace(strRoomCatId, "'", "''") & "'"
            dr = objclscommRes.FnReturnRecordset(sql)
            ' The column count fixes the summary columns at the right: Count-5 pax, Count-4
            ' allotted, Count-3 occupied, Count-2 available and Count-1 occupancy percentage.
            intGridColCount = Me.ugResortStatus.DisplayLayout.Bands(0).Columns.Count
            If dr.HasRows = True Then
                ' The body handles the current record and only calls Read at its end, so the exit
                ' test comes after each record is processed.
                Do
                    ' Looks for a grid row already showing this record's date. When none matches,
                    ' strGridDate keeps its earlier value.
                    For j = 0 To Me.ugResortStatus.Rows.Count - 1
                        If Me.ugResortStatus.Rows(j).Cells(0).Value = Format(dr("dtDate"), "dd/MM/yyyy") Then

                            strGridDate = Me.ugResortStatus.Rows(j).Cells(0).Value
                        End If
                    Next
                    ' A category that differs from the one last placed into existing rows means a
                    ' new column block must start again at row 0.
                    If intRoomId <> dr("roomcatid") Then
                        blnRow = True
                    End If
                    ' The date is already in the grid, so this record belongs to a later category
                    ' and goes into columns to the right of those already filled.
                    If strGridDate = Format(dr("dtDate"), "dd/MM/yyyy") Then
                        ' The loop's tail copies each newly read category into intRoomCatId, so
                        ' this test holds for every record after the first.
                        If intRoomCatId = dr("roomcatid") Then
                            ' For a new category, row 0 is scanned left to right for its first
                            ' empty cell. That index, left in k, is the start column of this
                            ' category's block for all of its dates.
                            If blnRow = True Then
                                intRow = 0
                                For k = 0 To intGridColCount - 1
                                    If Me.ugResortStatus.Rows(intRow).Cells(k).Value Is Nothing Then
                                        i = k
                                        Exit For
                                    End If
                                Next
                            Else
                                ' Later dates of the same category go one row down in the same
                                ' columns. The record's date does not pick the row, so records
                                ' must arrive in the grid's row order.
                                intRow = intRow + 1
                                i = k
                            End If
                            blnRow = False
                            ' Block layout from the start column: allotted, occupied, available,
                            ' then occupancy percentage.
                            Me.ugResortStatus.Rows(intRow).Cells(i).Value = dr("rcAlloted")
                            i = i + 1
                            Me.ugResortStatus.Rows(intRow).Cells(i).Value = dr("occupied")
                            i = i + 1
                            ' Example: allotted 20 and occupied 5 give available 15 and a
                            ' percentage of 25.00.
                            intAvailabale = dr("rcAlloted") - dr("occupied")
                            Me.ugResortStatus.Rows(intRow).Cells(i).Value = intAvailabale
                            i = i + 1
                            ' A zero in either count shows 0 rather than dividing by a zero
                            ' allotment.
                            If dr("occupied") = 0 Or dr("rcAlloted") = 0 Then
                                dblPercentage = 0
                            Else
                                dblPercentage = (dr("occupied") / dr("rcAlloted")) * 100
                            End If
                            ' ###0.00 keeps two decimals and at least one integer digit, so zero
                            ' appears as 0.00 and 33.333 as 33.33.
                            Me.ugResortStatus.Rows(intRow).Cells(i).Value = Format(dblPercentage, "###0.00")
                            ' Adds this record's pax to the value already in the row's pax cell,
                            ' which was set when the first category created the row.
                            intnoofPax = intnoofPax + dr("noofpax")
                            intnoofGridPax = Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value
                            Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value = intnoofPax + intnoofGridPax
                            ' The two scratch totals are zeroed after each summary column so the
                            ' next sum starts fresh.
                            intnoofPax = 0
                            intnoofGridPax = 0
                            ' Allotted and then occupied are accumulated into their summary cells
                            ' the same way.
                            intnoofPax = intnoofPax + dr("rcAlloted")
                            intnoofGridPax = Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value
                            Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value = intnoofPax + intnoofGridPax
                            intnoofPax = 0
                            intnoofGridPax = 0
                            intnoofPax = intnoofPax + dr("occupied")
                            intnoofGridPax = Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value
                            Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value = intnoofPax + intnoofGridPax
                            i = i + 1
                            intnoofPax = 0
                            intnoofGridPax = 0
                        End If
                        ' Remembered so the next record of this category continues down the rows
                        ' instead of restarting at row 0.
                        intRoomId = dr("roomcatid")
                    Else
                        ' On the first record there is no previous category, so the record's own
                        ' category seeds the comparison.
                        If blnFirst = True Then
                            intRoomCatId = dr("roomcatid")
                        End If
                        If intRoomCatId = dr("roomcatid") Then
                            blnFirst = False
                            i = 0
                            ' AddNew appends the row that intRow points to, since intRow counts
                            ' the rows this branch has added. The date goes in column 0 and the
                            ' block in columns 1 to 4.
                            Me.ugResortStatus.DisplayLayout.Bands(0).AddNew()
                            Me.ugResortStatus.Rows(intRow).Cells(i).Value = Format(dr("dtDate"), "dd/MM/yyyy")
                            i = i + 1
                            Me.ugResortStatus.Rows(intRow).Cells(i).Value = dr("rcAlloted")
                            i = i + 1
                            Me.ugResortStatus.Rows(intRow).Cells(i).Value = dr("occupied")
                            i = i + 1
                            intAvailabale = dr("rcAlloted") - dr("occupied")
                            Me.ugResortStatus.Rows(intRow).Cells(i).Value = intAvailabale
                            i = i + 1
                            If dr("occupied") = 0 Or dr("rcAlloted") = 0 Then
                                dblPercentage = 0
                            Else
                                dblPercentage = (dr("occupied") / dr("rcAlloted")) * 100
                            End If
                            Me.ugResortStatus.Rows(intRow).Cells(i).Value = Format(dblPercentage, "###0.00")
                            ' The summary cells are set rather than added to because the row is
                            ' new; later categories add onto these values.
                            intnoofPax = intnoofPax + dr("noofpax")
                            Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value = intnoofPax
                            intnoofPax = 0
                            intnoofPax = intnoofPax + dr("rcAlloted")
                            Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value = intnoofPax
                            intnoofPax = 0
                            intnoofPax = intnoofPax + dr("occupied")
                            Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value = intnoofPax
                            intnoofPax = 0
                            i = i + 1
                            intRow = intRow + 1
                            intRoomCatId = dr("roomcatid")
                        End If
                    End If
                    ' When Read returns False the loop ends. Otherwise the new record's category
                    ' is copied for the comparisons above.
                    If dr.Read() = False Then
                        Exit Do
                    End If
                    intRoomCatId = dr("roomcatid")
                Loop
                ' Appends the TOTAL row. Its index, intRowCnt-1, is skipped by the row loops
                ' below.
                Me.ugResortStatus.DisplayLayout.Bands(0).AddNew()
                intRowCnt = Me.ugResortStatus.Rows.Count
                Me.ugResortStatus.Rows(intRowCnt - 1).Cells(0).Value = "TOTAL"
                Me.ugResortStatus.Rows(intRowCnt - 1).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                ' For each data row, available is summed allotted minus summed occupied. The
                ' percentage is occupied divided by allotted, times 100, so 60 allotted and 45
                ' occupied give 15 and 75.00.
                For i = 0 To intRowCnt - 1
                    If i <> intRowCnt - 1 Then
                        intAllotedColSum = Me.ugResortStatus.Rows(i).Cells(intGridColCount - 4).Value
                        intOccColSum = Me.ugResortStatus.Rows(i).Cells(intGridColCount - 3).Value
                        Me.ugResortStatus.Rows(i).Cells(intGridColCount - 2).Value = intAllotedColSum - intOccColSum
                        If intAllotedColSum = 0 Or intOccColSum = 0 Then
                            dblPercentage = 0
                        Else
                            dblPercentage = (intOccColSum / intAllotedColSum) * 100
                        End If
                        Me.ugResortStatus.Rows(i).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")
                    End If
                Next
                ' Sums each column from 1 on over the data rows. The total cell is rewritten after
                ' every row, so it ends up holding the full sum. Percentage cells get a plain sum
                ' here and are replaced below.
                For i = 1 To intGridColCount - 1
                    intSum = 0
                    For j = 0 To intRowCnt - 1
                        If j <> intRowCnt - 1 Then
                            intSum = intSum + Me.ugResortStatus.Rows(j).Cells(i).Value
                            Me.ugResortStatus.Rows(intRowCnt - 1).Cells(i).Value = intSum
                            Me.ugResortStatus.Rows(intRowCnt - 1).Cells(i).Appearance.FontData.Bold = DefaultableBoolean.True
                        End If
                    Next
                Next
                ' j moves in step with i, so for an Occ% header, Cells(j - 3) and Cells(j - 2) are
                ' the allotted and occupied totals of the same block.
                j = 0
                For i = 0 To intGridColCount - 1
                    intOccColSum = 0
                    intAllotedColSum = 0
                    dblPercentage = 0
                    strHeadName = Me.ugResortStatus.DisplayLayout.Bands(0).Columns(i).Header.Caption
                    ' Each category's total percentage comes from its summed counts rather than
                    ' from summed daily percentages, so allotted 80 and occupied 20 give 25.00.
                    If strHeadName = "Occ%" Then
                        intOccColSum = Me.ugResortStatus.Rows(intRowCnt - 1).Cells(j - 2).Value
                        intAllotedColSum = Me.ugResortStatus.Rows(intRowCnt - 1).Cells(j - 3).Value
                        If intAllotedColSum = 0 Then
                            dblPercentage = 0
                        Else
                            dblPercentage = (intOccColSum / intAllotedColSum) * 100
                        End If
                        Me.ugResortStatus.Rows(intRowCnt - 1).Cells(j).Value = Format(dblPercentage, "###0.00")
                        Me.ugResortStatus.Rows(intRowCnt - 1).Cells(j).Appearance.FontData.Bold = DefaultableBoolean.True
                    End If
                    ' Stops at the first Pax column, which leaves the summary columns to the grand
                    ' calculation below.
                    If strHeadName = "Pax" Then
                        Exit For
                    End If
                    j = j + 1
                Next
                intOccColSum = 0
                intAllotedColSum = 0
                dblPercentage = 0
                ' The grand percentage uses the total occupied and allotted summary cells. Only a
                ' zero allotment is guarded, since zero occupied already yields 0.
                intOccColSum = Me.ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 3).Value
                intAllotedColSum = Me.ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 4).Value
                If intAllotedColSum = 0 Then
                    dblPercentage = 0
                Else
                    dblPercentage = (intOccColSum / intAllotedColSum) * 100
                End If
                Me.ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")
                Me.ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Appearance.FontData.Bold = DefaultableBoolean.True
                ' The whole TOTAL row is drawn in blue, on top of the bold set on its cells.
                Me.ugResortStatus.Rows(intRowCnt - 1).Appearance.ForeColor = Color.Blue
            End If
        Else
            ' Occupied-only layout: the same flow as above, but each category adds one occupied
            ' column and no availability or percentage of its own.
            sql = "spresortRoomStatus '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ," & GintCompanyID & ",'" & Replace(strRoomCatId, "'", "''") & "'"
            dr = objclscommRes.FnReturnRecordset(sql)
            intGridColCount = Me.ugResortStatus.DisplayLayout.Bands(0).Columns.Count
            If dr.HasRows = True Then
                Do
                    For j = 0 To Me.ugResortStatus.Rows.Count - 1
                        If Me.ugResortStatus.Rows(j).Cells(0).Value = Format(dr("dtDate"), "dd/MM/yyyy") Then

                            strGridDate = Me.ugResortStatus.Rows(j).Cells(0).Value
                        End If
                    Next
                    If intRoomId <> dr("roomcatid") Then
                        blnRow = True
                    End If
                    If strGridDate = Format(dr("dtDate"), "dd/MM/yyyy") Then
                        If intRoomCatId = dr("roomcatid") Then
                            If blnRow = True Then
                                intRow = 0
                                ' Finds the first empty cell of row 0, which becomes this
                                ' category's single column for all its dates.
                                For k = 0 To intGridColCount - 1
                                    If Me.ugResortStatus.Rows(intRow).Cells(k).Value Is Nothing Then
                                        i = k
                                        Exit For
                                    End If
                                Next
                            Else
                                ' Same row advance by position as in the detailed layout.
                                intRow = intRow + 1
                                i = k
                            End If
                            blnRow = False

                            ' Only occupied is shown per category; pax and allotted feed the
                            ' summary columns alone.
                            Me.ugResortStatus.Rows(intRow).Cells(i).Value = dr("occupied")
                            i = i + 1
                            ' Pax, allotted and occupied are each read back from the row's summary
                            ' cell and then increased by this record's value.
                            intnoofGridPax = Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value
                            Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value = dr("noofpax") + intnoofGridPax
                            intnoofGridPax = 0
                            intnoofGridPax = Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value
                            Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value = dr("rcAlloted") + intnoofGridPax
                            intnoofGridPax = 0
                            intnoofGridPax = Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value
                            Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value = dr("occupied") + intnoofGridPax
                            intnoofGridPax = 0
                        End If
                        intRoomId = dr("roomcatid")
                    Else
                        If blnFirst = True Then
                            intRoomCatId = dr("roomcatid")
                        End If
                        If intRoomCatId = dr("roomcatid") Then
                            blnFirst = False
                            i = 0
                            ' New date row: the date goes in column 0 and the first category's
                            ' occupied count in column 1.
                            Me.ugResortStatus.DisplayLayout.Bands(0).AddNew()
                            Me.ugResortStatus.Rows(intRow).Cells(i).Value = Format(dr("dtDate"), "dd/MM/yyyy")
                            i = i + 1
                            Me.ugResortStatus.Rows(intRow).Cells(i).Value = dr("occupied")
                            i = i + 1
                            ' Summary cells are read from the new row before adding, unlike the
                            ' detailed branch, which sets them directly.
                            intnoofGridPax = Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value
                            Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value = dr("noofpax") + intnoofGridPax
                            intnoofGridPax = 0
                            intnoofGridPax = Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value
                            Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value = dr("rcAlloted") + intnoofGridPax
                            intnoofGridPax = 0
                            intnoofGridPax = Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value
                            Me.ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value = dr("occupied") + intnoofGridPax
                            intnoofGridPax = 0

                            ' Moves to the next row index for the next date of the first category.
                            intRow = intRow + 1
                            intRoomCatId = dr("roomcatid")
                        End If
                    End If
                    If dr.Read() = False Then
                        Exit Do
                    End If
                    intRoomCatId = dr("roomcatid")
                Loop
                ' The TOTAL row is built as in the detailed layout, with availability and
                ' percentage per row, then a sum for each column.
                Me.ugResortStatus.DisplayLayout.Bands(0).AddNew()
                intRowCnt = Me.ugResortStatus.Rows.Count
                Me.ugResortStatus.Rows(intRowCnt - 1).Cells(0).Value = "TOTAL"
                Me.ugResortStatus.Rows(intRowCnt - 1).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                For i = 0 To intRowCnt - 1
                    If i <> intRowCnt - 1 Then
                        intAllotedColSum = Me.ugResortStatus.Rows(i).Cells(intGridColCount - 4).Value
                        intOccColSum = Me.ugResortStatus.Rows(i).Cells(intGridColCount - 3).Value
                        Me.ugResortStatus.Rows(i).Cells(intGridColCount - 2).Value = intAllotedColSum - intOccColSum
                        If intAllotedColSum = 0 Or intOccColSum = 0 Then
                            dblPercentage = 0
                        Else
                            dblPercentage = (intOccColSum / intAllotedColSum) * 100
                        End If
                        Me.ugResortStatus.Rows(i).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")
                    End If
                Next
                ' The percentage column is summed here like the others and then replaced by the
                ' grand ratio below.
                For i = 1 To intGridColCount - 1
                    intSum = 0
                    For j = 0 To intRowCnt - 1
                        If j <> intRowCnt - 1 Then
                            intSum = intSum + Me.ugResortStatus.Rows(j).Cells(i).Value
                            Me.ugResortStatus.Rows(intRowCnt - 1).Cells(i).Value = intSum
                            Me.ugResortStatus.Rows(intRowCnt - 1).Cells(i).Appearance.FontData.Bold = DefaultableBoolean.True
                        End If
                    Next
                Next
                intOccColSum = 0
                intAllotedColSum = 0
                dblPercentage = 0
                ' With no per-category percentage blocks, only the grand percentage needs
                ' recomputing from the summed occupied and allotted cells.
                intOccColSum = Me.ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 3).Value
                intAllotedColSum = Me.ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 4).Value
                If intAllotedColSum = 0 Then
                    dblPercentage = 0
                Else
                    dblPercentage = (intOccColSum / intAllotedColSum) * 100
                End If
                Me.ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")
                Me.ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Appearance.FontData.Bold = DefaultableBoolean.True
                ' The TOTAL row is shown in blue, matching the detailed layout.
                Me.ugResortStatus.Rows(intRowCnt - 1).Appearance.ForeColor = Color.Blue
            End If
        End If
    End Sub

End Class
