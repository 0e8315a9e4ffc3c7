Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Partial Friend Class frmMarkup
    Inherits System.Windows.Forms.Form

#Region "Windows 窗体设计器生成的代码 "
#End Region

#Region "Form Variables"
#End Region

#Region "Form Functions"

    ''' <summary>
    ''' Fills the room, transfer, facility, supplement and meal plan markup grids from the rate
    ''' sheet identified by intRefno, and does nothing at all when the form width is exactly 457.
    ''' </summary>
    Private Sub fillsubGrids()
        If Me.Width <> 457 Then
            Try

                ' Column 0 of each grid holds the database ID written below; hiding it keeps the
                ' ID with the row while only the description shows.
                ugTourRoomRate.DisplayLayout.Bands(0).Columns(0).Hidden = True
                ugTourRoomRateChild.DisplayLayout.Bands(0).Columns(0).Hidden = True
                ugTourTransRate.DisplayLayout.Bands(0).Columns(0).Hidden = True
                ugTourTransChildRate.DisplayLayout.Bands(0).Columns(0).Hidden = True
                ugTourFacilityRate.DisplayLayout.Bands(0).Columns(0).Hidden = True
                ugTourSuppRate.DisplayLayout.Bands(0).Columns(0).Hidden = True
                ' Column 2, the room maximum-rate drop-down, is hidden unless blnRateSheetType and
                ' blnMealPlan are both true; intResortId is reloaded only when blnRateSheetType is
                ' true, otherwise the room query below uses whatever value it already held.
                If Not blnRateSheetType Then
                    ugTourRoomRate.DisplayLayout.Bands(0).Columns(2).Hidden = True
                Else
                    If Not blnMealPlan Then
                        ugTourRoomRate.DisplayLayout.Bands(0).Columns(2).Hidden = True
                    End If
                    intResortId = Val(objclsComnRes.fnReturnField("select resortid from ratesheetheader where companyid=" & GintCompanyID & " and ratesheetid=" & objfrmRates.ugTourOprator.ActiveRow.Cells(0).Value & ""))

                End If

                ' i is the row index into the grid being filled and is reset before each grid,
                ' which assumes each grid starts empty so that the row added by AddNew is Rows(i).
                i = 0

                dr = objclsComnRes.fnReturnRecordset("select  distinct rad.RoomCategoryID,Rc.RoomCategoryDescription from RateSheetaccodetail rad, Roomcategory rc where rc.companyid=rad.companyid and rc.roomcategoryid= rad.roomcategoryid and  rad.ratesheetid= " & intRefno & " and  rad.companyid = " & GintCompanyID)
                ugTourRoomRate.DisplayLayout.Bands(0).Columns(2).Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDown
                ' Each loop reads the current record before calling Read at its end, so it depends
                ' on fnReturnRecordset returning a reader already positioned on its first record;
                ' when Read returns False the loop exits.
                If dr.HasRows = True Then
                    Do
                        ' The adult and child room grids receive a row for every room category at
                        ' the same index i, keeping the two grids row-aligned.
                        ugTourRoomRate.DisplayLayout.Bands(0).AddNew()
                        ugTourRoomRate.Rows(i).Cells(1).Value = dr.GetValue(1)
                        ugTourRoomRate.Rows(i).Cells(0).Value = dr.GetValue(0)
                        strClick = "select MaximumRate from ResortRoomMaxLimit where companyid=" & GintCompanyID & "" & "and resortid=" & intResortId & " and roomcatid=" & dr.GetValue(0) & ""
                        ' A fresh ValueList is built for every room category so categories do not
                        ' share drop-down items.
                        strValueList = New Infragistics.Win.ValueList
                        dr2 = objclsComnRes1.fnReturnRecordset("select MaximumRate from ResortRoomMaxLimit where companyid=" & GintCompanyID & "" & "and resortid=" & intResortId & " and roomcatid=" & dr.GetValue(0) & "")
                        ' Keys start at 10 and go up by one for each MaximumRate record; for
                        ' example, two limit records of 100 and 150 give items keyed 10 and 11.
                        j = 10
                        If dr2.HasRows = True Then
                            Do
                                strValueList.ValueListItems.Add(j, CStr(dr2("MaximumRate")))
                                ' The same list object is reassigned on each pass, so the cell
                                ' ends up holding every item added.
                                ugTourRoomRate.Rows(i).Cells(2).ValueList = strValueList
                                If dr2.Read = True Then
                                    j = j + 1
                                Else
                                    Exit Do
                                End If
                            Loop
                        Else
                            ' Categories without any maximum-rate record get the shared
                            ' strValueListNull list instead.
                            ugTourRoomRate.Rows(i).Cells(2).ValueList = strValueListNull
                        End If

                        ugTourRoomRateChild.DisplayLayout.Bands(0).AddNew()
                        ugTourRoomRateChild.Rows(i).Cells(1).Value = dr.GetValue(1)
                        ugTourRoomRateChild.Rows(i).Cells(0).Value = dr.GetValue(0)
                        If dr.Read = True Then
                            i = i + 1
                        Else
                            Exit Do
                        End If
                    Loop
                End If

                i = 0
                ' Transfers fill the adult and child transfer grids in step, one row each per
                ' distinct transfer type on the rate sheet.
                dr = objclsComnRes.fnReturnRecordset("select distinct rt.TransferID,T.TransferDescription from RateSheetTransferDetail rt, transfertype T where T.companyid=rt.companyid and T.TransferTypeID= rt.TransferID and  rt.ratesheetid= " & intRefno & " and  rt.companyid = " & GintCompanyID)
                If dr.HasRows = True Then
                    Do
                        ugTourTransRate.DisplayLayout.Bands(0).AddNew()
                        ugTourTransRate.Rows(i).Cells(1).Value = dr.GetValue(1)
                        ugTourTransRate.Rows(i).Cells(0).Value = dr.GetValue(0)
                        ugTourTransChildRate.DisplayLayout.Bands(0).AddNew()
                        ugTourTransChildRate.Rows(i).Cells(1).Value = dr.GetValue(1)
                        ugTourTransChildRate.Rows(i).Cells(0).Value = dr.GetValue(0)

                        If dr.Read = True Then
                            i = i + 1
                        Else
                            Exit Do
                        End If
                    Loop
                End If
                i = 0
                ' Facilities are joined on Facilities.FsID and fill a single grid.
                dr = objclsComnRes.fnReturnRecordset("select distinct rf.FacilityID,F.FsDescription from ratesheetfacilitydetail rf, Facilities F where f.companyid=rf.companyid and f.FsID= rf.FacilityID and  rf.ratesheetid= " & intRefno & " and  rf.companyid = " & GintCompanyID)
                If dr.HasRows = True Then
                    Do
                        ugTourFacilityRate.DisplayLayout.Bands(0).AddNew()
                        ugTourFacilityRate.Rows(i).Cells(1).Value = dr.GetValue(1)
                        ugTourFacilityRate.Rows(i).Cells(0).Value = dr.GetValue(0)

                        If dr.Read = True Then
                            i = i + 1
                        Else
                            Exit Do
                        End If
                    Loop
                End If
                i = 0
                ' Supplements fill a single grid, one row per distinct supplement on the rate
                ' sheet.
                dr = objclsComnRes.fnReturnRecordset("select  distinct rs.SupplementID,s.SupplementDetails from RateSheetSuppDetail rs, supplements s where s.companyid=rs.companyid and s.SupplementID= rs.SupplementID and  rs.ratesheetid= " & intRefno & " and  rs.companyid = " & GintCompanyID)
                If dr.HasRows = True Then
                    Do
                        ugTourSuppRate.DisplayLayout.Bands(0).AddNew()
                        ugTourSuppRate.Rows(i).Cells(1).Value = dr.GetValue(1)
                        ugTourSuppRate.Rows(i).Cells(0).Value = dr.GetValue(0)
                        If dr.Read = True Then
                            i = i + 1
                        Else
                            Exit Do
                        End If
                    Loop
                End If
                i = 0
                ' Each distinct meal plan yields two rows, adult then child, both carrying the
                ' same meal plan ID.
                dr = objclsComnRes.fnReturnRecordset("select distinct (a.MealPlanID), b.MealDescription from ratesheetaccodetail a , MealPlans b where RatesheetID = " & intRefno & " and a.CompanyID = " & GintCompanyID & " and a.MealPlanID = b.mealID and a.CompanyID = b.CompanyID")
                If dr.HasRows = True Then
                    Do
                        ugMealPlanMarkup.DisplayLayout.Bands(0).AddNew()
                        ugMealPlanMarkup.Rows(i).Cells(1).Value = dr.GetValue(1)
                        ugMealPlanMarkup.Rows(i).Cells(0).Value = dr.GetValue(0)
                        ' i advances twice per plan, so plans BB and HB occupy rows 0 BB, 1
                        ' BB-CHILD, 2 HB and 3 HB-CHILD.
                        i = i + 1
                        ugMealPlanMarkup.DisplayLayout.Bands(0).AddNew()
                        ugMealPlanMarkup.Rows(i).Cells(1).Value = dr.GetValue(1) + "-CHILD"
                        ugMealPlanMarkup.Rows(i).Cells(0).Value = dr.GetValue(0)

                        If dr.Read = True Then
                            i = i + 1
                        Else
                            Exit Do
                        End If
                    Loop
                End If
            Catch ex As Exception
                ' On any failure the error is logged and shown, and rows already added stay in the
                ' grids.
                objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
                objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            End Try
        End If
    End Sub
