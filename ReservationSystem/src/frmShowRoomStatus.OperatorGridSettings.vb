Imports System.Math
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Partial Public Class frmShowRoomStatus
    Inherits System.Windows.Forms.Form

#Region " Methods "
    ''' <summary>
    ''' Builds the column and group layout of the tour operator grid (ugTourOperator) for the
    ''' current selection, before fillOperatorGridValues puts rows into it. ChkRC picks the layout:
    ''' checked gives one header group per room category holding Altd, Occ, Avl and Occ% columns,
    ''' then a TOTAL group; unchecked gives one narrow column per room category code, then five
    ''' total columns. With no resort chosen, categories come from every resort linked to the
    ''' operator. Setting intExitflag to 1 makes populateGrid skip the fill and makes cmdOK_Click
    ''' stop before showing the tab control.
    ''' </summary>
    Private Sub operatorGridSettings()
        Try
            ' The counters are cleared so that values from an earlier run do not carry into this
            ' layout.
            If cboResort.SelectedIndex <> -1 Then
                intRoomCnt = 0
                intsubHeadCnt = 0
                intsubTotalHeadCnt = 0
            End If
            ' With no resort chosen, the layout covers all resorts where the operator has
            ' confirmed, uncancelled reservations or uncancelled contracts.
            If cboResort.SelectedIndex = -1 Then
                ugTxtRoomCategory.Text = "All Room category"
                strResortId = ""
                strRoomCatId = ""
                intRoomCnt = 0
                intsubHeadCnt = 0
                intsubTotalHeadCnt = 0

                ' UNION ALL can return a resort ID from both sources, and the outer DISTINCT
                ' reduces it to one ID.
                sql = "select distinct resortid " & _
                      " from (  select distinct resortid from reservationheader rh " & _
                      " where rh.toid=" & cboTouroperator.SelectedValue & " " & _
                      " and rh.companyid = " & intCompanyID & " and rh.cancelledbit = 0 " & _
                      " and rh.ConfirmChk = 1  Union All  " & _
                      " select distinct  resortid from tocontractdetail td, tocontractheader  th where  " & _
                      "  th.TOContractID = td.TOContractID and " & _
                      " th.companyid = td.companyid and th.Cancelled = 0 and " & _
                      " th.toid=" & cboTouroperator.SelectedValue & " and th.companyid =" & intCompanyID & ")temp1 "

                strResortId = ""
                ' Each loop body reads the current row before dr.Read moves on, and the loop ends
                ' when Read returns False.
                dr = objclscommRes.fnReturnRecordset(sql)
                If dr.HasRows Then
                    intExitflag = 0
                    Do
                        strResortId = strResortId & dr.GetValue(0) & ","
                    Loop While dr.Read
                    ' Removes the trailing comma. For example, resort IDs 3 and 7 build "3,7,",
                    ' which becomes "3,7" for the IN lists below.
                    strResortId = strResortId.Remove(Len(strResortId) - 1, 1)
                Else
                    ' No linked resort means nothing to show, so the flag is set to 1 and the
                    ' method returns before adding any columns.
                    intExitflag = 1
                    MsgBox("No data is present for the selected options")
                    Return
                End If

                ' Room categories are gathered from confirmed reservations and from contract
                ' allotments in those resorts. They are sorted by ID, so a category returned by
                ' both parts appears on adjacent rows.
                sql = " Select distinct tad.RoomCategoryID" & _
                      " from reservationaccomodationdetails tad, " & _
                      " reservationheader rh Where rh.companyid = tad.companyid And" & _
                      " rh.reservationid = tad.reservationid  and rh.CancelledBit=0 " & _
                      " and rh.ConfirmChk = 1 and rh.toid = " & cboTouroperator.SelectedValue & _
                      " and rh.resortid in ( " & strResortId & " ) and rh.companyid= " & GintCompanyID & _
                      " union all select distinct tad.RoomCategoryID from tocontractallotmentdetail tad ,tocontractdetail td, " & _
                      " tocontractheader  th where th.TOContractID = td.TOContractID and th.companyid = td.companyid and" & _
                      " tad.companyid = td.companyid and td.ToContractId = tad.ToContractId and " & _
                      " td.ToContractDetailID= tad.ToContractDetailID and th.toid=" & cboTouroperator.SelectedValue & " and th.companyid =" & intCompanyID & " and td.resortid in ( " & strResortId & " ) " & _
                      " order by tad.RoomCategoryID"


                dr = objclscommRes.fnReturnRecordset(sql)

                strRoomCatId = ""
                strCate = ""
                ' In the code layout, Date takes column 0 first, so j starts at 1 for the room
                ' code columns.
                If ChkRC.Checked = False Then
                    ugTourOperator.DisplayLayout.Bands(0).Columns.Add(0, "Date")
                    ugTourOperator.DisplayLayout.Bands(0).Columns(0).Width = 75
                    j = 1
                End If
                If dr.HasRows Then
                    ' The blank group is added before any room group, so it takes index 0 and
                    ' later holds the Date column.
                    If ChkRC.Checked = True Then
                        ugTourOperator.DisplayLayout.Bands(0).Groups.Add("")
                    End If
                    Do

                        strRoomCatId = strRoomCatId & dr.GetValue(0) & ","

                        If ChkRC.Checked = False Then
                            intRoomCode = objclscommRes2.fnReturnField("select roomcategorycode from roomcategory where roomcategoryid=" & dr.GetValue(0) & " and companyid=" & GintCompanyID & "")
                            ' strCate keeps the previous row's code, so adjacent duplicates add
                            ' one column. For example, IDs 2, 2, 5 add columns for 2 and 5 only.
                            If (strCate) <> intRoomCode Then
                                intRoomCnt = intRoomCnt + 1
                                ugTourOperator.DisplayLayout.Bands(0).Columns.Add(j, intRoomCode)
                                ugTourOperator.DisplayLayout.Bands(0).Columns(j).Width = 40
                                j = j + 1
                            End If
                            strCate = intRoomCode
                        End If

                        If ChkRC.Checked = True Then
                            ' The grouped layout labels each group with the category description
                            ' instead of the short code.
                            intRoomCode = objclscommRes2.fnReturnField("select roomcategorydescription from roomcategory where roomcategoryid=" & dr.GetValue(0) & " and companyid=" & GintCompanyID & "")
                            If (strCate) <> intRoomCode Then
                                intRoomCnt = intRoomCnt + 1
                                ugTourOperator.DisplayLayout.Bands(0).Groups.Add(intRoomCode)
                                j = j + 1
                            End If
                            strCate = intRoomCode
                        End If

                    Loop While dr.Read
                    ' HasRows ensured at least one ID was appended, so a trailing comma always
                    ' exists here.
                    strRoomCatId = strRoomCatId.Remove(Len(strRoomCatId) - 1, 1)
                End If
            End If
            ' The grouped layout ends in the Return below, so the code-column steps after this
            ' block run only when ChkRC is unchecked.
            If ChkRC.Checked = True Then
                If cboResort.SelectedIndex <> -1 Then

                    ' The blank group takes index 0 so the Date column has a header group.
                    ugTourOperator.DisplayLayout.Bands(0).Groups.Add("")

                    ' Checked list items limit the categories. With none checked, every listed
                    ' category is used. SubItems(1) holds the RoomCategoryID loaded with the list.
                    If lstRoomcategory.CheckedItems.Count > 0 Then
                        intRoomCnt = lstRoomcategory.CheckedItems.Count
                        strRoomCatId = ""
                        For i = 0 To intRoomCnt - 1
                            strRoomCatId = strRoomCatId & lstRoomcategory.CheckedItems(i).SubItems(1).Text & ","
                        Next
                        strRoomCatId = strRoomCatId.Remove(Len(strRoomCatId) - 1, 1)
                        ' Arguments in order: from date and to date as yyyy/MM/dd, resort ID,
                        ' company ID, the quoted comma list of category IDs, and the tour operator
                        ' ID.
                        sql = "spToRoomStatusDupForQualaLor '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ," & GintCompanyID & ",'" & strRoomCatId & "'," & cboTouroperator.SelectedValue & ""
                        dr = objclscommRes.fnReturnRecordset(sql)
                        ' intRoomId starts at 0, so the first row's category adds a group unless
                        ' its ID is 0.
                        intRoomId = 0


                        If dr.HasRows Then
                            Do
                                intRoomCode = objclscommRes2.fnReturnField("select roomcategorydescription from roomcategory where roomcategoryid=" & dr("roomcatid") & " and companyid=" & GintCompanyID & "")
                                ' A group is added only when roomcatid differs from the previous
                                ' row's, which gives one group per run of equal IDs.
                                If intRoomId <> dr("roomcatid") Then
                                    ugTourOperator.DisplayLayout.Bands(0).Groups.Add(intRoomCode)
                                End If
                                intRoomId = dr("roomcatid")
                            Loop While dr.Read
                        End If
                    Else
                        intRoomCnt = lstRoomcategory.Items.Count
                        strRoomCatId = ""
                        For i = 0 To intRoomCnt - 1
                            strRoomCatId = strRoomCatId & lstRoomcategory.Items(i).SubItems(1).Text & ","
                        Next
                        ' The guard is needed here because an empty list leaves no trailing comma
                        ' to remove. The procedure then receives an empty quoted list.
                        If strRoomCatId <> "" Then strRoomCatId = strRoomCatId.Remove(Len(strRoomCatId) - 1, 1)
                        sql = "spToRoomStatusDupForQualaLor '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ," & GintCompanyID & ",'" & strRoomCatId & "'," & cboTouroperator.SelectedValue & ""
                        dr = objclscommRes.fnReturnRecordset(sql)
                        intRoomId = 0

                        If dr.HasRows Then
                            Do
                                intRoomCode = objclscommRes2.fnReturnField("select roomcategorydescription from roomcategory where roomcategoryid=" & dr("roomcatid") & " and companyid=" & GintCompanyID & "")
                                If intRoomId <> dr("roomcatid") Then
                                    ugTourOperator.DisplayLayout.Bands(0).Groups.Add(intRoomCode)
                                End If
                                intRoomId = dr("roomcatid")
                            Loop While dr.Read
                        End If
                    End If
                End If
                ' TOTAL is the last group, so its index equals the number of room groups plus 1.
                ugTourOperator.DisplayLayout.Bands(0).Groups.Add("TOTAL")
                ugTourOperator.DisplayLayout.Bands(0).Columns.Add(0, "Date")
                ugTourOperator.DisplayLayout.Bands(0).Columns(0).Width = 75
                ' Date is placed in the blank group at index 0.
                ugTourOperator.DisplayLayout.Bands(0).Columns(0).Group = ugTourOperator.DisplayLayout.Bands(0).Groups(0)
                ' Subtracting 2 leaves out the blank Date group and the TOTAL group. Example: a
                ' blank group, 3 room groups and TOTAL give 5 groups, intRoomCnt 3, intsubHeadCnt
                ' 12 and intsubTotalHeadCnt 17.
                intRoomCnt = ugTourOperator.DisplayLayout.Bands(0).Groups.Count - 2
                intsubHeadCnt = intRoomCnt * 4
                intsubTotalHeadCnt = intsubHeadCnt + 5
                Dim intColNo As Integer = 1
                k = 1
                ' Each room group k receives four adjacent columns. With 3 rooms, group 1 holds
                ' columns 1 to 4, group 2 holds 5 to 8 and group 3 holds 9 to 12.
                For i = 1 To intRoomCnt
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
                ' After the loop, k points at the TOTAL group. The five total columns follow the
                ' last room column. In the 3 room example they take indexes 13 to 17, and 17
                ' equals intsubTotalHeadCnt.
                i = intsubHeadCnt + 1
                ugTourOperator.DisplayLayout.Bands(0).Columns.Add(i, "Pax")
                ugTourOperator.DisplayLayout.Bands(0).Columns(i).Width = 40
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
                ' Returning here skips the total columns of the code layout, which belong only to
                ' that layout.
                Return
            End If
            ' Code layout for a chosen resort. Date takes column 0, and each category from the
            ' stored procedure gets one 40 wide column headed by its code.
            If cboResort.SelectedIndex <> -1 Then
                ugTourOperator.DisplayLayout.Bands(0).Columns.Add(0, "Date")
                ugTourOperator.DisplayLayout.Bands(0).Columns(0).Width = 75
                If lstRoomcategory.CheckedItems.Count > 0 Then
                    intRoomCnt = lstRoomcategory.CheckedItems.Count
                    j = 1
                    strRoomCatId = ""
                    For i = 0 To intRoomCnt - 1
                        strRoomCatId = strRoomCatId & lstRoomcategory.CheckedItems(i).SubItems(1).Text & ","
                    Next
                    strRoomCatId = strRoomCatId.Remove(Len(strRoomCatId) - 1, 1)

                    ' This procedure takes the same arguments in the same order as the grouped
                    ' layout's procedure.
                    sql = "spToRoomStatus" & " '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'" & "," & cboResort.SelectedValue & " ," & GintCompanyID & ",'" & strRoomCatId & "'," & cboTouroperator.SelectedValue & ""

                    dr = objclscommRes.fnReturnRecordset(sql)
                    intRoomId = 0
                    If dr.HasRows Then
                        Do
                            intRoomCode = objclscommRes2.fnReturnField("select roomcategorycode from roomcategory where roomcategoryid=" & dr("roomcatid") & " and companyid=" & GintCompanyID & "")
                            ' As in the grouped layout, a column is added only when the row's
                            ' roomcatid changes, and j moves to the next free index.
                            If intRoomId <> dr("roomcatid") Then

                                ugTourOperator.DisplayLayout.Bands(0).Columns.Add(j, intRoomCode)
                                ugTourOperator.DisplayLayout.Bands(0).Columns(j).Width = 40
                                j = j + 1
                            End If
                            intRoomId = dr("roomcatid")
                        Loop While dr.Read
                    End If
                Else


                    intRoomCnt = lstRoomcategory.Items.Count
                    j = 1
                    strRoomCatId = ""
                    For i = 0 To intRoomCnt - 1
                        strRoomCatId = strRoomCatId & lstRoomcategory.Items(i).SubItems(1).Text & ","
                    Next
                    If strRoomCatId <> "" Then strRoomCatId = strRoomCatId.Remove(Len(strRoomCatId) - 1, 1)
                    sql = "spToRoomStatus" & " '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'" & "," & cboResort.SelectedValue & " ," & GintCompanyID & ",'" & strRoomCatId & "'," & cboTouroperator.SelectedValue & ""
                    dr = objclscommRes.fnReturnRecordset(sql)
                    intRoomId = 0
                    If dr.HasRows Then
                        Do
                            intRoomCode = objclscommRes2.fnReturnField("select roomcategorycode from roomcategory where roomcategoryid=" & dr("roomcatid") & " and companyid=" & GintCompanyID & "")
                            If intRoomId <> dr("roomcatid") Then

                                ugTourOperator.DisplayLayout.Bands(0).Columns.Add(j, intRoomCode)
                                ugTourOperator.DisplayLayout.Bands(0).Columns(j).Width = 40
                                j = j + 1
                            End If
                            intRoomId = dr("roomcatid")
                        Loop While dr.Read
                    End If
                End If
            End If

            ' The total columns start at j, just after the last room column. For example, three
            ' code columns leave j at 4, so Total Pax is column 4 and Occ% is column 8.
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

        Catch ex As Exception
            ' Any error is shown, and the flag is set so the grid is not filled.
            MsgBox(ex.Message)
            intExitflag = 1
        End Try

    End Sub

#End Region

End Class
