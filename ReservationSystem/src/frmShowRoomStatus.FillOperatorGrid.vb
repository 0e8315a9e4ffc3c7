Imports System.Data.SqlClient
Partial Public Class frmShowRoomStatus
    Inherits System.Windows.Forms.Form
#Region "fill Grid Values For Operator"
    ''' <summary>
    ''' Fills ugTourOperator from one stored-procedure result: one row per date, a block of columns
    ''' per room category, running totals in the last five columns and a final TOTAL row. Cells are
    ''' written by index with intRow counting from 0, so the grid must start with no rows. Every
    ''' form-level counter and flag used here is reset first.
    ''' </summary>
    Private Sub fillOperatorGridValues()
        blnFirst = True
        blnDate = False
        blnRow = True
        intRoomCatId = 0
        intRoomId = 0
        strGridDate = Nothing
        k = 0
        intRow = 0
        i = 0
        ' When ChkRC is checked, the detailed procedure runs and each category fills four cells:
        ' alloted, occupied, available and Occ%. When it is unchecked, the other procedure runs
        ' and each category fills one occupied cell.
        If ChkRC.Checked Then
            ' With no resort chosen, strResortId is passed as a quoted string; otherwise the
            ' selected resort value is passed unquoted. Dates are sent as yyyy/MM/dd.
            If cboResort.SelectedIndex = -1 Then
                sql = "spToRoomStatusDupForQualaLor '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "','" & strResortId & "' ," & GintCompanyID & ",'" & strRoomCatId & "'," & cboTouroperator.SelectedValue & ""
            Else
                sql = "spToRoomStatusDupForQualaLor '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ," & GintCompanyID & ",'" & strRoomCatId & "'," & cboTouroperator.SelectedValue & ""
            End If
            dr = objclscommRes.fnReturnRecordset(sql)
            intGridColCount = ugTourOperator.DisplayLayout.Bands(0).Columns.Count
            ' The body reads the current record before calling Read at its end. It therefore
            ' handles the record the reader is on when the loop begins, then one record per Read
            ' until Read returns False.
            If dr.HasRows = True Then
                Do While True
                    ' Sets strGridDate when some grid row already shows this record's date as
                    ' dd/MM/yyyy, and with several matches the last one wins. A value left over
                    ' from an earlier record matches only when the dates are equal.
                    For j = 0 To ugTourOperator.Rows.Count - 1
                        If ugTourOperator.Rows(j).Cells(0).Value = Format(dr("dtDate"), "dd/MM/yyyy") Then
                            strGridDate = ugTourOperator.Rows(j).Cells(0).Value
                        End If
                    Next

                    ' intRoomId is set only at the end of the existing-date branch and stays 0
                    ' while the first category builds rows. So the first record of each later
                    ' category restarts at row 0.
                    If intRoomId <> dr("roomcatid") Then
                        blnRow = True
                    End If

                    ' After the first record, the end of the loop has already set intRoomCatId to
                    ' this record's category, so this test and the one in the new-date branch both
                    ' pass.
                    If strGridDate = Format(dr("dtDate"), "dd/MM/yyyy") Then
                        If intRoomCatId = dr("roomcatid") Then
                            ' The first empty cell of row 0 gives the category's starting column:
                            ' with the first category in columns 1 to 4, the second starts at 5
                            ' and the third at 9. Later records of the same category move down one
                            ' row each and reuse that column from k. Records must therefore arrive
                            ' grouped by category, with dates in the order of the first category's
                            ' rows.
                            If blnRow Then
                                intRow = 0
                                For k = 0 To intGridColCount - 1

                                    ' A cell counts as free only when its Value is Nothing.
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

                            ' For example, 10 alloted and 4 occupied give 6 available and "40.00".
                            ' If either value is 0, the percentage is 0.
                            ugTourOperator.Rows(intRow).Cells(i).Value = dr("rcAlloted")
                            i = i + 1
                            ugTourOperator.Rows(intRow).Cells(i).Value = dr("occupied")
                            i = i + 1
                            intAvailabale = dr("rcAlloted") - dr("occupied")
                            ugTourOperator.Rows(intRow).Cells(i).Value = intAvailabale
                            i = i + 1
                            If dr("occupied") = 0 Or dr("rcAlloted") = 0 Then
                                dblPercentage = 0
                            Else
                                dblPercentage = (dr("occupied") / dr("rcAlloted")) * 100
                            End If
                            ugTourOperator.Rows(intRow).Cells(i).Value = Format(dblPercentage, "###0.00")
                            ' Pax, alloted and occupied are added to the running totals in the
                            ' fifth-, fourth- and third-last columns. Each cell is read first so
                            ' every category on the date is summed. Each temporary is reset to 0
                            ' so the next addition starts from nothing.
                            intnoofPax = intnoofPax + dr("noofpax")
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
                        ' Recorded so the next record of this category continues one row lower
                        ' instead of restarting at row 0.
                        intRoomId = dr("roomcatid")
                    Else
                        ' blnFirst takes the first record's category, so the first category always
                        ' builds the date rows.
                        If blnFirst Then
                            intRoomCatId = dr("roomcatid")
                        End If
                        If intRoomCatId = dr("roomcatid") Then
                            blnFirst = False
                            i = 0
                            ' AddNew adds the row that intRow indexes only while the grid started
                            ' empty and rows are added in order. intRow then advances for the next
                            ' date.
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

                            If dr("occupied") = 0 Or dr("rcAlloted") = 0 Then
                                dblPercentage = 0
                            Else
                                dblPercentage = (dr("occupied") / dr("rcAlloted")) * 100
                            End If
                            ugTourOperator.Rows(intRow).Cells(i).Value = Format(dblPercentage, "###0.00")
                            intnoofPax = intnoofPax + dr("noofpax")
                            ' On a new row the totals are set rather than added, since no earlier
                            ' category has written to this row.
                            ugTourOperator.Rows(intRow).Cells(intGridColCount - 5).Value = intnoofPax
                            intnoofPax = 0
                            intnoofPax = intnoofPax + dr("rcAlloted")
                            ugTourOperator.Rows(intRow).Cells(intGridColCount - 4).Value = intnoofPax
                            intnoofPax = 0
                            intnoofPax = intnoofPax + dr("occupied")
                            ugTourOperator.Rows(intRow).Cells(intGridColCount - 3).Value = intnoofPax
                            intnoofPax = 0
                            i = i + 1
                            intRow = intRow + 1
                            intRoomCatId = dr("roomcatid")
                        End If
                    End If
                    ' intRoomCatId moves to the next record's category here, before that record is
                    ' tested.
                    If dr.Read() = False Then
                        Exit Do
                    End If
                    intRoomCatId = dr("roomcatid")
                Loop
                ' The appended row becomes the TOTAL row at index intRowCnt - 1, and every loop
                ' below skips it when reading.
                ugTourOperator.DisplayLayout.Bands(0).AddNew()
                intRowCnt = ugTourOperator.Rows.Count
                ugTourOperator.Rows(intRowCnt - 1).Cells(0).Value = "TOTAL"
                ugTourOperator.Rows(intRowCnt - 1).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                ' For each data row, available is the alloted total minus the occupied total, and
                ' Occ% is occupied / alloted * 100. For example, 20 and 5 give 15 and "25.00", and
                ' a zero in either gives 0.
                For i = 0 To intRowCnt - 1
                    If i <> intRowCnt - 1 Then
                        intAllotedColSum = ugTourOperator.Rows(i).Cells(intGridColCount - 4).Value
                        intOccColSum = ugTourOperator.Rows(i).Cells(intGridColCount - 3).Value
                        ugTourOperator.Rows(i).Cells(intGridColCount - 2).Value = intAllotedColSum - intOccColSum
                        If intAllotedColSum = 0 Or intOccColSum = 0 Then
                            dblPercentage = 0
                        Else
                            dblPercentage = (intOccColSum / intAllotedColSum) * 100
                        End If
                        ugTourOperator.Rows(i).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")
                    End If
                Next
                ' Sums column 1 onward over all data rows into TOTAL, rewriting the running sum
                ' after each row. Occ% cells hold formatted text, so their sums are replaced next.
                For i = 1 To intGridColCount - 1
                    intSum = 0
                    For j = 0 To intRowCnt - 1
                        If j <> intRowCnt - 1 Then
                            intSum = intSum + ugTourOperator.Rows(j).Cells(i).Value
                            ugTourOperator.Rows(intRowCnt - 1).Cells(i).Value = intSum
                            ugTourOperator.Rows(intRowCnt - 1).Cells(i).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        End If
                    Next
                Next
                j = 0
                ' j moves with i. For each column captioned "Occ%", the total is recomputed from
                ' the TOTAL cells three and two columns to its left, which hold alloted and
                ' occupied. The scan stops at the "Pax" column, leaving the last-column percentage
                ' to the next step.
                For i = 0 To intGridColCount - 1
                    intOccColSum = 0
                    intAllotedColSum = 0
                    dblPercentage = 0
                    strHeadName = ugTourOperator.DisplayLayout.Bands(0).Columns(i).Header.Caption
                    If strHeadName = "Occ%" Then
                        intOccColSum = ugTourOperator.Rows(intRowCnt - 1).Cells(j - 2).Value
                        intAllotedColSum = ugTourOperator.Rows(intRowCnt - 1).Cells(j - 3).Value
                        If intAllotedColSum = 0 Then
                            dblPercentage = 0
                        Else
                            dblPercentage = ((intOccColSum / intAllotedColSum) * 100)
                        End If
                        ugTourOperator.Rows(intRowCnt - 1).Cells(j).Value = Format(dblPercentage, "###0.00")
                        ugTourOperator.Rows(intRowCnt - 1).Cells(j).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                    End If
                    If strHeadName = "Pax" Then
                        Exit For
                    End If
                    j = j + 1
                Next
                ' The overall Occ% comes from the total alloted and occupied columns, not from
                ' summed percentages, and zero alloted gives 0. The TOTAL row is then drawn in
                ' blue.
                intOccColSum = 0
                intAllotedColSum = 0
                dblPercentage = 0
                intOccColSum = ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 3).Value
                intAllotedColSum = ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 4).Value
                If intAllotedColSum = 0 Then
                    dblPercentage = 0
                Else
                    dblPercentage = ((intOccColSum / intAllotedColSum) * 100)
                End If
                ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")
                ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                ugTourOperator.Rows(intRowCnt - 1).Appearance.ForeColor = System.Drawing.Color.Blue
            End If
        Else
            ' Takes the same inputs as the detailed branch, but returns only the occupied count
            ' per category.
            If cboResort.SelectedIndex = -1 Then
                sql = "spToRoomStatus '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "','" & strResortId & "' ," & GintCompanyID & ",'" & strRoomCatId & "'," & cboTouroperator.SelectedValue & ""
            Else
                sql = "spToRoomStatus '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ," & GintCompanyID & ",'" & strRoomCatId & "'," & cboTouroperator.SelectedValue & ""
            End If
            dr = objclscommRes.fnReturnRecordset(sql)
            intGridColCount = ugTourOperator.DisplayLayout.Bands(0).Columns.Count
            If dr.HasRows = True Then
                Do While True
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
                            If blnRow Then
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

                            ' Only one cell per category here: with the first category in column
                            ' 1, the second starts at 2. A totals cell whose Value is Nothing
                            ' reads as 0 when assigned to the Integer, so adding also works on a
                            ' row's first write.
                            ugTourOperator.Rows(intRow).Cells(i).Value = dr("occupied")
                            i = i + 1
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
                        If blnFirst Then
                            intRoomCatId = dr("roomcatid")
                        End If
                        If intRoomCatId = dr("roomcatid") Then
                            blnFirst = False
                            i = 0
                            ' Unlike the detailed branch, the new row's totals cells are read and
                            ' added to instead of being set.
                            ugTourOperator.DisplayLayout.Bands(0).AddNew()
                            ugTourOperator.Rows(intRow).Cells(i).Value = Format(dr("dtDate"), "dd/MM/yyyy")
                            i = i + 1
                            ugTourOperator.Rows(intRow).Cells(i).Value = dr("occupied")
                            i = i + 1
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
                    If dr.Read() = False Then
                        Exit Do
                    End If
                    intRoomCatId = dr("roomcatid")
                Loop
                ugTourOperator.DisplayLayout.Bands(0).AddNew()
                intRowCnt = ugTourOperator.Rows.Count
                ugTourOperator.Rows(intRowCnt - 1).Cells(0).Value = "TOTAL"
                ugTourOperator.Rows(intRowCnt - 1).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                ' The same per-row available and Occ% step as the detailed branch, using the
                ' totals columns.
                For i = 0 To intRowCnt - 1
                    If i <> intRowCnt - 1 Then
                        intAllotedColSum = ugTourOperator.Rows(i).Cells(intGridColCount - 4).Value
                        intOccColSum = ugTourOperator.Rows(i).Cells(intGridColCount - 3).Value
                        ugTourOperator.Rows(i).Cells(intGridColCount - 2).Value = intAllotedColSum - intOccColSum
                        If intAllotedColSum = 0 Or intOccColSum = 0 Then
                            dblPercentage = 0
                        Else
                            dblPercentage = (intOccColSum / intAllotedColSum) * 100
                        End If
                        ugTourOperator.Rows(i).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")
                    End If
                Next
                ' Column 1 onward is summed, covering each category's occupied column and the
                ' totals.
                For i = 1 To intGridColCount - 1
                    intSum = 0
                    For j = 0 To intRowCnt - 1
                        If j <> intRowCnt - 1 Then
                            intSum = intSum + ugTourOperator.Rows(j).Cells(i).Value
                            ugTourOperator.Rows(intRowCnt - 1).Cells(i).Value = intSum
                            ugTourOperator.Rows(intRowCnt - 1).Cells(i).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        End If
                    Next
                Next
                ' No per-category Occ% columns exist in this branch, so only the last column's
                ' overall percentage is recomputed from the totals.
                intOccColSum = 0
                intAllotedColSum = 0
                dblPercentage = 0
                intOccColSum = ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 3).Value
                intAllotedColSum = ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 4).Value
                If intAllotedColSum = 0 Then
                    dblPercentage = 0
                Else
                    dblPercentage = ((intOccColSum / intAllotedColSum) * 100)
                End If
                ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")
                ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                ugTourOperator.Rows(intRowCnt - 1).Appearance.ForeColor = System.Drawing.Color.Blue
            End If
        End If
    End Sub
#End Region
End Class
