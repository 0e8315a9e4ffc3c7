' Copies the rate sheet selected on the rates form into a new rate sheet for each checked tour
' operator in lvwTourOp, applying the markups entered in this form's grids. For each operator it
' opens the connection and starts a transaction. It then reserves the next rate sheet ID for the
' company and calls stored procedures for the header, room rates, transport, facility and
' supplement rates and cancellation policy, passing the source sheet ID, the new sheet ID and the
' rate period to each, and commits. When blnRateSheetType and blnMealPlan are both set, it then
' adds the meal plan markups directly to the new sheet's accommodation rows, one SQL statement at
' a time. Form-level state such as conn, cmd, ResTrans and the readers dr, dr2 and dr3 is reused
' across iterations, and an exception rolls back a still-open transaction before it is logged and
' shown.
Imports System.Data.SqlClient
Partial Friend Class frmMarkup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs a row selected in ugTourOprator on the rates form; with none, Selected.Rows.Item(0)
    ''' throws and the Catch block reports it.
    ''' </summary>
    Private Sub insertMarkupForEachPeriod()
        Dim intRatePeriodID As Integer
        Dim iRow As Integer
        Dim shtRow As Integer
        Dim dblAdultRate As Double
        Dim intRoomTypeID, intRoomCategoryID As Integer
        Dim intSheetPeriodID As Integer
        Dim dblExistChildRate As Double
        Dim intNewChildRate As Double
        Dim intNoOfAdult As Integer
        Dim strChildAdult As String
        Dim strrate As String
        Dim lngNewMarketID, lngExistingMarketID As Long
        Dim lngAdultRoomTypeID As Long
        Try


            ' The shared reader dr is closed first because the meal plan step below assigns it a
            ' new recordset.
            dr.Close()
            ' refID is the source rate sheet ID, taken from cell 0 of the first selected row;
            ' every stored procedure below reads from this sheet.
            refID = mdlSpecialRate.objfrmRates.ugTourOprator.Selected.Rows.Item(0).Cells(0).Value

            ' The period comes from cell 8 of the active row, which is not necessarily the
            ' selected row used for refID.
            intRatePeriodID = mdlSpecialRate.objfrmRates.ugTourOprator.ActiveRow.Cells(8).Value
            If lvwTourOp.Items.Count > 0 Then
                ' Each checked operator gets its own new sheet ID and its own transaction. An
                ' exception leaves the whole loop, so sheets already committed for earlier
                ' operators stay in place.
                For i = 0 To lvwTourOp.Items.Count - 1
                    If lvwTourOp.Items(i).Checked = True Then
                        conn = mdlSpecialRate.objclsComnRes.ConString
                        ' Opening a connection that is already open throws
                        ' InvalidOperationException, so the connection is closed first and then
                        ' reopened before the transaction starts.
                        If conn.State = ConnectionState.Open Then
                            conn.Close()
                        End If
                        conn.Open()
                        ' Every SqlCommand below is built with ResTrans, because ADO.NET rejects a
                        ' command run on a connection with a pending transaction unless the
                        ' command is enlisted in it.
                        ResTrans = conn.BeginTransaction()
                        ' The operator ID is the text of the second column of the list item,
                        ' converted implicitly to an integer.
                        intToID = lvwTourOp.Items.Item(i).SubItems(1).Text
                        ' The new sheet ID is the next number after the company's highest
                        ' ratesheetid. It is fetched through objclsComnRes1 before anything is
                        ' written for this operator.
                        intRateSheetID = mdlSpecialRate.objclsComnRes1.fnGetNextMaxNo("RateSheetHeader", "ratesheetid", "companyid=" & GintCompanyID & "")
                        ' Writes the new sheet's header from the source sheet. RateType is
                        ' intSprate, and Verified is 1 when chkVerified is ticked and 0 otherwise.
                        cmd = New SqlCommand("spUpdateToHeadDetailSplitted", conn, ResTrans)
                        cmd.CommandType = CommandType.StoredProcedure
                        cmd.Parameters.Add("@rsheetid", SqlDbType.Int)
                        cmd.Parameters("@rsheetid").Value = refID
                        cmd.Parameters.Add("@rsheetidnew", SqlDbType.Int)
                        cmd.Parameters("@rsheetidnew").Value = intRateSheetID
                        cmd.Parameters.Add("@companyid", SqlDbType.Int)
                        cmd.Parameters("@companyid").Value = GintCompanyID
                        cmd.Parameters.Add("@toid", SqlDbType.Int)
                        cmd.Parameters("@toid").Value = intToID
                        cmd.Parameters.Add("@RateType", SqlDbType.Int)
                        cmd.Parameters("@RateType").Value = intSprate
                        cmd.Parameters.Add("@Verified", SqlDbType.Int)
                        cmd.Parameters("@Verified").Value = IIf(chkVerified.Checked = True, 1, 0)
                        cmd.Parameters.Add("@ratecodeperiodid", SqlDbType.Int)
                        cmd.Parameters("@ratecodeperiodid").Value = intRatePeriodID
                        ' A CommandTimeout of 0 removes the time limit, so a long-running
                        ' procedure is not cut off.
                        cmd.CommandTimeout = 0
                        cmd.ExecuteNonQuery()

                        'Fn_Update_SPRoomRate

                        If ugTourRoomRate.Rows.Count > 0 Then
                            ' Rows of ugTourRoomRate and ugTourRoomRateChild are paired by index
                            ' j. The child grid must therefore have at least as many rows,
                            ' otherwise the indexer throws and the transaction is rolled back.
                            For j = 0 To ugTourRoomRate.Rows.Count - 1
                                cmd = New SqlCommand("spUpdateToAccoSplitted", conn, ResTrans)
                                cmd.CommandType = CommandType.StoredProcedure
                                intRoomCatID = ugTourRoomRate.Rows(j).Cells(0).Value
                                ' Val reads the leading number of the cell text, so blank text
                                ' gives 0 and "12.5%" gives 12.5. The adult increment comes from
                                ' cell 3 here, and the child increment from cell 2 of the child
                                ' grid.
                                dblRoomRate = Val(ugTourRoomRate.Rows(j).Cells(3).Text)
                                dblChildRoomRate = Val(ugTourRoomRateChild.Rows(j).Cells(2).Text)
                                cmd.Parameters.Add("@rsheetid", SqlDbType.Int)
                                cmd.Parameters("@rsheetid").Value = refID
                                cmd.Parameters.Add("@rsheetidnew", SqlDbType.Int)
                                cmd.Parameters("@rsheetidnew").Value = intRateSheetID
                                cmd.Parameters.Add("@companyid", SqlDbType.Int)
                                cmd.Parameters("@companyid").Value = GintCompanyID
                                cmd.Parameters.Add("@RcategoryID", SqlDbType.Int)
                                cmd.Parameters("@RcategoryID").Value = intRoomCatID
                                cmd.Parameters.Add("@opmode", SqlDbType.Int)
                                ' opmode is 1 when optPercent is checked on the rates form and 2
                                ' otherwise. The transport, facility and supplement calls pass the
                                ' same flag.
                                cmd.Parameters("@opmode").Value = IIf(objfrmRates.optPercent.Checked = True, 1, 2)
                                cmd.Parameters.Add("@incrAdult", SqlDbType.Float)
                                cmd.Parameters("@incrAdult").Value = dblRoomRate
                                cmd.Parameters.Add("@incrChild", SqlDbType.Float)
                                cmd.Parameters("@incrChild").Value = dblChildRoomRate
                                cmd.Parameters.Add("@Round", SqlDbType.Int)
                                ' Round is 1 when opRound is checked on the rates form and 0
                                ' otherwise.
                                cmd.Parameters("@Round").Value = IIf(objfrmRates.opRound.Checked = True, 1, 0)
                                cmd.Parameters.Add("@Perpax", SqlDbType.Bit)
                                ' The per-pax choice is sent as a bit, 1 when chkPerpax is ticked.
                                cmd.Parameters("@Perpax").Value = IIf(chkPerpax.Checked = True, 1, 0)
                                cmd.Parameters.Add("@ratecodeperiodid", SqlDbType.Int)
                                cmd.Parameters("@ratecodeperiodid").Value = intRatePeriodID
                                cmd.CommandTimeout = 0
                                cmd.ExecuteNonQuery()
                            Next
                        End If


                        'Fn_Update_Trans_Rates

                        If ugTourTransRate.Rows.Count > 0 Then
                            ' Transport rows are sent with FtsType 2. Their child and infant
                            ' increments come from cells 2 and 3 of ugTourTransChildRate at the
                            ' same row index, so that grid must be at least as long.
                            For j = 0 To ugTourTransRate.Rows.Count - 1
                                cmd = New SqlCommand("spUpdateFTSSplitted", conn, ResTrans)
                                cmd.CommandType = CommandType.StoredProcedure
                                cmd.Parameters.Add("@rsheetid", SqlDbType.Int)
                                cmd.Parameters("@rsheetid").Value = refID
                                cmd.Parameters.Add("@rsheetidnew", SqlDbType.Int)
                                cmd.Parameters("@rsheetidnew").Value = intRateSheetID
                                cmd.Parameters.Add("@companyid", SqlDbType.Int)
                                cmd.Parameters("@companyid").Value = GintCompanyID
                                cmd.Parameters.Add("@opmode", SqlDbType.Int)
                                cmd.Parameters("@opmode").Value = IIf(objfrmRates.optPercent.Checked = True, 1, 2)
                                cmd.Parameters.Add("@incr", SqlDbType.Float)
                                ' The increment is cell 2 and the item ID is cell 0 of the row,
                                ' both through Val, so non-numeric text becomes 0.
                                cmd.Parameters("@incr").Value = Val(ugTourTransRate.Rows(j).Cells(2).Text)
                                cmd.Parameters.Add("@Ftsid", SqlDbType.Int)
                                cmd.Parameters("@Ftsid").Value = Val(ugTourTransRate.Rows(j).Cells(0).Text)
                                cmd.Parameters.Add("@FtsType", SqlDbType.Int)
                                cmd.Parameters("@FtsType").Value = 2
                                cmd.Parameters.Add("@Round", SqlDbType.Int)
                                cmd.Parameters("@Round").Value = IIf(objfrmRates.opRound.Checked = True, 1, 0)
                                cmd.Parameters.Add("@childrate", SqlDbType.Float)
                                cmd.Parameters("@childrate").Value = Val(ugTourTransChildRate.Rows(j).Cells(2).Text)

                                cmd.Parameters.Add("@ratecodeperiodid", SqlDbType.Int)
                                cmd.Parameters("@ratecodeperiodid").Value = intRatePeriodID

                                cmd.Parameters.Add("@infantrate", SqlDbType.Float)
                                cmd.Parameters("@infantrate").Value = Val(ugTourTransChildRate.Rows(j).Cells(3).Text)
                                cmd.CommandTimeout = 0
                                cmd.ExecuteNonQuery()
                            Next

                        End If


                        'Fn_Update_Fac_Rates

                        If ugTourFacilityRate.Rows.Count > 0 Then
                            ' Facility rows go through the same procedure with FtsType 1, and
                            ' their child and infant increments are fixed at 0.
                            For j = 0 To ugTourFacilityRate.Rows.Count - 1
                                cmd = New SqlCommand("spUpdateFTSSplitted", conn, ResTrans)
                                cmd.CommandType = CommandType.StoredProcedure
                                cmd.Parameters.Add("@rsheetid", SqlDbType.Int)
                                cmd.Parameters("@rsheetid").Value = refID
                                cmd.Parameters.Add("@rsheetidnew", SqlDbType.Int)
                                cmd.Parameters("@rsheetidnew").Value = intRateSheetID
                                cmd.Parameters.Add("@companyid", SqlDbType.Int)
                                cmd.Parameters("@companyid").Value = GintCompanyID
                                cmd.Parameters.Add("@opmode", SqlDbType.Int)
                                cmd.Parameters("@opmode").Value = IIf(objfrmRates.optPercent.Checked = True, 1, 2)
                                cmd.Parameters.Add("@incr", SqlDbType.Float)
                                cmd.Parameters("@incr").Value = Val(ugTourFacilityRate.Rows(j).Cells(2).Text)
                                cmd.Parameters.Add("@Ftsid", SqlDbType.Int)
                                cmd.Parameters("@Ftsid").Value = Val(ugTourFacilityRate.Rows(j).Cells(0).Text)
                                cmd.Parameters.Add("@FtsType", SqlDbType.Int)
                                cmd.Parameters("@FtsType").Value = 1
                                cmd.Parameters.Add("@Round", SqlDbType.Int)
                                cmd.Parameters("@Round").Value = IIf(objfrmRates.opRound.Checked = True, 1, 0)
                                cmd.Parameters.Add("@childrate", SqlDbType.Float)
                                cmd.Parameters("@childrate").Value = 0

                                cmd.Parameters.Add("@ratecodeperiodid", SqlDbType.Int)
                                cmd.Parameters("@ratecodeperiodid").Value = intRatePeriodID
                                cmd.Parameters.Add("@infantrate", SqlDbType.Float)
                                cmd.Parameters("@infantrate").Value = 0
                                cmd.CommandTimeout = 0
                                cmd.ExecuteNonQuery()
                            Next

                        End If


                        'Fn_Update_Suppliment_Rates

                        If ugTourSuppRate.Rows.Count > 0 Then
                            ' Supplement rows use FtsType 3, again with zero child and infant
                            ' increments.
                            For j = 0 To ugTourSuppRate.Rows.Count - 1
                                cmd = New SqlCommand("spUpdateFTSSplitted", conn, ResTrans)
                                cmd.CommandType = CommandType.StoredProcedure
                                cmd.Parameters.Add("@rsheetid", SqlDbType.Int)
                                cmd.Parameters("@rsheetid").Value = refID
                                cmd.Parameters.Add("@rsheetidnew", SqlDbType.Int)
                                cmd.Parameters("@rsheetidnew").Value = intRateSheetID
                                cmd.Parameters.Add("@companyid", SqlDbType.Int)
                                cmd.Parameters("@companyid").Value = GintCompanyID
                                cmd.Parameters.Add("@opmode", SqlDbType.Int)
                                cmd.Parameters("@opmode").Value = IIf(objfrmRates.optPercent.Checked = True, 1, 2)
                                cmd.Parameters.Add("@incr", SqlDbType.Float)
                                cmd.Parameters("@incr").Value = Val(ugTourSuppRate.Rows(j).Cells(2).Text)
                                cmd.Parameters.Add("@Ftsid", SqlDbType.Int)
                                cmd.Parameters("@Ftsid").Value = Val(ugTourSuppRate.Rows(j).Cells(0).Text)
                                cmd.Parameters.Add("@FtsType", SqlDbType.Int)
                                cmd.Parameters("@FtsType").Value = 3
                                cmd.Parameters.Add("@Round", SqlDbType.Int)
                                cmd.Parameters("@Round").Value = IIf(objfrmRates.opRound.Checked = True, 1, 0)
                                cmd.Parameters.Add("@childrate", SqlDbType.Float)
                                cmd.Parameters("@childrate").Value = 0

                                cmd.Parameters.Add("@ratecodeperiodid", SqlDbType.Int)
                                cmd.Parameters("@ratecodeperiodid").Value = intRatePeriodID

                                cmd.Parameters.Add("@infantrate", SqlDbType.Float)
                                cmd.Parameters("@infantrate").Value = 0
                                cmd.CommandTimeout = 0
                                cmd.ExecuteNonQuery()
                            Next

                        End If


                        'Fn_Update_cancellation
                        cmd = New SqlCommand("spTOCancellationPolicy", conn, ResTrans)
                        ' The cancellation policy call takes the source sheet ID, the new sheet ID
                        ' and the period, but no company ID. It keeps the default command timeout
                        ' because CommandTimeout is not set on this new command.
                        cmd.CommandType = CommandType.StoredProcedure
                        cmd.Parameters.Add("@ResortRateSheetId", SqlDbType.Int)
                        cmd.Parameters("@ResortRateSheetId").Value = refID
                        cmd.Parameters.Add("@TORateSheetId", SqlDbType.Int)
                        cmd.Parameters("@TORateSheetId").Value = intRateSheetID
                        cmd.Parameters.Add("@PeriodID", SqlDbType.Int)
                        cmd.Parameters("@PeriodID").Value = intRatePeriodID
                        cmd.ExecuteNonQuery()

                        ' After Commit, SqlTransaction.Connection returns Nothing, which the Catch
                        ' block checks before attempting a rollback.
                        ResTrans.Commit()


                        ' The meal plan markup runs after Commit, outside ResTrans, through the
                        ' objclsComnRes helpers. Its lookups on intRateSheetID therefore see the
                        ' sheet the procedures have just committed.
                        If blnRateSheetType = True And blnMealPlan = True Then


                            lngNewMarketID = objclsComnRes.fnReturnField("select MarketID from ratesheetheader where companyID = " & GintCompanyID & " and ratesheetID = " & CLng(refID) & "")
                            lngExistingMarketID = objfrmRates.cboToResort.SelectedValue

                            ' Every room category row is paired with every meal plan markup row.
                            ' For example, 3 categories and 4 markup rows give 12 lookups, each of
                            ' which may cover several periods.
                            For shtRow = 0 To ugTourRoomRate.Rows.Count - 1
                                For iRow = 0 To ugMealPlanMarkup.Rows.Count - 1
                                    ' Only the last six characters are compared. For example,
                                    ' "BB-CHILD" ends with "-CHILD" and counts as a child markup;
                                    ' anything else, including shorter text, counts as adult.
                                    If ugMealPlanMarkup.Rows(iRow).Cells(1).Text.EndsWith("-CHILD", StringComparison.Ordinal) Then
                                        strChildAdult = "Child"
                                    Else
                                        strChildAdult = "Adult"
                                    End If

                                    ' Reads the source sheet's accommodation rows for this meal
                                    ' plan (markup cell 0) and room category (room grid cell 0),
                                    ' ordered by period, so each period's row is handled in turn.
                                    dr = objclsComnRes1.fnReturnRecordset("select RoomCategoryID, RoomTypeID, Rate,ChildRate,RateSheetPeriodID from ratesheetAccodetail (nolock) where CompanyID = " & GintCompanyID & " and RateSheetID = " & CLng(refID) & " and MealPlanID = " & CLng(ugMealPlanMarkup.Rows(iRow).Cells(0).Value) & " and roomcategoryid=" & CLng(ugTourRoomRate.Rows(shtRow).Cells(0).Value) & " order by RatesheetPeriodID ")
                                    If dr.HasRows = True Then

                                        ' The body reads fields before dr.Read is called here, so
                                        ' it relies on fnReturnRecordset returning the reader
                                        ' already positioned on its first row.
                                        Do While True
                                            If strChildAdult = "Child" Then
                                                lngAdultRoomTypeID = 0
                                                dblAdultRate = dr("childrate")
                                                intRoomTypeID = dr("roomtypeid")
                                                intRoomCategoryID = dr("roomcategoryid")
                                                intSheetPeriodID = dr("ratesheetperiodid")
                                            ElseIf strChildAdult = "Adult" Then
                                                ' For adults lngAdultRoomTypeID takes the room type
                                                ' value, and for children it stays 0. Rate is read
                                                ' for adults and childrate for children.
                                                lngAdultRoomTypeID = dr("roomtypeid")
                                                dblAdultRate = dr("Rate")
                                                intRoomTypeID = dr("roomtypeid")
                                                intRoomCategoryID = dr("roomcategoryid")
                                                intSheetPeriodID = dr("ratesheetperiodid")
                                            End If


                                            ' Cell 2 of the room row acts as a threshold: a markup
                                            ' is applied only when it is non-blank, above 0, and
                                            ' not more than the source rate. With a threshold of
                                            ' 100, a source rate of 120 is marked up and 80 is
                                            ' skipped. The text is compared as a number through
                                            ' implicit conversion.
                                            If ugTourRoomRate.Rows(shtRow).Cells(2).Text <> "" Then
                                                If ugTourRoomRate.Rows(shtRow).Cells(2).Text > 0 Then
                                                    If dblAdultRate >= ugTourRoomRate.Rows(shtRow).Cells(2).Text Then

                                                        ' The adult count defaults to 1 both when NoOfAdult
                                                        ' is null (isnull) and when no room type row is
                                                        ' found.
                                                        dr2 = objclsComnRes2.fnReturnRecordset("select   isnull(NoOfAdult,1) as NoOfAdult from  roomtype  (nolock) where  roomtypeid = " & intRoomTypeID & " And companyid =" & GintCompanyID & "")

                                                        If dr2.HasRows = True Then
                                                            intNoOfAdult = dr2("NoOfAdult")
                                                        Else
                                                            intNoOfAdult = 1
                                                        End If

                                                        If strChildAdult = "Child" Then
                                                            ' The current child rate is looked up on the new
                                                            ' sheet using the same meal plan, category, type and
                                                            ' period keys taken from the source row.
                                                            dr3 = objclsComnRes.fnReturnRecordset("Select ChildRate from ratesheetAccodetail (nolock) where RateSheetID = " & intRateSheetID & " and companyID = " & GintCompanyID & " and MealPlanID = " & CLng(ugMealPlanMarkup.Rows(iRow).Cells(0).Value) & " and RoomCategoryID = " & intRoomCategoryID & " and RoomTypeID = " & intRoomTypeID & " and RateSheetPeriodID = " & intSheetPeriodID & "")

                                                            If dr3.HasRows = True Then
                                                                ' If no matching row exists on the new sheet, the
                                                                ' existing rate counts as 0, and the UPDATE below
                                                                ' matches no row.
                                                                dblExistChildRate = dr3("ChildRate")
                                                            Else
                                                                dblExistChildRate = 0
                                                            End If


                                                            ' Child markups are added once and are not
                                                            ' multiplied by the adult count. For example, an
                                                            ' existing 30 plus a markup of 5 is written as 35.
                                                            intNewChildRate = ugMealPlanMarkup.Rows(iRow).Cells(2).Text
                                                            dblExistChildRate = dblExistChildRate + intNewChildRate
                                                            ' The sum is formatted with the invariant culture so
                                                            ' the SQL always gets a dot decimal separator, such
                                                            ' as 12.5 rather than 12,5.
                                                            objclsComnRes.fnUpdateSelectedRecord("Update ratesheetAccodetail set ChildRate = " & dblExistChildRate.ToString(System.Globalization.CultureInfo.InvariantCulture) & " where RateSheetID = " & intRateSheetID & " and companyID = " & GintCompanyID & " and MealPlanID = " & CLng(ugMealPlanMarkup.Rows(iRow).Cells(0).Value) & " and RoomCategoryID = " & intRoomCategoryID & " and RoomTypeID = " & intRoomTypeID & " and RateSheetPeriodID = " & intSheetPeriodID)

                                                        ElseIf strChildAdult = "Adult" Then

                                                            ' Val turns the returned text into a number, so
                                                            ' empty text becomes 0; the result is then stored
                                                            ' back as a string.
                                                            strrate = Val(objclsComnRes.fnReturnField("Select Rate from ratesheetAccodetail (nolock) where RateSheetID = " & intRateSheetID & " and companyID = " & GintCompanyID & " and MealPlanID = " & CLng(ugMealPlanMarkup.Rows(iRow).Cells(0).Value) & " and RoomCategoryID = " & intRoomCategoryID & " and RoomTypeID = " & intRoomTypeID & " and RateSheetPeriodID = " & intSheetPeriodID & ""))

                                                            If strrate = "" Then
                                                                dblExistChildRate = 0
                                                            Else
                                                                dblExistChildRate = strrate
                                                            End If

                                                            ' Adult markups are scaled by the room type's adult
                                                            ' count. For example, an existing rate of 200 with a
                                                            ' markup of 10 and NoOfAdult 2 becomes 220.
                                                            intNewChildRate = ugMealPlanMarkup.Rows(iRow).Cells(2).Text * intNoOfAdult
                                                            dblExistChildRate = dblExistChildRate + intNewChildRate
                                                            ' Writes the new adult Rate for the same keys on the
                                                            ' new sheet, again formatted with the invariant
                                                            ' culture.
                                                            objclsComnRes.fnUpdateSelectedRecord("Update ratesheetAccodetail set Rate = " & dblExistChildRate.ToString(System.Globalization.CultureInfo.InvariantCulture) & " where RateSheetID = " & intRateSheetID & " and companyID = " & GintCompanyID & " and MealPlanID = " & CLng(ugMealPlanMarkup.Rows(iRow).Cells(0).Value) & " and RoomCategoryID = " & intRoomCategoryID & " and RoomTypeID = " & intRoomTypeID & " and RateSheetPeriodID = " & intSheetPeriodID)

                                                        End If

                                                    End If
                                                End If
                                            End If
                                            ' Moves to the next period row of the source sheet,
                                            ' and leaves the loop once the reader has no more
                                            ' rows.
                                            If dr.Read = True Then

                                            Else
                                                Exit Do
                                            End If

                                        Loop
                                    End If

                                Next
                            Next

                        End If

                    End If
                Next

            End If
        Catch ex As Exception
            ' The rollback is skipped when there is no transaction, and also after Commit, when
            ' Connection is Nothing and Rollback would throw.
            If ResTrans IsNot Nothing AndAlso ResTrans.Connection IsNot Nothing Then
                Call ResTrans.Rollback()
            End If
            ' Logs the exception with the company, user and interface IDs and the Err object, then
            ' shows the message to the user.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            Call objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub
End Class
