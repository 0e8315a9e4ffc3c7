' Fills the resort status grid ugResortStatus with one row per date and one group of columns per
' room category, using a stored procedure result for the chosen date range, resort, company and
' room categories. The ChkRC checkbox picks between two procedures. The checked path writes
' allotted, occupied, available and Occ% for each category, while the unchecked path writes only
' the occupied count. Both paths add pax, allotted and occupied into the last columns of each row,
' then append a bold blue TOTAL row with column sums and recomputed percentages. The working
' values are form-level fields shared across the partial class, so they are reset at the start of
' each fill.
#Region "Imports"
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports System.data.sqlclient
#End Region


Partial Public Class frmRoomAllocationChart
    Inherits System.Windows.Forms.Form

#Region "Fill Resort Grid Values"
    ''' <summary>
    ''' The grid's columns must be laid out before this runs, because the last five are addressed by
    ''' counting back from Columns.Count as pax, allotted, occupied, available and Occ%. Rows are
    ''' addressed through intRow, which counts up from zero as rows are added, so the grid is
    ''' expected to start with no rows.
    ''' </summary>
    Private Sub fillResortGridValues()
        ' blnFirst means no record has been placed yet, and blnRow marks the start of a new room
        ' category block. intRow and i are the row and column cursors, and strGridDate holds the
        ' last date found already in the grid.
        blnFirst = True
        blnDate = False
        blnRow = True
        intRoomCatId = 0
        intRoomId = 0
        strGridDate = Nothing
        k = 0
        intRow = 0
        i = 0
        If ChkRC.Checked = True Then
            ' The dates are sent to the procedure as yyyy/MM/dd text, while grid rows are matched
            ' on dd/MM/yyyy text, so the two formats must not be swapped. strRoomCatId is embedded
            ' as a quoted literal with each single quote doubled.
            sql = "spresortRoomStatusDupForQualaLor '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ," & GintCompanyID & ",'" & Replace(strRoomCatId, "'", "''") & "'"
            dr = objclscommRes.fnReturnRecordset(sql)
            intGridColCount = ugResortStatus.DisplayLayout.Bands(0).Columns.Count
            ' Fields are read before dr.Read is called, and the reader only advances at the bottom
            ' of the loop, so the record that is current on entry is handled first. Placement
            ' comes out right only when records arrive grouped by room category, with each group
            ' in the same date order as the first.
            If dr.HasRows Then ' the datareader has some records 
                While True
                    ' Looks for an existing grid row whose first cell equals this record's date.
                    ' strGridDate is not cleared between records, so when no row matches it keeps
                    ' the earlier date and the comparison below fails.
                    For j = 0 To ugResortStatus.Rows.Count - 1
                        If ugResortStatus.Rows(j).Cells(0).Value = Format(dr("dtDate"), "dd/MM/yyyy") Then
                            strGridDate = ugResortStatus.Rows(j).Cells(0).Value
                        End If
                    Next
                    ' intRoomId holds the category last written into an existing row, so a change
                    ' of category restarts placement at row 0. It is set only in the existing-date
                    ' branch, so it stays 0 while the first category creates rows.
                    If intRoomId <> dr("roomcatid") Then
                        blnRow = True
                    End If
                    If strGridDate = Format(dr("dtDate"), "dd/MM/yyyy") Then
                        ' intRoomCatId is reloaded from the current record after every Read, so
                        ' this comparison holds for every record after the first.
                        If intRoomCatId = dr("roomcatid") Then
                            If blnRow Then
                                intRow = 0
                                ' For the first record of a new category, its column group starts
                                ' at the first cell in row 0 that has never been set. For example,
                                ' with the date in column 0 and the first category in columns 1 to
                                ' 4, the next category starts at column 5.
                                For k = 0 To intGridColCount - 1
                                    If ugResortStatus.Rows(intRow).Cells(k).Value Is Nothing Then
                                        i = k
                                        Exit For
                                    End If
                                Next
                            Else
                                ' Later records of the same category go one row down in the same
                                ' column group, because k still holds the start column left by the
                                ' Exit For above.
                                intRow += 1
                                i = k
                            End If
                            blnRow = False
                            ' Cells are written in the order allotted, occupied, available, Occ%.
                            ' The TOTAL step below relies on this order when it reads three and
                            ' two columns to the left of each Occ% column.
                            ugResortStatus.Rows(intRow).Cells(i).Value = dr("rcAlloted")
                            i += 1
                            ugResortStatus.Rows(intRow).Cells(i).Value = dr("occupied")
                            i += 1
                            ' Available is allotted minus occupied. With 8 allotted and 6
                            ' occupied, available is 2 and Occ% is 6 / 8 * 100, written as 75.00.
                            ' Occ% is 0 when either count is 0, which also avoids dividing by
                            ' zero.
                            intAvailabale = dr("rcAlloted") - dr("occupied")
                            ugResortStatus.Rows(intRow).Cells(i).Value = intAvailabale
                            i += 1
                            If dr("occupied") = 0 Or dr("rcAlloted") = 0 Then
                                dblPercentage = 0
                            Else
                                dblPercentage = (dr("occupied") / dr("rcAlloted")) * 100
                            End If
                            ugResortStatus.Rows(intRow).Cells(i).Value = Format(dblPercentage, "###0.00")
                            ' Adds this category's pax, allotted and occupied to the row's running
                            ' totals in the columns five, four and three from the end. Each total
                            ' is updated by reading the current cell and writing back the sum, and
                            ' the scratch values are then cleared.
                            intnoofPax = intnoofPax + dr("noofpax")
                            intnoofGridPax = ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value
                            ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value = intnoofPax + intnoofGridPax
                            intnoofPax = 0
                            intnoofGridPax = 0
                            intnoofPax = intnoofPax + dr("rcAlloted")
                            intnoofGridPax = ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value
                            ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value = intnoofPax + intnoofGridPax
                            intnoofPax = 0
                            intnoofGridPax = 0
                            intnoofPax = intnoofPax + dr("occupied")
                            intnoofGridPax = ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value
                            ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value = intnoofPax + intnoofGridPax
                            i += 1
                            intnoofPax = 0
                            intnoofGridPax = 0
                        End If
                        ' Records the category just placed, so the next record of the same
                        ' category continues down the rows instead of restarting at row 0.
                        intRoomId = dr("roomcatid")
                    Else
                        ' The date is not in the grid yet. On the very first record intRoomCatId
                        ' is still 0, so it is taken from the record here.
                        If blnFirst Then
                            intRoomCatId = dr("roomcatid")
                        End If

                        If intRoomCatId = dr("roomcatid") Then
                            blnFirst = False
                            i = 0
                            ' A new row is appended and addressed through intRow, which counts the
                            ' rows added so far. The date goes to column 0 and the category's four
                            ' values go to columns 1 to 4.
                            ugResortStatus.DisplayLayout.Bands(0).AddNew()
                            ugResortStatus.Rows(intRow).Cells(i).Value = Format(dr("dtDate"), "dd/MM/yyyy")
                            i += 1
                            ugResortStatus.Rows(intRow).Cells(i).Value = dr("rcAlloted")
                            i += 1
                            ugResortStatus.Rows(intRow).Cells(i).Value = dr("occupied")
                            'FIRST COLUMN VALUE = TOTAL OF THE 2ND COLUMN VALUE - 3RD COLUMN VALUE
                            i += 1
                            intAvailabale = dr("rcAlloted") - dr("occupied")
                            ugResortStatus.Rows(intRow).Cells(i).Value = intAvailabale
                            'FIRST COLUMN VALUE = VALUE OF THE 2ND COLUMN VALUE 3RD COLUMN VALUE
                            ' ->VALUE / VALUE2 * 100*
                            i += 1
                            If dr("occupied") = 0 Or dr("rcAlloted") = 0 Then
                                dblPercentage = 0
                            Else
                                dblPercentage = (dr("occupied") / dr("rcAlloted")) * 100
                            End If

                            ugResortStatus.Rows(intRow).Cells(i).Value = Format(dblPercentage, "###0.00")
                            intnoofPax = intnoofPax + dr("noofpax")
                            ' The row totals are assigned rather than added, because the row was
                            ' just created and holds only this category.
                            ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value = intnoofPax
                            intnoofPax = 0
                            intnoofPax = intnoofPax + dr("rcAlloted")
                            ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value = intnoofPax
                            intnoofPax = 0
                            intnoofPax = intnoofPax + dr("occupied")
                            ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value = intnoofPax
                            intnoofPax = 0
                            i += 1
                            intRow += 1
                            intRoomCatId = dr("roomcatid")
                        End If
                    End If
                    ' Because the reader advances at the end, the final record is handled before
                    ' the loop exits. The category of each newly read record is then copied into
                    ' intRoomCatId.
                    If dr.Read = False Then
                        Exit While
                    End If
                    intRoomCatId = dr("roomcatid")
                End While


                ' The TOTAL row is appended after all data rows, so intRowCnt - 1 is its index,
                ' and each loop below skips it when reading data.
                ugResortStatus.DisplayLayout.Bands(0).AddNew()
                intRowCnt = ugResortStatus.Rows.Count

                ugResortStatus.Rows(intRowCnt - 1).Cells(0).Value = "TOTAL"
                ugResortStatus.Rows(intRowCnt - 1).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True



                ' For each data row, the second-to-last column gets total allotted minus total
                ' occupied, and the last column gets the overall Occ%. For example, 30 occupied of
                ' 40 allotted gives 10 available and 75.00.
                For i = 0 To intRowCnt - 1
                    If i <> intRowCnt - 1 Then
                        intAllotedColSum = ugResortStatus.Rows(i).Cells(intGridColCount - 4).Value
                        intOccColSum = ugResortStatus.Rows(i).Cells(intGridColCount - 3).Value
                        ugResortStatus.Rows(i).Cells(intGridColCount - 2).Value = intAllotedColSum - intOccColSum
                        If intAllotedColSum = 0 Or intOccColSum = 0 Then
                            dblPercentage = 0
                        Else
                            dblPercentage = (intOccColSum / intAllotedColSum) * 100
                        End If
                        ugResortStatus.Rows(i).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")
                    End If
                Next

                ' Sums every column except the date column over all data rows into the TOTAL row,
                ' rewriting the total cell at each step. Occ% cells are summed too, but the pass
                ' below replaces the per-category Occ% totals and the block after it replaces the
                ' last column.
                For i = 1 To intGridColCount - 1
                    intSum = 0
                    For j = 0 To intRowCnt - 1
                        If j <> intRowCnt - 1 Then
                            intSum = intSum + ugResortStatus.Rows(j).Cells(i).Value
                            ugResortStatus.Rows(intRowCnt - 1).Cells(i).Value = intSum
                            ugResortStatus.Rows(intRowCnt - 1).Cells(i).Appearance.FontData.Bold = DefaultableBoolean.True
                        End If
                    Next
                Next

                j = 0
                ' j advances in step with i, so it indexes the current column. For each column
                ' captioned Occ%, the TOTAL percentage is recomputed from the summed occupied and
                ' allotted values two and three columns to its left, replacing the sum of
                ' percentages.
                For i = 0 To intGridColCount - 1
                    intOccColSum = 0
                    intAllotedColSum = 0
                    dblPercentage = 0.0
                    strHeadName = ugResortStatus.DisplayLayout.Bands(0).Columns(i).Header.Caption
                    If strHeadName = "Occ%" Then
                        intOccColSum = ugResortStatus.Rows(intRowCnt - 1).Cells(j - 2).Value
                        intAllotedColSum = ugResortStatus.Rows(intRowCnt - 1).Cells(j - 3).Value
                        If intAllotedColSum = 0 Then
                            dblPercentage = 0
                        Else
                            dblPercentage = (intOccColSum / intAllotedColSum) * 100
                        End If
                        ugResortStatus.Rows(intRowCnt - 1).Cells(j).Value = Format(dblPercentage, "###0.00")
                        ugResortStatus.Rows(intRowCnt - 1).Cells(j).Appearance.FontData.Bold = DefaultableBoolean.True
                    End If

                    ' The scan stops at the first column captioned Pax, so Occ% columns after it
                    ' are not handled here.
                    If strHeadName = "Pax" Then
                        Exit For
                    End If
                    j = j + 1
                Next

                intOccColSum = 0
                intAllotedColSum = 0
                dblPercentage = 0.0
                ' The TOTAL row's overall Occ% is computed from its summed occupied and allotted
                ' values and is guarded only against zero allotted. Zero occupied still gives
                ' 0.00.
                intOccColSum = ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 3).Value
                intAllotedColSum = ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 4).Value
                If intAllotedColSum = 0 Then
                    dblPercentage = 0
                Else
                    dblPercentage = (intOccColSum / intAllotedColSum) * 100
                End If
                ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")
                ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Appearance.FontData.Bold = DefaultableBoolean.True
                ' Colors the whole TOTAL row blue, on top of the bold cells set above.
                ugResortStatus.Rows(intRowCnt - 1).Appearance.ForeColor = Color.Blue
            End If

        Else
            ' This path calls a different procedure with the same arguments and places records in
            ' the same way, but writes a single occupied column per category.
            sql = "spresortRoomStatus '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ," & GintCompanyID & ",'" & Replace(strRoomCatId, "'", "''") & "'"
            dr = objclscommRes.fnReturnRecordset(sql)
            intGridColCount = ugResortStatus.DisplayLayout.Bands(0).Columns.Count
            If dr.HasRows Then ' the datareader has some records 
                While True
                    For j = 0 To ugResortStatus.Rows.Count - 1
                        If ugResortStatus.Rows(j).Cells(0).Value = Format(dr("dtDate"), "dd/MM/yyyy") Then
                            strGridDate = ugResortStatus.Rows(j).Cells(0).Value
                        End If
                    Next
                    If intRoomId <> dr("roomcatid") Then
                        blnRow = True
                    End If
                    ' Existing-date branch: the category's column and row are found or advanced
                    ' exactly as in the checked path, using the same intRow and k cursors.
                    If strGridDate = Format(dr("dtDate"), "dd/MM/yyyy") Then
                        If intRoomCatId = dr("roomcatid") Then
                            If blnRow Then
                                intRow = 0
                                For k = 0 To intGridColCount - 1
                                    If ugResortStatus.Rows(intRow).Cells(k).Value Is Nothing Then
                                        i = k
                                        Exit For
                                    End If
                                Next
                            Else
                                intRow += 1
                                i = k
                            End If
                            blnRow = False
                            ' Only occupied is written in the category column, but pax, allotted
                            ' and occupied are still added to the row totals in the end columns.
                            ugResortStatus.Rows(intRow).Cells(i).Value = dr("occupied")
                            i += 1
                            intnoofGridPax = ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value
                            ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value = dr("noofpax") + intnoofGridPax
                            intnoofGridPax = 0
                            intnoofGridPax = ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value
                            ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value = dr("rcAlloted") + intnoofGridPax
                            intnoofGridPax = 0
                            intnoofGridPax = ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value
                            ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value = dr("occupied") + intnoofGridPax
                            intnoofGridPax = 0

                        End If
                        intRoomId = dr("roomcatid")
                    Else
                        If blnFirst Then
                            intRoomCatId = dr("roomcatid")
                        End If

                        If intRoomCatId = dr("roomcatid") Then
                            blnFirst = False
                            i = 0
                            ' The new row's total cells are read before they are written, so this
                            ' category's values are added to whatever those cells hold rather than
                            ' assigned as in the checked path.
                            ugResortStatus.DisplayLayout.Bands(0).AddNew()
                            ugResortStatus.Rows(intRow).Cells(i).Value = Format(dr("dtDate"), "dd/MM/yyyy")
                            i += 1
                            ugResortStatus.Rows(intRow).Cells(i).Value = dr("occupied")
                            i += 1
                            intnoofGridPax = ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value
                            ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value = dr("noofpax") + intnoofGridPax
                            intnoofGridPax = 0
                            intnoofGridPax = ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value
                            ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value = dr("rcAlloted") + intnoofGridPax
                            intnoofGridPax = 0
                            intnoofGridPax = ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value
                            ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value = dr("occupied") + intnoofGridPax
                            intnoofGridPax = 0
                            intRow += 1
                            intRoomCatId = dr("roomcatid")
                        End If
                    End If
                    If dr.Read = False Then
                        Exit While
                    End If
                    intRoomCatId = dr("roomcatid")
                End While


                ' The TOTAL row is built with the same steps as the checked path, except there is
                ' no per-category Occ% pass, since this path writes no per-category percentages.
                ugResortStatus.DisplayLayout.Bands(0).AddNew()
                intRowCnt = ugResortStatus.Rows.Count

                ugResortStatus.Rows(intRowCnt - 1).Cells(0).Value = "TOTAL"
                ugResortStatus.Rows(intRowCnt - 1).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True

                For i = 0 To intRowCnt - 1
                    If i <> intRowCnt - 1 Then
                        intAllotedColSum = ugResortStatus.Rows(i).Cells(intGridColCount - 4).Value
                        intOccColSum = ugResortStatus.Rows(i).Cells(intGridColCount - 3).Value
                        ugResortStatus.Rows(i).Cells(intGridColCount - 2).Value = intAllotedColSum - intOccColSum
                        If intAllotedColSum = 0 Or intOccColSum = 0 Then
                            dblPercentage = 0
                        Else
                            dblPercentage = (intOccColSum / intAllotedColSum) * 100
                        End If
                        ugResortStatus.Rows(i).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")
                    End If
                Next

                ' The column sums include the last column, whose summed value is then replaced by
                ' the percentage computed below.
                For i = 1 To intGridColCount - 1
                    intSum = 0
                    For j = 0 To intRowCnt - 1
                        If j <> intRowCnt - 1 Then
                            intSum = intSum + ugResortStatus.Rows(j).Cells(i).Value
                            ugResortStatus.Rows(intRowCnt - 1).Cells(i).Value = intSum
                            ugResortStatus.Rows(intRowCnt - 1).Cells(i).Appearance.FontData.Bold = DefaultableBoolean.True
                        End If
                    Next
                Next

                ' The overall percentage is total occupied over total allotted, as in the checked
                ' path, and is 0 when allotted is 0.
                intOccColSum = 0
                intAllotedColSum = 0
                dblPercentage = 0.0
                intOccColSum = ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 3).Value
                intAllotedColSum = ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 4).Value
                If intAllotedColSum = 0 Then
                    dblPercentage = 0
                Else
                    dblPercentage = (intOccColSum / intAllotedColSum) * 100
                End If
                ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")
                ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Appearance.FontData.Bold = DefaultableBoolean.True
                ugResortStatus.Rows(intRowCnt - 1).Appearance.ForeColor = Color.Blue
            End If
        End If

    End Sub

#End Region
End Class
