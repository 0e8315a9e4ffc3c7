' Builds the column layout of the ugResortStatus grid in one of two shapes, chosen by the ChkRC
' check box. Both shapes use the checked room categories, or every listed category when none is
' checked. They join those categories into a comma-separated id list and a caption list, run a
' stored procedure for the date range, resort and company, and walk the returned rows to make one
' header per distinct roomcatid. With ChkRC checked, each category becomes a group of
' Altd/Occ/Avl/Occ% columns, placed between a Date group and a TOTAL group; otherwise each
' category is a single column captioned by its roomtype, followed by total columns. Form-level
' fields (intRoomCnt, strRoomCatId, strTxtRoomCat, intRoomId and the counters i, j, k) carry the
' results, and the band's Groups and Columns are only added to here, never cleared.
Partial Public Class frmShowRoomStatus
    Inherits System.Windows.Forms.Form


    Private Sub resortGridSettings()
        ' Reset the counts and id list so that values from an earlier run do not carry into this
        ' layout.
        intRoomCnt = 0
        intsubHeadCnt = 0
        intsubTotalHeadCnt = 0
        strRoomCatId = ""
        If ChkRC.Checked = True Then
            ' This untitled group is added first so that it sits at index 0 and later holds only
            ' the Date column; the category groups follow it in row order.
            Me.ugResortStatus.DisplayLayout.Bands(0).Groups.Add("")
            Dim intCol As Integer
            If Me.lstRoomcategory.CheckedItems.Count > 0 Then
                intRoomCnt = lstRoomcategory.CheckedItems.Count
                strTxtRoomCat = ""
                For i = 0 To intRoomCnt - 1
                    ' SubItems(1) holds the category id and the item's own Text holds its caption.
                    ' Both lists get a trailing comma that is trimmed after the loop, so ids 3 and
                    ' 7 give "3,7," and then "3,7".
                    strRoomCatId = strRoomCatId & lstRoomcategory.CheckedItems(i).SubItems(1).Text & ","
                    strTxtRoomCat = strTxtRoomCat & lstRoomcategory.CheckedItems(i).Text & ","
                Next i

                ' Drop the final comma. This needs at least one entry, which holds here because
                ' the checked count is above zero.
                strRoomCatId = strRoomCatId.Remove(Len(strRoomCatId) - 1, 1)
                strTxtRoomCat = strTxtRoomCat.Remove(Len(strTxtRoomCat) - 1, 1)
                Me.ugTxtRoomCategory.Text = strTxtRoomCat


                intRoomId = 0

                ' Arguments in order: from date, to date (both quoted as yyyy/MM/dd), resort id,
                ' company id, and the quoted comma-separated category ids. Only the ChkRC layout
                ' calls this procedure.
                sql = "spresortRoomStatusDupForQualaLor " & "'" & Format(Me.dtpFromDate.Value, "yyyy/MM/dd") & "'" & "," & "'" & Format(Me.dtpToDate.Value, "yyyy/MM/dd") & "'" & "," & Me.cboResort.SelectedValue & " ," & GintCompanyID & ",'" & strRoomCatId & "'"
                dr = objclscommRes.fnReturnRecordset(sql)
                ' Rows are handled with a label loop: the row the reader is on is processed first,
                ' then Read advances and control jumps back while Read returns True.
                If dr.HasRows = True Then
Retry1:
                    ' The category description for the group caption is fetched through a second
                    ' object, and the lookup runs for every row, including rows that add no group.
                    intRoomCode = objclscommRes2.fnReturnField("select roomcategorydescription from roomcategory where roomcategoryid=" & dr("roomcatid") & " and companyid=" & GintCompanyID & "")
                    ' A group is added only when roomcatid differs from the previous row's value,
                    ' so rows must arrive grouped by category. Ids 5,5,7 add two groups, while
                    ' 5,7,5 would add three. Because the comparison starts at 0, a first row with
                    ' roomcatid 0 adds no group.
                    If intRoomId <> dr("roomcatid") Then
                        Me.ugResortStatus.DisplayLayout.Bands(0).Groups.Add(intRoomCode)
                    End If
                    intRoomId = dr("roomcatid")
                    If dr.Read <> False Then
                        GoTo Retry1
                    Else
                        ' Reset so that the next header pass starts comparing from 0 again.
                        intRoomId = 0
                    End If
                End If


            Else
                ' No category is checked, so every listed category is used. With an empty list the
                ' id string stays empty, the Remove below gets a start index of -1, and it raises
                ' an exception.
                intRoomCnt = lstRoomcategory.Items.Count
                strTxtRoomCat = ""
                For i = 0 To intRoomCnt - 1
                    strRoomCatId = strRoomCatId & lstRoomcategory.Items(i).SubItems(1).Text & ","
                    strTxtRoomCat = strTxtRoomCat & lstRoomcategory.Items(i).Text & ","
                Next i

                strRoomCatId = strRoomCatId.Remove(Len(strRoomCatId) - 1, 1)
                strTxtRoomCat = strTxtRoomCat.Remove(Len(strTxtRoomCat) - 1, 1)
                Me.ugTxtRoomCategory.Text = strTxtRoomCat


                intRoomId = 0

                sql = "spresortRoomStatusDupForQualaLor " & "'" & Format(Me.dtpFromDate.Value, "yyyy/MM/dd") & "'" & "," & "'" & Format(Me.dtpToDate.Value, "yyyy/MM/dd") & "'" & "," & Me.cboResort.SelectedValue & " ," & GintCompanyID & ",'" & strRoomCatId & "'"
                dr = objclscommRes.fnReturnRecordset(sql)
                If dr.HasRows = True Then
