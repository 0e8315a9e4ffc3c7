' Copies a selected resort rate sheet into a new rate sheet for each checked tour operator,
' applying the increments entered in this form's grids, and can then add meal-plan markups to the
' new sheet's accommodation rates. For each checked operator, one transaction wraps several stored
' procedure calls: the header copy, one accommodation call per room category, transfer, facility
' and supplement calls, and the cancellation-policy copy. That transaction is committed before the
' meal-plan pass starts. The meal-plan pass reads the source sheet's rows and updates matching
' rows of the new sheet outside the transaction. On any exception, a transaction that is still
' pending is rolled back, the error is logged and shown, and no further operators are processed.
Imports System.Data.SqlClient
Partial Friend Class frmMarkup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All inputs come from form state: this form's grids and checkboxes, objfrmRates' selected row
    ''' and options, and shared fields such as GintCompanyID. The sub returns nothing and reports
    ''' failures only through objLog.
    ''' </summary>
    Private Sub insertTourOperators()
        Try


            ' dr is shared state that the meal-plan pass reassigns below, and it is closed before
            ' any operator is processed.
            dr.Close()
            ' The source sheet ID is the first cell of the first selected row in the rates form's
            ' operator grid. With no row selected, Rows(0) throws, and the Catch reports it before
            ' any operator is written.
            refID = CType(objfrmRates.ugTourOprator.Selected.Rows(0).Cells(0).Value, Integer)
            ' Operators are handled in list order and only checked items are copied, so an empty
            ' or fully unchecked list writes nothing.
            If lvwTourOp.Items.Count > 0 Then
                For i = 0 To lvwTourOp.Items.Count - 1
                    If lvwTourOp.Items.Item(i).Checked = True Then
                        conn = objclsComnRes.ConString

                        ' Each checked operator gets a freshly opened connection and its own
                        ' transaction, so one operator's sheet commits or rolls back as a unit.
                        ' Closing first keeps Open from failing on a connection left open by the
                        ' previous operator.
                        If conn.State = ConnectionState.Open Then conn.Close()
                        conn.Open()
                        ResTrans = conn.BeginTransaction
                        ' The operator ID comes from the item's second column. Text that is not an
                        ' integer throws, and processing stops at this operator.
                        intToID = CType(lvwTourOp.Items.Item(i).SubItems(1).Text, Integer)

                        ' A new header ID is requested per operator, so each checked operator
                        ' receives its own RateSheetHeader ID within GintCompanyID.
                        intRateSheetID = objclsComnRes1.fnGetNextMaxNo("RateSheetHeader", "ratesheetid", "companyid = " & GintCompanyID & "")
                        ''''''''''Room Rates
                        cmd = New SqlClient.SqlCommand("spUpdateToHeadDetail", conn, ResTrans)
                        ' The header procedure runs first in the transaction. Every later call is
                        ' passed the same refID and intRateSheetID pair, so all copies link the
                        ' source sheet to this new sheet.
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
                        ' A CommandTimeout of 0 removes the time limit, so long copies are not cut
                        ' off by the default 30 seconds. Each detail command below sets the same
                        ' value.
                        cmd.CommandTimeout = 0
                        cmd.ExecuteNonQuery()


                        ' One spUpdateToAcco call is made per room-category row. An empty grid
                        ' skips accommodation increments but still copies the other sections.
                        If ugTourRoomRate.Rows.Count > 0 Then
                            For j = 0 To ugTourRoomRate.Rows.Count - 1
                                cmd = New SqlClient.SqlCommand("spUpdateToAcco", conn, ResTrans)
                                cmd.CommandType = CommandType.StoredProcedure
                                intRoomCatID = CType(ugTourRoomRate.Rows(j).Cells(0).Value, Integer)
                                ' Val reads a leading number and gives 0 for blank or non-numeric
                                ' text. For example, "12.5%" becomes 12.5 and "" becomes 0, so bad
                                ' input turns into a zero increment rather than an error.
                                dblRoomRate = Val(ugTourRoomRate.Rows(j).Cells(3).Text)
                                ' The child increment is read from ugTourRoomRateChild at the same
                                ' index j. That grid must list the same categories in the same
                                ' order, and a shorter child grid throws here.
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
                                ' opmode is 1 when the rates form's percent option is checked and
                                ' 2 otherwise. All the FTS calls below use the same mapping.
                                cmd.Parameters("@opmode").Value = IIf(objfrmRates.optPercent.Checked = True, 1, 2)
                                cmd.Parameters.Add("@incrAdult", SqlDbType.Float)
                                cmd.Parameters("@incrAdult").Value = dblRoomRate
                                cmd.Parameters.Add("@incrChild", SqlDbType.Float)
                                cmd.Parameters("@incrChild").Value = dblChildRoomRate
                                cmd.Parameters.Add("@Round", SqlDbType.Int)
                                cmd.Parameters("@Round").Value = IIf(objfrmRates.opRound.Checked = True, 1, 0)
                                cmd.Parameters.Add("@Perpax", SqlDbType.Bit)
                                ' Perpax is sent as a Bit parameter, given 1 or 0 from the
                                ' checkbox.
                                cmd.Parameters("@Perpax").Value = IIf(chkPerpax.Checked = True, 1, 0)
                                cmd.CommandTimeout = 0
                                cmd.ExecuteNonQuery()
                            Next
                        End If

                        ''''''''''Transfer Rates


                        If ugTourTransRate.Rows.Count > 0 Then
                            ' Transfer rows are sent with FtsType 2. They are the only FTS rows
                            ' that carry child and infant rates, read from ugTourTransChildRate at
                            ' the same row index j.
                            For j = 0 To ugTourTransRate.Rows.Count - 1
                                cmd = New SqlClient.SqlCommand("spUpdateFTS", conn, ResTrans)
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
                                cmd.Parameters("@incr").Value = Val(ugTourTransRate.Rows(j).Cells(2).Text)
                                cmd.Parameters.Add("@Ftsid", SqlDbType.Int)
                                ' The item ID is also parsed with Val, so a blank ID cell is sent
                                ' as 0.
                                cmd.Parameters("@Ftsid").Value = Val(ugTourTransRate.Rows(j).Cells(0).Text)
                                cmd.Parameters.Add("@FtsType", SqlDbType.Int)
                                cmd.Parameters("@FtsType").Value = 2
                                cmd.Parameters.Add("@Round", SqlDbType.Int)
                                cmd.Parameters("@Round").Value = IIf(objfrmRates.opRound.Checked = True, 1, 0)
                                cmd.Parameters.Add("@childrate", SqlDbType.Float)
                                cmd.Parameters("@childrate").Value = Val(ugTourTransChildRate.Rows(j).Cells(2).Text)
                                cmd.Parameters.Add("@infantrate", SqlDbType.Float)
                                cmd.Parameters("@infantrate").Value = Val(ugTourTransChildRate.Rows(j).Cells(3).Text)
                                cmd.CommandTimeout = 0
                                cmd.ExecuteNonQuery()
                            Next
                        End If

                        ''''''''''Facility Rates
                        If ugTourFacilityRate.Rows.Count > 0 Then
                            ' Facility rows reuse spUpdateFTS with FtsType 1. Their child and
                            ' infant rates are fixed at 0.
                            For j = 0 To ugTourFacilityRate.Rows.Count - 1
                                cmd = New SqlClient.SqlCommand("spUpdateFTS", conn, ResTrans)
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
                                cmd.Parameters.Add("@infantrate", SqlDbType.Float)
                                cmd.Parameters("@infantrate").Value = 0
                                cmd.CommandTimeout = 0
                                cmd.ExecuteNonQuery()
                            Next

                        End If

                        ''''''''''Supplement Rates
                        If ugTourSuppRate.Rows.Count > 0 Then
                            ' Supplement rows reuse spUpdateFTS with FtsType 3, again with child
                            ' and infant rates fixed at 0.
                            For j = 0 To ugTourSuppRate.Rows.Count - 1
                                cmd = New SqlClient.SqlCommand("spUpdateFTS", conn, ResTrans)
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
                                cmd.Parameters.Add("@infantrate", SqlDbType.Float)
                                cmd.Parameters("@infantrate").Value = 0
                                cmd.CommandTimeout = 0
                                cmd.ExecuteNonQuery()
                            Next
                        End If
                        ' The cancellation policy is copied from refID to the new sheet with
                        ' PeriodID 0 as the last step inside the transaction. This command sets no
                        ' CommandTimeout, so the default limit applies.
                        cmd = New SqlClient.SqlCommand("spTOCancellationPolicy", conn, ResTrans)
                        cmd.CommandType = CommandType.StoredProcedure

                        cmd.Parameters.Add("@ResortRateSheetId", SqlDbType.Int)
                        cmd.Parameters("@ResortRateSheetId").Value = refID

                        cmd.Parameters.Add("@TORateSheetId", SqlDbType.Int)
                        cmd.Parameters("@TORateSheetId").Value = intRateSheetID

                        cmd.Parameters.Add("@PeriodID", SqlDbType.Int)
                        cmd.Parameters("@PeriodID").Value = 0

                        cmd.ExecuteNonQuery()
                        ' The operator's sheet is committed before the meal-plan pass. A later
                        ' failure cannot undo it, because a committed SqlTransaction reports
                        ' Connection as Nothing and the Catch then skips Rollback.
                        ResTrans.Commit()
                        ' The meal-plan markup pass runs only when both flags are set. And
                        ' evaluates both operands.
                        If blnRateSheetType = True And blnMealPlan = True Then
                            Dim intMarketID As Long
                            Dim intToresortid As Long
                            Dim strMarketID As String
                            Dim sngValue As Double
                            Dim iRow As Integer
                            Dim intRoomTypeID As Integer
                            Dim intRoomCatID As Integer
                            Dim intRCategoryPeriodID As Integer
                            Dim intAdult As Integer
                            Dim sngRate As Double
                            Dim sngMarkup As Double
                            Dim strstring As String
                            Dim shtRow As Integer

                            Dim lngAdultRoomTypeID As Long
                            intMarketID = objclsComnRes.fnReturnField("select MarketID from ratesheetheader where companyID = " & GintCompanyID & " and ratesheetID = " & refID & "")
                            intToresortid = objfrmRates.cboToResort.SelectedValue
                            ' Every room-category row is paired with every meal-plan markup row.
                            ' For example, 3 categories and 4 meal plans give 12 source queries
                            ' per operator.
                            For shtRow = 0 To ugTourRoomRate.Rows.Count - 1
                                For iRow = 0 To ugMealPlanMarkup.Rows.Count - 1
                                    Dim Markup As Boolean = False
                                    ' A name shorter than six characters is treated as adult. This
                                    ' check also keeps the Remove call below from receiving a
                                    ' negative count.
                                    If ugMealPlanMarkup.Rows(iRow).Cells(1).Text.Length < 6 Then
                                        strstring = "Adult"
                                        Markup = True
                                    End If

                                    If Markup = False Then
                                        ' Remove(0, Length - 6) keeps only the last six
                                        ' characters. "BB-CHILD" becomes "-CHILD" and counts as
                                        ' child, while "HB-ADULT" becomes "-ADULT" and counts as
                                        ' adult. The comparison is case-sensitive.
                                        If ugMealPlanMarkup.Rows(iRow).Cells(1).Text.Remove(0, ugMealPlanMarkup.Rows(iRow).Cells(1).Text.Length - 6) = "-CHILD" Then
                                            strstring = "Child"
                                        Else
                                            strstring = "Adult"
                                        End If
                                    End If
                                    ' This reads the source sheet's accommodation rows for this
                                    ' meal plan, taken from cell 0 of the markup row, and for this
                                    ' room category, ordered by period.
                                    dr = objclsComnRes1.fnReturnRecordset("select RoomCategoryID, RoomTypeID, Rate,ChildRate,RateSheetPeriodID from ratesheetAccodetail (nolock) where CompanyID = " & GintCompanyID & " and RateSheetID = " & refID & " and MealPlanID = " & ugMealPlanMarkup.Rows(iRow).Cells(0).Value & " and roomcategoryid=" & ugTourRoomRate.Rows(shtRow).Cells(0).Value & " order by RatesheetPeriodID ")
                                    If dr.HasRows Then
                                        ' Fields are read before the first Read call, so the loop
                                        ' relies on fnReturnRecordset returning a reader already
                                        ' on its first row. The Read at the bottom advances to the
                                        ' next row.
                                        While True

                                            If strstring = "Child" Then
                                                ' Child rows set lngAdultRoomTypeID to 0 and take
                                                ' the child rate. Adult rows keep the room type and
                                                ' take the adult rate.
                                                lngAdultRoomTypeID = 0
                                                sngValue = dr.Item("childrate")
                                                intRoomTypeID = dr.Item("roomtypeid")
                                                intRoomCatID = dr.Item("roomcategoryid")
                                                intRCategoryPeriodID = dr.Item("ratesheetperiodid")
                                            ElseIf strstring = "Adult" Then
                                                lngAdultRoomTypeID = dr.Item("roomtypeid")
                                                sngValue = dr.Item("Rate")
                                                intRoomTypeID = dr.Item("roomtypeid")
                                                intRoomCatID = dr.Item("roomcategoryid")
                                                intRCategoryPeriodID = dr.Item("ratesheetperiodid")
                                            End If
                                            ' A markup is applied only when the threshold in cell
                                            ' 2 is non-empty, positive, and at or below the source
                                            ' value. For example, a threshold of 50 with a source
                                            ' rate of 40 leaves that row untouched. CDbl throws on
                                            ' non-numeric threshold text, and the Catch then stops
                                            ' everything.
                                            If Not ugTourRoomRate.Rows(shtRow).Cells(2).Text = "" Then
                                                If CDbl(ugTourRoomRate.Rows(shtRow).Cells(2).Text) > 0 Then
                                                    If sngValue >= CDbl(ugTourRoomRate.Rows(shtRow).Cells(2).Text) Then
                                                        ' This reads the room type's adult count. It falls
                                                        ' back to 1 both when the column is null (via
                                                        ' isnull) and when no row is found.
                                                        dr2 = objclsComnRes2.fnReturnRecordset("select   isnull(NoOfAdult,1) as NoOfAdult from  roomtype  (nolock) where  roomtypeid = " & intRoomTypeID & " And companyid =" & GintCompanyID & "")
                                                        If dr2.HasRows Then
                                                            intAdult = dr2.Item("NoOfAdult")
                                                        Else
                                                            intAdult = 1
                                                        End If
                                                        If strstring = "Child" Then
                                                            ' The current child rate is read from the new sheet,
                                                            ' not the source, so the markup adds on top of the
                                                            ' increment spUpdateToAcco already applied. A
                                                            ' missing row gives 0.
                                                            dr3 = objclsComnRes.fnReturnRecordset("Select ChildRate from ratesheetAccodetail (nolock) where RateSheetID = " & intRateSheetID & " and companyID = " & GintCompanyID & " and MealPlanID = " & ugMealPlanMarkup.Rows(iRow).Cells(0).Value & " and RoomCategoryID = " & intRoomCatID & " and RoomTypeID = " & intRoomTypeID & " and RateSheetPeriodID = " & intRCategoryPeriodID & "")
                                                            If dr3.HasRows Then
                                                                sngRate = dr3.Item("childrate")
                                                            Else
                                                                sngRate = 0
                                                            End If
                                                            ' Assigning the cell text to a Double converts it
                                                            ' implicitly, so blank or non-numeric markup text
                                                            ' throws.
                                                            sngMarkup = ugMealPlanMarkup.Rows(iRow).Cells(2).Text
                                                            ' The child markup is added once, without scaling by
                                                            ' adults. For example, a child rate of 20 plus a
                                                            ' markup of 5 gives 25.
                                                            sngRate = sngRate + sngMarkup

                                                            ' The update is keyed by the same six values as the
                                                            ' read, so it changes nothing if the new sheet has
                                                            ' no matching row. It runs through objclsComnRes
                                                            ' outside ResTrans, so each update stands alone.
                                                            objclsComnRes.fnUpdateSelectedRecord("Update ratesheetAccodetail set ChildRate = " & sngRate & " where RateSheetID = " & intRateSheetID & " and companyID = " & GintCompanyID & " and MealPlanID = " & ugMealPlanMarkup.Rows(iRow).Cells(0).Value & " and RoomCategoryID = " & intRoomCatID & " and RoomTypeID = " & intRoomTypeID & " and RateSheetPeriodID = " & intRCategoryPeriodID)
                                                        ElseIf strstring = "Adult" Then
                                                            ' fnReturnField returns the adult rate as text, and
                                                            ' an empty string is treated as 0.
                                                            strMarketID = objclsComnRes.fnReturnField("Select Rate from ratesheetAccodetail (nolock) where RateSheetID = " & intRateSheetID & " and companyID = " & GintCompanyID & " and MealPlanID = " & ugMealPlanMarkup.Rows(iRow).Cells(0).Value & " and RoomCategoryID = " & intRoomCatID & " and RoomTypeID = " & intRoomTypeID & " and RateSheetPeriodID = " & intRCategoryPeriodID & "")
                                                            If strMarketID = "" Then
                                                                sngRate = 0
                                                            Else
                                                                sngRate = strMarketID
                                                            End If
                                                            ' The adult markup is scaled by the room type's
                                                            ' adult count. For example, a rate of 100, a markup
                                                            ' of 5 and NoOfAdult of 2 give 110.
                                                            sngMarkup = ugMealPlanMarkup.Rows(iRow).Cells(2).Text * intAdult
                                                            sngRate = sngRate + sngMarkup

                                                            objclsComnRes.fnUpdateSelectedRecord("Update ratesheetAccodetail set Rate = " & sngRate & " where RateSheetID = " & intRateSheetID & " and companyID = " & GintCompanyID & " and MealPlanID = " & ugMealPlanMarkup.Rows(iRow).Cells(0).Value & " and RoomCategoryID = " & intRoomCatID & " and RoomTypeID = " & intRoomTypeID & " and RateSheetPeriodID = " & intRCategoryPeriodID)
                                                        End If
                                                    End If
                                                End If
                                            End If


                                            ' Each row is processed before Read is called, and the
                                            ' loop exits when no rows remain.
                                            If dr.Read Then

                                            Else
                                                Exit While
                                            End If
                                        End While

                                    End If


                                Next
                            Next
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ' Rollback is attempted only while the transaction is pending. Operators committed
            ' before the failure keep their data, and remaining operators are skipped.
            If Not ResTrans Is Nothing AndAlso Not ResTrans.Connection Is Nothing Then ResTrans.Rollback()
            ' The error is logged with the company, user and interface IDs and then shown to the
            ' user through Err.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)

        End Try
    End Sub

End Class
