' Builds the column layout of the ugResortStatus grid for a resort, a date range and a set of room
' categories. When ChkRC is checked, the grid gets captioned groups: a blank group holding the
' Date column, one group per room category with Altd, Occ, Avl and Occ% columns, and a TOTAL group
' with Pax plus the same four. Otherwise it gets a flat layout: Date, one column per room type,
' then the five total columns. In both modes, the category ids and names come from
' lstRoomcategory, using the checked items or every item when none is checked. A stored procedure
' returns which categories appear, and the code makes one group or column each time the roomcatid
' changes from the previous row.
Option Strict off
Option Explicit On

Imports Infragistics.Win.UltraWinGrid
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmRoomAllocationChart
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
   
#End Region

    Private Sub resortGridSettings()
        ' Resets the shared counters and the id list, so values from an earlier layout do not leak
        ' into this one.
        intRoomCnt = 0
        intsubHeadCnt = 0
        intsubTotalHeadCnt = 0
        strRoomCatId = ""
        If ChkRC.Checked = True Then
            ' This first unnamed group, index 0, later holds the Date column, so the category
            ' groups start at index 1.
            ugResortStatus.DisplayLayout.Bands(0).Groups.Add("")

            ' Only the checked categories are used when any are checked; the Else branch below
            ' falls back to every item in the list.
            If lstRoomcategory.CheckedItems.Count > 0 Then
                intRoomCnt = lstRoomcategory.CheckedItems.Count
                strTxtRoomCat = ""
                For i = 0 To intRoomCnt - 1
                    ' SubItems(1) holds the category id and Text holds the display name; each gets
                    ' a trailing comma that is trimmed after the loop.
                    strRoomCatId = strRoomCatId & (lstRoomcategory.CheckedItems(i).SubItems(1).Text) & ","
                    strTxtRoomCat = strTxtRoomCat & (lstRoomcategory.CheckedItems(i).Text) & ","
                Next i
                ' Drops the last character, the trailing comma, so ids 3 and 7 give "3,7," then
                ' "3,7".
                strRoomCatId = strRoomCatId.Remove(Len(strRoomCatId) - 1, 1)
                strTxtRoomCat = strTxtRoomCat.Remove(Len(strTxtRoomCat) - 1, 1)
                ugTxtRoomCategory.Text = strTxtRoomCat
                intRoomId = 0
                ' Dates go to the procedure as yyyy/MM/dd text, and the id list is passed as one
                ' quoted comma-separated string.
                sql = "spresortRoomStatusDupForQualaLor '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ," & GintCompanyID & ",'" & strRoomCatId & "'"
                dr = objclsCommRes.fnReturnRecordset(sql)
                If dr.HasRows = True Then
                    Do
                        ' Looks up the category description for the current row and uses it as the
                        ' group header.
                        intRoomCode = objclsCommRes2.fnReturnField("select roomcategorydescription from roomcategory where roomcategoryid=" & dr("roomcatid") & " and companyid=" & GintCompanyID & "")
                        ' A group is added only when roomcatid differs from the previous row, so
                        ' one group comes from each run of rows with the same category, in the
                        ' order the procedure returns them.
                        If intRoomId <> dr("roomcatid") Then
                            ugResortStatus.DisplayLayout.Bands(0).Groups.Add(intRoomCode)
                        End If
                        intRoomId = dr("roomcatid")
                        ' When Read finds no more rows, intRoomId goes back to 0 and the loop
                        ' ends.
                        If dr.Read <> True Then
                            intRoomId = 0
                            Exit Do
                        End If
                    Loop
                End If
            Else
                ' Same steps as the checked branch, run over every list item.
                intRoomCnt = lstRoomcategory.Items.Count
                strTxtRoomCat = ""
                For i = 0 To intRoomCnt - 1
                    strRoomCatId = strRoomCatId & (lstRoomcategory.Items(i).SubItems(1).Text) & ","
                    strTxtRoomCat = strTxtRoomCat & (lstRoomcategory.Items(i).Text) & ","
                Next i
                strRoomCatId = strRoomCatId.Remove(Len(strRoomCatId) - 1, 1)
                strTxtRoomCat = strTxtRoomCat.Remove(Len(strTxtRoomCat) - 1, 1)
                ugTxtRoomCategory.Text = strTxtRoomCat
                intRoomId = 0
                sql = "spresortRoomStatusDupForQualaLor '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ," & GintCompanyID & ",'" & strRoomCatId & "'"
                dr = objclsCommRes.fnReturnRecordset(sql)
                If dr.HasRows = True Then
                    Do
                        intRoomCode = objclsCommRes2.fnReturnField("select roomcategorydescription from roomcategory where roomcategoryid=" & dr("roomcatid") & " and companyid=" & GintCompanyID & "")
                        If intRoomId <> dr("roomcatid") Then
                            ugResortStatus.DisplayLayout.Bands(0).Groups.Add(intRoomCode)
                        End If
                        intRoomId = dr("roomcatid")
                        If dr.Read <> True Then
                            intRoomId = 0
                            Exit Do
                        End If
                    Loop
                End If

            End If
            ' TOTAL is added last, so it is always the final group, after all the category groups.
            ugResortStatus.DisplayLayout.Bands(0).Groups.Add("TOTAL")

            ugResortStatus.DisplayLayout.Bands(0).Columns.Add(0, "Date")
            ugResortStatus.DisplayLayout.Bands(0).Columns(0).Width = 75
            ugResortStatus.DisplayLayout.Bands(0).Columns(0).Group = ugResortStatus.DisplayLayout.Bands(0).Groups(0)

            ' Subtracts the blank Date group and the TOTAL group, leaving the number of category
            ' groups.
            intRoomCnt = ugResortStatus.DisplayLayout.Bands(0).Groups.Count - 2
            ' Each category gets four columns; with 3 categories that is 12, and
            ' intsubTotalHeadCnt is 17, the index of the last total column.
            intsubHeadCnt = intRoomCnt * 4
            intsubTotalHeadCnt = intsubHeadCnt + 5
            Dim count As Integer
            count = 1
            k = 1

            ' k walks the groups from 1, and count walks the columns from 1, since column 0 is
            ' Date; each pass adds Altd, Occ, Avl and Occ% to one category group.
            For i = 1 To intRoomCnt
                ugResortStatus.DisplayLayout.Bands(0).Columns.Add(count, "Altd")
                ugResortStatus.DisplayLayout.Bands(0).Columns(count).Width = 40
                ugResortStatus.DisplayLayout.Bands(0).Columns(count).Group = ugResortStatus.DisplayLayout.Bands(0).Groups(k)
                count = count + 1
                ugResortStatus.DisplayLayout.Bands(0).Columns.Add(count, "Occ")
                ugResortStatus.DisplayLayout.Bands(0).Columns(count).Width = 40
                ugResortStatus.DisplayLayout.Bands(0).Columns(count).Group = ugResortStatus.DisplayLayout.Bands(0).Groups(k)
                count = count + 1
                ugResortStatus.DisplayLayout.Bands(0).Columns.Add(count, "Avl")
                ugResortStatus.DisplayLayout.Bands(0).Columns(count).Width = 40
                ugResortStatus.DisplayLayout.Bands(0).Columns(count).Group = ugResortStatus.DisplayLayout.Bands(0).Groups(k)
                count = count + 1
                ugResortStatus.DisplayLayout.Bands(0).Columns.Add(count, "Occ%")
                ugResortStatus.DisplayLayout.Bands(0).Columns(count).Width = 40
                ugResortStatus.DisplayLayout.Bands(0).Columns(count).Group = ugResortStatus.DisplayLayout.Bands(0).Groups(k)
                count = count + 1
                ' After the loop, k equals intRoomCnt + 1, which is the index of the TOTAL group.
                k = k + 1
            Next


            ' The total columns start right after the last category column; with 3 categories they
            ' take indexes 13 to 17.
            i = intsubHeadCnt + 1

            ugResortStatus.DisplayLayout.Bands(0).Columns.Add(i, "Pax")
            ugResortStatus.DisplayLayout.Bands(0).Columns(i).Width = 40
            ugResortStatus.DisplayLayout.Bands(0).Columns(i).Group = ugResortStatus.DisplayLayout.Bands(0).Groups(k)
            ugResortStatus.DisplayLayout.Bands(0).Columns.Add(i + 1, "Altd")
            ugResortStatus.DisplayLayout.Bands(0).Columns(i + 1).Width = 40
            ugResortStatus.DisplayLayout.Bands(0).Columns(i + 1).Group = ugResortStatus.DisplayLayout.Bands(0).Groups(k)
            ugResortStatus.DisplayLayout.Bands(0).Columns.Add(i + 2, "Occ")
            ugResortStatus.DisplayLayout.Bands(0).Columns(i + 2).Width = 40
            ugResortStatus.DisplayLayout.Bands(0).Columns(i + 2).Group = ugResortStatus.DisplayLayout.Bands(0).Groups(k)
            ugResortStatus.DisplayLayout.Bands(0).Columns.Add(i + 3, "Avl")
            ugResortStatus.DisplayLayout.Bands(0).Columns(i + 3).Width = 40
            ugResortStatus.DisplayLayout.Bands(0).Columns(i + 3).Group = ugResortStatus.DisplayLayout.Bands(0).Groups(k)
            ugResortStatus.DisplayLayout.Bands(0).Columns.Add(i + 4, "Occ%")
            ugResortStatus.DisplayLayout.Bands(0).Columns(i + 4).Width = 40
            ugResortStatus.DisplayLayout.Bands(0).Columns(i + 4).Group = ugResortStatus.DisplayLayout.Bands(0).Groups(k)


        Else

            ' Flat layout: there are no groups, and Date is column 0.
            ugResortStatus.DisplayLayout.Bands(0).Columns.Add(0, "Date")
            ugResortStatus.DisplayLayout.Bands(0).Columns(0).Width = 75
            If lstRoomcategory.CheckedItems.Count > 0 Then
                intRoomCnt = lstRoomcategory.CheckedItems.Count
                ' j is the next free column index, and it moves forward each time a category
                ' column is added.
                j = 1
                strRoomCatId = ""
                strTxtRoomCat = ""
                For i = 0 To intRoomCnt - 1
                    strRoomCatId = strRoomCatId & (lstRoomcategory.CheckedItems(i).SubItems(1).Text) & ","
                    strTxtRoomCat = strTxtRoomCat & (lstRoomcategory.CheckedItems(i).Text) & ","
                Next i
                strRoomCatId = strRoomCatId.Remove(Len(strRoomCatId) - 1, 1)
                strTxtRoomCat = strTxtRoomCat.Remove(Len(strTxtRoomCat) - 1, 1)
                ugTxtRoomCategory.Text = strTxtRoomCat
                intRoomId = 0
                ' This mode calls spresortRoomStatus, and the column caption comes from the
                ' roomtype field of the result instead of a separate description lookup.
                sql = "spresortRoomStatus '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ," & GintCompanyID & ",'" & strRoomCatId & "'"
                dr = objclsCommRes.fnReturnRecordset(sql)
                If dr.HasRows = True Then
                    Do
                        ' A column is added only when the category changes from the previous row,
                        ' so each run of same-category rows gives one column.
                        If intRoomId <> dr("roomcatid") Then
                            ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j, dr("roomtype"))
                            ugResortStatus.DisplayLayout.Bands(0).Columns(j).Width = 40
                            j = j + 1
                        End If
                        intRoomId = dr("roomcatid")
                        If dr.Read <> True Then
                            intRoomId = 0
                            Exit Do
                        End If
                    Loop
                End If
            Else
                ' Same steps over every list item when nothing is checked; here the name is
                ' appended before the id, which does not change either string.
                intRoomCnt = lstRoomcategory.Items.Count
                j = 1
                strRoomCatId = ""
                strTxtRoomCat = ""
                For i = 0 To intRoomCnt - 1
                    strTxtRoomCat = strTxtRoomCat & (lstRoomcategory.Items(i).Text) & ","
                    strRoomCatId = strRoomCatId & (lstRoomcategory.Items(i).SubItems(1).Text) & ","
                Next i
                strRoomCatId = strRoomCatId.Remove(Len(strRoomCatId) - 1, 1)
                strTxtRoomCat = strTxtRoomCat.Remove(Len(strTxtRoomCat) - 1, 1)
                ugTxtRoomCategory.Text = strTxtRoomCat
                intRoomId = 0
                sql = "spresortRoomStatus '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ," & GintCompanyID & ",'" & strRoomCatId & "'"
                dr = objclsCommRes.fnReturnRecordset(sql)
                If dr.HasRows = True Then
                    Do
                        If intRoomId <> dr("roomcatid") Then
                            ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j, dr("roomtype"))
                            ugResortStatus.DisplayLayout.Bands(0).Columns(j).Width = 40
                            j = j + 1
                        End If
                        intRoomId = dr("roomcatid")
                        If dr.Read <> True Then
                            intRoomId = 0
                            Exit Do
                        End If
                    Loop
                End If
            End If

            ' The five total columns follow the last room-type column at j through j + 4; with 4
            ' types they take indexes 5 to 9, and Total Pax is wider at 55.
            ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j, "Total Pax")
            ugResortStatus.DisplayLayout.Bands(0).Columns(j).Width = 55

            ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j + 1, "Altd")
            ugResortStatus.DisplayLayout.Bands(0).Columns(j + 1).Width = 40

            ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j + 2, "Occ")
            ugResortStatus.DisplayLayout.Bands(0).Columns(j + 2).Width = 40

            ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j + 3, "Avl")
            ugResortStatus.DisplayLayout.Bands(0).Columns(j + 3).Width = 40

            ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j + 4, "Occ%")
            ugResortStatus.DisplayLayout.Bands(0).Columns(j + 4).Width = 40

        End If
    End Sub

End Class
