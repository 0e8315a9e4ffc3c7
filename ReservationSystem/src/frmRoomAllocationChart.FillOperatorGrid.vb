' Fills the tour-operator grid with one row per date and a block of columns per room category,
' then appends a bold blue TOTAL row. A stored procedure, chosen by the ChkRC checkbox, is run
' through objclscommRes, and its reader is walked record by record. A date not yet in the grid
' gets a new row, while a date already present has its values written into the next free column
' block of the existing rows. Placement depends on form-level state shared across loop iterations
' (intRow, i, k, intRoomCatId, intRoomId, blnRow, blnFirst, strGridDate), which the method resets
' at its start. The last five grid columns hold running pax, allotted and occupied totals, plus
' the available and Occ% values derived from them.
Imports System
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars

Partial Public Class frmRoomAllocationChart
    Inherits Form

    ''' <summary>
    ''' Expects ugTourOperator to have its columns defined already, because intGridColCount is read
    ''' from band 0 and the trailing totals are addressed by offsets from that count; rows are
    ''' created here with AddNew.
    ''' </summary>
    Private Sub fillOperatorGridValues()
        ' Resets every shared placement variable so a call starts from the first row and first
        ' record. blnFirst lets the first record seed intRoomCatId, and blnRow forces a column
        ' search for the first category written onto existing dates.
        blnFirst = True
        blnDate = False
        blnRow = True
        intRoomCatId = 0
        intRoomId = 0
        strGridDate = Nothing
        k = 0
        intRow = 0
        i = 0


        ' ChkRC selects the detailed layout, where each category block has four columns (allotted,
        ' occupied, available, Occ%). Otherwise each block is a single occupied column.
        If ChkRC.Checked = True Then
            ' With no resort picked, strResortId is sent as a quoted string with its single quotes
            ' doubled, so an embedded quote stays inside the literal. With a resort picked, its
            ' SelectedValue is inserted unquoted. Both dates are sent as yyyy/MM/dd.
            If cboResort.SelectedIndex = -1 Then
                sql = "spToRoomStatusDupForQualaLor '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "','" & Replace(strResortId, "'", "''") & "' ," & GintCompanyID & ",'" & Replace(strRoomCatId, "'", "''") & "'," & cboTouroperator.SelectedValue & ""
            Else
                sql = "spToRoomStatusDupForQualaLor '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ," & GintCompanyID & ",'" & Replace(strRoomCatId, "'", "''") & "'," & cboTouroperator.SelectedValue & ""
            End If

            dr = objclscommRes.fnReturnRecordset(sql)
            ' The column count fixes the trailing totals: count-5 pax, count-4 allotted, count-3
            ' occupied, count-2 available, count-1 Occ%.
            intGridColCount = ugTourOperator.DisplayLayout.Bands(0).Columns.Count()

            If dr.HasRows = True Then
                Do

                    ' Grid dates are stored as dd/MM/yyyy text by the new-row branch, so the
                    ' record date is formatted the same way to find its row. strGridDate keeps its
                    ' previous value when no row matches.
                    For j = 0 To ugTourOperator.Rows.Count - 1

                        If ugTourOperator.Rows(j).Cells(0).Value = Format(dr("dtDate"), "dd/MM/yyyy") Then
                            strGridDate = ugTourOperator.Rows(j).Cells(0).Value
                        End If
                    Next

                    ' A roomcatid different from the last placed record means a new category block
                    ' begins. The next placement then restarts at row 0 and searches for the first
                    ' empty column.
                    If intRoomId <> dr("roomcatid") Then
                        blnRow = True
                    End If
                    ' The date already has a row, so this category's values go beside the earlier
                    ' categories instead of creating a new row.
                    If strGridDate = Format(dr("dtDate"), "dd/MM/yyyy") Then

                        ' intRoomCatId is set from each newly read record at the bottom of the
                        ' loop, so this test holds for every record after the first.
                        If intRoomCatId = dr("roomcatid") Then

                            If blnRow = True Then
                                ' For the first record of a category, row 0 is scanned left to
                                ' right for the first empty cell, and that column k starts the
                                ' block. Example: with the date in column 0 and one four-column
                                ' category in columns 1–4, the first Nothing cell is column 5.
                                intRow = 0
                                For k = 0 To intGridColCount - 1
                                    If ugTourOperator.Rows(intRow).Cells(k).Value Is Nothing Then
                                        i = k
                                        Exit For
                                    End If
                                Next
                            Else

                                ' For a continuing category, move down one row and reuse the
                                ' block's starting column k. The row written is the one after the
                                ' previous record's row, not necessarily the row whose date
                                ' matched, so the records must arrive in the rows' date order for
                                ' the two to agree.
                                intRow = intRow + 1
                                i = k
                            End If
                            blnRow = False

                            ugTourOperator.Rows(intRow).Cells(i).Value = dr("rcAlloted")
                            i = i + 1
                            ugTourOperator.Rows(intRow).Cells(i).Value = dr("occupied")
                            i = i + 1
                            ' Available is allotted minus occupied; for example, 20 allotted and
                            ' 15 occupied gives 5.
                            intAvailabale = dr("rcAlloted") - dr("occupied")
                            ugTourOperator.Rows(intRow).Cells(i).Value = intAvailabale
                            i = i + 1
                            'Calculating The Occ% fo respective row
                            If dr("occupied") = 0 Or dr("rcAlloted") = 0 Then
                                dblPercentage = 0
                            Else
                                ' Occ% is occupied / allotted × 100 and is forced to 0 when either
                                ' value is 0, which avoids dividing by zero. For example, 15 of 20
                                ' gives 75, stored as the text "75.00".
                                dblPercentage = dr("occupied") / dr("rcAlloted") * 100
                            End If

                            ugTourOperator.Rows(intRow).Cells(i).Value = Format(dblPercentage, "###0.00")

                            'For sum of boxes
                            intnoofPax = intnoofPax + dr("noofpax")
                            ' The trailing totals accumulate across categories: the cell's current
                            ' value is read and the record's amount is added. For example, 4 pax
                            ' already on the row plus 3 from this record leaves 7. The helper
                            ' variables are zeroed after each use so they carry only the current
                            ' amounts.
                            intnoofGridPax = ugTourOperator.Rows(intRow).Cells(intGridColCount - 5).Value
                            ugTourOperator.Rows(intRow).Cells(intGridColCount - 5).Value = intnoofPax + intnoofGridPax
                            intnoofPax = 0
                            intnoofGridPax = 0

                            intnoofPax = intnoofPax + dr("rcAlloted")
                            intnoofGridPax = ugTourOperator.Rows(intRow).Cells(intGridColCount - 4).Value
                            ugTourOperator.Rows(intRow).Cells(intGridColCount - 4).Value = intnoofPax + intnoofGridPax
                            intnoofPax = 0
                            intnoofGridPax = 0
                            intnoofPax = intnoofPax + dr("occupied")
                            intnoofGridPax = ugTourOperator.Rows(intRow).Cells(intGridColCount - 3).Value

                            ugTourOperator.Rows(intRow).Cells(intGridColCount - 3).Value = intnoofPax + intnoofGridPax
                            i = i + 1
                            intnoofPax = 0
                            intnoofGridPax = 0
                        End If
                        ' Remembers the category just placed, so the next record can tell whether
                        ' a new block starts.
                        intRoomId = dr("roomcatid")

                    Else

                        ' For the very first record intRoomCatId is still 0, so it is seeded from
                        ' the record. blnFirst is cleared once a row is created.
                        If blnFirst = True Then
                            intRoomCatId = dr("roomcatid")
                        End If

                        If intRoomCatId = dr("roomcatid") Then
                            blnFirst = False
                            i = 0
                            ' The new row is addressed as Rows(intRow), so intRow must equal the
                            ' index AddNew gives it. That holds while the grid starts empty and
                            ' each new row advances intRow by one.
                            ugTourOperator.DisplayLayout.Bands(0).AddNew()
                            ugTourOperator.Rows(intRow).Cells(i).Value = Format(dr("dtDate"), "dd/MM/yyyy")
                            i = i + 1
                            ugTourOperator.Rows(intRow).Cells(i).Value = dr("rcAlloted")
                            i = i + 1
                            ugTourOperator.Rows(intRow).Cells(i).Value = dr("occupied")
                            i = i + 1
                            intAvailabale = dr("rcAlloted") - dr("occupied")
                            ugTourOperator.Rows(intRow).Cells(i).Value = intAvailabale
                            i = i + 1
                            'calculating the Occ% for respective row
                            If dr("occupied") = 0 Or dr("rcAlloted") = 0 Then
                                dblPercentage = 0
                            Else
                                dblPercentage = dr("occupied") / dr("rcAlloted") * 100
                            End If

                            ugTourOperator.Rows(intRow).Cells(i).Value = Format(dblPercentage, "###0.00")

                            'For sum of boxes
                            intnoofPax = intnoofPax + dr("noofpax")
                            ' A new row has no earlier totals, so its trailing cells are set
                            ' directly to this record's pax, allotted and occupied.
                            ugTourOperator.Rows(intRow).Cells(intGridColCount - 5).Value = intnoofPax
                            intnoofPax = 0

                            intnoofPax = intnoofPax + dr("rcAlloted")
                            ugTourOperator.Rows(intRow).Cells(intGridColCount - 4).Value = intnoofPax
                            intnoofPax = 0

                            intnoofPax = intnoofPax + dr("occupied")
                            ugTourOperator.Rows(intRow).Cells(intGridColCount - 3).Value = intnoofPax
                            intnoofPax = 0

                            i = i + 1
                            ' Advances the row index so the next new date lands on the row AddNew
                            ' creates.
                            intRow = intRow + 1

                            intRoomCatId = dr("roomcatid")
                        End If
                    End If

                    ' The loop body handles the current record before reading, so the loop ends as
                    ' soon as Read returns False.
                    If Not dr.Read Then
                        Exit Do
                    End If
                    ' Loads the new record's category so the placement tests above compare against
                    ' it.
                    intRoomCatId = dr("roomcatid")
                Loop

                'Row Totaling............Starts here

                ugTourOperator.DisplayLayout.Bands(0).AddNew()
                ' intRowCnt includes the TOTAL row just added, which is why the loops below skip
                ' index intRowCnt - 1.
                intRowCnt = ugTourOperator.Rows.Count
                ugTourOperator.Rows(intRowCnt - 1).Cells(0).Value = "TOTAL"
                ugTourOperator.Rows(intRowCnt - 1).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True

                For i = 0 To intRowCnt - 1
                    If i <> (intRowCnt - 1) Then
                        ' Per-row available and Occ% come from the trailing totals, so they cover
                        ' every category of that date. For example, 40 allotted and 30 occupied
                        ' give 10 and "75.00".
                        intAllotedColSum = ugTourOperator.Rows(i).Cells(intGridColCount - 4).Value
                        intOccColSum = ugTourOperator.Rows(i).Cells(intGridColCount - 3).Value
                        'Calculating The Avail Value
                        ugTourOperator.Rows(i).Cells(intGridColCount - 2).Value = intAllotedColSum - intOccColSum
                        'Calculating The Occ% Value
                        If intAllotedColSum = 0 Or intOccColSum = 0 Then
                            dblPercentage = 0
                        Else
                            dblPercentage = intOccColSum / intAllotedColSum * 100
                        End If
                        ugTourOperator.Rows(i).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")
                    End If
                Next

                ' Sums each column except the date column down all data rows into the TOTAL row.
                ' The TOTAL cell is rewritten on every step, so it ends holding the full sum. Occ%
                ' columns are summed here too, and their TOTAL values are replaced below.
                For i = 1 To intGridColCount - 1
                    intSum = 0
                    For j = 0 To intRowCnt - 1
                        If j <> (intRowCnt - 1) Then
                            intSum = intSum + ugTourOperator.Rows(j).Cells(i).Value
                            ugTourOperator.Rows(intRowCnt - 1).Cells(i).Value = intSum
                            'Making last Bold if col total 
                            ugTourOperator.Rows(intRowCnt - 1).Cells(i).Appearance.FontData.Bold = DefaultableBoolean.True
                        End If
                    Next
                Next

                'Calculaitng Column - Wise Sum

                j = 0
                ' j advances together with i, so both index the same column. The scan stops at the
                ' column captioned Pax, which leaves the trailing Occ% to the step after this
                ' loop.
                For i = 0 To intGridColCount - 1
                    intOccColSum = 0
                    intAllotedColSum = 0
                    dblPercentage = 0
                    strHeadName = ugTourOperator.DisplayLayout.Bands(0).Columns(i).Header.Caption
                    If strHeadName = "Occ%" Then
                        ' The TOTAL row's per-category Occ% is recomputed from that block's summed
                        ' occupied (two columns left) and allotted (three columns left), instead
                        ' of being a sum of daily percentages. For example, a summed 30 of 40
                        ' gives "75.00".
                        intOccColSum = ugTourOperator.Rows(intRowCnt - 1).Cells(j - 2).Value
                        intAllotedColSum = ugTourOperator.Rows(intRowCnt - 1).Cells(j - 3).Value
                        If intAllotedColSum = 0 Then
                            dblPercentage = 0
                        Else
                            dblPercentage = intOccColSum / intAllotedColSum * 100
                        End If
                        ugTourOperator.Rows(intRowCnt - 1).Cells(j).Value = Format(dblPercentage, "###0.00")
                        ugTourOperator.Rows(intRowCnt - 1).Cells(j).Appearance.FontData.Bold = DefaultableBoolean.True
                    End If

                    If strHeadName = "Pax" Then
                        Exit For
                    End If
                    j = j + 1
                Next

                intOccColSum = 0
                intAllotedColSum = 0
                dblPercentage = 0
                ' The overall Occ% for the TOTAL row comes from the summed allotted and occupied
                ' totals and overwrites the column sum made above.
                intOccColSum = ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 3).Value
                intAllotedColSum = ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 4).Value
                If intAllotedColSum = 0 Then
                    dblPercentage = 0
                Else
                    dblPercentage = intOccColSum / intAllotedColSum * 100
                End If
                ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")
                ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Appearance.FontData.Bold = DefaultableBoolean.True
                ' Colors the whole TOTAL row blue to set it apart from the date rows.
                ugTourOperator.Rows(intRowCnt - 1).Appearance.ForeColor = Color.Blue

            End If

        Else

            ' Parameters are built the same way as in the detailed branch, but spToRoomStatus is
            ' called instead.
            If cboResort.SelectedIndex = -1 Then
                sql = "spToRoomStatus '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "','" & Replace(strResortId, "'", "''") & "' ," & GintCompanyID & ",'" & Replace(strRoomCatId, "'", "''") & "'," & cboTouroperator.SelectedValue & ""
            Else
                sql = "spToRoomStatus '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ," & GintCompanyID & ",'" & Replace(strRoomCatId, "'", "''") & "'," & cboTouroperator.SelectedValue & ""
            End If

            dr = objclscommRes.fnReturnRecordset(sql)
            intGridColCount = ugTourOperator.DisplayLayout.Bands(0).Columns.Count()

            If dr.HasRows = True Then
                Do

                    ' The placement logic mirrors the detailed branch; only the cells written
                    ' differ.
                    For j = 0 To ugTourOperator.Rows.Count - 1

                        If ugTourOperator.Rows(j).Cells(0).Value = Format(dr("dtDate"), "dd/MM/yyyy") Then
                            strGridDate = ugTourOperator.Rows(j).Cells(0).Value
                        End If
                    Next

                    If intRoomId <> dr("roomcatid") Then
                        blnRow = True
                    End If
                    If strGridDate = Format(dr("dtDate"), "dd/MM/yyyy") Then

                        If intRoomCatId = dr("roomcatid") Then

                            If blnRow = True Then
                                intRow = 0
                                For k = 0 To intGridColCount - 1
                                    If ugTourOperator.Rows(intRow).Cells(k).Value Is Nothing Then
                                        i = k
                                        Exit For
                                    End If
                                Next
                            Else

                                intRow = intRow + 1
                                i = k
                            End If
                            blnRow = False

                            ' In this layout each category block is a single column holding
                            ' occupied only. Allotted and pax still feed the trailing totals.
                            ugTourOperator.Rows(intRow).Cells(i).Value = dr("occupied")
                            i = i + 1

                            ' Adds this record's pax, allotted and occupied to the row's existing
                            ' trailing totals.
                            intnoofGridPax = ugTourOperator.Rows(intRow).Cells(intGridColCount - 5).Value
                            ugTourOperator.Rows(intRow).Cells(intGridColCount - 5).Value = dr("noofpax") + intnoofGridPax
                            intnoofGridPax = 0
                            intnoofGridPax = ugTourOperator.Rows(intRow).Cells(intGridColCount - 4).Value
                            ugTourOperator.Rows(intRow).Cells(intGridColCount - 4).Value = dr("rcAlloted") + intnoofGridPax
                            intnoofGridPax = 0
                            intnoofGridPax = ugTourOperator.Rows(intRow).Cells(intGridColCount - 3).Value
                            ugTourOperator.Rows(intRow).Cells(intGridColCount - 3).Value = dr("occupied") + intnoofGridPax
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
                            ugTourOperator.DisplayLayout.Bands(0).AddNew()
                            ' New row: the date goes in column 0 and the first category's occupied
                            ' in column 1.
                            ugTourOperator.Rows(intRow).Cells(i).Value = Format(dr("dtDate"), "dd/MM/yyyy")
                            i = i + 1
                            ugTourOperator.Rows(intRow).Cells(i).Value = dr("occupied")
                            i = i + 1

                            ' Unlike the detailed branch, the trailing cells of a freshly added
                            ' row are read and added to rather than set directly.
                            intnoofGridPax = ugTourOperator.Rows(intRow).Cells(intGridColCount - 5).Value
                            ugTourOperator.Rows(intRow).Cells(intGridColCount - 5).Value = dr("noofpax") + intnoofGridPax
                            intnoofGridPax = 0
                            intnoofGridPax = ugTourOperator.Rows(intRow).Cells(intGridColCount - 4).Value
                            ugTourOperator.Rows(intRow).Cells(intGridColCount - 4).Value = dr("rcAlloted") + intnoofGridPax
                            intnoofGridPax = 0
                            intnoofGridPax = ugTourOperator.Rows(intRow).Cells(intGridColCount - 3).Value
                            ugTourOperator.Rows(intRow).Cells(intGridColCount - 3).Value = dr("occupied") + intnoofGridPax
                            intnoofGridPax = 0

                            intRow = intRow + 1

                            intRoomCatId = dr("roomcatid")
                        End If
                    End If

                    If Not dr.Read Then
                        Exit Do
                    End If
                    intRoomCatId = dr("roomcatid")
                Loop

                'Row Totaling............Starts here

                ugTourOperator.DisplayLayout.Bands(0).AddNew()
                ' The TOTAL row is built as above: per-row available and Occ% from the trailing
                ' totals, then the column sums.
                intRowCnt = ugTourOperator.Rows.Count
                ugTourOperator.Rows(intRowCnt - 1).Cells(0).Value = "TOTAL"
                ugTourOperator.Rows(intRowCnt - 1).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True

                For i = 0 To intRowCnt - 1
                    If i <> (intRowCnt - 1) Then

                        intAllotedColSum = ugTourOperator.Rows(i).Cells(intGridColCount - 4).Value
                        intOccColSum = ugTourOperator.Rows(i).Cells(intGridColCount - 3).Value
                        'Calculating The Avail Value
                        ugTourOperator.Rows(i).Cells(intGridColCount - 2).Value = intAllotedColSum - intOccColSum
                        'Calculating The Occ% Value
                        If intAllotedColSum = 0 Or intOccColSum = 0 Then
                            dblPercentage = 0
                        Else
                            dblPercentage = intOccColSum / intAllotedColSum * 100
                        End If
                        ugTourOperator.Rows(i).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")

                    End If
                Next

                ' The column sums include the trailing Occ% column. Only that final cell is
                ' recomputed below, since this layout has no per-category Occ% columns.
                For i = 1 To intGridColCount - 1
                    intSum = 0
                    For j = 0 To intRowCnt - 1
                        If j <> (intRowCnt - 1) Then
                            intSum = intSum + ugTourOperator.Rows(j).Cells(i).Value
                            ugTourOperator.Rows(intRowCnt - 1).Cells(i).Value = intSum
                            'Making last Bold if col total 
                            ugTourOperator.Rows(intRowCnt - 1).Cells(i).Appearance.FontData.Bold = DefaultableBoolean.True
                        End If
                    Next
                Next


                'OCC% for TotalRow
                intOccColSum = 0
                intAllotedColSum = 0
                dblPercentage = 0
                ' The overall Occ% is summed occupied over summed allotted, and it is 0 when
                ' nothing was allotted.
                intOccColSum = ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 3).Value
                intAllotedColSum = ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 4).Value
                If intAllotedColSum = 0 Then
                    dblPercentage = 0
                Else
                    dblPercentage = intOccColSum / intAllotedColSum * 100
                End If
                ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")
                ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Appearance.FontData.Bold = DefaultableBoolean.True


                ugTourOperator.Rows(intRowCnt - 1).Appearance.ForeColor = Color.Blue
            End If
        End If


    End Sub

End Class