#End Region

#Region "Button Events"
    ''' <summary>
    ''' Saves the markup for the checked tour operators, choosing the insert routine from Strmode
    ''' and the rate sheet options, then clears the grids and closes the form.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try
            objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceid, CommonModule.ClsCommonDB.Activity.Save, Me, "None", "None")
            ' blnFormClosing stays False while saving and becomes True only just before Close, so
            ' any early exit or exception leaves it False with the form still open.
            blnFormClosing = False
            blnKeyPress = False
            ' At least one tour operator must be checked; otherwise a message is shown and nothing
            ' is saved.
            If lvwTourOp.CheckedItems.Count = 0 Then
                FiesMessageBox.FiesMsgBox.Show("Select Touroperator", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Cy_Ok, FiesMessageBox.FiesMsgBox.CYIcon.CyEX)
                lvwTourOp.Focus()
                Exit Sub
            Else
                lvwTourOp.Focus()
                ' Duplicate mode copies tour operators without running validateRates.
                If Strmode = "duplicate" Then
                    duplicateTourOperators()
                Else
                    ' A True result from validateRates means the rates failed validation, so the
                    ' handler returns before anything is inserted.
                    If validateRates() Then Exit Sub
                    If blnRateSheetType Then
                        ' optSame and optSeperate are tested separately rather than as an If/Else
                        ' pair, so whichever option is checked selects the insert routine.
                        If objfrmRates.optSame.Checked Then
                            insertTourOperators()
                        End If
                        If objfrmRates.optSeperate.Checked Then
                            insertMarkupForEachPeriod()
                        End If
                        ' Refreshes the rates form's lvwTOperator list with tour operators holding
                        ' a rate sheet for the active row's reference (cell 0) and period (cell 5)
                        ' at the current intSprate; toid 0 is excluded and names are sorted.
                        objclsComnRes.fnInsertListView(objfrmRates.lvwTOperator, "select  Toname,toid from touroperator where toid  in (select toid from ratesheetheader rh left outer join ratesheetdetail rd on rh.CompanyId= rd.CompanyID and rh.RateSheetId= rd.RateSheetID   where RefNo= " & objfrmRates.ugTourOprator.ActiveRow.Cells(0).Value & "  and sprate=" & intSprate & " and rh.companyid = " & GintCompanyID & "and RateCodePeriodID= " & objfrmRates.ugTourOprator.ActiveRow.Cells(5).Value & " ) and toid >  0 and companyid = " & GintCompanyID & " order by toname", 2)
                    Else
                        ' When blnRateSheetType is false, markup is saved without separate meal
                        ' plan handling.
                        InsertMarkUpWithoutSepMealPlan()
                    End If
                End If
            End If
            ' These steps run only after a successful save or duplicate, leaving the mode set to
            ' "Tour Operator" and the grids empty for the next use of the form.
            strSelectedMode = "Tour Operator"
            clearGrids()
            blnFormClosing = True
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Me.Close()
        Catch ex As Exception
            ' Errors are logged and displayed, and the form remains open with its grids intact.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub
#End Region
End Class
