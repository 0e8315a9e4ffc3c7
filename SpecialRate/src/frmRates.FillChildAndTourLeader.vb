' Fills two grids on the rates form from the database. One holds child rates, with a row for each
' period and room category and a column for each meal plan. The other holds one tour leader rate
' per period. Both methods walk the same range of rate sheet period IDs and build their grid
' columns only when they meet the first detail record. They share form-level state such as
' MasterID, GintCompanyID, the reader fields and the period date strings, and each method
' overwrites that state as it runs. Errors are logged and shown to the user, not rethrown.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Builds ugChildRateMstr for the current rate sheet. Each period's RateSheetAccoDetail rows
    ''' are grouped into one grid row per room category, and each child rate is placed under the
    ''' meal column whose code matches. The method also checks which columns of ugRoomRateMstr are
    ''' visible, so that grid must already have its columns when this runs.
    ''' </summary>
    Private Sub fillUgChildRate()
        Try
            Dim intLastCol, intFirstPeriodID As Integer
            intrCount = 0
            Dim intPeriodCount As Integer
            blnVeryFirst = True
            ' Counts the period rows of this rate sheet. Outside Tour Operator mode this count is
            ' used as the last period ID, so those IDs are taken to run from 1 upward without
            ' gaps.
            intIdCount = objclsComnRes.fnReturnField("select count(RateCodePeriodID) from RateSheetDetail where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
            If strSelectedMode = "Tour Operator" Then
                ' In Tour Operator mode the range runs from the smallest to the largest period ID
                ' on the sheet. IDs inside that range that have no rows produce no grid rows.
                intFirstPeriodID = objclsComnRes.fnReturnField("select min(RateCodePeriodID) from RateSheetDetail where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                intPeriodCount = objclsComnRes.fnReturnField("select max(RateCodePeriodID) from RateSheetDetail where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
            Else
                intFirstPeriodID = 1
                intPeriodCount = intIdCount
            End If
            ' Holds the index of the grid row added most recently. It starts at -1 so that the
            ' first increment points at row 0.
            intChildrow = -1
            For i = intFirstPeriodID To intPeriodCount
                blnEditEntry = True
                blnFirst = True
                dr = objclsComnRes.fnReturnRecordset("select * from RateSheetDetail where RateCodePeriodid=" & i & " and ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                If dr.HasRows = True Then
                    ' The body reads the current row before it calls Read, so the reader must
                    ' already sit on its first row when HasRows is true.
                    Do
                        intrCount = 0
                        ' When a period has several detail rows, the dates of the last one are the
                        ' ones written into that period's grid rows.
                        strStartDate = dr.Item("StartDate")
                        strEndDate = dr.Item("EndDate")
                        strPeriod = Format(dr.Item("StartDate"), "dd/MMM/yyyy") & " to " & Format(dr.Item("EndDate"), "dd/MMM/yyyy")

                        ' The column layout is built only once, on the first detail record of the
                        ' whole sheet, and never again for later periods.
                        If blnVeryFirst = True Then
                            blnVeryFirst = False
                            ' Columns 0 to 2 are fixed and read-only. The room category ID is kept
                            ' in hidden column 0 so the row can be saved against it.
                            ugChildRateMstr.DisplayLayout.Bands(0).Columns.Add(0, "RoomCateId") 'Hiding for the purpose of saving Rm Cat Id
                            ugChildRateMstr.DisplayLayout.Bands(0).Columns.Add(1, "Period")
                            ugChildRateMstr.DisplayLayout.Bands(0).Columns.Add(2, "Room Category")
                            objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(1).Width = 150
                            objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(2).Width = 150
                            ugChildRateMstr.DisplayLayout.Bands(0).Columns(1).MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Never
                            ugChildRateMstr.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
                            ugChildRateMstr.DisplayLayout.Bands(0).Columns(0).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                            ugChildRateMstr.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                            ugChildRateMstr.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                            ugChildRateMstr.DisplayLayout.Bands(0).Columns(0).Hidden = True
                            intDrCount = 1
                            dr2 = objclsComnRes1.fnReturnRecordset("SELECT  mealcode FROM dbo.MealPlans INNER JOIN dbo.ResortMealPlans ON dbo.MealPlans.CompanyId = dbo.ResortMealPlans.Companyid AND dbo.MealPlans.MealId = dbo.ResortMealPlans.MealID where resortId=" & resId & " and MealPlans.companyid=" & GintCompanyID & " order by dorder")
                            ' Meal plan columns start at index 3 and stay hidden until the rate
                            ' sheet is found to use that meal plan.
                            j = 3
                            If dr2.HasRows Then
                                Do
                                    ugChildRateMstr.DisplayLayout.Bands(0).Columns.Add(j, dr2.GetValue(0))
                                    ugChildRateMstr.DisplayLayout.Bands(0).Columns(j).Hidden = True
                                    If dr2.Read() = True Then
                                        j = j + 1
                                        intDrCount = intDrCount + 1
                                    Else
                                        Exit Do
                                    End If
                                Loop
                            End If
                            ' Start Date and End Date follow the last meal column. With three meal
                            ' plans, for example, the meal columns are 3 to 5 and j ends at 5, so
                            ' the date columns land at 6 and 7, both hidden.
                            ugChildRateMstr.DisplayLayout.Bands(0).Columns.Add(j + 1, "Start Date")
                            ugChildRateMstr.DisplayLayout.Bands(0).Columns.Add(j + 2, "End Date")
                            ugChildRateMstr.DisplayLayout.Bands(0).Columns(j + 1).Hidden = True
                            ugChildRateMstr.DisplayLayout.Bands(0).Columns(j + 2).Hidden = True
                            ' Finds the meal codes that this rate sheet actually uses. Only meal
                            ' columns whose heading matches one of these codes are made visible.
                            dr3 = objclsComnRes2.fnReturnRecordset("select distinct(mp.mealcode) from MealPlans mp,RateSheetAccoDetail rcc where rcc.mealplanid=mp.mealid and rcc.companyid=mp.companyid and mp.companyid=" & GintCompanyID & " and rcc.mealplanid in(select distinct mealplanid from RateSheetAccoDetail where companyid=" & GintCompanyID & " and ratesheetid=" & MasterID & ")  and rcc.ratesheetid=" & MasterID & "")
                            If dr3.HasRows Then
                                Do
                                    ' With three meal plans this gives 3 + 3 = 6, so the scan
                                    ' covers columns 3 to 6.
                                    intLastCol = 3 + intDrCount
                                    j = 3
                                    For j = j To intLastCol
                                        If ugChildRateMstr.DisplayLayout.Bands(0).Columns(j).Header.Caption = dr3.GetValue(0) Then
                                            ugChildRateMstr.DisplayLayout.Bands(0).Columns(j).Hidden = False
                                        End If
                                    Next j
                                    If dr3.Read() = True Then
                                    Else
                                        Exit Do
                                    End If
                                Loop
                            End If
                        End If
                        If dr.Read() = True Then
                        Else
                            Exit Do
                        End If
                    Loop
                End If

                ' Taken after the layout exists. The last two columns are always the hidden date
                ' columns, which the code addresses as intcCount - 2 and intcCount - 1.
                intcCount = ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count
                dr4 = objclsComnRes3.fnReturnRecordset("select distinct roomcategoryid,childrate,mealplanid from RateSheetAccoDetail where RateSheetPeriodid=" & i & " and ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                intCnt = objclsComnRes3.fnReturnDataReaderCount(dr4)
                ' Loads the child rates of this period, one row for each room category and meal
                ' plan pair.
                dr4 = objclsComnRes3.fnReturnRecordset("select roomcategoryid,childrate,mealplanid from RateSheetAccoDetail where RateSheetPeriodid=" & i & " and ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                If dr4.HasRows Then
                    Do
                        intRoomCatId = dr4("RoomCategoryID")
                        intMealID = dr4("MealPlanID")
                        dblRoomRate = dr4("childrate")
                        strMealcode = objclsComnRes5.fnReturnField("select mealcode from MealPlans where mealid=" & intMealID & " and companyid=" & GintCompanyID & "")
                        strChildRoomCat = objclsComnRes4.fnReturnField("select  roomcategorydescription from roomcategory where roomcategoryid=" & intRoomCatId & " and companyid=" & GintCompanyID & "")
                        ' A new grid row is opened only when the room category differs from the
                        ' previous rate row. Rows of the same category therefore merge only when
                        ' they arrive one after another. intrCount is zeroed for each detail
                        ' record, so the first rate row of a period opens a new row unless its
                        ' category ID is 0.
                        If intrCount <> intRoomCatId Then
                            intChildrow = intChildrow + 1
                            ugChildRateMstr.DisplayLayout.Bands(0).AddNew()
                            ugChildRateMstr.Rows(intChildrow).Cells(0).Value = intRoomCatId
                            ugChildRateMstr.Rows(intChildrow).Cells(1).Value = strPeriod
                            ugChildRateMstr.Rows(intChildrow).Cells(2).Value = strChildRoomCat
                            ugChildRateMstr.Rows(intChildrow).Cells(intcCount - 2).Value = strStartDate
                            ugChildRateMstr.Rows(intChildrow).Cells(intcCount - 1).Value = strEndDate
                        End If
                        j = 3
                        intLastCol = 3 + intDrCount
                        For j = j To intLastCol
                            ' The rate is written only when the meal column heading matches. It
                            ' must also be visible in the room rate grid, whose matching column
                            ' sits two places further right.
                            If ugChildRateMstr.DisplayLayout.Bands(0).Columns(j).Header.Caption = strMealcode And ugRoomRateMstr.DisplayLayout.Bands(0).Columns(j + 2).Hidden = False Then
                                strMealcode = ugChildRateMstr.DisplayLayout.Bands(0).Columns(j).Header.Caption
                                ' Apostrophes in the meal code are doubled so that the code stays
                                ' inside the SQL string literal. The ID found is then compared
                                ' with the row's own meal plan ID.
                                intUgMealID = Val(objclsComnRes6.fnReturnField("select mealid from MealPlans where mealcode='" & Replace(strMealcode, "'", "''") & "'and companyid=" & GintCompanyID & ""))
                                If intUgMealID = intMealID Then
                                    ' Formats the rate with two decimals and no grouping, so
                                    ' 1250.5 becomes "1250.50" and 75 becomes "75.00".
                                    ugChildRateMstr.Rows(intChildrow).Cells(j).Value = VB6.Format(dblRoomRate, "###0.00")
                                End If
                            End If
                        Next j
                        If dr4.Read() = True Then
                            ' Remembers this row's room category, so the next row can tell whether
                            ' it belongs to the same grid row.
                            intrCount = intRoomCatId
                        Else
                            Exit Do
                        End If
                    Loop
                End If
            Next i
            ' Puts the input mask on columns 3 to Count-3, which are the meal columns. The two
            ' date columns at the end are left out.
            For i = 3 To (ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count - 3)
                ugChildRateMstr.DisplayLayout.Bands(0).Columns(i).MaskInput = "999999.99"
            Next i
            For i = 0 To (ugChildRateMstr.Rows.Count - 1)
                ' Colours cells that got no child rate, so meal and category pairs without a rate
                ' stand out.
                For j = 3 To (ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count - 2)
                    If ugChildRateMstr.Rows(i).Cells(j).Text = "" Then
                        ugChildRateMstr.Rows(i).Cells(j).Appearance.BackColor = CellColor
                    End If
                Next j
            Next i
        Catch ex As Exception
            ' Logs the error with the company, user and interface IDs, then shows it to the user.
            ' The grid may be left partly filled.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub
    ''' <summary>
    ''' Builds ugTourLeader with one row for each RateSheetDetail record. Each row shows the period,
    ''' its tour leader rate and the hidden start and end dates. The period ID range is chosen the
    ''' same way as for the child rate grid.
    ''' </summary>
    Private Sub fillUgTourLeaderRate()
        Try
            Dim PerStrt As Integer
            blnVeryFirst = True
            intIdCount = objclsComnRes.fnReturnField("select count(RateCodePeriodID) from RateSheetDetail where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
            Dim intPeriodCount As Integer
            If strSelectedMode = "Tour Operator" Then
                PerStrt = objclsComnRes.fnReturnField("select min(RateCodePeriodID) from RateSheetDetail where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                intPeriodCount = objclsComnRes.fnReturnField("select max(RateCodePeriodID) from RateSheetDetail where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
            Else
                PerStrt = 1
                intPeriodCount = intIdCount
            End If

            ' Used here as the index of the grid row being filled. It starts at -1 so that the
            ' first record goes into row 0.
            j = -1

            For i = PerStrt To intPeriodCount
                dr = objclsComnRes.fnReturnRecordset("select * from RateSheetDetail where RateCodePeriodid=" & i & " and ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                If dr.HasRows = True Then
                    Do
                        ' Each detail record adds exactly one row. The row index therefore matches
                        ' the number of records read so far, across all periods.
                        j = j + 1
                        strStartDate = dr.Item("StartDate")
                        strEndDate = dr.Item("EndDate")
                        strPeriod = Format(dr.Item("StartDate"), "dd/MMM/yyyy") & " to " & Format(dr.Item("EndDate"), "dd/MMM/yyyy")
                        If blnVeryFirst = True Then
                            blnVeryFirst = False
                            ugTourLeader.DisplayLayout.Bands(0).Columns.Add(0, "Period")
                            ugTourLeader.DisplayLayout.Bands(0).Columns.Add(1, "Tour Leader Rate")
                            ugTourLeader.DisplayLayout.Bands(0).Columns.Add(2, "Start Date")
                            ugTourLeader.DisplayLayout.Bands(0).Columns.Add(3, "End Date")
                            objfrmRates.ugTourLeader.DisplayLayout.Bands(0).Columns(2).Hidden = True
                            objfrmRates.ugTourLeader.DisplayLayout.Bands(0).Columns(3).Hidden = True
                            ugTourLeader.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
                            ' Only the Period column is made read-only, so the tour leader rate
                            ' can be edited.
                            ugTourLeader.DisplayLayout.Bands(0).Columns(0).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                            ugTourLeader.DisplayLayout.Bands(0).Columns(0).Width = 150
                            ugTourLeader.DisplayLayout.Bands(0).Columns(1).Width = 100
                        End If
                        ugTourLeader.DisplayLayout.Bands(0).AddNew()
                        ugTourLeader.Rows(j).Cells(0).Value = strPeriod
                        ugTourLeader.Rows(j).Cells(1).Value = dr.Item("TourLeaderRate")
                        ugTourLeader.Rows(j).Cells(2).Value = strStartDate
                        ugTourLeader.Rows(j).Cells(3).Value = strEndDate
                        If dr.Read() = True Then
                        Else
                            Exit Do
                        End If
                    Loop
                End If
            Next i
            ' Applied after all rows are added and limits rate input to six integer digits and two
            ' decimals.
            ugTourLeader.DisplayLayout.Bands(0).Columns(1).MaskInput = "999999.99"
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub
End Class