Retry:
                    intRoomCode = objclscommRes2.fnReturnField("select roomcategorydescription from roomcategory where roomcategoryid=" & dr("roomcatid") & " and companyid=" & GintCompanyID & "")
                    If intRoomId <> dr("roomcatid") Then
                        Me.ugResortStatus.DisplayLayout.Bands(0).Groups.Add(intRoomCode)
                    End If
                    intRoomId = dr("roomcatid")
                    If dr.Read <> False Then
                        GoTo Retry
                    Else
                        intRoomId = 0
                    End If
                End If


            End If
            ' TOTAL is added last, so its index is one past the final category group, which is
            ' where k ends after the column loop.
            Me.ugResortStatus.DisplayLayout.Bands(0).Groups.Add("TOTAL")
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(0, "Date")
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns(0).Width = 75
            ' Tie the Date column to the untitled first group.
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns(0).Group = Me.ugResortStatus.DisplayLayout.Bands(0).Groups(0)
            ' With 3 categories, the category columns are 1–12, Pax is 13 and the totals are
            ' 14–17. 17 = 12 + 5 is the last column index.
            ' Group 0 (Date) and TOTAL are the only groups that are not categories.
            intRoomCnt = Me.ugResortStatus.DisplayLayout.Bands(0).Groups.Count - 2
            intsubHeadCnt = intRoomCnt * 4
            intsubTotalHeadCnt = intsubHeadCnt + 5
            intCol = 1
            k = 1
            ' intRoomCnt now equals the number of category groups added above. Groups(k) for each
            ' category and Groups(k) for TOTAL afterwards both depend on that count.
            For i = 1 To intRoomCnt
                ' Each pass adds four columns under Groups(k). intCol keeps counting across
                ' passes, so category k owns columns 4k-3 to 4k; for example, the second category
                ' gets columns 5 to 8.
                Me.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(intCol, "Altd")
                Me.ugResortStatus.DisplayLayout.Bands(0).Columns(intCol).Width = 40
                Me.ugResortStatus.DisplayLayout.Bands(0).Columns(intCol).Group = Me.ugResortStatus.DisplayLayout.Bands(0).Groups(k)
                intCol = intCol + 1
                Me.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(intCol, "Occ")
                Me.ugResortStatus.DisplayLayout.Bands(0).Columns(intCol).Width = 40
                Me.ugResortStatus.DisplayLayout.Bands(0).Columns(intCol).Group = Me.ugResortStatus.DisplayLayout.Bands(0).Groups(k)
                intCol = intCol + 1
                Me.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(intCol, "Avl")
                Me.ugResortStatus.DisplayLayout.Bands(0).Columns(intCol).Width = 40
                Me.ugResortStatus.DisplayLayout.Bands(0).Columns(intCol).Group = Me.ugResortStatus.DisplayLayout.Bands(0).Groups(k)
                intCol = intCol + 1
                Me.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(intCol, "Occ%")
                Me.ugResortStatus.DisplayLayout.Bands(0).Columns(intCol).Width = 40
                Me.ugResortStatus.DisplayLayout.Bands(0).Columns(intCol).Group = Me.ugResortStatus.DisplayLayout.Bands(0).Groups(k)
                intCol = intCol + 1
                k = k + 1
            Next i
            ' This is the first free index after the category columns: 13 with 3 categories. k now
            ' points at the TOTAL group, so Pax and the four total columns after it all fall under
            ' TOTAL.
            i = intsubHeadCnt + 1
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(i, "Pax")
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns(i).Width = 40
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns(i).Group = Me.ugResortStatus.DisplayLayout.Bands(0).Groups(k)
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(i + 1, "Altd")
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns(i + 1).Width = 40
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns(i + 1).Group = Me.ugResortStatus.DisplayLayout.Bands(0).Groups(k)

            Me.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(i + 2, "Occ")
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns(i + 2).Width = 40
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns(i + 2).Group = Me.ugResortStatus.DisplayLayout.Bands(0).Groups(k)

            Me.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(i + 3, "Avl")
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns(i + 3).Width = 40
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns(i + 3).Group = Me.ugResortStatus.DisplayLayout.Bands(0).Groups(k)
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(i + 4, "Occ%")
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns(i + 4).Width = 40
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns(i + 4).Group = Me.ugResortStatus.DisplayLayout.Bands(0).Groups(k)
        Else
            ' Without ChkRC no groups are made; Date goes at index 0, followed by a flat row of
            ' columns.
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(0, "Date")
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns(0).Width = 75
            If Me.lstRoomcategory.CheckedItems.Count > 0 Then
                intRoomCnt = lstRoomcategory.CheckedItems.Count
                ' j is the next free column index; each new category column takes it and then
                ' advances it.
                j = 1
                strRoomCatId = ""
                strTxtRoomCat = ""
                For i = 0 To intRoomCnt - 1
                    strRoomCatId = strRoomCatId & lstRoomcategory.CheckedItems(i).SubItems(1).Text & ","
                    strTxtRoomCat = strTxtRoomCat & lstRoomcategory.CheckedItems(i).Text & ","
                Next i

                strRoomCatId = strRoomCatId.Remove(Len(strRoomCatId) - 1, 1)
                strTxtRoomCat = strTxtRoomCat.Remove(Len(strTxtRoomCat) - 1, 1)
                Me.ugTxtRoomCategory.Text = strTxtRoomCat


                intRoomId = 0

                ' The argument order matches the grouped layout, but this calls the plain
                ' spresortRoomStatus procedure, whose rows must carry roomtype for the column
                ' captions.
                sql = "spresortRoomStatus " & "'" & Format(Me.dtpFromDate.Value, "yyyy/MM/dd") & "'" & "," & "'" & Format(Me.dtpToDate.Value, "yyyy/MM/dd") & "'" & "," & Me.cboResort.SelectedValue & " ," & GintCompanyID & ",'" & strRoomCatId & "'"
                dr = objclscommRes.fnReturnRecordset(sql)
                If dr.HasRows = True Then
