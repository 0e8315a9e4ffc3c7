' Collects a date range, resort, tour operator and room categories, then fills two UltraGrids on
' objfrmAllotmentChart with one row per date of allotted, occupied and available counts, an
' occupancy percentage and a closing TOTAL row, and shows that form modally. cmdOK_Click validates
' the choices and calls populateGrid, which runs, for each tab, a settings method that adds
' columns and groups and then a fill method that reruns the same stored procedure and writes the
' values. Class-level fields such as strRoomCatId, strResortId, i, j, k and intExitflag carry
' state between them, so each settings call must come before its fill. ChkRC checked gives every
' category a four-column group; unchecked gives it one column.
Imports Infragistics.Win.UltraWinGrid
Public Class frmRoomStatus
    ''' <summary>
    ''' Loop indices shared by every method here rather than declared locally. The fill methods
    ''' depend on k keeping its value between records: after the first record of a category finds
    ''' its starting column, later records of that category reuse k as their start column.
    ''' </summary>
    Dim i, j, k As Integer
    Dim strRoomCat As String
    ''' <summary>
    ''' Comma-separated category names shown in ugTxtRoomCategory on the chart form.
    ''' </summary>
    Dim strTxtRoomCat As String
    Dim strSeperator As String
    Dim intLstCount As Integer
    ''' <summary>
    ''' Set to 0 while the load handler fills the combos and to 1 afterwards, so the
    ''' SelectedIndexChanged handlers ignore selections made during that fill.
    ''' </summary>
    Dim strComboFlag As String
    ''' <summary>
    ''' One reader reused by every query on the form; each fnReturnRecordset call puts a new reader
    ''' in this field, and the layout and fill loops walk it record by record.
    ''' </summary>
    Dim dr As SqlClient.SqlDataReader
    ''' <summary>
    ''' Comma-separated room category ids, e.g. "3,7,12", taken from the second column of
    ''' lstRoomcategory or from a query. The settings methods build it and the fill methods pass it
    ''' inside quotes to the stored procedures, so it must not be rebuilt between a settings call
    ''' and its fill.
    ''' </summary>
    Dim strRoomCatId As String
    ''' <summary>
    ''' Running column sum written into the TOTAL row.
    ''' </summary>
    Dim intSum As Integer
    ''' <summary>
    ''' Header caption of the column being scanned in the totals pass; "Occ%" triggers a recompute
    ''' and "Pax" ends the scan.
    ''' </summary>
    Dim strHeadName As String
    ''' <summary>
    ''' Previous category text seen in operatorGridSettings when no resort is chosen; a record whose
    ''' looked-up text matches it adds no new column or group.
    ''' </summary>
    Dim strCate As String
    ''' <summary>
    ''' Command text for the current query, rebuilt before each call.
    ''' </summary>
    Dim sql As String
    Dim intCellCnt As Integer
    Dim strDate As Date
    ''' <summary>
    ''' True until the first record of a fill run has seeded intRoomCatId.
    ''' </summary>
    Dim blnFirst As Boolean = True
    Dim blnDate As Boolean = False
    ''' <summary>
    ''' Date of the grid row matching the current record, found by scanning column 0; it keeps its
    ''' last value when no row matches.
    ''' </summary>
    Dim strGridDate As Date
    ''' <summary>
    ''' Allotted minus occupied for one record, e.g. 10 - 4 = 6.
    ''' </summary>
    Dim intAvailabale As Integer
    ''' <summary>
    ''' Room category id of the current record, reloaded right after each Read in the fill loops.
    ''' </summary>
    Dim intRoomCatId As Integer
    ''' <summary>
    ''' Room category id of the last record written into an existing row; a change sets blnRow so
    ''' the next record starts over at row 0. The settings methods also use it, starting from 0, to
    ''' notice a new category in the reader.
    ''' </summary>
    Dim intRoomId As Integer
    ''' <summary>
    ''' Column count of the grid being filled, read once after layout; the last five columns are
    ''' addressed as intGridColCount - 5 to intGridColCount - 1.
    ''' </summary>
    Dim intGridColCount As Integer
    ''' <summary>
    ''' Scratch values for adding a record's pax, allotted or occupied figure to what a totals cell
    ''' already holds; set back to 0 after each use.
    ''' </summary>
    Dim intnoofPax As Integer
    Dim intnoofGridPax As Integer
    ''' <summary>
    ''' Occupancy as occupied / allotted * 100, forced to 0 when either side is 0.
    ''' </summary>
    Dim dblPercentage As Double
    ''' <summary>
    ''' Row count including the TOTAL row, which is index intRowCnt - 1.
    ''' </summary>
    Dim intRowCnt As Integer
    ''' <summary>
    ''' Scratch allotted and occupied sums read back from grid cells for the available figure and
    ''' percentages.
    ''' </summary>
    Dim intAllotedColSum As Integer
    Dim intOccColSum As Integer
    Dim intAvailColSum As Integer
    Dim dblPercentageColTotal As Double
    ''' <summary>
    ''' True when the next record begins a new category and must search row 0 for its first empty
    ''' column; false while the same category fills the following rows.
    ''' </summary>
    Dim blnRow As Boolean = True
    ''' <summary>
    ''' Index of the grid row being written. While the first category creates rows it equals the
    ''' number of rows added; for later categories it walks from 0 down the existing rows.
    ''' </summary>
    Dim intRow As Integer
    ''' <summary>
    ''' Holds the category description or code text looked up from roomcategory, used as a group or
    ''' column caption.
    ''' </summary>
    Dim intRoomCode As String
    Dim strRmcID As Integer
    ''' <summary>
    ''' Number of room categories in the current layout; in the grouped layout it is recomputed as
    ''' Groups.Count - 2.
    ''' </summary>
    Dim intRoomCnt As Integer
    ''' <summary>
    ''' intRoomCnt * 4, the number of category columns in the grouped layout.
    ''' </summary>
    Dim intsubHeadCnt As Integer
    Dim intsubTotalHeadCnt As Integer
    ''' <summary>
    ''' Comma-separated resort ids for the chosen operator, built only when no resort is selected
    ''' and passed quoted to the operator stored procedures.
    ''' </summary>
    Dim strResortId As String
    ''' <summary>
    ''' Set to 1 by operatorGridSettings when the operator has no resorts or the layout throws;
    ''' populateGrid and cmdOK_Click then stop before filling or showing the chart.
    ''' </summary>
    Dim intExitflag As Integer
    ''' <summary>
    ''' Validates the selections, prepares the chart form's labels and tabs, builds both grids
    ''' through populateGrid and shows the chart modally unless the layout step flagged an abort.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' Activity is logged before validation, so a rejected request is still recorded as a
        ' report action.
        objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, CommonModule.ClsCommonDB.Activity.Report, Me, "None", "None")
        ''Code to check and ensure that all the options in the search do not return a zero row set
        If lstRoomcategory.Items.Count = 0 And cboTouroperator.SelectedIndex = -1 Then
            ' With no categories listed and no operator chosen neither tab would have anything to
            ' show, so nothing is built.
            FiesMessageBox.FiesMsgBox.Show("No data is present for the selected options", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Information)
        ElseIf dtpFromDate.Value > dtpToDate.Value Then
            ' A From date later than the To date is rejected here instead of being sent to the
            ' stored procedures.
            FiesMessageBox.FiesMsgBox.Show("No data is present for the selected date range", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Information)
        Else
            objfrmAllotmentChart.LblFromdate.Text = dtpFromDate.Value
            objfrmAllotmentChart.lblToDate.Text = dtpToDate.Value
            ' Both tabs are made visible first; populateGrid then hides only the ones whose
            ' selection is missing.
            objfrmAllotmentChart.ugStatusTab.Tabs(0).Visible = True
            objfrmAllotmentChart.ugStatusTab.Tabs(1).Visible = True
            ' Cleared before each build, since only operatorGridSettings sets it and a 1 left in
            ' this field from an earlier click would otherwise stop this one.
            intExitflag = 0
            Call populateGrid()
            ' The operator had no resorts or the layout failed; a message was already shown, so
            ' the chart is not opened.
            If intExitflag = 1 Then
                Exit Sub
            Else
                intExitflag = 0
                ' Without a resort only the operator tab carries data, so it is selected and its
                ' grid focused; with a resort the resort tab opens first.
                If cboResort.SelectedIndex = -1 Then

                    objfrmAllotmentChart.ugStatusTab.Tabs(1).Selected = True
                    objfrmAllotmentChart.ugTourOperator.Focus()
                Else
                    objfrmAllotmentChart.ugStatusTab.Tabs(0).Selected = True
                End If

                ' ShowDialog blocks this handler until the chart form closes.
                objfrmAllotmentChart.ShowDialog()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Decides which tabs are visible and builds each grid. The resort grid is laid out and filled
    ''' before operatorGridSettings runs, because that method overwrites strRoomCatId, which
    ''' fillResortGridValues needs to match the list resortGridSettings used.
    ''' </summary>
    Private Sub populateGrid()
        ''If the listbox with room Category has None then remove the tab from the grid
        If lstRoomcategory.Items.Count = 0 Then
            ' With an empty category list the resort tab is hidden and its grid is not built.
            objfrmAllotmentChart.ugStatusTab.Tabs(0).Visible = False
        Else

            ' The operator tab is hidden here and shown again below when an operator is chosen.
            objfrmAllotmentChart.ugStatusTab.Tabs(1).Visible = False

            ''Arranging graphical view for the resort status Tab
            Call resortGridSettings()

            ''Filling data values to the resort status Tab
            Call fillResortGridValues()
        End If

        ' Without an operator the operator tab stays hidden and its grid is not built.
        If cboTouroperator.SelectedIndex = -1 Then
            objfrmAllotmentChart.ugStatusTab.Tabs(1).Visible = False
        Else
            objfrmAllotmentChart.ugStatusTab.Tabs(1).Visible = True
            ''Arranging graphical view for the Touroperator status Tab
            Call operatorGridSettings()
            ' operatorGridSettings sets intExitflag to 1 when there are no resorts or an exception
            ' occurs; the fill is then skipped and cmdOK_Click sees the flag and does not open the
            ' chart.
            If intExitflag = 0 Then
                ''Filling data values to the Touroperator status Tab
                Call fillOperatorGridValues()
            Else
                Exit Sub
            End If

        End If

    End Sub
    ''' <summary>
    ''' Adds the resort grid's columns. With ChkRC checked it adds a blank group for Date, one group
    ''' per room category found by the stored procedure, and a TOTAL group, then four columns per
    ''' category and five in TOTAL. Unchecked it adds Date, one column per category captioned with
    ''' the record's roomtype, then five total columns. Either way the last five columns are pax,
    ''' allotted, occupied, available and Occ%, the positions fillResortGridValues reaches through
    ''' intGridColCount - 5 to - 1.
    ''' </summary>
    Private Sub resortGridSettings()
        ' Counters and the id list are cleared because these fields keep their values from the
        ' previous build.
        intRoomCnt = 0
        intsubHeadCnt = 0
        intsubTotalHeadCnt = 0
        strRoomCatId = ""
        ' Checked means the grouped layout.
        If ChkRC.Checked = True Then
            ' Group 0 has an empty caption and only holds the Date column.
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Groups.Add("")
            ' This local hides the class field of the same name inside this method.
            Dim intCellCnt As Integer
            ' Checked categories limit the report; when none are checked every listed category is
            ' used. populateGrid only calls this method with a non-empty list, so the id and name
            ' lists below always end with a comma to strip.
            If lstRoomcategory.CheckedItems.Count > 0 Then
                intRoomCnt = lstRoomcategory.CheckedItems.Count
                strTxtRoomCat = ""

                ' The id comes from the second column of each list item and the name from its
                ' text.
                For i = 0 To intRoomCnt - 1

                    strRoomCatId = strRoomCatId & lstRoomcategory.CheckedItems(i).SubItems(1).Text & ","
                    strTxtRoomCat = strTxtRoomCat & lstRoomcategory.CheckedItems(i).Text & ","
                Next

                ' Drops the trailing comma, e.g. "3,7," becomes "3,7".
                strRoomCatId = strRoomCatId.Remove((Len(strRoomCatId) - 1), 1)

                strTxtRoomCat = strTxtRoomCat.Remove((Len(strTxtRoomCat) - 1), 1)

                objfrmAllotmentChart.ugTxtRoomCategory.Text = strTxtRoomCat
                ' Starting at 0 makes the first record always count as a new category.
                intRoomId = 0

                ' Dates go in as yyyy/MM/dd text, then the resort id, company id and quoted id
                ' list; fillResortGridValues sends the same call, so its records line up with the
                ' groups made here.
                sql = "spresortRoomStatusDupForQualaLor '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ,"


                sql = sql & GintCompanyID

                sql = sql & ",'"

                sql = sql & strRoomCatId
                sql = sql & "'"


                dr = objclscommRes.fnReturnRecordset(sql)

                ' The loop reads the current record before calling Read, so it needs the reader
                ' from fnReturnRecordset to already sit on its first record; Read at the bottom
                ' advances and ends the loop after the last one.
                If dr.HasRows Then
                    Do

                        ' Looks up the category description for the group caption with a separate
                        ' query per record, through objclscommRes2 rather than objclscommRes,
                        ' which supplied dr.
                        intRoomCode = objclscommRes2.fnReturnField("select roomcategorydescription from roomcategory where roomcategoryid=" & dr("roomcatid") & " and companyid=" & GintCompanyID & "")

                        ' A group is added only when roomcatid differs from the previous record's,
                        ' so records of one category must arrive together; the same id appearing
                        ' again further on would get a second group.
                        If intRoomId <> dr("roomcatid") Then
                            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Groups.Add(intRoomCode)
                        End If

                        intRoomId = dr("roomcatid")

                        ' intRoomId is reset to 0 at the end so the next scan starts fresh.
                        If dr.Read() = False Then
                            intRoomId = 0
                            Exit Do

                        End If
                    Loop
                End If
            Else
                ' No categories checked: the same steps run over every listed item.
                intRoomCnt = lstRoomcategory.Items.Count
                strTxtRoomCat = ""
                For i = 0 To intRoomCnt - 1

                    strRoomCatId = strRoomCatId & lstRoomcategory.Items(i).SubItems(1).Text & ","
                    strTxtRoomCat = strTxtRoomCat & lstRoomcategory.Items(i).Text & ","
                Next
                strRoomCatId = strRoomCatId.Remove((Len(strRoomCatId) - 1), 1)

                strTxtRoomCat = strTxtRoomCat.Remove((Len(strTxtRoomCat) - 1), 1)
                objfrmAllotmentChart.ugTxtRoomCategory.Text = strTxtRoomCat
                intRoomId = 0
                ' Same stored procedure call as the checked branch, now carrying every listed id.
                sql = "spresortRoomStatusDupForQualaLor '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ,"


                sql = sql & GintCompanyID

                sql = sql & ",'"

                sql = sql & strRoomCatId
                sql = sql & "'"

                dr = objclscommRes.fnReturnRecordset(sql)

                If dr.HasRows Then
                    Do

                        intRoomCode = objclscommRes2.fnReturnField("select roomcategorydescription from roomcategory where roomcategoryid=" & dr("roomcatid") & " and companyid=" & GintCompanyID & "")

                        ' Same consecutive-change rule as in the checked branch.
                        If intRoomId <> dr("roomcatid") Then
                            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Groups.Add(intRoomCode)
                        End If

                        intRoomId = dr("roomcatid")

                        If dr.Read() = False Then
                            intRoomId = 0
                            Exit Do

                        End If
                    Loop
                End If

            End If

            ' TOTAL follows the category groups, so its index is intRoomCnt + 1, the k used at the
            ' Pax column.
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Groups.Add("TOTAL")

            ''adding date to total columns
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(0, "Date")
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(0).Width = 75
            ' Date goes into the blank group 0.
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(0).Group = objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Groups(0)

            ' Subtracts the blank Date group and the TOTAL group, e.g. 5 groups give 3 categories.
            intRoomCnt = objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Groups.Count - 2
            ' Each category takes Altd, Occ, Avl and Occ%, so 3 categories give 12 columns,
            ' numbered 1 to 12 after Date.
            intsubHeadCnt = intRoomCnt * 4
            intsubTotalHeadCnt = intsubHeadCnt + 5

            'Temporary aassignment
            intCellCnt = 1
            ' Group 1 is the first category group; k steps to the next group after each block of
            ' four.
            k = 1

            For i = 1 To intRoomCnt


                ' Column position and group index move together, e.g. the second category's Altd
                ' is column 5 in group 2. The captions given here are what the fill code compares
                ' against Header.Caption, so "Occ%" and "Pax" must keep their exact text.
                objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(intCellCnt, "Altd")
                objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(intCellCnt).Width = 40

                objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(intCellCnt).Group = objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Groups(k)


                intCellCnt = intCellCnt + 1

                objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(intCellCnt, "Occ")
                objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(intCellCnt).Width = 40
                objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(intCellCnt).Group = objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Groups(k)

                intCellCnt = intCellCnt + 1


                objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(intCellCnt, "Avl")
                objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(intCellCnt).Width = 40
                objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(intCellCnt).Group = objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Groups(k)
                intCellCnt = intCellCnt + 1

                objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(intCellCnt, "Occ%")
                objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(intCellCnt).Width = 40
                objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(intCellCnt).Group = objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Groups(k)
                intCellCnt = intCellCnt + 1
                k = k + 1
            Next
            ''Adding pax and total columns
            i = intsubHeadCnt + 1


            ' Pax follows the category columns at intsubHeadCnt + 1, e.g. column 13 for 3
            ' categories, and the TOTAL group's Altd, Occ, Avl and Occ% take 14 to 17, making
            ' these the last five columns the fill code counts back to.
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(i, "Pax")
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(i).Width = 40
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(i).Group = objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Groups(k)

            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(i + 1, "Altd")
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(i + 1).Width = 40
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(i + 1).Group = objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Groups(k)

            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(i + 2, "Occ")
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(i + 2).Width = 40
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(i + 2).Group = objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Groups(k)

            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(i + 3, "Avl")
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(i + 3).Width = 40
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(i + 3).Group = objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Groups(k)

            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(i + 4, "Occ%")
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(i + 4).Width = 40
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(i + 4).Group = objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Groups(k)

        Else
            ''adding date 
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(0, "Date")
            ' Ungrouped layout: Date first, then one column per category.
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(0).Width = 75
            ' Checked categories limit the report, otherwise every listed item is used, as in the
            ' grouped layout.
            If lstRoomcategory.CheckedItems.Count > 0 Then
                intRoomCnt = lstRoomcategory.CheckedItems.Count

                ' j is the next free column position, starting just after Date.
                j = 1


                strRoomCatId = ""
                strTxtRoomCat = ""
                For i = 0 To intRoomCnt - 1

                    strRoomCatId = strRoomCatId & lstRoomcategory.CheckedItems(i).SubItems(1).Text & ","
                    strTxtRoomCat = strTxtRoomCat & lstRoomcategory.CheckedItems(i).Text & ","
                Next
                strRoomCatId = strRoomCatId.Remove((Len(strRoomCatId) - 1), 1)

                strTxtRoomCat = strTxtRoomCat.Remove((Len(strTxtRoomCat) - 1), 1)
                objfrmAllotmentChart.ugTxtRoomCategory.Text = strTxtRoomCat
                intRoomId = 0
                ''adding room type heading
                sql = "spresortRoomStatus '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ,"


                ' The ungrouped layout calls spresortRoomStatus with the same arguments;
                ' fillResortGridValues uses the same procedure when ChkRC is unchecked.
                sql = sql & GintCompanyID

                sql = sql & ",'"

                sql = sql & strRoomCatId
                sql = sql & "'"


                dr = objclscommRes.fnReturnRecordset(sql)

                If dr.HasRows Then
                    Do

                        ' A column is added only when roomcatid changes from the previous record,
                        ' captioned with that record's roomtype value.
                        If intRoomId <> dr("roomcatid") Then
                            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j, dr("roomtype"))
                            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(j).Width = 40
                            j = j + 1
                        End If

                        intRoomId = dr("roomcatid")

                        If dr.Read() = False Then
                            intRoomId = 0
                            Exit Do
                        End If
                    Loop
                End If
            Else
                intRoomCnt = lstRoomcategory.Items.Count
                j = 1

                strRoomCatId = ""
                strTxtRoomCat = ""
                For i = 0 To intRoomCnt - 1

                    strTxtRoomCat = strTxtRoomCat & lstRoomcategory.Items(i).Text & ","
                    strRoomCatId = strRoomCatId & lstRoomcategory.Items(i).SubItems(1).Text & ","
                Next
                strRoomCatId = strRoomCatId.Remove((Len(strRoomCatId) - 1), 1)
                strTxtRoomCat = strTxtRoomCat.Remove((Len(strTxtRoomCat) - 1), 1)
                objfrmAllotmentChart.ugTxtRoomCategory.Text = strTxtRoomCat
                intRoomId = 0
                ''adding room type heading
                sql = "spresortRoomStatus '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ,"


                sql = sql & GintCompanyID

                sql = sql & ",'"

                sql = sql & strRoomCatId
                sql = sql & "'"


                dr = objclscommRes.fnReturnRecordset(sql)

                If dr.HasRows Then
                    Do

                        If intRoomId <> dr("roomcatid") Then
                            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j, dr("roomtype"))
                            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(j).Width = 40
                            j = j + 1
                        End If

                        intRoomId = dr("roomcatid")

                        If dr.Read() = False Then
                            intRoomId = 0
                            Exit Do
                        End If
                    Loop
                End If

            End If
            ' The five total columns follow the last category column, e.g. 3 categories put Total
            ' Pax at 4 and Occ% at 8, nine columns in all, so intGridColCount - 5 lands on Total
            ' Pax.
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j, "Total Pax")
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(j).Width = 55

            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j + 1, "Altd")
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(j + 1).Width = 40

            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j + 2, "Occ")
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(j + 2).Width = 40

            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j + 3, "Avl")
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(j + 3).Width = 40

            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns.Add(j + 4, "Occ%")
            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(j + 4).Width = 40
        End If

    End Sub
    ''' <summary>
    ''' Adds the operator grid's columns. With a resort chosen it works like resortGridSettings but
    ''' calls the operator stored procedures with the operator id. Without a resort it first gathers
    ''' every resort the operator has confirmed reservations or contracts for, then every room
    ''' category used in them, and builds the columns from that list, storing strResortId and
    ''' strRoomCatId for fillOperatorGridValues. Any exception is shown and turned into intExitflag
    ''' = 1.
    ''' </summary>
    Private Sub operatorGridSettings()
        ' Local column counter that hides the class field of the same name.
        Dim intCellCnt As Integer
        Try
            If cboResort.SelectedIndex <> -1 Then
                intRoomCnt = 0
                intsubHeadCnt = 0
                intsubTotalHeadCnt = 0
            End If
            ''This will execute when no resort is selected
            If cboResort.SelectedIndex = -1 Then
                ' No resort: the chart labels show all resorts and all categories.
                objfrmAllotmentChart.lblResortName.Text = "All Resort"
                objfrmAllotmentChart.ugTxtRoomCategory.Text = "All Room category"
                strResortId = ""
                strRoomCatId = ""
                intRoomCnt = 0
                intsubHeadCnt = 0
                intsubTotalHeadCnt = 0

                ' Resorts come from the operator's non-cancelled, confirmed reservations and
                ' non-cancelled contracts; Union All keeps repeats and the outer distinct removes
                ' them.
                sql = "select distinct resortid  from ( " & _
                              " select distinct resortid from reservationheader rh " & _
                              " where rh.toid=" & cboTouroperator.SelectedValue & " " & _
                              " and rh.companyid = " & intCompanyID & " and rh.cancelledbit = 0  and rh.ConfirmChk = 1  Union All  " & _
                              " select distinct  resortid from tocontractdetail td, tocontractheader  th where  " & _
                              "  th.TOContractID = td.TOContractID and  th.companyid = td.companyid and th.Cancelled = 0 and " & _
                              " th.toid=" & cboTouroperator.SelectedValue & " and th.companyid =" & intCompanyID & ")temp1 "


                ''Creating string for resortID in(....) 
                strResortId = ""

                dr = objclscommRes.fnReturnRecordset(sql)

                If dr.HasRows Then
                    ''Loop for counting the No of Resorts
                    intExitflag = 0
                    Do

                        ' Builds a comma-separated resort id list from the first field of each
                        ' record.
                        strResortId = strResortId & dr.GetValue(0) & ","

                        If dr.Read() = False Then

                            Exit Do
                        End If
                    Loop

                    strResortId = strResortId.Remove((Len(strResortId) - 1), 1)
                Else
                    ' No resorts means nothing to report: the flag stops populateGrid and
                    ' cmdOK_Click, and the message is shown instead of the chart.
                    intExitflag = 1
                    MsgBox("No data is present for the selected options", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                ' Category ids come from reservation accommodation details and from contract
                ' allotment details for the gathered resorts; ordering by id puts repeats from the
                ' two halves next to each other, which the text comparison below relies on to skip
                ' them.
                sql = " Select distinct tad.RoomCategoryID from reservationaccomodationdetails tad, " & _
                " reservationheader rh Where rh.companyid = tad.companyid And rh.reservationid = tad.reservationid " & _
                " and rh.CancelledBit=0  and rh.ConfirmChk = 1 and rh.toid = " & cboTouroperator.SelectedValue & _
                " and rh.resortid in ( " & strResortId & " ) " & _
                "and rh.companyid= " & GintCompanyID & _
                " union all" & _
                " select distinct tad.RoomCategoryID from tocontractallotmentdetail tad ,tocontractdetail td, " & _
                " tocontractheader  th where th.TOContractID = td.TOContractID and th.companyid = td.companyid and" & _
                " tad.companyid = td.companyid and td.ToContractId = tad.ToContractId and " & _
                " td.ToContractDetailID= tad.ToContractDetailID and th.toid=" & cboTouroperator.SelectedValue & _
                " and th.companyid =" & intCompanyID & " and td.resortid in ( " & strResortId & " ) " & _
                " order by tad.RoomCategoryID"

                dr = objclscommRes.fnReturnRecordset(sql)

                strRoomCatId = ""
                strCate = ""
                ' Ungrouped layout starts with Date at position 0 and the next column at j = 1.
                If ChkRC.Checked = False Then
                    ''adding date 
                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Add(0, "Date")
                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(0).Width = 75

                    j = 1
                End If
                ''Loop for getting All room category
                If dr.HasRows Then
                    ' Grouped layout starts with the blank group that will hold Date.
                    If ChkRC.Checked = True Then
                        objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Groups.Add("")
                    End If
                    Do

                        ' Every record's id is appended, repeats included, so the list may name an
                        ' id twice.
                        strRoomCatId = strRoomCatId & dr.GetValue(0) & ","
                        If ChkRC.Checked = False Then
                            ' Ungrouped columns are captioned with the category code.
                            intRoomCode = objclscommRes2.fnReturnField("select roomcategorycode from roomcategory where roomcategoryid=" & dr.GetValue(0) & " and companyid=" & GintCompanyID & "")
                            ' A column is added only when the looked-up text differs from the
                            ' previous record's; two adjacent ids with the same code share one
                            ' column.
                            If strCate <> intRoomCode Then
                                intRoomCnt = intRoomCnt + 1
                                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Add(j, intRoomCode)
                                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(j).Width = 40
                                j = j + 1
                            End If
                            strCate = intRoomCode
                        End If
                        If ChkRC.Checked = True Then
                            ' Grouped layout uses the description as the group caption, with the
                            ' same repeat check.
                            intRoomCode = objclscommRes2.fnReturnField("select roomcategorydescription from roomcategory where roomcategoryid=" & dr.GetValue(0) & " and companyid=" & GintCompanyID & "")
                            If strCate <> intRoomCode Then
                                intRoomCnt = intRoomCnt + 1

                                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Groups.Add(intRoomCode)

                                j = j + 1
                            End If
                            strCate = intRoomCode

                        End If
                        If dr.Read() = False Then
                            Exit Do

                        End If
                    Loop

                    ''Creating room category Id string
                    strRoomCatId = strRoomCatId.Remove((Len(strRoomCatId) - 1), 1)

                End If
            End If
            ' Grouped layout: when a resort is chosen the category groups are built here; without
            ' one they were already added above. The TOTAL group and all columns are then added
            ' for both cases.
            If ChkRC.Checked = True Then

                If cboResort.SelectedIndex <> -1 Then
                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Groups.Add("")
                    ' Same checked-or-all choice as in resortGridSettings.
                    If lstRoomcategory.CheckedItems.Count > 0 Then
                        intRoomCnt = lstRoomcategory.CheckedItems.Count

                        strRoomCatId = ""
                        For i = 0 To intRoomCnt - 1

                            strRoomCatId = strRoomCatId & lstRoomcategory.CheckedItems(i).SubItems(1).Text & ","
                        Next

                        strRoomCatId = strRoomCatId.Remove((Len(strRoomCatId) - 1), 1)

                        ' Operator version of the call: the same arguments as the resort procedure
                        ' followed by the operator id.
                        sql = "spToRoomStatusDupForQualaLor '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ,"


                        sql = sql & GintCompanyID

                        sql = sql & ",'"

                        sql = sql & strRoomCatId
                        sql = sql & "',"

                        sql = sql & cboTouroperator.SelectedValue
                        sql = sql & ""
                        dr = objclscommRes.fnReturnRecordset(sql)
                        intRoomId = 0
                        If dr.HasRows Then

                            Do

                                intRoomCode = objclscommRes2.fnReturnField("select roomcategorydescription from roomcategory where roomcategoryid=" & dr("roomcatid") & " and companyid=" & GintCompanyID & "")

                                ' A group is added only when roomcatid changes from the previous
                                ' record.
                                If intRoomId <> dr("roomcatid") Then
                                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Groups.Add(intRoomCode)
                                End If

                                intRoomId = dr("roomcatid")

                                If dr.Read() = False Then

                                    Exit Do

                                End If
                            Loop
                        End If
                    Else
                        ' With nothing checked every listed item is used; the list may be empty
                        ' here, because populateGrid builds this tab whenever an operator is
                        ' chosen.
                        intRoomCnt = lstRoomcategory.Items.Count

                        strRoomCatId = ""

                        For i = 0 To intRoomCnt - 1

                            strRoomCatId = strRoomCatId & lstRoomcategory.Items(i).SubItems(1).Text & ","
                        Next
                        ' The guard keeps an empty list as an empty string instead of calling
                        ' Remove on it.
                        If strRoomCatId <> "" Then strRoomCatId = strRoomCatId.Remove((Len(strRoomCatId) - 1), 1)


                        sql = "spToRoomStatusDupForQualaLor '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ,"


                        sql = sql & GintCompanyID

                        sql = sql & ",'"

                        sql = sql & strRoomCatId
                        sql = sql & "',"

                        sql = sql & cboTouroperator.SelectedValue
                        sql = sql & ""
                        dr = objclscommRes.fnReturnRecordset(sql)
                        intRoomId = 0
                        If dr.HasRows Then

                            ' Do ... Loop While dr.Read() runs the body on the current record
                            ' first, like the Exit Do loops elsewhere.
                            Do

                                intRoomCode = objclscommRes2.fnReturnField("select roomcategorydescription from roomcategory where roomcategoryid=" & dr("roomcatid") & " and companyid=" & GintCompanyID & "")
                                If intRoomId <> dr("roomcatid") Then
                                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Groups.Add(intRoomCode)
                                End If
                                intRoomId = dr("roomcatid")

                            Loop While (dr.Read())
                        End If
                    End If
                End If
                ' TOTAL is added after the category groups, so its index is Groups.Count - 1.
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Groups.Add("TOTAL")

                ''adding date to total columns
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Add(0, "Date")
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(0).Width = 75
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(0).Group = objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Groups(0)

                ' Same derivation as the resort grid: the blank group and TOTAL are not
                ' categories.
                intRoomCnt = objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Groups.Count - 2
                intsubHeadCnt = intRoomCnt * 4
                intsubTotalHeadCnt = intsubHeadCnt + 5

                'Temporary aassignment
                intCellCnt = 1
                k = 1

                ' Four grouped columns per category, then five in TOTAL, as in resortGridSettings.
                For i = 1 To intRoomCnt


                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Add(intCellCnt, "Altd")
                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(intCellCnt).Width = 40

                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(intCellCnt).Group = objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Groups(k)


                    intCellCnt = intCellCnt + 1

                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Add(intCellCnt, "Occ")
                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(intCellCnt).Width = 40
                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(intCellCnt).Group = objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Groups(k)

                    intCellCnt = intCellCnt + 1


                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Add(intCellCnt, "Avl")
                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(intCellCnt).Width = 40
                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(intCellCnt).Group = objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Groups(k)
                    intCellCnt = intCellCnt + 1

                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Add(intCellCnt, "Occ%")
                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(intCellCnt).Width = 40
                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(intCellCnt).Group = objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Groups(k)
                    intCellCnt = intCellCnt + 1
                    k = k + 1
                Next
                ''Adding pax and total columns
                i = intsubHeadCnt + 1

                ' Pax sits at intsubHeadCnt + 1 and the TOTAL columns follow it, ending the column
                ' list.
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Add(i, "Pax")
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(i).Width = 40
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(i).Group = objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Groups(k)

                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Add(i + 1, "Altd")
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(i + 1).Width = 40
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(i + 1).Group = objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Groups(k)

                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Add(i + 2, "Occ")
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(i + 2).Width = 40
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(i + 2).Group = objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Groups(k)

                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Add(i + 3, "Avl")
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(i + 3).Width = 40
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(i + 3).Group = objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Groups(k)

                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Add(i + 4, "Occ%")
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(i + 4).Width = 40
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(i + 4).Group = objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Groups(k)

            Else
                ' Ungrouped layout with a resort chosen builds Date and the category columns here;
                ' without a resort they were added above and j already points past them.
                If cboResort.SelectedIndex <> -1 Then
                    ''adding date 
                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Add(0, "Date")
                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(0).Width = 75
                    If lstRoomcategory.CheckedItems.Count > 0 Then
                        intRoomCnt = lstRoomcategory.CheckedItems.Count

                        j = 1


                        strRoomCatId = ""
                        For i = 0 To intRoomCnt - 1

                            strRoomCatId = strRoomCatId & lstRoomcategory.CheckedItems(i).SubItems(1).Text & ","
                        Next
                        strRoomCatId = strRoomCatId.Remove((Len(strRoomCatId) - 1), 1)


                        ' Ungrouped operator layout uses spToRoomStatus, the procedure
                        ' fillOperatorGridValues calls when ChkRC is unchecked.
                        sql = "spToRoomStatus '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ,"


                        sql = sql & GintCompanyID

                        sql = sql & ",'"

                        sql = sql & strRoomCatId
                        sql = sql & "',"

                        sql = sql & cboTouroperator.SelectedValue
                        sql = sql & ""

                        dr = objclscommRes.fnReturnRecordset(sql)
                        intRoomId = 0
                        If dr.HasRows Then

                            Do

                                ' The code, not the description, captions the ungrouped columns,
                                ' matching the no-resort path.
                                intRoomCode = objclscommRes2.fnReturnField("select roomcategorycode from roomcategory where roomcategoryid=" & dr("roomcatid") & " and companyid=" & GintCompanyID & "")

                                If intRoomId <> dr("roomcatid") Then
                                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Add(j, intRoomCode)
                                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(j).Width = 40
                                    j = j + 1

                                End If
                                intRoomId = dr("roomcatid")

                                If dr.Read() = False Then

                                    Exit Do

                                End If

                            Loop
                        End If

                    Else
                        intRoomCnt = lstRoomcategory.Items.Count

                        j = 1


                        strRoomCatId = ""
                        For i = 0 To intRoomCnt - 1

                            strRoomCatId = strRoomCatId & lstRoomcategory.Items(i).SubItems(1).Text & ","
                        Next
                        If strRoomCatId <> "" Then strRoomCatId = strRoomCatId.Remove((Len(strRoomCatId) - 1), 1)


                        sql = "spToRoomStatus '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ,"


                        sql = sql & GintCompanyID

                        sql = sql & ",'"

                        sql = sql & strRoomCatId
                        sql = sql & "',"

                        sql = sql & cboTouroperator.SelectedValue
                        sql = sql & ""

                        dr = objclscommRes.fnReturnRecordset(sql)
                        intRoomId = 0
                        If dr.HasRows Then

                            Do

                                intRoomCode = objclscommRes2.fnReturnField("select roomcategorycode from roomcategory where roomcategoryid=" & dr("roomcatid") & " and companyid=" & GintCompanyID & "")

                                If intRoomId <> dr("roomcatid") Then
                                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Add(j, intRoomCode)
                                    objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(j).Width = 40
                                    j = j + 1

                                End If
                                intRoomId = dr("roomcatid")

                                If dr.Read() = False Then

                                    Exit Do

                                End If

                            Loop
                        End If
                    End If
                End If
                ' The five total columns start at j in both paths, keeping them last for
                ' fillOperatorGridValues.
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Add(j, "Total Pax")
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(j).Width = 55

                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Add(j + 1, "Altd")
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(j + 1).Width = 40

                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Add(j + 2, "Occ")
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(j + 2).Width = 40

                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Add(j + 3, "Avl")
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(j + 3).Width = 40

                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Add(j + 4, "Occ%")
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(j + 4).Width = 40
            End If
        Catch ex As Exception
            ' The message is shown and the error goes no further. intExitflag is set here, so
            ' populateGrid skips the fill and the chart is not opened.
            MsgBox(ex.Message)
            intExitflag = 1
        End Try

    End Sub
    ''' <summary>
    ''' Fills the resort grid from the same stored procedure resortGridSettings used. Records of the
    ''' first category each add a new row with the date in column 0; records of later categories
    ''' match an existing date and are written into that category's columns row by row, with their
    ''' figures also added into the total columns. A TOTAL row is then appended with column sums and
    ''' recomputed percentages.
    ''' </summary>
    Private Sub fillResortGridValues()
        ''Initialising variables
        blnFirst = True
        blnDate = False
        blnRow = True
        intRoomCatId = 0
        intRoomId = 0
        strGridDate = Nothing
        k = 0
        intRow = 0
        i = 0
        ''End
        If ChkRC.Checked = True Then

            ' Same call and arguments as resortGridSettings, so the records arrive in the order
            ' the columns were built from.
            sql = "spresortRoomStatusDupForQualaLor '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ,"

            sql = sql & GintCompanyID

            sql = sql & ",'"

            sql = sql & strRoomCatId
            sql = sql & "'"

            dr = objclscommRes.fnReturnRecordset(sql)

            ' Counted after layout; with 2 categories in the grouped layout it is 14: Date,
            ' category columns 1-8, Pax 9, Altd 10, Occ 11, Avl 12, Occ% 13.
            intGridColCount = objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns.Count

            If dr.HasRows Then
                Do

                    ' Finds whether the record's date already has a row by comparing column 0 with
                    ' the date in dd/MM/yyyy form; the last matching row wins.
                    For j = 0 To objfrmAllotmentChart.ugResortStatus.Rows.Count - 1
                        If objfrmAllotmentChart.ugResortStatus.Rows(j).Cells(0).Value = Format(dr("dtDate"), "dd/MM/yyyy") Then
                            strGridDate = objfrmAllotmentChart.ugResortStatus.Rows(j).Cells(0).Value
                        End If
                    Next

                    ' A record whose category differs from the last one written into an existing
                    ' row starts a new pass down the rows.
                    If intRoomId <> dr("roomcatid") Then
                        blnRow = True
                    End If
                    ' The date already has a row, so this record belongs to a category after the
                    ' first.
                    If strGridDate = Format(dr("dtDate"), "dd/MM/yyyy") Then
                        ' intRoomCatId is reloaded from the current record right after each Read,
                        ' so this holds for every record after the first.
                        If intRoomCatId = dr("roomcatid") Then
                            ' First record of this category: start at row 0 and take the first
                            ' empty cell as its starting column, e.g. 5 when columns 1-4 hold the
                            ' first category. A cell counts as empty when it compares equal to an
                            ' empty string.
                            If blnRow = True Then
                                intRow = 0
                                For k = 0 To intGridColCount - 1
                                    If objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(k).Value = vbNullString Then
                                        i = k
                                        Exit For
                                    End If
                                Next
                            Else
                                ' Further records of the same category move one row down and start
                                ' at the column k found above, so every category must list its
                                ' dates in the same order as the first one.
                                intRow = intRow + 1
                                i = k
                            End If
                            blnRow = False
                            ' Writes Altd, Occ, Avl and Occ% into the four columns of this
                            ' category's block.
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(i).Value = dr("rcAlloted")

                            'occupied column
                            i = i + 1
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(i).Value = dr("occupied")
                            'available column
                            i = i + 1
                            intAvailabale = dr("rcAlloted") - dr("occupied")
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(i).Value = intAvailabale
                            'occupied% colum
                            i = i + 1
                            ' Either value being 0 gives 0 instead of dividing by zero; otherwise
                            ' e.g. 4 of 10 gives 40, written as "40.00".
                            If dr("occupied") = 0 Or dr("rcAlloted") = 0 Then
                                dblPercentage = 0
                            Else
                                dblPercentage = dr("occupied") / dr("rcAlloted") * 100
                            End If

                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(i).Value = Format(dblPercentage, "###0.00")

                            ' Adds this record's pax to the Pax column, which already holds the
                            ' earlier categories' pax for this date.
                            intnoofPax = intnoofPax + dr("noofpax")
                            intnoofGridPax = objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value = intnoofPax + intnoofGridPax


                            intnoofPax = 0
                            intnoofGridPax = 0

                            ' Allotted is added to the TOTAL Altd column in the same way.
                            intnoofPax = intnoofPax + dr("rcAlloted")
                            intnoofGridPax = objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value = intnoofPax + intnoofGridPax


                            intnoofPax = 0
                            intnoofGridPax = 0

                            ' Occupied is added to the TOTAL Occ column; the TOTAL Avl and Occ%
                            ' columns are worked out after the loop.
                            intnoofPax = intnoofPax + dr("occupied")
                            intnoofGridPax = objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value = intnoofPax + intnoofGridPax

                            i = i + 1
                            intnoofPax = 0
                            intnoofGridPax = 0

                        End If
                        ' Remembers the category so the next record of it continues down the rows.
                        intRoomId = dr("roomcatid")
                    Else
                        ' The very first record seeds intRoomCatId so the test below passes.
                        If blnFirst Then
                            intRoomCatId = dr("roomcatid")
                        End If

                        ' Date not yet in the grid: a new row is appended for it.
                        If intRoomCatId = dr("roomcatid") Then
                            blnFirst = False


                            i = 0

                            ' The new row is then addressed as Rows(intRow), so intRow must equal
                            ' the number of rows already in the grid.
                            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).AddNew()

                            ' Date text uses the same dd/MM/yyyy form the row search compares.
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(i).Value = Format(dr("dtDate"), "dd/MM/yyyy")

                            i = i + 1

                            ' Columns 1 to 4 are the first category's block.
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(i).Value = dr("rcAlloted")


                            'occupied column
                            i = i + 1
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(i).Value = dr("occupied")

                            'available column
                            i = i + 1
                            intAvailabale = dr("rcAlloted") - dr("occupied")
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(i).Value = intAvailabale
                            'occupied% colum
                            i = i + 1
                            If dr("occupied") = 0 Or dr("rcAlloted") = 0 Then
                                dblPercentage = 0
                            Else
                                dblPercentage = dr("occupied") / dr("rcAlloted") * 100
                            End If

                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(i).Value = Format(dblPercentage, "###0.00")

                            ' The totals are written, not added, because the row is new.
                            intnoofPax = intnoofPax + dr("noofpax")
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value = intnoofPax

                            intnoofPax = 0

                            intnoofPax = intnoofPax + dr("rcAlloted")
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value = intnoofPax

                            intnoofPax = 0

                            intnoofPax = intnoofPax + dr("occupied")
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value = intnoofPax

                            intnoofPax = 0
                            i = i + 1
                            ' The next appended row gets the next index.
                            intRow = intRow + 1
                            intRoomCatId = dr("roomcatid")
                        End If
                    End If
                    ' Advances after processing; when no records remain the loop ends.
                    If dr.Read() = False Then
                        Exit Do
                    End If
                    intRoomCatId = dr("roomcatid")

                Loop
                ' Appends the TOTAL row below the date rows.
                objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).AddNew()
                'Code for total Column
                intRowCnt = objfrmAllotmentChart.ugResortStatus.Rows.Count
                objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Cells(0).Value = "TOTAL"

                objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                ' For every date row, TOTAL Avl = TOTAL Altd - TOTAL Occ and TOTAL Occ% = Occ /
                ' Altd * 100, e.g. 20 and 5 give 15 and "25.00".
                For i = 0 To intRowCnt - 1

                    If i <> intRowCnt - 1 Then

                        intAllotedColSum = objfrmAllotmentChart.ugResortStatus.Rows(i).Cells(intGridColCount - 4).Value
                        intOccColSum = objfrmAllotmentChart.ugResortStatus.Rows(i).Cells(intGridColCount - 3).Value
                        objfrmAllotmentChart.ugResortStatus.Rows(i).Cells(intGridColCount - 2).Value = intAllotedColSum - intOccColSum


                        ' Zero on either side gives 0.
                        If intAllotedColSum = 0 Or intOccColSum = 0 Then
                            dblPercentage = 0
                        Else
                            dblPercentage = (intOccColSum / intAllotedColSum) * 100
                        End If

                        objfrmAllotmentChart.ugResortStatus.Rows(i).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")

                    End If


                Next

                ' Sums every column except Date over the date rows into the TOTAL row; cell text
                ' such as "40.00" is converted to a number by the addition. The summed Occ% values
                ' are replaced below.
                For i = 1 To intGridColCount - 1

                    intSum = 0
                    For j = 0 To intRowCnt - 1
                        ''TOTAL


                        If j <> intRowCnt - 1 Then

                            intSum = intSum + objfrmAllotmentChart.ugResortStatus.Rows(j).Cells(i).Value
                            ' Rewritten on each row, so the last write holds the full sum.
                            objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Cells(i).Value = intSum
                            objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Cells(i).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                        End If
                    Next
                Next

                ''totoal for the occupancy column
                j = 0
                ' Walks the columns with j kept equal to i to recompute each category's Occ% in
                ' the TOTAL row from its summed Altd and Occ.
                For i = 0 To intGridColCount - 1
                    intOccColSum = 0
                    intAllotedColSum = 0
                    dblPercentage = 0


                    strHeadName = objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns(i).Header.Caption
                    If strHeadName = "Occ%" Then


                        ' Within a block Altd, Occ, Avl, Occ% sit in that order, so Occ is two and
                        ' Altd three to the left, e.g. Occ% at 4 reads Occ at 2 and Altd at 1.
                        intOccColSum = objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Cells(j - 2).Value
                        intAllotedColSum = objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Cells(j - 3).Value
                        If intAllotedColSum = 0 Then
                            dblPercentage = 0
                        Else
                            dblPercentage = (intOccColSum / intAllotedColSum * 100)
                        End If

                        objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Cells(j).Value = Format(dblPercentage, "###0.00")
                        objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Cells(j).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                    End If
                    ' Pax starts the TOTAL group, whose Occ% is recomputed after the loop.
                    If strHeadName = "Pax" Then
                        Exit For
                    End If
                    j = j + 1
                Next
                intOccColSum = 0
                intAllotedColSum = 0
                dblPercentage = 0

                ' TOTAL Occ% from the summed TOTAL Occ and Altd, e.g. 30 of 60 gives "50.00".
                intOccColSum = objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 3).Value
                intAllotedColSum = objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 4).Value
                If intAllotedColSum = 0 Then
                    dblPercentage = 0
                Else
                    dblPercentage = (intOccColSum / intAllotedColSum * 100)
                End If

                objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")
                objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                ' The TOTAL row is drawn in blue.
                objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Appearance.ForeColor = Color.Blue

            End If
        Else

            ' Ungrouped layout: each category has one column holding the occupied count, and only
            ' the five total columns carry allotted, available and percentage figures.
            sql = "spresortRoomStatus '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ,"

            sql = sql & GintCompanyID

            sql = sql & ",'"

            sql = sql & strRoomCatId
            sql = sql & "'"
            dr = objclscommRes.fnReturnRecordset(sql)

            intGridColCount = objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).Columns.Count

            If dr.HasRows Then
                Do

                    For j = 0 To objfrmAllotmentChart.ugResortStatus.Rows.Count - 1
                        If objfrmAllotmentChart.ugResortStatus.Rows(j).Cells(0).Value = Format(dr("dtDate"), "dd/MM/yyyy") Then
                            strGridDate = objfrmAllotmentChart.ugResortStatus.Rows(j).Cells(0).Value
                        End If
                    Next

                    If intRoomId <> dr("roomcatid") Then
                        blnRow = True
                    End If
                    ' Date already present: a later category of the ungrouped grid, written into
                    ' existing rows.
                    If strGridDate = Format(dr("dtDate"), "dd/MM/yyyy") Then
                        If intRoomCatId = dr("roomcatid") Then

                            ' Same start-column search as the grouped fill; here each category's
                            ' block is one column wide, so k lands on that category's single
                            ' column.
                            If blnRow = True Then
                                intRow = 0
                                For k = 0 To intGridColCount - 1
                                    If objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(k).Value = vbNullString Then
                                        i = k
                                        Exit For
                                    End If

                                Next
                            Else
                                intRow = intRow + 1
                                i = k
                            End If
                            blnRow = False

                            ' Only the occupied count goes into this category's column.
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(i).Value = dr("occupied")


                            'occupied column
                            i = i + 1

                            ' Pax, allotted and occupied are added to what the total columns
                            ' already hold for this date.
                            intnoofGridPax = objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value = dr("noofpax") + intnoofGridPax


                            intnoofGridPax = 0

                            intnoofGridPax = objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value = dr("rcAlloted") + intnoofGridPax


                            intnoofGridPax = 0

                            intnoofGridPax = objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value = dr("occupied") + intnoofGridPax

                            intnoofGridPax = 0

                        End If
                        intRoomId = dr("roomcatid")
                    Else
                        If blnFirst Then
                            intRoomCatId = dr("roomcatid")
                        End If

                        ' Date not in the grid yet: a new row is appended.
                        If intRoomCatId = dr("roomcatid") Then
                            blnFirst = False


                            i = 0

                            objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).AddNew()

                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(i).Value = Format(dr("dtDate"), "dd/MM/yyyy")

                            i = i + 1

                            ' Column 1 is the first category's single column.
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(i).Value = dr("occupied")

                            i = i + 1

                            ' Unlike the grouped layout, the totals are added to the new row's
                            ' existing cell values rather than written.
                            intnoofGridPax = objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 5).Value = dr("noofpax") + intnoofGridPax

                            intnoofGridPax = 0
                            intnoofGridPax = objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 4).Value = dr("rcAlloted") + intnoofGridPax

                            intnoofGridPax = 0

                            intnoofGridPax = objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value
                            objfrmAllotmentChart.ugResortStatus.Rows(intRow).Cells(intGridColCount - 3).Value = dr("occupied") + intnoofGridPax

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

                objfrmAllotmentChart.ugResortStatus.DisplayLayout.Bands(0).AddNew()
                'Code for total Column
                intRowCnt = objfrmAllotmentChart.ugResortStatus.Rows.Count
                objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Cells(0).Value = "TOTAL"

                objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                ' Same per-row TOTAL Avl and Occ% as the grouped layout.
                For i = 0 To intRowCnt - 1

                    If i <> intRowCnt - 1 Then

                        intAllotedColSum = objfrmAllotmentChart.ugResortStatus.Rows(i).Cells(intGridColCount - 4).Value
                        intOccColSum = objfrmAllotmentChart.ugResortStatus.Rows(i).Cells(intGridColCount - 3).Value

                        objfrmAllotmentChart.ugResortStatus.Rows(i).Cells(intGridColCount - 2).Value = intAllotedColSum - intOccColSum

                        If intAllotedColSum = 0 Or intOccColSum = 0 Then
                            dblPercentage = 0
                        Else
                            dblPercentage = (intOccColSum / intAllotedColSum) * 100
                        End If

                        objfrmAllotmentChart.ugResortStatus.Rows(i).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")
                    End If

                Next

                ' Sums every column except Date, category columns included, into the TOTAL row.
                For i = 1 To intGridColCount - 1

                    intSum = 0
                    For j = 0 To intRowCnt - 1
                        ''TOTAL


                        If j <> intRowCnt - 1 Then

                            intSum = intSum + objfrmAllotmentChart.ugResortStatus.Rows(j).Cells(i).Value
                            objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Cells(i).Value = intSum
                            objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Cells(i).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                        End If
                    Next

                Next

                intOccColSum = 0
                intAllotedColSum = 0
                dblPercentage = 0
                ' Only the TOTAL Occ% needs recomputing here, since categories have no percentage
                ' column.
                intOccColSum = objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 3).Value
                intAllotedColSum = objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 4).Value
                If intAllotedColSum = 0 Then
                    dblPercentage = 0
                Else
                    dblPercentage = (intOccColSum / intAllotedColSum * 100)
                End If

                objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")
                objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                objfrmAllotmentChart.ugResortStatus.Rows(intRowCnt - 1).Appearance.ForeColor = Color.Blue

            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the operator grid with the same algorithm as fillResortGridValues, using the operator
    ''' stored procedures. With no resort chosen it sends strResortId as a quoted comma list in
    ''' place of the resort id, together with the strRoomCatId list built by operatorGridSettings.
    ''' </summary>
    Private Sub fillOperatorGridValues()
        ''Initialising variables
        blnFirst = True
        blnDate = False
        blnRow = True
        intRoomCatId = 0
        intRoomId = 0
        strGridDate = Nothing
        k = 0
        intRow = 0
        i = 0
        ''End
        If ChkRC.Checked = True Then
            ' No resort: resort ids and category ids come from operatorGridSettings' own queries.
            If cboResort.SelectedIndex = -1 Then
                sql = "spToRoomStatusDupForQualaLor '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "','" & strResortId & "' ," & GintCompanyID & ",'" & strRoomCatId & "'," & cboTouroperator.SelectedValue & ""
            Else
                ' Resort chosen: the same call operatorGridSettings made with the resort id.
                sql = "spToRoomStatusDupForQualaLor '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ,"


                sql = sql & GintCompanyID

                sql = sql & ",'"

                sql = sql & strRoomCatId
                sql = sql & "',"

                sql = sql & cboTouroperator.SelectedValue
                sql = sql & ""
            End If

            ''End
            dr = objclscommRes.fnReturnRecordset(sql)

            intGridColCount = objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Count

            If dr.HasRows Then
                Do

                    ' Row lookup by date, as in the resort grid.
                    For j = 0 To objfrmAllotmentChart.ugTourOperator.Rows.Count - 1
                        If objfrmAllotmentChart.ugTourOperator.Rows(j).Cells(0).Value = Format(dr("dtDate"), "dd/MM/yyyy") Then
                            strGridDate = objfrmAllotmentChart.ugTourOperator.Rows(j).Cells(0).Value
                        End If
                    Next

                    If intRoomId <> dr("roomcatid") Then
                        blnRow = True
                    End If
                    If strGridDate = Format(dr("dtDate"), "dd/MM/yyyy") Then
                        If intRoomCatId = dr("roomcatid") Then
                            ' First record of a later category: row 0, first empty cell.
                            If blnRow = True Then
                                intRow = 0
                                For k = 0 To intGridColCount - 1
                                    If objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(k).Value = vbNullString Then
                                        i = k
                                        Exit For
                                    End If
                                Next
                            Else
                                ' The same category continues on the next row at column k.
                                intRow = intRow + 1
                                i = k
                            End If
                            blnRow = False
                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(i).Value = dr("rcAlloted")

                            'occupied column
                            i = i + 1
                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(i).Value = dr("occupied")
                            'available column
                            i = i + 1
                            intAvailabale = dr("rcAlloted") - dr("occupied")
                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(i).Value = intAvailabale
                            'occupied% colum
                            i = i + 1
                            ' Zero guard for the per-category percentage.
                            If dr("occupied") = 0 Or dr("rcAlloted") = 0 Then
                                dblPercentage = 0
                            Else
                                dblPercentage = dr("occupied") / dr("rcAlloted") * 100
                            End If

                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(i).Value = Format(dblPercentage, "###0.00")
                            ' Pax, allotted and occupied are added into the last columns for this
                            ' date.
                            intnoofPax = intnoofPax + dr("noofpax")
                            intnoofGridPax = objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 5).Value
                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 5).Value = intnoofPax + intnoofGridPax

                            intnoofPax = 0
                            intnoofGridPax = 0

                            intnoofPax = intnoofPax + dr("rcAlloted")
                            intnoofGridPax = objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 4).Value
                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 4).Value = intnoofPax + intnoofGridPax

                            intnoofPax = 0
                            intnoofGridPax = 0

                            intnoofPax = intnoofPax + dr("occupied")
                            intnoofGridPax = objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 3).Value
                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 3).Value = intnoofPax + intnoofGridPax

                            i = i + 1
                            intnoofPax = 0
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

                            ' New date: append a row and write the date, the first category's
                            ' block and the totals directly.
                            objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).AddNew()

                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(i).Value = Format(dr("dtDate"), "dd/MM/yyyy")

                            i = i + 1

                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(i).Value = dr("rcAlloted")

                            'occupied column
                            i = i + 1
                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(i).Value = dr("occupied")

                            'available column
                            i = i + 1
                            intAvailabale = dr("rcAlloted") - dr("occupied")
                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(i).Value = intAvailabale
                            'occupied% colum
                            i = i + 1
                            If dr("occupied") = 0 Or dr("rcAlloted") = 0 Then
                                dblPercentage = 0
                            Else
                                dblPercentage = dr("occupied") / dr("rcAlloted") * 100
                            End If

                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(i).Value = Format(dblPercentage, "###0.00")

                            intnoofPax = intnoofPax + dr("noofpax")
                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 5).Value = intnoofPax

                            intnoofPax = 0

                            intnoofPax = intnoofPax + dr("rcAlloted")
                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 4).Value = intnoofPax

                            intnoofPax = 0

                            intnoofPax = intnoofPax + dr("occupied")
                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 3).Value = intnoofPax

                            intnoofPax = 0
                            i = i + 1
                            intRow = intRow + 1
                            intRoomCatId = dr("roomcatid")
                        End If
                    End If
                    If dr.Read() = False Then
                        Exit Do
                    End If
                    intRoomCatId = dr("roomcatid")

                Loop
                ' TOTAL row, then per-row TOTAL Avl and Occ%, column sums and the percentage
                ' recompute, as in the resort grid.
                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).AddNew()
                'Code for total Column
                intRowCnt = objfrmAllotmentChart.ugTourOperator.Rows.Count
                objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Cells(0).Value = "TOTAL"

                objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                For i = 0 To intRowCnt - 1

                    If i <> intRowCnt - 1 Then

                        intAllotedColSum = objfrmAllotmentChart.ugTourOperator.Rows(i).Cells(intGridColCount - 4).Value
                        intOccColSum = objfrmAllotmentChart.ugTourOperator.Rows(i).Cells(intGridColCount - 3).Value

                        objfrmAllotmentChart.ugTourOperator.Rows(i).Cells(intGridColCount - 2).Value = intAllotedColSum - intOccColSum

                        If intAllotedColSum = 0 Or intOccColSum = 0 Then
                            dblPercentage = 0
                        Else
                            dblPercentage = (intOccColSum / intAllotedColSum) * 100
                        End If

                        objfrmAllotmentChart.ugTourOperator.Rows(i).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")

                    End If


                Next


                For i = 1 To intGridColCount - 1

                    intSum = 0
                    For j = 0 To intRowCnt - 1
                        ''TOTAL


                        If j <> intRowCnt - 1 Then

                            intSum = intSum + objfrmAllotmentChart.ugTourOperator.Rows(j).Cells(i).Value
                            objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Cells(i).Value = intSum
                            objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Cells(i).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                        End If
                    Next
                Next

                ''totoal for the occupancy column
                j = 0
                ' Recomputes each category's Occ% in the TOTAL row from its summed Altd and Occ,
                ' stopping at Pax.
                For i = 0 To intGridColCount - 1
                    intOccColSum = 0
                    intAllotedColSum = 0
                    dblPercentage = 0


                    strHeadName = objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns(i).Header.Caption
                    If strHeadName = "Occ%" Then


                        intOccColSum = objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Cells(j - 2).Value
                        intAllotedColSum = objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Cells(j - 3).Value
                        If intAllotedColSum = 0 Then
                            dblPercentage = 0
                        Else
                            dblPercentage = (intOccColSum / intAllotedColSum * 100)
                        End If

                        objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Cells(j).Value = Format(dblPercentage, "###0.00")
                        objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Cells(j).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                    End If
                    If strHeadName = "Pax" Then
                        Exit For
                    End If
                    j = j + 1
                Next
                intOccColSum = 0
                intAllotedColSum = 0
                dblPercentage = 0
                intOccColSum = objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 3).Value
                intAllotedColSum = objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 4).Value
                If intAllotedColSum = 0 Then
                    dblPercentage = 0
                Else
                    dblPercentage = (intOccColSum / intAllotedColSum * 100)
                End If

                objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")
                objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Appearance.ForeColor = Color.Blue

            End If
        Else
            If cboResort.SelectedIndex = -1 Then
                ' Ungrouped operator layout with no resort: the same quoted resort list and
                ' category list.
                sql = "spToRoomStatus '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "','" & strResortId & "' ," & GintCompanyID & ",'" & strRoomCatId & "'," & cboTouroperator.SelectedValue & ""
            Else
                sql = "spToRoomStatus '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & cboResort.SelectedValue & " ,"


                sql = sql & GintCompanyID

                sql = sql & ",'"

                sql = sql & strRoomCatId
                sql = sql & "',"

                sql = sql & cboTouroperator.SelectedValue
                sql = sql & ""
            End If

            ''End
            dr = objclscommRes.fnReturnRecordset(sql)

            intGridColCount = objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).Columns.Count

            If dr.HasRows Then

                Do

                    For j = 0 To objfrmAllotmentChart.ugTourOperator.Rows.Count - 1
                        If objfrmAllotmentChart.ugTourOperator.Rows(j).Cells(0).Value = Format(dr("dtDate"), "dd/MM/yyyy") Then
                            strGridDate = objfrmAllotmentChart.ugTourOperator.Rows(j).Cells(0).Value
                        End If
                    Next

                    If intRoomId <> dr("roomcatid") Then
                        blnRow = True
                    End If
                    ' Date already present: a later category of the ungrouped operator grid.
                    If strGridDate = Format(dr("dtDate"), "dd/MM/yyyy") Then
                        If intRoomCatId = dr("roomcatid") Then

                            If blnRow = True Then
                                intRow = 0
                                For k = 0 To intGridColCount - 1
                                    If objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(k).Value = vbNullString Then
                                        i = k
                                        Exit For
                                    End If

                                Next
                            Else
                                intRow = intRow + 1
                                i = k
                            End If

                            blnRow = False
                            ' Only occupied goes into the category column; the totals are added
                            ' below.
                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(i).Value = dr("occupied")


                            'No of pax
                            i = i + 1
                            intnoofGridPax = objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 5).Value
                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 5).Value = dr("noofpax") + intnoofGridPax

                            intnoofGridPax = 0

                            intnoofGridPax = objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 4).Value
                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 4).Value = dr("rcAlloted") + intnoofGridPax

                            intnoofGridPax = 0

                            intnoofGridPax = objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 3).Value
                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 3).Value = dr("occupied") + intnoofGridPax
                            intnoofGridPax = 0
                        End If
                        intRoomId = dr("roomcatid")
                    Else
                        If blnFirst Then
                            intRoomCatId = dr("roomcatid")
                        End If

                        ' New date in the ungrouped operator fill: date, the first category's
                        ' occupied count, then the totals added.
                        If intRoomCatId = dr("roomcatid") Then
                            blnFirst = False

                            i = 0

                            objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).AddNew()

                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(i).Value = Format(dr("dtDate"), "dd/MM/yyyy")

                            i = i + 1

                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(i).Value = dr("occupied")

                            i = i + 1

                            intnoofGridPax = objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 5).Value
                            ' Totals are added to the new row's cell values, as in the ungrouped
                            ' resort fill.
                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 5).Value = dr("noofpax") + intnoofGridPax

                            intnoofGridPax = 0
                            intnoofGridPax = objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 4).Value
                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 4).Value = dr("rcAlloted") + intnoofGridPax

                            intnoofGridPax = 0

                            intnoofGridPax = objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 3).Value
                            objfrmAllotmentChart.ugTourOperator.Rows(intRow).Cells(intGridColCount - 3).Value = dr("occupied") + intnoofGridPax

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

                objfrmAllotmentChart.ugTourOperator.DisplayLayout.Bands(0).AddNew()
                'Code for total Column
                intRowCnt = objfrmAllotmentChart.ugTourOperator.Rows.Count
                objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Cells(0).Value = "TOTAL"

                objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                For i = 0 To intRowCnt - 1

                    If i <> intRowCnt - 1 Then

                        ' Per-row TOTAL Avl and Occ% for the operator grid.
                        intAllotedColSum = objfrmAllotmentChart.ugTourOperator.Rows(i).Cells(intGridColCount - 4).Value
                        intOccColSum = objfrmAllotmentChart.ugTourOperator.Rows(i).Cells(intGridColCount - 3).Value
                        objfrmAllotmentChart.ugTourOperator.Rows(i).Cells(intGridColCount - 2).Value = intAllotedColSum - intOccColSum

                        If intAllotedColSum = 0 Or intOccColSum = 0 Then
                            dblPercentage = 0
                        Else
                            dblPercentage = (intOccColSum / intAllotedColSum) * 100
                        End If

                        objfrmAllotmentChart.ugTourOperator.Rows(i).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")

                    End If
                Next
                ' Column sums into the TOTAL row, category columns included.
                For i = 1 To intGridColCount - 1

                    intSum = 0
                    For j = 0 To intRowCnt - 1
                        ''TOTAL


                        If j <> intRowCnt - 1 Then

                            intSum = intSum + objfrmAllotmentChart.ugTourOperator.Rows(j).Cells(i).Value
                            objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Cells(i).Value = intSum
                            objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Cells(i).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                        End If
                    Next
                Next
                intOccColSum = 0
                intAllotedColSum = 0
                dblPercentage = 0
                ' Overall occupancy in the TOTAL row from the summed TOTAL Occ and Altd.
                intOccColSum = objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 3).Value
                intAllotedColSum = objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 4).Value
                If intAllotedColSum = 0 Then
                    dblPercentage = 0
                Else
                    dblPercentage = (intOccColSum / intAllotedColSum * 100)
                End If

                objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Value = Format(dblPercentage, "###0.00")
                objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Cells(intGridColCount - 1).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                objfrmAllotmentChart.ugTourOperator.Rows(intRowCnt - 1).Appearance.ForeColor = Color.Blue
            End If
        End If

    End Sub

    ''' <summary>
    ''' Escape closes the form; the key character's code is compared with the value of Keys.Escape.
    ''' </summary>
    Private Sub frmRoomStatus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Asc(e.KeyChar) = Keys.Escape Then
            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Resets the form: grouped layout on, both dates at gdtProcessDate, an empty category list,
    ''' and both combos filled while strComboFlag is 0.
    ''' </summary>
    Private Sub frmRoomStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ChkRC.Checked = True
        ' Both pickers start at gdtProcessDate, giving a one-day range.
        dtpFromDate.Value = gdtProcessDate
        dtpToDate.Value = gdtProcessDate
        ' The category list is refilled by cboResort_SelectedIndexChanged once a resort is chosen.
        lstRoomcategory.Items.Clear()
        strComboFlag = 0
        ' Operators exclude those with StopSales set and ids of 0 or less, sorted by name.
        objclscommRes.PopulateComboMultipleTable(Me.cboTouroperator, "SELECT DISTINCT TOID, TOName, StopSales, CompanyID FROM " & _
         "dbo.TourOperator  WHERE ((StopSales = 0) OR (StopSales IS NULL)) AND (TOID > 0) AND (CompanyID = " & GintCompanyID & ") order by toname")

        ' Resorts of the current company, sorted by name.
        objclscommRes.PopulateComboMultipleTable(Me.cboResort, "SELECT DISTINCT ResortID, Name FROM Resort where companyid =  " & GintCompanyID & "order by name")
        ' The selection handlers act only from here on.
        strComboFlag = 1
        Me.dtpFromDate.Focus()

    End Sub

    ''' <summary>
    ''' Logs a close activity before closing.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, CommonModule.ClsCommonDB.Activity.Close, Me, "None", "None")
        Me.Close()
    End Sub
    Private Sub dtpFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpFromDate.KeyPress
        ''for elimination of single quotes
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub cboTouroperator_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ''for elimination of single quotes
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    ''' <summary>
    ''' Enter handling only; unlike the From date, no quote filtering is applied.
    ''' </summary>
    Private Sub dtpToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpToDate.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub cmdOK_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdOK.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    ''' <summary>
    ''' Enter moves on to the operator combo; Backspace or Delete empties the category list, and an
    ''' empty list makes populateGrid hide the resort tab.
    ''' </summary>
    Private Sub cboResort_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboResort.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            cboTouroperator.Focus()
        End If
        If e.KeyCode = Windows.Forms.Keys.Back Or e.KeyCode = Windows.Forms.Keys.Delete Then
            lstRoomcategory.Items.Clear()
        End If
    End Sub
    Private Sub cboResort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboResort.KeyPress
        objclscommGen.EnterKeyNavigate(e)
        ' Backspace or "." typed in the resort combo also empties the category list.
        If e.KeyChar = Chr(Keys.Back) Or e.KeyChar = "." Then
            lstRoomcategory.Items.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Reloads the category list for the chosen resort, description first and id second, in DOrder
    ''' order; every other method reads the id as SubItems(1), so the column order in this query
    ''' matters. The resort name also goes to the chart label.
    ''' </summary>
    Private Sub cboResort_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboResort.SelectedIndexChanged
        If strComboFlag = 1 Then
            objclscommRes.fnInsertListView(lstRoomcategory, "SELECT  TOP 100 PERCENT Rc.RoomCategoryDescription,Rc.RoomCategoryID FROM         dbo.RoomCategory Rc INNER JOIN dbo.ResortRoomCategory rrc ON Rc.CompanyID = rrc.Companyid AND Rc.RoomCategoryID = rrc.RoomCategoryId WHERE     (Rc.CompanyID = " & intCompanyID & " ) AND (rrc.ResortID =" & cboResort.SelectedValue & ") ORDER BY rrc.DOrder", 2)
            objfrmAllotmentChart.lblResortName.Text = cboResort.Text
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus to ChkRC.
    ''' </summary>
    Private Sub cboTouroperator_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTouroperator.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ChkRC.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Copies the operator name to the chart label once loading is done.
    ''' </summary>
    Private Sub cboTouroperator_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTouroperator.SelectedIndexChanged
        If strComboFlag = 1 Then
            objfrmAllotmentChart.lblOperatorName.Text = cboTouroperator.Text
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus to the category list.
    ''' </summary>
    Private Sub ChkRC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ChkRC.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            lstRoomcategory.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus to the OK button.
    ''' </summary>
    Private Sub lstRoomcategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstRoomcategory.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            cmdOK.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens a new frmShowRoomStatus modally on each click.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim objfrmShowRoomStatus As New frmShowRoomStatus
        objfrmShowRoomStatus.ShowDialog()

    End Sub
End Class
