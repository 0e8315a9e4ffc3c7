' Loads the room rates of one rate sheet, chosen by MasterID and GintCompanyID, into the
' ugRoomRateMstr grid. The grid has one row per room category and room type within each rate
' period, and one column per meal plan. The method walks the sheet's periods in RateSheetDetail
' and builds the grid's columns only while handling the first period. It then reads each period's
' RateSheetAccoDetail rows and folds consecutive rows with the same category and type into a
' single grid row. Form-level fields such as dr, intrCount, intDrCount, blnFirst and the
' comparison IDs carry state between steps, and several of them are reset at the start.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Afterwards it masks the meal columns and shades empty cells with CellColor; any exception is
    ''' logged and shown rather than passed to the caller.
    ''' </summary>
    Private Sub fillUgRoomRate()

        Try
            blnVeryFirst = True
            ' intIdCount is the number of period rows on this sheet and becomes the upper loop
            ' bound outside Tour Operator mode.
            intIdCount = objclsComnRes.fnReturnField("select count(RateCodePeriodID) from RateSheetDetail where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
            Dim intfromperiod As Integer, inttoperiod As Integer
            ' Tour Operator mode loops over the actual lowest to highest period IDs, while other
            ' modes assume the IDs run from 1 to the count; for stored IDs 4, 5 and 6 the first
            ' gives 4 to 6 and the second 1 to 3.
            If strSelectedMode = "Tour Operator" Then
                intfromperiod = objclsComnRes.fnReturnField("select min(RateCodePeriodID) from RateSheetDetail where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                inttoperiod = objclsComnRes.fnReturnField("select max(RateCodePeriodID) from RateSheetDetail where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
            Else
                intfromperiod = 1
                inttoperiod = intIdCount
            End If
            ' These counters span all periods: intrCount is the index of the grid row being
            ' filled, and blnFirst stays True only until the very first rate record has created
            ' row 0.
            intrCount = 0 : intChildrow = 0 : blnFirst = True

            For i = intfromperiod To inttoperiod ' For Each period
                ' The period row is read straight from dr, so its StartDate and EndDate must be
                ' present; they fill the hidden date columns and the "dd/MMM/yyyy to dd/MMM/yyyy"
                ' text shown in the Period column.
                dr = objclsComnRes.fnReturnRecordset("select * from RateSheetDetail where RateCodePeriodid=" & i & " and ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                strStartDate = dr("StartDate")
                strEndDate = dr("EndDate")
                strPeriod = Format(dr("StartDate"), "dd/MMM/yyyy") & " to " & Format(dr("EndDate"), "dd/MMM/yyyy")
                ' Resetting the category to 0 makes the first rate record of each period start a
                ' new grid row instead of merging into the last row of the previous period, unless
                ' its category ID is itself 0.
                intCompRoomCatId = 0

                ' Columns are created only while the first period is processed, so every later
                ' period fills the same layout.
                If blnVeryFirst = True Then
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Add(0, "RoomCateID")
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Add(1, "RoomTypeID")
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Add(2, "Period")
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Add(3, "Room Category")
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Add(4, "Room Type")
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns(2).Width = 150
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns(3).Width = 150
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns(4).Width = 100
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns(2).MergedCellStyle = MergedCellStyle.Never
                    objfrmRates.ugRoomRateMstr.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
                    ' Columns 0 to 4 are read-only; the hidden columns 0 and 1 hold the category
                    ' and type IDs behind the visible descriptions.
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns(0).CellActivation = Activation.NoEdit
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns(1).CellActivation = Activation.NoEdit
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns(2).CellActivation = Activation.NoEdit
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns(3).CellActivation = Activation.NoEdit
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns(4).CellActivation = Activation.NoEdit
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns(0).Hidden = True
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns(1).Hidden = True

                    ' intDrCount counts the meal-plan columns added from index 5 in dorder order,
                    ' all hidden at first.
                    intDrCount = 1
                    dr = objclsComnRes.fnReturnRecordset("SELECT  mealcode FROM dbo.MealPlans INNER JOIN dbo.ResortMealPlans ON dbo.MealPlans.CompanyId = dbo.ResortMealPlans.Companyid AND dbo.MealPlans.MealId = dbo.ResortMealPlans.MealID where resortId=" & resId & " and MealPlans.companyid=" & GintCompanyID & " order by dorder")
                    j = 5
                    If dr.HasRows Then
                        ' The loop uses the current row before calling Read, so each meal code
                        ' returned becomes one column.
                        While True
                            ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Add(j, dr.GetValue(0))
                            ugRoomRateMstr.DisplayLayout.Bands(0).Columns(j).Hidden = True
                            If dr.Read Then
                                j = j + 1
                                intDrCount = intDrCount + 1
                            Else
                                Exit While
                            End If
                        End While
                    End If
                    ' The two date columns follow the last meal column; with three meal codes,
                    ' meals occupy 5 to 7, j ends at 7, and the dates land at 8 and 9.
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Add(j + 1, "Start Date")
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Add(j + 2, "End Date")
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns(j + 1).Hidden = True
                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns(j + 2).Hidden = True
                    ' Only meal codes that have rates on this sheet are unhidden, so the resort's
                    ' unused meal plans stay out of view.
                    dr = objclsComnRes.fnReturnRecordset("select distinct(mp.mealcode) from MealPlans mp,RateSheetAccoDetail rcc where rcc.mealplanid=mp.mealid and rcc.companyid=mp.companyid and mp.companyid=" & GintCompanyID & " and rcc.mealplanid in(select distinct mealplanid from RateSheetAccoDetail where companyid=" & GintCompanyID & " and ratesheetid=" & MasterID & ")  and rcc.ratesheetid=" & MasterID & "")
                    If dr.HasRows Then
                        While True
                            ' This range, used again below, runs one column past the last meal
                            ' column and so also reaches the Start Date column.
                            For j = 5 To 5 + intDrCount
                                If ugRoomRateMstr.DisplayLayout.Bands(0).Columns(j).Header.Caption = dr.GetValue(0) Then
                                    ugRoomRateMstr.DisplayLayout.Bands(0).Columns(j).Hidden = False
                                End If
                            Next
                            If dr.Read = False Then Exit While
                        End While
                    End If
                    blnVeryFirst = False
                End If
                ' intCnt is the total column count, so intCnt - 2 and intCnt - 1 address the Start
                ' Date and End Date columns.
                intCnt = ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count

                dr = objclsComnRes.fnReturnRecordset("select * from RateSheetAccoDetail where RateSheetPeriodid=" & i & " and ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                If dr.HasRows Then
                    While True

                        ' intFlag = 1 means the current record has not yet been given a grid row
                        ' by the blnFirst branch.
                        intFlag = 1
                        intRoomCatId = dr("RoomCategoryID") : intRoomTypeID = dr("RoomTypeID") : intMealID = Val(dr("MealPlanID")) : dblRoomRate = dr("Rate")
                        strRoomCategory = objclsComnRes3.fnReturnField("select roomcategorydescription from roomcategory where roomcategoryid=" & intRoomCatId & "and companyid=" & GintCompanyID & "")
                        strRoomType = objclsComnRes4.fnReturnField("select roomdescription from roomtype where roomtypeid=" & intRoomTypeID & "and companyid=" & GintCompanyID & "")
                        strMealcode = objclsComnRes1.fnReturnField("select mealcode from MealPlans where mealid=" & intMealID & " and companyid=" & GintCompanyID & "")

                        If blnFirst = True Then
                            ugRoomRateMstr.DisplayLayout.Bands(0).AddNew()
                            ugRoomRateMstr.Rows(intrCount).Cells(0).Value = dr("RoomCategoryID")
                            ugRoomRateMstr.Rows(intrCount).Cells(1).Value = dr("RoomTypeID")
                            ugRoomRateMstr.Rows(intrCount).Cells(2).Value = strPeriod
                            ugRoomRateMstr.Rows(intrCount).Cells(3).Value = strRoomCategory
                            ugRoomRateMstr.Rows(intrCount).Cells(4).Value = strRoomType

                            For j = 5 To 5 + intDrCount
                                ' A rate goes only into a visible column whose caption equals the
                                ' record's meal code, and only when that code, looked up again
                                ' within the company, yields the record's MealPlanID; rates are
                                ' stored as text such as 100 giving "100.00".
                                If ugRoomRateMstr.DisplayLayout.Bands(0).Columns(j).Header.Caption = strMealcode And ugRoomRateMstr.DisplayLayout.Bands(0).Columns(j).Hidden = False Then
                                    strMealcode = ugRoomRateMstr.DisplayLayout.Bands(0).Columns(j).Header.Caption
                                    intUgMealID = Val(objclsComnRes2.fnReturnField("select mealid from MealPlans where mealcode='" & Replace(strMealcode, "'", "''") & "'and companyid=" & GintCompanyID & ""))
                                    If intUgMealID = intMealID Then
                                        ugRoomRateMstr.Rows(intrCount).Cells(j).Value = VB6.Format(dblRoomRate, "###0.00")
                                    End If
                                End If
                            Next
                            ' The period dates are written on every row so each grid row keeps its
                            ' own period range.
                            ugRoomRateMstr.Rows(intrCount).Cells(intCnt - 2).Value = strStartDate
                            ugRoomRateMstr.Rows(intrCount).Cells(intCnt - 1).Value = strEndDate
                            intFlag = 0
                            blnFirst = False
                        End If

                        ' A record with the same category and type as the previous record adds its
                        ' meal rate to the current row. For example, records (1,2,BB,100),
                        ' (1,2,HB,150), (1,3,BB,120) become two rows: BB 100.00 with HB 150.00,
                        ' then BB 120.00. Only adjacent records merge; a pair that reappears later
                        ' gets a new row.
                        If intCompRoomCatId = intRoomCatId And intCompRoomTypeID = intRoomTypeID Then


                            For j = 5 To 5 + intDrCount
                                If ugRoomRateMstr.DisplayLayout.Bands(0).Columns(j).Header.Caption = strMealcode And ugRoomRateMstr.DisplayLayout.Bands(0).Columns(j).Hidden = False Then
                                    strMealcode = ugRoomRateMstr.DisplayLayout.Bands(0).Columns(j).Header.Caption
                                    intUgMealID = Val(objclsComnRes2.fnReturnField("select mealid from MealPlans where mealcode='" & Replace(strMealcode, "'", "''") & "'and companyid=" & GintCompanyID & ""))
                                    If intUgMealID = intMealID Then
                                        ugRoomRateMstr.Rows(intrCount).Cells(j).Value = VB6.Format(dblRoomRate, "###0.00")
                                    End If
                                End If
                            Next
                            ugRoomRateMstr.Rows(intrCount).Cells(intCnt - 2).Value = strStartDate
                            ugRoomRateMstr.Rows(intrCount).Cells(intCnt - 1).Value = strEndDate

                        Else
                            ' Skipped for the record that the blnFirst branch already placed in
                            ' row 0, so that record does not also get a second row.
                            If intFlag = 1 Then
                                intrCount = intrCount + 1
                                ugRoomRateMstr.DisplayLayout.Bands(0).AddNew()
                                ugRoomRateMstr.Rows(intrCount).Cells(0).Value = dr("RoomCategoryID")
                                ugRoomRateMstr.Rows(intrCount).Cells(1).Value = dr("RoomTypeID")
                                ugRoomRateMstr.Rows(intrCount).Cells(2).Value = strPeriod
                                ugRoomRateMstr.Rows(intrCount).Cells(3).Value = strRoomCategory
                                ugRoomRateMstr.Rows(intrCount).Cells(4).Value = strRoomType

                                For j = 5 To 5 + intDrCount
                                    If ugRoomRateMstr.DisplayLayout.Bands(0).Columns(j).Header.Caption = strMealcode And ugRoomRateMstr.DisplayLayout.Bands(0).Columns(j).Hidden = False Then
                                        strMealcode = ugRoomRateMstr.DisplayLayout.Bands(0).Columns(j).Header.Caption
                                        intUgMealID = Val(objclsComnRes2.fnReturnField("select mealid from MealPlans where mealcode='" & Replace(strMealcode, "'", "''") & "'and companyid=" & GintCompanyID & ""))
                                        If intUgMealID = intMealID Then
                                            ugRoomRateMstr.Rows(intrCount).Cells(j).Value = VB6.Format(dblRoomRate, "###0.00")
                                        End If
                                    End If
                                Next
                                ugRoomRateMstr.Rows(intrCount).Cells(intCnt - 2).Value = strStartDate
                                ugRoomRateMstr.Rows(intrCount).Cells(intCnt - 1).Value = strEndDate

                            End If

                        End If

                        ' The pair is remembered only when another record follows, and the next
                        ' record is compared against it.
                        If dr.Read Then
                            intCompRoomCatId = intRoomCatId : intCompRoomTypeID = intRoomTypeID
                        Else
                            Exit While
                        End If

                    End While
                End If

            Next

            ' Masks cover the meal columns only; with ten columns the range is 5 to 7, leaving out
            ' both date columns.
            For i = 5 To ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count - 3
                ugRoomRateMstr.DisplayLayout.Bands(0).Columns(i).MaskInput = "999999.99"
            Next

            ' Shading checks from column 4 to Count - 2; with ten columns that is 4 to 8, covering
            ' Room Type, the meal columns and Start Date but not End Date.
            For i = 0 To ugRoomRateMstr.Rows.Count - 1
                For j = 4 To ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count - 2
                    If ugRoomRateMstr.Rows(i).Cells(j).Text = "" Then
                        ugRoomRateMstr.Rows(i).Cells(j).Appearance.BackColor = CellColor
                    End If
                Next
            Next

        Catch ex As Exception
            ' Errors are reported to the event log and the user, and the method then returns,
            ' leaving the grid as filled so far.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub
End Class