Retry2:
                    ' As in the grouped layout, a column is added only when roomcatid changes from
                    ' the previous row. Its caption comes from that row's roomtype rather than
                    ' from a description lookup.
                    If intRoomId <> dr("roomcatid") Then
                        Me.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j, dr("roomtype"))
                        Me.ugResortStatus.DisplayLayout.Bands(0).Columns(j).Width = 40
                        j = j + 1
                    End If
                    intRoomId = dr("roomcatid")
                    If dr.Read <> False Then
                        GoTo Retry2
                    Else
                        intRoomId = 0
                    End If
                End If


            Else
                ' Fall back to all listed categories. Captions are appended before ids here, but
                ' each string is built on its own, so the results match the other branches.
                intRoomCnt = lstRoomcategory.Items.Count
                j = 1
                strRoomCatId = ""
                strTxtRoomCat = ""
                For i = 0 To intRoomCnt - 1
                    strTxtRoomCat = strTxtRoomCat & lstRoomcategory.Items(i).Text & ","
                    strRoomCatId = strRoomCatId & lstRoomcategory.Items(i).SubItems(1).Text & ","
                Next i
                ' The same trailing-comma trim as above; an empty item list makes Remove raise an
                ' exception here too.
                strRoomCatId = strRoomCatId.Remove(Len(strRoomCatId) - 1, 1)
                strTxtRoomCat = strTxtRoomCat.Remove(Len(strTxtRoomCat) - 1, 1)
                Me.ugTxtRoomCategory.Text = strTxtRoomCat


                intRoomId = 0

                sql = "spresortRoomStatus " & "'" & Format(Me.dtpFromDate.Value, "yyyy/MM/dd") & "'" & "," & "'" & Format(Me.dtpToDate.Value, "yyyy/MM/dd") & "'" & "," & Me.cboResort.SelectedValue & " ," & GintCompanyID & ",'" & strRoomCatId & "'"
                dr = objclscommRes.fnReturnRecordset(sql)
                If dr.HasRows = True Then
Retry3:
                    If intRoomId <> dr("roomcatid") Then
                        Me.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j, dr("roomtype"))
                        Me.ugResortStatus.DisplayLayout.Bands(0).Columns(j).Width = 40
                        j = j + 1
                    End If
                    intRoomId = dr("roomcatid")
                    If dr.Read <> False Then
                        GoTo Retry3
                    Else
                        intRoomId = 0
                    End If
                End If


            End If
            ' j is now one past the last category column, so the totals follow directly. With two
            ' categories, Total Pax lands at 3 and Occ% at 7.
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j, "Total Pax")
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns(j).Width = 55

            Me.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j + 1, "Altd")
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns(j + 1).Width = 40

            Me.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j + 2, "Occ")
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns(j + 2).Width = 40

            Me.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j + 3, "Avl")
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns(j + 3).Width = 40

            Me.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j + 4, "Occ%")
            Me.ugResortStatus.DisplayLayout.Bands(0).Columns(j + 4).Width = 40

        End If
    End Sub


End Class
