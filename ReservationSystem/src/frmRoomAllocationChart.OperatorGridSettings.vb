' Builds the column and group layout of the ugTourOperator grid for the room allocation chart,
' choosing among three layouts. With no resort selected, it queries the tour operator's resorts
' and room categories and adds one column per room category code, or one group per description
' when ChkRC is checked. With a resort selected, the room categories come from the spToRoomStatus
' or spToRoomStatusDupForQualaLor procedure for the chosen dates, resort, categories and operator.
' Existing rows are deleted and the band reset before anything is added. The run leaves its
' counts, comma-separated id lists, column index j and intExitflag in form-level fields.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports commonmodule

Partial Public Class frmRoomAllocationChart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each layout starts with a Date column at index 0 and ends with total columns. Columns are
    ''' added at explicit indexes, so the running index must always point just past the last column
    ''' added.
    ''' </summary>
    Private Sub operatorGridSettings()
        ' Next column index in the grouped layout, which holds four columns per room group.
        Dim intColNo As Integer
        Try
            ' When a resort is selected, the counters are cleared here; when none is selected,
            ' they are cleared in the block below, so every run starts from zero.
            If cboResort.SelectedIndex <> -1 Then
                intRoomCnt = 0
                intsubHeadCnt = 0
                intsubTotalHeadCnt = 0
            End If
            ' Rows are removed from the last index down so that deleting one does not shift the
            ' rows still to be visited; False deletes each row without a prompt.
            For i = ugTourOperator.Rows.Count - 1 To 0 Step -1
                ugTourOperator.Rows(i).Delete(False)
            Next
            ' Resetting band 0 clears the columns and groups from the previous run, so the adds
            ' below start on an empty band.
            ugTourOperator.DisplayLayout.Bands(0).Reset()
            If cboResort.SelectedIndex = -1 Then
                ' With no resort selected, the chart covers every resort and room category linked
                ' to the tour operator.
                ugTxtRoomCategory.Text = "All Room category"
                strResortId = ""
                strRoomCatId = ""
                intRoomCnt = 0
                intsubHeadCnt = 0
                intsubTotalHeadCnt = 0
                ' Collects resorts from the operator's confirmed, non-cancelled reservations plus
                ' resorts in its non-cancelled contracts; UNION ALL can repeat a resort, and the
                ' outer DISTINCT reduces that to one row each.
                sql = "select distinct resortid  from ( " & _
                " select distinct resortid from reservationheader rh " & _
                " where rh.toid=" & cboTouroperator.SelectedValue & " " & _
                " and rh.companyid = " & intCompanyID & _
                " and rh.cancelledbit = 0 " & _
                " and rh.ConfirmChk = 1 " & _
                " Union All  " & _
                " select distinct  resortid from tocontractdetail td, tocontractheader  th where  " & _
                "  th.TOContractID = td.TOContractID and  th.companyid = td.companyid and th.Cancelled = 0 and " & _
                " th.toid=" & cboTouroperator.SelectedValue & " and th.companyid =" & intCompanyID & ")temp1 "

                strResortId = ""
                ' The Do...Loop While form reads a row before calling Read, so it expects the
                ' reader returned here to be on its first row already.
                dr = objclscommRes.fnReturnRecordset(sql)

                If dr.HasRows = True Then
                    intExitflag = 0

                    Do
                        strResortId = strResortId & dr.GetValue(0) & ","
                    Loop While dr.Read = True
                    ' Drops the trailing comma so the list can go inside IN ( ); for example
                    ' "3,7," becomes "3,7".
                    strResortId = strResortId.Remove((Len(strResortId) - 1), 1)
                Else
                    ' A set flag with no columns added tells the caller there is nothing to show
                    ' for this operator.
                    intExitflag = 1
                    MsgBox("No data is present for the selected options", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If

                ' Gathers the room category ids from confirmed reservations and from contract
                ' allotments at the resorts just found, sorted by id so that repeats of one id
                ' come back next to each other.
                sql = " Select distinct tad.RoomCategoryID from reservationaccomodationdetails tad, " & _
                        " reservationheader rh Where rh.companyid = tad.companyid And rh.reservationid = tad.reservationid " & _
                        " and rh.CancelledBit=0  and rh.ConfirmChk = 1 and rh.toid = " & cboTouroperator.SelectedValue & "" & _
                        " and rh.resortid in ( " & strResortId & " ) and rh.companyid= " & GintCompanyID & "" & _
                        " union all" & _
                        " select distinct tad.RoomCategoryID" & _
                        " from tocontractallotmentdetail tad ,tocontractdetail td, " & _
                        " tocontractheader  th" & _
                        " where th.TOContractID = td.TOContractID and th.companyid = td.companyid and" & _
                        " tad.companyid = td.companyid and td.ToContractId = tad.ToContractId and " & _
                        " td.ToContractDetailID= tad.ToContractDetailID" & _
                        " and th.toid=" & cboTouroperator.SelectedValue & "" & _
                        " and th.companyid =" & intCompanyID & "" & _
                        " and td.resortid in ( " & strResortId & " ) " & _
                        " order by tad.RoomCategoryID"

                dr = objclscommRes.fnReturnRecordset(sql)
                strRoomCatId = ""
                strCate = ""
                ' In the flat layout the Date column goes in first, and j is the next free column
                ' index.
                If ChkRC.Checked = False Then
                    ugTourOperator.DisplayLayout.Bands(0).Columns.Add(0, "Date")
                    ugTourOperator.DisplayLayout.Bands(0).Columns(0).Width = 75
                    j = 1
                End If
                If dr.HasRows = True Then
                    If ChkRC.Checked = True Then
                        ' In the grouped layout an empty-captioned first group is added to hold
                        ' the Date column, which is attached to Groups(0) further down.
                        ugTourOperator.DisplayLayout.Bands(0).Groups.Add("")
                    End If

                    Do
                        strRoomCatId = strRoomCatId & dr.GetValue(0) & ","
                        If ChkRC.Checked = False Then
                            intRoomCode = objclscommRes2.fnReturnField("select roomcategorycode from roomcategory where roomcategoryid=" & dr.GetValue(0) & " and companyid=" & GintCompanyID & "")
                            ' strCate holds the previous row's code, so only repeats arriving next
                            ' to each other are skipped. The sort on id makes the UNION ALL
                            ' duplicates of one id adjacent, and each new code adds a 40-wide
                            ' column.
                            If strCate <> intRoomCode Then
                                intRoomCnt = intRoomCnt + 1
                                ugTourOperator.DisplayLayout.Bands(0).Columns.Add(j, intRoomCode)
                                ugTourOperator.DisplayLayout.Bands(0).Columns(j).Width = 40
                                j = j + 1
                            End If
                            strCate = intRoomCode
                        End If

                        If ChkRC.Checked = True Then
                            ' The grouped layout captions each group with the category description
                            ' rather than the code, again skipping a value equal to the previous
                            ' one.
                            intRoomCode = objclscommRes2.fnReturnField("select roomcategorydescription from roomcategory where roomcategoryid=" & dr.GetValue(0) & " and companyid=" & GintCompanyID & "")
                            If strCate <> intRoomCode Then
                                intRoomCnt = intRoomCnt + 1
                                ugTourOperator.DisplayLayout.Bands(0).Groups.Add(intRoomCode)
                                j = j + 1
                            End If
                            strCate = intRoomCode
                        End If

                    Loop While dr.Read = True
                    strRoomCatId = strRoomCatId.Remove((Len(strRoomCatId) - 1), 1)
                End If
            End If

            ' Grouped layout: each room group receives four sub-columns and a final TOTAL group
            ' receives five, whichever way the groups were created.
            If ChkRC.Checked = True Then
                If cboResort.SelectedIndex <> -1 Then
                    ugTourOperator.DisplayLayout.Bands(0).Groups.Add("")
                    ' Checked room categories take priority; when none are checked, every listed
                    ' category is used. SubItems(1) of each list item holds the id that goes into
                    ' the procedure's list.
                    If lstRoomcategory.CheckedItems.Count > 0 Then
                        intRoomCnt = lstRoomcategory.CheckedItems.Count

                        strRoomCatId = ""
                        For i = 0 To intRoomCnt - 1
                            strRoomCatId = strRoomCatId & lstRoomcategory.CheckedItems(i).SubItems(1).Text & ","
                        Next
                        ' No empty-string guard is needed here because at least one item is
                        ' checked, so the list always ends in a comma.
                        strRoomCatId = strRoomCatId.Remove((Len(strRoomCatId) - 1), 1)
                        ' The grouped layout calls spToRoomStatusDupForQualaLor and the flat layout
                        ' calls spToRoomStatus. Dates go as yyyy/MM/dd, and the ids go as one
                        ' quoted comma list.
                        sql = "spToRoomStatusDupForQualaLor '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & _
                              cboResort.SelectedValue & " ," & GintCompanyID & ",'" & strRoomCatId & "'," & cboTouroperator.SelectedValue & ""
                        dr = objclscommRes.fnReturnRecordset(sql)
                        ' intRoomId holds the previous row's roomcatid, so only a change of
                        ' roomcatid adds a group, and consecutive rows of one category produce a
                        ' single group.
                        intRoomId = 0
                        If dr.HasRows = True Then
                            Do
                                intRoomCode = objclscommRes2.fnReturnField("select roomcategorydescription from roomcategory where roomcategoryid=" & dr("roomcatid") & _
                                                                            " and companyid=" & GintCompanyID & "")

                                If intRoomId <> dr("roomcatid") Then
                                    ugTourOperator.DisplayLayout.Bands(0).Groups.Add(intRoomCode)
                                End If
                                intRoomId = dr("roomcatid")
                            Loop While dr.Read = True
                        End If
                    Else
                        intRoomCnt = lstRoomcategory.Items.Count

                        strRoomCatId = ""
                        For i = 0 To intRoomCnt - 1
                            strRoomCatId = strRoomCatId & lstRoomcategory.Items(i).SubItems(1).Text & ","
                        Next
                        ' With no items in the list, the string stays empty and is passed to the
                        ' procedure as ''.
                        If strRoomCatId <> "" Then strRoomCatId = strRoomCatId.Remove((Len(strRoomCatId) - 1), 1)
                        sql = "spToRoomStatusDupForQualaLor '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & _
                              cboResort.SelectedValue & " ," & GintCompanyID & ",'" & strRoomCatId & "'," & cboTouroperator.SelectedValue & ""
                        dr = objclscommRes.fnReturnRecordset(sql)
                        intRoomId = 0
                        If dr.HasRows = True Then
                            Do
                                intRoomCode = objclscommRes2.fnReturnField("select roomcategorydescription from roomcategory where roomcategoryid=" & dr("roomcatid") & _
                                                                           " and companyid=" & GintCompanyID & "")

                                If intRoomId <> dr("roomcatid") Then
                                    ugTourOperator.DisplayLayout.Bands(0).Groups.Add(intRoomCode)
                                End If
                                intRoomId = dr("roomcatid")
                            Loop While dr.Read = True
                        End If
                    End If

                End If

                ' TOTAL is the last group, and the first group holds the Date column.
                ugTourOperator.DisplayLayout.Bands(0).Groups.Add("TOTAL")
                ugTourOperator.DisplayLayout.Bands(0).Columns.Add(0, "Date")
                ugTourOperator.DisplayLayout.Bands(0).Columns(0).Width = 75
                ugTourOperator.DisplayLayout.Bands(0).Columns(0).Group = ugTourOperator.DisplayLayout.Bands(0).Groups(0)
                ' The group count minus the Date group and the TOTAL group gives the room groups.
                ' For example, with 3 categories there are 5 groups, so intRoomCnt = 3,
                ' intsubHeadCnt = 12 columns, and intsubTotalHeadCnt = 17, the index of the final
                ' Occ% column.
                intRoomCnt = ugTourOperator.DisplayLayout.Bands(0).Groups.Count - 2
                intsubHeadCnt = intRoomCnt * 4
                intsubTotalHeadCnt = intsubHeadCnt + 5
                intColNo = 1
                ' k walks the groups from 1, the first room group, in step with the four columns
                ' added for each.
                k = 1

                For i = 1 To intRoomCnt

                    ' Altd, Occ, Avl and Occ% are added in this order for each room group, and
                    ' intColNo advances once per column.
                    ugTourOperator.DisplayLayout.Bands(0).Columns.Add(intColNo, "Altd")
                    ugTourOperator.DisplayLayout.Bands(0).Columns(intColNo).Width = 40

                    ugTourOperator.DisplayLayout.Bands(0).Columns(intColNo).Group = ugTourOperator.DisplayLayout.Bands(0).Groups(k)
                    intColNo = intColNo + 1

                    ugTourOperator.DisplayLayout.Bands(0).Columns.Add(intColNo, "Occ")
                    ugTourOperator.DisplayLayout.Bands(0).Columns(intColNo).Width = 40
                    ugTourOperator.DisplayLayout.Bands(0).Columns(intColNo).Group = ugTourOperator.DisplayLayout.Bands(0).Groups(k)
                    intColNo = intColNo + 1

                    ugTourOperator.DisplayLayout.Bands(0).Columns.Add(intColNo, "Avl")
                    ugTourOperator.DisplayLayout.Bands(0).Columns(intColNo).Width = 40
                    ugTourOperator.DisplayLayout.Bands(0).Columns(intColNo).Group = ugTourOperator.DisplayLayout.Bands(0).Groups(k)
                    intColNo = intColNo + 1

                    ugTourOperator.DisplayLayout.Bands(0).Columns.Add(intColNo, "Occ%")
                    ugTourOperator.DisplayLayout.Bands(0).Columns(intColNo).Width = 40
                    ugTourOperator.DisplayLayout.Bands(0).Columns(intColNo).Group = ugTourOperator.DisplayLayout.Bands(0).Groups(k)
                    intColNo = intColNo + 1
                    k = k + 1
                Next

                ' i now equals intColNo, the first index after the room columns. With 3 categories
                ' that is 13, so the TOTAL columns take indexes 13 to 17.
                i = intsubHeadCnt + 1

                ugTourOperator.DisplayLayout.Bands(0).Columns.Add(i, "Pax")
                ugTourOperator.DisplayLayout.Bands(0).Columns(i).Width = 40
                ' After the loop, k is intRoomCnt + 1, the TOTAL group.
                ugTourOperator.DisplayLayout.Bands(0).Columns(i).Group = ugTourOperator.DisplayLayout.Bands(0).Groups(k)


                ugTourOperator.DisplayLayout.Bands(0).Columns.Add(i + 1, "Altd")
                ugTourOperator.DisplayLayout.Bands(0).Columns(i + 1).Width = 40
                ugTourOperator.DisplayLayout.Bands(0).Columns(i + 1).Group = ugTourOperator.DisplayLayout.Bands(0).Groups(k)

                ugTourOperator.DisplayLayout.Bands(0).Columns.Add(i + 2, "Occ")
                ugTourOperator.DisplayLayout.Bands(0).Columns(i + 2).Width = 40
                ugTourOperator.DisplayLayout.Bands(0).Columns(i + 2).Group = ugTourOperator.DisplayLayout.Bands(0).Groups(k)

                ugTourOperator.DisplayLayout.Bands(0).Columns.Add(i + 3, "Avl")
                ugTourOperator.DisplayLayout.Bands(0).Columns(i + 3).Width = 40
                ugTourOperator.DisplayLayout.Bands(0).Columns(i + 3).Group = ugTourOperator.DisplayLayout.Bands(0).Groups(k)

                ugTourOperator.DisplayLayout.Bands(0).Columns.Add(i + 4, "Occ%")
                ugTourOperator.DisplayLayout.Bands(0).Columns(i + 4).Width = 40
                ugTourOperator.DisplayLayout.Bands(0).Columns(i + 4).Group = ugTourOperator.DisplayLayout.Bands(0).Groups(k)
                ' Leaving here keeps the flat-layout total columns at the end of the method from
                ' being added a second time.
                Exit Sub
            End If

            ' Flat layout for a selected resort: Date, then one column per room category code
            ' returned by spToRoomStatus, then the totals.
            If cboResort.SelectedIndex <> -1 Then
                ugTourOperator.DisplayLayout.Bands(0).Columns.Add(0, "Date")
                ugTourOperator.DisplayLayout.Bands(0).Columns(0).Width = 75
                If lstRoomcategory.CheckedItems.Count > 0 Then
                    intRoomCnt = lstRoomcategory.CheckedItems.Count

                    ' j restarts at 1, just after Date, since the band was reset above.
                    j = 1
                    strRoomCatId = ""
                    For i = 0 To intRoomCnt - 1
                        strRoomCatId = strRoomCatId & lstRoomcategory.CheckedItems(i).SubItems(1).Text & ","
                    Next
                    strRoomCatId = strRoomCatId.Remove((Len(strRoomCatId) - 1), 1)
                Else
                    intRoomCnt = lstRoomcategory.Items.Count

                    j = 1
                    strRoomCatId = ""
                    For i = 0 To intRoomCnt - 1
                        strRoomCatId = strRoomCatId & lstRoomcategory.Items(i).SubItems(1).Text & ","
                    Next
                    If strRoomCatId <> "" Then strRoomCatId = strRoomCatId.Remove((Len(strRoomCatId) - 1), 1)
                End If
                ' The flat layout passes the same arguments as the grouped layout, but to
                ' spToRoomStatus.
                sql = "spToRoomStatus '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & _
                      cboResort.SelectedValue & " ," & GintCompanyID & ",'" & strRoomCatId & "'," & cboTouroperator.SelectedValue & ""
                dr = objclscommRes.fnReturnRecordset(sql)
                intRoomId = 0
                If dr.HasRows = True Then
                    Do
                        ' Flat columns are captioned with the category code, and a column is added
                        ' only when roomcatid differs from the previous row's.
                        intRoomCode = objclscommRes2.fnReturnField("select roomcategorycode from roomcategory where roomcategoryid=" & dr("roomcatid") & _
                                                                        " and companyid=" & GintCompanyID & "")

                        If intRoomId <> dr("roomcatid") Then
                            ugTourOperator.DisplayLayout.Bands(0).Columns.Add(j, intRoomCode)
                            ugTourOperator.DisplayLayout.Bands(0).Columns(j).Width = 40
                            j = j + 1
                        End If
                        intRoomId = dr("roomcatid")
                    Loop While dr.Read = True
                End If
            End If


            ' Both flat paths reach this point with j as the next free index. For example, with
            ' two category columns at 1 and 2, Total Pax goes at 3 and Occ% at 7.
            ugTourOperator.DisplayLayout.Bands(0).Columns.Add(j, "Total Pax")
            ugTourOperator.DisplayLayout.Bands(0).Columns(j).Width = 55
            ugTourOperator.DisplayLayout.Bands(0).Columns.Add(j + 1, "Altd")
            ugTourOperator.DisplayLayout.Bands(0).Columns(j + 1).Width = 40
            ugTourOperator.DisplayLayout.Bands(0).Columns.Add(j + 2, "Occ")
            ugTourOperator.DisplayLayout.Bands(0).Columns(j + 2).Width = 40
            ugTourOperator.DisplayLayout.Bands(0).Columns.Add(j + 3, "Avl")
            ugTourOperator.DisplayLayout.Bands(0).Columns(j + 3).Width = 40
            ugTourOperator.DisplayLayout.Bands(0).Columns.Add(j + 4, "Occ%")
            ugTourOperator.DisplayLayout.Bands(0).Columns(j + 4).Width = 40
            ' The normal end of every flat layout; only the Catch below runs after this.
            Exit Sub

        Catch e As Exception
            ' Any failure is shown as a message, and the flag keeps the fill from running on a
            ' partly built grid.
            MsgBox(e.Message)
            intExitflag = 1
        End Try
    End Sub
End Class
