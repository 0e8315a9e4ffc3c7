' Validates the rate form and then writes one complete rate sheet to the database inside a single
' transaction. The header row comes first: it is updated in place, with every child row deleted,
' when editing, and inserted on the first grid row when adding. Next come one period row for each
' run of equal date ranges in the room rate grid, with accommodation rows for each visible meal
' column, and then cancellation policy rows. Transfer, facility and supplement rows follow,
' numbered by the same period counting. Period IDs only advance when a row's start or end date
' differs from the row before, so rows of one period must sit next to each other in every grid.
' After a commit the form is refreshed, cleared and closed; any exception rolls the whole
' transaction back.
Imports CaldanixMessageBox
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form

#Region "Functions"
    ''' <summary>
    ''' Each failed check shows a message, focuses its control if enabled and exits before any
    ''' connection is opened. Nothing is written unless the room rate grid has rows. The three
    ''' checks that return True stop the save, while CancellationPolicyValidation stops it by
    ''' returning False.
    ''' </summary>
    Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click

        Dim id As Integer
        Dim marId As Integer
        Dim intRemarks As Integer
        Dim intCancelID As Integer
        Dim strnotes As String
        Dim strLastModifiedUser As String
        Dim strFTA As String
        Dim intFNoOfRows As Integer

        'Period Variables for Save
        Dim strRateCode, strDesc, strInfantRate, strChildRate
        Dim DblTariffReseller, DblTariffAgent As Double
        Dim DblCommissionReseller, DblCommissionAgent As Double

        Dim strCategory As String
        Dim strPeriodStartDate, strPeriodEndDate As String

        'Accmodation Details for Save
        Dim intRoomType As Integer
        Dim intMealPlan, intChildMealPlan As Integer
        Dim intStatus As Integer
        Dim intResort As Integer
        Dim intDelBooked As Integer

        'Supplement Details for Save
        Dim intMonday, intTuseday, intWednesday, intTuesday, intFriday, intSaturday, intSunday As Integer

        Dim strData As String
        Dim intPeriodId As Integer
        Dim intChildSupplement As Integer
        Dim intFlagRateValidation As Integer

        txtInfentRate.Focus()
        ' blnFormClosing is set back to True only just before Close after a successful commit, so
        ' it stays False on every validation exit and on a failed save.
        blnFormClosing = False
        ' Read before validation; if no market is selected the market check below exits before
        ' this value reaches any SQL.
        marketId = cbomarket.SelectedValue
        Dim blnPeriodBind As Boolean = True
        Dim strTariffDateSql, strRevisedDateSql As String
        Dim intBedCategoryID, intAccomodationID, intChildBed As Integer
        Dim strBedCategory As String
        Dim intRatesheetNetID As Integer
        Dim strRateNetCode, strRateNetDesc As String
        Dim dblNetRate As Double
        Dim intDurationID As Integer
        Dim intmarketID As Integer
        Dim strParkingCharge As String
        Dim strInfantOccupancy As String

        ' A checked picker gives a quoted literal in yyyy/MM/dd form and an unchecked one gives
        ' the bare word NULL, so both results are pasted into SQL without further quoting.
        If dtpTariffDate.Checked Then
            strTariffDateSql = "'" & Format(dtpTariffDate.Value, "yyyy/MM/dd") & "'"
        Else
            strTariffDateSql = "NULL"
        End If
        If dtpRevisedDate.Checked Then
            strRevisedDateSql = "'" & Format(dtpRevisedDate.Value, "yyyy/MM/dd") & "'"
        Else
            strRevisedDateSql = "NULL"
        End If
        ' In "new" mode the resort is checked before the market, and every mode repeats the resort
        ' check after the description, so the order of prompts depends on the mode.
        If Strmode <> "new" Then
        Else

            If cboResort.SelectedIndex = -1 Then 'Validation 
                CaldanixMsgBox.Show("Select a Resort ", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
                If cboResort.Enabled = True Then cboResort.Focus()
                Exit Sub
            End If

        End If

        If cbomarket.SelectedIndex = -1 Then 'Validation 
            CaldanixMsgBox.Show("Select Market Name ", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
            If cbomarket.Enabled = True Then cbomarket.Focus()
            Exit Sub
        End If

        If Trim(txtRateCode.Text) = "" Then 'Validation 
            CaldanixMsgBox.Show("Enter Rate Code ", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
            If txtRateCode.Enabled = True Then txtRateCode.Focus()
            Exit Sub
        End If
        If Trim(txtDesc.Text) = "" Then 'Validation 
            CaldanixMsgBox.Show("Enter Rate Description ", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
            If txtDesc.Enabled = True Then txtDesc.Focus()
            Exit Sub
        End If
        If cboResort.SelectedIndex = -1 Then 'Validation 
            CaldanixMsgBox.Show("Select Resort Name ", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
            If cboResort.Enabled = True Then cboResort.Focus()
            Exit Sub
        End If
        If Trim(txtInfentRate.Text) = "" Then 'Validation 
            CaldanixMsgBox.Show("Enter Infant Rate ", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
            If txtInfentRate.Enabled = True Then txtInfentRate.Focus()
            Exit Sub
        End If
        If cboCrrency.SelectedIndex = -1 Then 'Validation 
            CaldanixMsgBox.Show("Select Currency ", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
            If cboCrrency.Enabled = True Then cboCrrency.Focus()
            Exit Sub
        End If
        If ugRoomRateMstr.Rows.Count > 0 Then
            ' For a verified sheet the user must answer Yes to go on; No leaves the form unchanged
            ' with nothing written.
            If chkVerified.Checked = True Then
                If CaldanixMsgBox.Show("Verified rates cannot be edited" & Chr(13) & Chr(10) & "Are you sure you want to continue ?", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.YesNo, CaldanixMsgBox.CYIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Else
                    Exit Sub
                End If
            End If

            If rateValidations() Then Exit Sub

            If duplicateChk() Then Exit Sub
            If GridComboChk() Then Exit Sub
            If CancellationPolicyValidation() = False Then Exit Sub

            ' intVerified is written to the verified column of the header in both the update and
            ' the insert.
            If chkVerified.Checked = True Then intVerified = 1 Else intVerified = 0
            Dim blnprice As Boolean
            Dim blnper As Boolean
            Dim intPricingCheck As Integer
            ' The wait cursor is restored to Default both after the commit and in the Catch.
            Me.Cursor = Cursors.WaitCursor

            'Period Variable Value 
            strType = "B"

            ' childTransDis stays 0 here, so every period row gets ChildTransDiscount 0.
            childTransDis = 0

            ' The room rate grid keeps the period start and end dates in its last two columns, so
            ' intcCount - 2 is the start-date index. For example, with 10 columns the dates sit at
            ' 8 and 9 and the meal-rate columns run from 5 to 7.
            intcCount = ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count
            intCnt = 0
            intrCount = ugRoomRateMstr.Rows.Count



            'Accomodation GRid Varibles
            intChildRateColCount = ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count
            intChildrow = ugChildRateMstr.Rows.Count
            lastCloumn = intcCount - 2
            ' The child rate grid has the same layout: dates in the last two columns and child
            ' meal columns from index 3 up to intChildlastCol - 1.
            intChildlastCol = intChildRateColCount - 2

            ' In Tour Operator mode the first period ID is the smallest existing RateCodePeriodID
            ' of this sheet, read before the transaction begins and so before the edit path
            ' deletes the period rows. The value is kept in id and reused as the starting point
            ' for the transfer, facility and supplement sections.
            If strSelectedMode = "Tour Operator" Then
                id = objclsComnRes.fnReturnField("select min(RateCodePeriodID) from RateSheetDetail where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                rateCodePeriodID = id

            Else

                rateCodePeriodID = 1

            End If

            ' rateAccID numbers the accommodation rows within one period and restarts at 1
            ' whenever a new period begins.
            rateAccID = 1

            ' These hold the previous row's dates; the period-change test compares each new row
            ' against them.
            strCheckStartDate = Nothing
            strCheckEndDate = Nothing

            ' intAFlag 0 means the current period's RateSheetDetail row has not been written yet;
            ' intFlag records whether the last meal cell produced an accommodation row.
            intFlag = 0
            intUserRCount = 0
            intAFlag = 0

            'Insert String
            Dim strCMDeleteString As String
            Dim strAccomodation, strSupplements, strTransfer, strFacilities, strPeriod As String
            'Resort Details

            If strSelectedMode = "resort" Then
                ' Resort mode writes 0 to ToBit and EditToBit and leaves ToId and RefNo NULL;
                ' other modes write 1 and fill in the tour operator IDs.
                edTo = 0
                intto = 0
            Else
                edTo = 1
                intto = 1
            End If
            intFNoOfRows = 0
            strNotes = txtNotes.Text
            'Checking LastModified Date
            Dim strUserName As String
            ' The user name is stored in lastmodified, so its single quotes are doubled before it
            ' is placed in SQL text.
            strUserName = objclsComnRes.fnReturnField("select username from userheader where userid=" & GintUserID & " and companyid=" & GintCompanyID & "")
            strUserName = Replace(strUserName, "'", "''")
            'Getting canellationID from database
            intCancelID = objclsComnRes.fnGetNextMaxNo("cancellationpolicytype", "cancellationId", "companyid=" & GintCompanyID & " ")
            ' The next cancellation ID is read before this connection opens, so it is taken
            ' outside the transaction. Each policy row below then adds one to it.
            Res = objclsComnRes.ConString()
            If Res.State = ConnectionState.Open Then
                Res.Close()
            End If
            Res.Open()
            ' Every write and lookup from here on passes Restrans and Res, so the header, the
            ' deletes and every detail row commit or roll back together, and lookups see the
            ' transaction's own uncommitted rows.
            Restrans = Res.BeginTransaction()

            strNotes = strNotes
            Try
                ' Inserting into RateSheetHeader MasterTable

                If intDuplicateFlag = 1 Then ''period
                    marketId = cbomarket.SelectedValue
                End If

                'Edit Condition
                If intEditFlag = 1 Then
                    ' On edit the sheet keeps MasterID as its ID. Notes are quote-doubled only on
                    ' this path, because the insert path doubles them inside its own statement.
                    rateSheetID = MasterID
                    strNotes = Replace(strNotes, "'", "''")
                    marketId = cbomarket.SelectedValue
                    If strSelectedMode = "resort" Then
                        edTo = 0
                        intto = 0

                        ' The infant rate text goes through a numeric format, so 12.5 becomes
                        ' 12.50. Resort mode writes NULL to ToId and RefNo, and the other branch
                        ' writes intToId and intTourOpID.
                        sql = "update RateSheetHeader set CompanyId= " & GintCompanyID & ",RateSheetId=" & rateSheetID & ",ResortID=" & resId & ",ToId=NULL,MarketId=" & marketId & ",RateSheetCode='" & Replace(txtRateCode.Text.Trim, "'", "''") & "',RateSheetDesc='" & Replace(txtDesc.Text.Trim, "'", "''") & "',infantBedRate=" & VB6.Format(txtInfentRate.Text, "###0.00") & ",ToBit=" & intto & ",RefNo=NULL,EditToBit=" & edTo & ",ToGen=" & inttogen & ",sprate=" & intSpRate & ",verified=" & intVerified & ",RType='" & strType & "',notes='" & strNotes & "',lastmodified='" & strUserName & "',currencyid=" & cboCrrency.SelectedValue & "" & _
                        ",TariffDate=" & strTariffDateSql & ",RevisedDate=" & strRevisedDateSql & "  where ratesheetid=" & rateSheetID & " and companyid=" & GintCompanyID & ""

                    Else
                        edTo = 1
                        intto = 1

                        sql = "update RateSheetHeader set CompanyId= " & GintCompanyID & ",RateSheetId=" & rateSheetID & ",ResortID=" & resId & ",ToId=" & intToId & ",MarketId=" & marketId & ",RateSheetCode='" & Replace(txtRateCode.Text.Trim, "'", "''") & "',RateSheetDesc='" & Replace(txtDesc.Text.Trim, "'", "''") & "',infantBedRate=" & VB6.Format(txtInfentRate.Text, "###0.00") & ",ToBit=" & intto & ",RefNo=" & intTourOpID & ",EditToBit=" & edTo & ",ToGen=" & inttogen & ",sprate=" & intSpRate & ",verified=" & intVerified & ",RType='" & strType & "',notes='" & strNotes & "',lastmodified='" & strUserName & "',currencyid=" & cboCrrency.SelectedValue & "" & _
                        ",TariffDate=" & strTariffDateSql & ",RevisedDate=" & strRevisedDateSql & "  where ratesheetid=" & rateSheetID & " and companyid=" & GintCompanyID & ""
                    End If
                    ' TransactionfnInsertRecord runs updates and deletes as well as inserts; it is
                    ' used for every statement in this save.
                    objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)
                    'Remove Previous Rate grid Details

                    sql = "delete from RateSheetAccoDetail  WHERE CompanyID= " & GintCompanyID & " and ratesheetid=" & rateSheetID & " "
                    ' All child rows of the sheet are removed: accommodation, supplement, transfer
                    ' and facility first, then the period rows and the cancellation policies. The
                    ' loops below therefore rebuild every detail from the grids rather than
                    ' merging with old rows.
                    objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)
                    sql = "delete from RateSheetSuppDetail  WHERE CompanyID= " & GintCompanyID & " and ratesheetid=" & rateSheetID & " "
                    objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)
                    sql = "delete from RateSheetTransferDetail  WHERE CompanyID= " & GintCompanyID & " and ratesheetid=" & rateSheetID & " "
                    objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)
                    sql = "delete from RateSheetFacilityDetail  WHERE CompanyID= " & GintCompanyID & " and ratesheetid=" & rateSheetID & " "
                    objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)

                    sql = "delete from RateSheetDetail  WHERE CompanyID= " & GintCompanyID & " and ratesheetid=" & rateSheetID & " "
                    objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)

                    sql = "delete from cancellationpolicytype where CompanyID= " & GintCompanyID & " and ratesheetid=" & rateSheetID & " "
                    objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)
                Else ' Add condition

                    ' On add only the new ID is reserved here, inside the transaction; the header
                    ' row itself is inserted when the first period row is handled.
                    rateSheetID = objclsComnRes.TransactionfnGetNextMaxNo("RateSheetHeader", "RateSheetId", Restrans, Res, "CompanyId = " & GintCompanyID & "")
                End If


                blnPeriodBind = True
                'Period Grid

                If ugRoomRateMstr.Rows(0).Cells(0).Value <> Nothing Then
                    ' This loop runs only when the first row's first cell has a value, so in add
                    ' mode an empty first cell also means no header is inserted. intCnt, not i,
                    ' indexes the row and moves forward once per pass.
                    For i = 0 To intrCount - 1

                        sDate = ugRoomRateMstr.Rows(intCnt).Cells(intcCount - 2).Value
                        eDate = ugRoomRateMstr.Rows(intCnt).Cells(intcCount - 1).Value

                        ' From the second row on, a change in either date starts a new period: the
                        ' detail flag is cleared, rateAccID restarts at 1 and the period ID goes
                        ' up by one. Ranges A, A, B give IDs 1, 1, 2 outside Tour Operator mode,
                        ' while A, B, A give 1, 2, 3, because a range that comes back later counts
                        ' as a new period.
                        If blnPeriodBind = False Then
                            If sDate <> strCheckStartDate Or eDate <> strCheckEndDate Then
                                intAFlag = 0
                                rateAccID = 1
                                rateCodePeriodID = rateCodePeriodID + 1
                            End If
                        End If

                        If sDate = ugRoomRateMstr.Rows(intCnt).Cells(intcCount - 2).Value And eDate = ugRoomRateMstr.Rows(intCnt).Cells(intcCount - 1).Value Then
                            ' This runs only for the first row; in edit mode the header was
                            ' already updated, so the insert is skipped.
                            If blnPeriodBind = True Then
                                If intEditFlag <> 1 Then
                                    ' ToId and RefNo are filled only in Tour Operator mode and are
                                    ' NULL otherwise. Notes are quote-doubled inside the
                                    ' statement, and currencyid is quoted here but written
                                    ' unquoted in the update.
                                    sql = "insert into RateSheetHeader(CompanyId,RateSheetId,ResortID,ToId,MarketId,RateSheetCode,RateSheetDesc,infantBedRate,ToBit,RefNo,EditToBit,ToGen,sprate,verified,RType,notes,lastmodified,currencyid,TariffDate,RevisedDate) values(" & GintCompanyID & "," & rateSheetID & "," & resId & "," & IIf(strSelectedMode = "Tour Operator", intToId, "NULL") & "," & marketId & ",'" & Replace(txtRateCode.Text.Trim, "'", "''") & "','" & Replace(txtDesc.Text.Trim, "'", "''") & "'," & VB6.Format(txtInfentRate.Text, "###0.00") & "," & intto & "," & IIf(strSelectedMode = "Tour Operator", intTourOpID, "NULL") & "," & edTo & "," & inttogen & "," & intSpRate & "," & intVerified & ",'" & strType & "','" & Replace(strNotes, "'", "''") & "','" & strUserName & "','" & cboCrrency.SelectedValue & "' ," & strTariffDateSql & "," & strRevisedDateSql & " )"
                                    objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)
                                End If
                                blnPeriodBind = False

                            End If
                            ' One RateSheetDetail row is written per period. The tour leader grid
                            ' is read one row per period, in order, so its row n supplies the rate
                            ' for period n.
                            If intAFlag = 0 Then

                                dblTourleaderRate = Val(ugTourLeader.Rows(intFNoOfRows).Cells(1).Text)
                                intFNoOfRows = intFNoOfRows + 1

                                ' The grid dates go through CDate and are then written as
                                ' yyyy/MM/dd literals.
                                sql = "insert into RateSheetDetail(CompanyID,RateSheetID,RateCodePeriodID,StartDate,EndDate,TourLeaderRate,ChildTransDiscount) values(" & GintCompanyID & "," & rateSheetID & "," & rateCodePeriodID & ",'" & Format(CDate(sDate), "yyyy/MM/dd") & "','" & Format(CDate(eDate), "yyyy/MM/dd") & "'," & dblTourleaderRate & "," & childTransDis & ") "

                                objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)
                            End If

                            intAFlag = 1

                            ' Cell 0 is written to the RoomCategoryID column and cell 1 to
                            ' RoomTypeID.
                            intRoomType = Val(ugRoomRateMstr.Rows(intCnt).Cells(0).Value)
                            roomTypeID = Val(ugRoomRateMstr.Rows(intCnt).Cells(1).Value)

                            'Accomodation Values
                            j = 0
                            ' For each meal column k, the child rate is found by scanning every
                            ' child row and every child meal column. A cell matches when it has
                            ' the same room category, the same meal ID and the same start and end
                            ' dates. dblChildRate resets for each k and the last match wins.
                            For k = 5 To lastCloumn - 1
                                dblChildRate = 0
                                For j = 0 To intChildrow - 1

                                    intMstrRoomCatID = ugRoomRateMstr.Rows(intCnt).Cells(0).Value
                                    intChildRoomCatID = ugChildRateMstr.Rows(j).Cells(0).Value
                                    ' intMealID starts at -1. When column k is hidden the meal
                                    ' lookups are skipped, so the match test below compares -1
                                    ' with the child meal ID from the previous lookup.
                                    intMealID = -1
                                    For l = 3 To intChildlastCol - 1
                                        If ugRoomRateMstr.DisplayLayout.Bands(0).Columns(k).Hidden = False And k < lastCloumn Then

                                            strMealcode = ugRoomRateMstr.DisplayLayout.Bands(0).Columns(k).Header.Caption
                                            strChildMealcode = ugChildRateMstr.DisplayLayout.Bands(0).Columns(l).Header.Caption
                                            ' Meal IDs are looked up by column header caption, so
                                            ' the captions of the meal columns in both grids must
                                            ' equal the meal codes in MealPlans.
                                            intMealID = Val(objclsComnRes.TransactionfnReturnField("select mealid from MealPlans where mealcode='" & Replace(strMealcode, "'", "''") & "' and companyId=" & GintCompanyID & "", Restrans, Res))
                                            intChildMeadID = Val(objclsComnRes.TransactionfnReturnField("select mealid from MealPlans where mealcode='" & Replace(strChildMealcode, "'", "''") & "' and companyId=" & GintCompanyID & "", Restrans, Res))
                                        End If

                                        ' A matching child cell that is blank gives 0; otherwise
                                        ' its text is read with Val.
                                        If intMstrRoomCatID = intChildRoomCatID And intMealID = intChildMeadID And sDate = ugChildRateMstr.Rows(j).Cells(intChildRateColCount - 2).Value And eDate = ugChildRateMstr.Rows(j).Cells(intChildRateColCount - 1).Value Then
                                            If ugChildRateMstr.Rows(j).Cells(l).Text = "" Then
                                                dblChildRate = 0
                                            Else
                                                dblChildRate = Val(ugChildRateMstr.Rows(j).Cells(l).Text)
                                            End If
                                        End If

                                    Next l

                                Next j
                                ' Cells painted CellColor are skipped completely: no row is
                                ' written and rateAccID does not move.
                                If ugRoomRateMstr.Rows(intCnt).Cells(k).Appearance.BackColor <> CellColor Then
                                    If ugRoomRateMstr.DisplayLayout.Bands(0).Columns(k).Hidden = False And k < lastCloumn Then

                                        strMealcode = ugRoomRateMstr.DisplayLayout.Bands(0).Columns(k).Header.Caption
                                        intMealID = Val(objclsComnRes.TransactionfnReturnField("select mealid from MealPlans where mealcode='" & Replace(strMealcode, "'", "''") & "' and companyId=" & GintCompanyID & "", Restrans, Res))

                                        If IsDBNull(ugRoomRateMstr.Rows(intCnt).Cells(k).Value) Then
                                            dblRate = 0
                                        Else
                                            ' Val reads the leading number of the text, so "12.5"
                                            ' gives 12.5 and an empty string gives 0.
                                            dblRate = Val(ugRoomRateMstr.Rows(intCnt).Cells(k).Text)
                                        End If

                                        ' SpRate is always written as 0.00 here; the child rate
                                        ' comes from the matching search above, or 0 when nothing
                                        ' matched.
                                        sql = "insert into RateSheetAccoDetail(CompanyID,RateAccID,RateSheetPeriodId,RateSheetID,RoomCategoryID,RoomTypeID,MealPlanID,Rate,SpRate,childrate) values(" & GintCompanyID & "," & rateAccID & "," & rateCodePeriodID & "," & rateSheetID & "," & intRoomType & "," & roomTypeID & "," & intMealID & "," & dblRate & ",0.00," & dblChildRate & ")"
                                        objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)
                                        intFlag = 1

                                    Else

                                        intFlag = 0
                                    End If
                                    ' The counter goes up and then back down when no row was
                                    ' written, so it only advances after an insert. If meal
                                    ' columns 5 and 7 are visible and 6 is hidden, the rows get
                                    ' RateAccID 1 and 2.
                                    rateAccID = rateAccID + 1

                                    If intFlag = 0 Then
                                        rateAccID = rateAccID - 1
                                    End If
                                End If
                            Next k
                            intCnt += 1
                        Else

                        End If
                        ' The current dates become the reference for the next row's period-change
                        ' test.
                        strCheckStartDate = sDate
                        strCheckEndDate = eDate

                    Next i 'RoomCategory Loop Ends

                End If

                Dim intToday, intToFrom As Integer
                Dim intToPeriod As Integer
                Dim dblSCAcco, dblSCTransport, dblSCSupple, dblSCFacility, dblSCExtra As Double
                Dim intLastRowIndex, intFirstRowIndex As String
                Dim intChildFlag, intNoShowFlag, intPolicyType As Integer

                Dim dblNoShow, dblTransferPer As Double
                dblNoShow = 0
                ' intChildFlag is set to 3 here, so the accommodation value comes from the colour
                ' checks in the Else branch. This 3 is also what goes into the PolicyType column.
                intChildFlag = 3
                ' Cell 0 groups the cancellation rows. The period number starts at 1 and goes up
                ' each time cell 0 differs from the row before, so keys X, X, Y give periods 1, 1,
                ' 2. The grid must have at least one row, because row 0 is read here.
                intLastRowIndex = ugCancellationGrid.Rows(0).Cells(0).Value
                intToPeriod = 1

                For i = 0 To ugCancellationGrid.Rows.Count - 1
                    intFirstRowIndex = ugCancellationGrid.Rows(i).Cells(0).Value
                    If intLastRowIndex <> intFirstRowIndex Then
                        intToPeriod = intToPeriod + 1
                    End If
                    ' intToday, from cell 1, is written to FromDay and intToFrom, from cell 2, is
                    ' written to ToDay.
                    intToday = CInt(Val(ugCancellationGrid.Rows(i).Cells(1).Text))
                    intToFrom = CInt(Val(ugCancellationGrid.Rows(i).Cells(2).Text))
                    If intChildFlag = 0 Then
                        intNoShowFlag = 1
                        dblSCAcco = Val(ugCancellationGrid.Rows(i).Cells(4).Text)
                    Else
                        ' A PeachPuff background excludes a cell. If cell 3 is usable it supplies
                        ' the accommodation charge with AccommodationBit 0. Otherwise cell 4
                        ' supplies it with bit 1. If both are PeachPuff the charge is 0 with bit
                        ' 0.
                        If ugCancellationGrid.Rows(i).Cells(3).Appearance.BackColor <> Color.PeachPuff Then
                            intNoShowFlag = 0
                            dblSCAcco = Val(ugCancellationGrid.Rows(i).Cells(3).Text)
                        Else
                            If ugCancellationGrid.Rows(i).Cells(4).Appearance.BackColor <> Color.PeachPuff Then
                                intNoShowFlag = 1
                                dblSCAcco = Val(ugCancellationGrid.Rows(i).Cells(4).Text)
                            Else
                                intNoShowFlag = 0
                                dblSCAcco = 0
                            End If
                        End If
                    End If

                    ' The text of cell 5 becomes the Transport value: "1 Way" gives 1, "2 Way"
                    ' gives 2 and anything else gives 0.
                    If ugCancellationGrid.Rows(i).Cells(5).Text = "1 Way" Then
                        intRemarks = 1
                    ElseIf ugCancellationGrid.Rows(i).Cells(5).Text = "2 Way" Then
                        intRemarks = 2
                    Else
                        intRemarks = 0
                    End If
                    ' Text equal to the placeholder ___.__ counts as 0. Only the facility cell is
                    ' trimmed before this comparison.
                    If ugCancellationGrid.Rows(i).Cells(6).Text <> "___.__" Then
                        dblTransferPer = Val(ugCancellationGrid.Rows(i).Cells(6).Text)
                    Else
                        dblTransferPer = 0
                    End If

                    If ugCancellationGrid.Rows(i).Cells(7).Text <> "___.__" Then
                        dblSCSupple = Val(ugCancellationGrid.Rows(i).Cells(7).Text)
                    Else
                        dblSCSupple = 0
                    End If


                    If Trim(ugCancellationGrid.Rows(i).Cells(8).Text) <> "___.__" Then
                        dblSCFacility = Val(ugCancellationGrid.Rows(i).Cells(8).Text)
                    Else
                        dblSCFacility = 0
                    End If
                    ' The extra charge follows the same colour rule: cell 9 gives ExtraBit 0, cell
                    ' 10 gives ExtraBit 1, and 0 with bit 0 when both are PeachPuff.
                    If ugCancellationGrid.Rows(i).Cells(9).Appearance.BackColor <> Color.PeachPuff Then
                        intPolicyType = 0
                        dblSCExtra = Val(ugCancellationGrid.Rows(i).Cells(9).Text)
                    Else
                        If ugCancellationGrid.Rows(i).Cells(10).Appearance.BackColor <> Color.PeachPuff Then
                            intPolicyType = 1
                            dblSCExtra = Val(ugCancellationGrid.Rows(i).Cells(10).Text)
                        Else
                            intPolicyType = 0
                            dblSCExtra = 0
                        End If
                    End If
                    ' Some values land in columns with different names: intNoShowFlag goes to
                    ' AccommodationBit, intRemarks to Transport, intPolicyType to ExtraBit,
                    ' intSpRate to RateSheetBit and intChildFlag to PolicyType. NoShow is always
                    ' 0.
                    sql = "insert into cancellationpolicytype (CancellationID,CompanyId,RatesheetId,PeriodId,FromDay,ToDay,Accommodation,Transport,Supplement,Facility,Extra,AccommodationBit,ExtraBit,RateSheetBit,NoShow,PolicyType,transferPercentage) values(" & intCancelID & "," & GintCompanyID & "," & rateSheetID & "," & intToPeriod & "," & intToday & "," & intToFrom & "," & dblSCAcco & "," & intRemarks & "," & dblSCSupple & "," & dblSCFacility & "," & dblSCExtra & "," & intNoShowFlag & "," & intPolicyType & "," & intSpRate & "," & dblNoShow & "," & intChildFlag & "," & dblTransferPer & ")"

                    ' The key is remembered for the next row's period test, and each policy row
                    ' uses the next cancellation ID.
                    intLastRowIndex = intFirstRowIndex
                    objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)
                    intCancelID = intCancelID + 1
                Next

                'TransferDetail code
                intTransRowCount = ugTransferDetails.Rows.Count
                blnPeriodBind = True

                strCheckStartDate = Nothing
                strCheckEndDate = Nothing
                intAFlag = 0

                ' AndAlso keeps Rows(0) from being read when the grid is empty. Period IDs restart
                ' from the same base as the room grid, so transfer periods line up with room
                ' periods only if this grid lists the same date ranges in the same order.
                If intTransRowCount > 0 AndAlso ugTransferDetails.Rows(0).Cells(5).Value <> Nothing Then
                    intCnt = 0

                    If strSelectedMode = "Tour Operator" Then
                        rateCodePeriodID = id
                    Else
                        rateCodePeriodID = 1
                    End If

                    For i = 0 To intTransRowCount - 1

                        sDate = ugTransferDetails.Rows(intCnt).Cells(5).Value
                        eDate = ugTransferDetails.Rows(intCnt).Cells(6).Value

                        If blnPeriodBind = False Then
                            If sDate <> strCheckStartDate Or eDate <> strCheckEndDate Then
                                rateCodePeriodID = rateCodePeriodID + 1
                            End If
                        End If
                        ' Only the room rate section uses this flag to insert the header; here it
                        ' just marks that the first row is done.
                        blnPeriodBind = False

                        If sDate = ugTransferDetails.Rows(intCnt).Cells(5).Value And eDate = ugTransferDetails.Rows(intCnt).Cells(6).Value Then

                            intTransTypeID = ugTransferDetails.Rows(intCnt).Cells(2).Value

                            ' Each rate cell is tested with IsNumeric and anything that is not
                            ' numeric gives 0. Cell 3 is the adult rate, cell 4 the child rate and
                            ' cell 7 the infant rate.
                            blnprice = IsNumeric(ugTransferDetails.Rows(intCnt).Cells(3).Value)
                            If blnprice = False Then
                                dblRate = 0
                            Else
                                dblRate = Val(ugTransferDetails.Rows(intCnt).Cells(3).Text)
                            End If

                            blnprice = IsNumeric(ugTransferDetails.Rows(intCnt).Cells(4).Value)
                            If blnprice = False Then
                                dblChildRate = 0
                            Else
                                dblChildRate = Val(ugTransferDetails.Rows(intCnt).Cells(4).Text)
                            End If

                            blnprice = IsNumeric(ugTransferDetails.Rows(intCnt).Cells(7).Value)
                            If blnprice = True Then
                                dblInfantTransRate = Val(ugTransferDetails.Rows(intCnt).Cells(7).Text)
                            Else
                                dblInfantTransRate = 0
                            End If

                            ' A row with transfer type 0 writes nothing, but its dates are still
                            ' remembered, so it still counts in the period tracking.
                            If intTransTypeID <> 0 Then
                                sql = "insert into RateSheetTransferDetail(companyID,RateSheetID,RateSheetPeriodId,TransferID,Rate,ChildRate,InfantRate) values(" & GintCompanyID & "," & rateSheetID & "," & rateCodePeriodID & "," & intTransTypeID & "," & dblRate & "," & dblChildRate & "," & dblInfantTransRate & ")"
                                objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)
                            End If

                        Else

                        End If
                        intCnt = intCnt + 1
                        strCheckStartDate = sDate
                        strCheckEndDate = eDate
                    Next

                End If

                blnPeriodBind = True
                strCheckStartDate = Nothing
                strCheckEndDate = Nothing
                ' Facility Saving 
                intFacilityRorCount = ugFacilityDetails.Rows.Count

                If intFacilityRorCount > 0 Then
                    ' This guard tests cell 5 of the first row, which in this grid holds the end
                    ' date; the start date is in cell 4.
                    If ugFacilityDetails.Rows(0).Cells(5).Value <> Nothing Then
                        intCnt = 0
                        If strSelectedMode = "Tour Operator" Then
                            rateCodePeriodID = id
                        Else
                            rateCodePeriodID = 1
                        End If
                        For i = 0 To intFacilityRorCount - 1
                            sDate = ugFacilityDetails.Rows(intCnt).Cells(4).Value
                            eDate = ugFacilityDetails.Rows(intCnt).Cells(5).Value
                            If blnPeriodBind = False Then
                                If sDate <> strCheckStartDate Or eDate <> strCheckEndDate Then
                                    rateCodePeriodID = rateCodePeriodID + 1
                                End If
                            End If
                            blnPeriodBind = False
                            If sDate = ugFacilityDetails.Rows(intCnt).Cells(4).Value And eDate = ugFacilityDetails.Rows(intCnt).Cells(5).Value Then
                                intFacilityId = ugFacilityDetails.Rows(intCnt).Cells(2).Value
                                ' An empty rate cell gives 0. A row whose facility ID is 0 is
                                ' skipped but still counts in the period tracking.
                                If ugFacilityDetails.Rows(intCnt).Cells(3).Value = "" Then
                                    dblRate = 0
                                Else
                                    dblRate = Val(ugFacilityDetails.Rows(intCnt).Cells(3).Text)
                                End If

                                If intFacilityId <> 0 Then
                                    ' This table names its period column RateCodePeriodID, while
                                    ' the transfer, supplement and accommodation tables use
                                    ' RateSheetPeriodId.
                                    sql = "insert into RateSheetFacilityDetail (CompanyID,RateSheetID,RateCodePeriodID,FacilityID,Rate) values(" & GintCompanyID & "," & rateSheetID & "," & rateCodePeriodID & "," & intFacilityId & "," & dblRate & ")"
                                    objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)
                                End If
                            Else
                            End If
                            intCnt = intCnt + 1
                            strCheckStartDate = sDate
                            strCheckEndDate = eDate
                        Next

                    End If
                End If

                'Supplement Saving
                '*********************************************************************************
                Dim strCMSaveString As String
                strCheckStartDate = Nothing
                strCheckEndDate = Nothing
                blnPeriodBind = True
                intSuppRowCount = ugSuppleDetails.Rows.Count
                If intSuppRowCount > 0 Then
                    If ugSuppleDetails.Rows(0).Cells(5).Value <> Nothing Then
                        intCnt = 0
                        If strSelectedMode = "Tour Operator" Then
                            rateCodePeriodID = id
                        Else
                            rateCodePeriodID = 1
                        End If
                        For i = 0 To intSuppRowCount - 1
                            sDate = ugSuppleDetails.Rows(intCnt).Cells(4).Value
                            eDate = ugSuppleDetails.Rows(intCnt).Cells(5).Value

                            If blnPeriodBind = False Then
                                If sDate <> strCheckStartDate Or eDate <> strCheckEndDate Then
                                    rateCodePeriodID = rateCodePeriodID + 1
                                End If
                            End If
                            blnPeriodBind = False

                            If sDate = ugSuppleDetails.Rows(intCnt).Cells(4).Value And eDate = ugSuppleDetails.Rows(intCnt).Cells(5).Value Then
                                intSupplementID = ugSuppleDetails.Rows(intCnt).Cells(2).Value
                                ' ChildSupplement records whether a rate was entered: an empty
                                ' cell writes rate 0 with flag 0, and any other text writes Val of
                                ' the text with flag 1.
                                If ugSuppleDetails.Rows(intCnt).Cells(3).Value = "" Then
                                    dblRate = 0
                                    intChildSupp = 0
                                Else
                                    dblRate = Val(ugSuppleDetails.Rows(intCnt).Cells(3).Text)
                                    intChildSupp = 1
                                End If
                                If intSupplementID <> 0 Then
                                    sql = "insert into RateSheetSuppDetail(CompanyId,RateSheetId,RateSheetPeriodId,SupplementID,Rate,ChildSupplement) values(" & GintCompanyID & "," & rateSheetID & "," & rateCodePeriodID & "," & intSupplementID & "," & dblRate & "," & intChildSupp & ")"
                                    objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)
                                End If
                            Else
                            End If
                            intCnt = intCnt + 1
                            strCheckStartDate = sDate
                            strCheckEndDate = eDate
                        Next
                        'Save Code Ends
                    End If
                End If

                ' strClick takes the mode the form was in before Strmode is switched to "new
                ' period" below.
                If strClick = Nothing Then
                    strClick = Strmode
                End If

                ' The commit comes only after every section has run; GetNewValues and the grid
                ' reset run after it, so a failure in any section leaves the form as it was.
                Restrans.Commit()
                objclsComnRes.GetNewValues(Me)
                ' ClearGrids runs with blnFormRateFirst set to True, and the flag is set back to
                ' False as soon as it returns.
                blnFormRateFirst = True
                ClearGrids()
                blnFormRateFirst = False
                Strmode = "new period"
                blnKeyPress = False
                ' Set True only here, right before Close, so the closing logic can tell a
                ' completed save from other ways the form is closed.
                blnFormClosing = True
                Me.Cursor = Cursors.Default
                Me.Close()
                If strSelectedMode = "Tour Operator" Then Me.Close()

            Catch ex As Exception
                ' The rollback undoes the header, the deletes and every detail insert. The error
                ' is written to the event log and the user is told the save did not complete.
                Restrans.Rollback()
                objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
                Me.Cursor = Cursors.Default
                CaldanixMsgBox.Show("The rate sheet could not be saved", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
            End Try

        Else
            ' Shown when the room rate grid has no rows; no connection or transaction is opened on
            ' this path.
            CaldanixMsgBox.Show("Please enter the Accommodation Details", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
        End If

    End Sub

#End Region


End Class
