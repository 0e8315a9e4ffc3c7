' Fills the transfer-rate and supplement-rate grids of the rate form for one rate sheet (MasterID)
' in the current company. Both methods walk the sheet's periods by RateCodePeriodID and read each
' period's dates from RateSheetDetail. For each matching detail row they add one grid row, with a
' dropdown value list that turns the stored ID into a description. They share form-level state:
' intrCount as the index of the last grid row added, blnVeryFirst to build the columns once per
' call, the readers dr, dr2 and dr3, and strSelectedMode, which picks the period range and whether
' the type column can be edited. Each grid is expected to have no rows when its method starts,
' since new rows are addressed through that running index.
Imports System.Data.SqlClient
Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the columns of ugTransferDetails and adds one row per RateSheetTransferDetail record
    ''' for every period of the sheet. Any error is logged and shown, and the rows added before it
    ''' stay in the grid.
    ''' </summary>
    Private Sub fillUgTransferRate()
        Try
            ' intrCount holds the index of the row most recently added. Starting at -1 makes the
            ' first AddNew land on row 0, which holds only while the grid starts with no rows.
            intrCount = -1

            ' Columns are added once per call, when the first period row is found, not when the
            ' method starts.
            blnVeryFirst = True
            intIdCount = objclsComnRes.fnReturnField("select count(RateCodePeriodID) from RateSheetDetail where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
            Dim intStartNo As Integer
            Dim intEndNo As Integer
            ' Tour Operator mode loops from the lowest to the highest period ID actually stored,
            ' so IDs 7 to 9 give i = 7, 8, 9. Other modes loop from 1 to the number of periods, so
            ' three periods give i = 1, 2, 3, and a count of 0 skips the loop.
            If strSelectedMode = "Tour Operator" Then
                intStartNo = objclsComnRes.fnReturnField("select min(RateCodePeriodID) from RateSheetDetail where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                intEndNo = objclsComnRes.fnReturnField("select max(RateCodePeriodID) from RateSheetDetail where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
            Else
                intStartNo = 1
                intEndNo = intIdCount
            End If
            ' An ID inside the range with no RateSheetDetail row returns an empty reader, and
            ' HasRows skips it.
            For i = intStartNo To intEndNo
                dr = objclsComnRes1.fnReturnRecordset("select * from RateSheetDetail where RateCodePeriodid=" & i & " and ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                If dr.HasRows Then
                    ' The loop uses the current row before calling Read and leaves when Read
                    ' returns False, so it relies on fnReturnRecordset returning a reader already
                    ' on its first row. Every reader loop in this file follows this pattern.
                    While (1)
                        strStartDate = dr.Item("StartDate")
                        strEndDate = dr.Item("EndDate")
                        ' This is the display text for the period column, with both dates in
                        ' dd/MMM/yyyy joined by " to ". The raw dates go to the hidden columns 5
                        ' and 6.
                        strPeriod = Format(dr.Item("StartDate"), "dd/MMM/yyyy") & " to " & Format(dr.Item("EndDate"), "dd/MMM/yyyy")
                        If blnVeryFirst = True Then
                            blnVeryFirst = False
                            ' Column positions matter, because every cell below is set by index: 0
                            ' is the hidden id, 1 the read-only period, 2 the transfer type, 3 and
                            ' 4 the adult and child rates, 5 and 6 the hidden dates, and 7 the
                            ' infant rate.
                            ugTransferDetails.DisplayLayout.Bands(0).Columns.Add(0, "TransId")
                            ugTransferDetails.DisplayLayout.Bands(0).Columns.Add(1, "Period")
                            ugTransferDetails.DisplayLayout.Bands(0).Columns.Add(2, "Transfer Type")
                            ugTransferDetails.DisplayLayout.Bands(0).Columns.Add(3, "Adult Rate")
                            ugTransferDetails.DisplayLayout.Bands(0).Columns.Add(4, "Child Rate")
                            ugTransferDetails.DisplayLayout.Bands(0).Columns.Add(5, "Start Date")
                            ugTransferDetails.DisplayLayout.Bands(0).Columns.Add(6, "End Date")
                            ugTransferDetails.DisplayLayout.Bands(0).Columns.Add(7, "Infant Rate")
                            ugTransferDetails.DisplayLayout.Bands(0).Columns(0).Hidden = True
                            ugTransferDetails.DisplayLayout.Bands(0).Columns(5).Hidden = True
                            ugTransferDetails.DisplayLayout.Bands(0).Columns(6).Hidden = True
                            ugTransferDetails.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
                            ugTransferDetails.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                            ugTransferDetails.DisplayLayout.Bands(0).Columns(1).MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Never
                            ugTransferDetails.DisplayLayout.Bands(0).Columns(1).Width = 150
                            ugTransferDetails.DisplayLayout.Bands(0).Columns(2).Width = 150
                            ugTransferDetails.DisplayLayout.Bands(0).Columns(3).Width = 75
                            ugTransferDetails.DisplayLayout.Bands(0).Columns(4).Width = 75
                        End If
                        ' Transfer records are matched on RatesheetPeriodid = i, the same number
                        ' used as RateCodePeriodID for the period. Each nesting level takes its
                        ' reader from a different helper object, so the outer reader is still
                        ' being walked while this inner query runs.
                        dr2 = objclsComnRes2.fnReturnRecordset("select * from RateSheetTransferDetail where RatesheetPeriodid=" & i & " and ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                        If dr2.HasRows Then
                            While (1)
                                intrCount = intrCount + 1
                                ' AddNew appends the row that intrCount now points at, so the cell
                                ' assignments below all go to this new row.
                                ugTransferDetails.DisplayLayout.Bands(0).AddNew()
                                ugTransferDetails.DisplayLayout.Bands(0).Columns(2).Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
                                ' For every added row, the shared value list is cleared and
                                ' refilled from the transfer types linked to resort resId. The
                                ' whole column uses that one list.
                                strCategoryVL.ValueListItems.Clear()
                                dr3 = objclsComnRes3.fnReturnRecordset("select tr.transferdescription,tr.transfertypeid from TransferType tr inner join resorttransferTypes rt  on rt.transfertypeid=tr.transfertypeid and rt.companyid=tr.companyid where rt.resortid=" & resId & " and rt.companyid=" & GintCompanyID & "")
                                If dr3.HasRows Then
                                    While (1)
                                        strCategoryVL.ValueListItems.Add(dr3.Item("TransferTypeID"), dr3.Item("TransferDescription"))
                                        If dr3.Read = True Then
                                        Else
                                            Exit While
                                        End If
                                    End While
                                End If
                                ugTransferDetails.DisplayLayout.Bands(0).Columns(2).ValueList = strCategoryVL
                                ' Column 2 stores the TransferID, and the value list displays its
                                ' description. Column 0 keeps the same ID hidden.
                                ugTransferDetails.Rows(intrCount).Cells(2).Value = dr2.Item("TransferID")
                                ugTransferDetails.Rows(intrCount).Cells(0).Value = dr2.Item("TransferID")
                                ugTransferDetails.Rows(intrCount).Cells(1).Value = strPeriod
                                ugTransferDetails.Rows(intrCount).Cells(3).Value = dr2.Item("Rate")
                                ugTransferDetails.Rows(intrCount).Cells(4).Value = dr2.Item("ChildRate")
                                ugTransferDetails.Rows(intrCount).Cells(5).Value = strStartDate
                                ugTransferDetails.Rows(intrCount).Cells(6).Value = strEndDate

                                ' A null infant rate is shown as 0.00 instead of an empty cell.
                                If IsDBNull(dr2.Item("InfantRate")) = True Then
                                    ugTransferDetails.Rows(intrCount).Cells(7).Value = 0.00
                                Else
                                    ugTransferDetails.Rows(intrCount).Cells(7).Value = dr2.Item("InfantRate")
                                End If
                                If dr2.Read = True Then
                                Else
                                    Exit While
                                End If
                            End While
                        End If
                        ' Once all transfers of this period are added, the loop moves to any
                        ' further RateSheetDetail row with the same period ID.
                        If dr.Read = True Then
                        Else
                            Exit While
                        End If
                    End While
                End If
            Next

            ' Only the exact string "resort" makes the transfer type editable. "Tour Operator" and
            ' any other mode leave it read-only.
            If ugTransferDetails.Rows.Count > 0 Then
                If strSelectedMode = "resort" Then
                    ugTransferDetails.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                Else
                    ugTransferDetails.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                End If
            End If
            ' The masks accept up to six integer digits and two decimals for the adult, child and
            ' infant rates, for example 125.50.
            ugTransferDetails.DisplayLayout.Bands(0).Columns(3).MaskInput = "999999.99"
            ugTransferDetails.DisplayLayout.Bands(0).Columns(4).MaskInput = "999999.99"
            ugTransferDetails.DisplayLayout.Bands(0).Columns(7).MaskInput = "999999.99"
        Catch ex As Exception
            ' The exception is logged with the company, user and interface IDs, and then shown to
            ' the user.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try

    End Sub
    ''' <summary>
    ''' Walks the same periods for ugSuppleDetails using RateSheetSuppDetail, with a single rate
    ''' column. A period with no supplements can also receive an empty row.
    ''' </summary>
    Private Sub fillUgSupplementRate()
        Try
            intrCount = -1
            blnVeryFirst = True
            intIdCount = objclsComnRes.fnReturnField("select count(RateCodePeriodID) from RateSheetDetail where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
            Dim intStartNo As Integer
            Dim intEndNo As Integer
            If strSelectedMode = "Tour Operator" Then
                intStartNo = objclsComnRes.fnReturnField("select min(RateCodePeriodID) from RateSheetDetail where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                intEndNo = objclsComnRes.fnReturnField("select max(RateCodePeriodID) from RateSheetDetail where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
            Else
                intStartNo = 1
                intEndNo = intIdCount
            End If
            ' The range rule is the same as for transfers: min to max in Tour Operator mode,
            ' otherwise 1 to the period count.
            For i = intStartNo To intEndNo
                dr = objclsComnRes.fnReturnRecordset("select * from RateSheetDetail where RateCodePeriodid=" & i & " and ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                If dr.HasRows Then
                    While (1)
                        strStartDate = dr.Item("StartDate")
                        strEndDate = dr.Item("EndDate")
                        strPeriod = Format(dr.Item("StartDate"), "dd/MMM/yyyy") & " to " & Format(dr.Item("EndDate"), "dd/MMM/yyyy")
                        ' The grid has six columns: 0 is the hidden supplement id, 1 the read-only
                        ' period, 2 the supplement dropdown, 3 the rate, and 4 and 5 the hidden
                        ' dates.
                        If blnVeryFirst = True Then
                            blnVeryFirst = False
                            ugSuppleDetails.DisplayLayout.Bands(0).Columns.Add(0, "SuppId")
                            ugSuppleDetails.DisplayLayout.Bands(0).Columns.Add(1, "Period")
                            ugSuppleDetails.DisplayLayout.Bands(0).Columns.Add(2, "Supplements")
                            ugSuppleDetails.DisplayLayout.Bands(0).Columns.Add(3, "Rate")
                            ugSuppleDetails.DisplayLayout.Bands(0).Columns.Add(4, "Start Date")
                            ugSuppleDetails.DisplayLayout.Bands(0).Columns.Add(5, "End Date")
                            ugSuppleDetails.DisplayLayout.Bands(0).Columns(0).Hidden = True
                            ugSuppleDetails.DisplayLayout.Bands(0).Columns(4).Hidden = True
                            ugSuppleDetails.DisplayLayout.Bands(0).Columns(5).Hidden = True
                            ugSuppleDetails.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
                            ugSuppleDetails.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                            ugSuppleDetails.DisplayLayout.Bands(0).Columns(1).MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Never
                            ugSuppleDetails.DisplayLayout.Bands(0).Columns(1).Width = 150
                            ugSuppleDetails.DisplayLayout.Bands(0).Columns(2).Width = 150
                            ugSuppleDetails.DisplayLayout.Bands(0).Columns(3).Width = 75
                            ugSuppleDetails.DisplayLayout.Bands(0).Columns(4).Width = 75
                            ugSuppleDetails.DisplayLayout.Bands(0).Columns(5).Width = 75
                        End If

                        dr2 = objclsComnRes1.fnReturnRecordset("select * from RateSheetSuppDetail where RateSheetPeriodid=" & i & " and ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                        ' intChild decides whether the empty-period check runs. Outside Tour
                        ' Operator mode it stays 0. In Tour Operator mode it becomes 1 when the
                        ' period has no supplement rows, so there the check only runs for periods
                        ' that do have rows.
                        intChild = 0

                        If strSelectedMode = "Tour Operator" Then
                            If dr2.HasRows Then
                                intChild = 0
                            Else
                                intChild = 1
                            End If
                        End If
                        If intChild = 0 Then
                            intDrCount = objclsComnRes1.fnReturnDataReaderCount(dr2)

                            ' When the period has no supplement rows and intChkedFlag is not 1,
                            ' one row is added with only the period and dates filled. Its id,
                            ' supplement and rate cells are left empty, and it still gets the
                            ' dropdown list.
                            If intDrCount = 0 Then
                                If intChkedFlag <> 1 Then
                                    intrCount = intrCount + 1
                                    ugSuppleDetails.DisplayLayout.Bands(0).AddNew()
                                    ugSuppleDetails.Rows(intrCount).Cells(1).Value = strPeriod
                                    ugSuppleDetails.Rows(intrCount).Cells(4).Value = strStartDate
                                    ugSuppleDetails.Rows(intrCount).Cells(5).Value = strEndDate
                                    ugSuppleDetails.DisplayLayout.Bands(0).Columns(2).Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
                                    strSuuppVL.ValueListItems.Clear()
                                    ' The supplement list holds every supplement of the company,
                                    ' ordered by SupplementCode, with no filter by resort.
                                    dr3 = objclsComnRes2.fnReturnRecordset("select SupplementDetails,SupplementID from Supplements where CompanyId= " & GintCompanyID & " order by SupplementCode")
                                    If dr3.HasRows Then
                                        While (1)
                                            strSuuppVL.ValueListItems.Add(dr3.Item("SupplementID"), dr3.Item("SupplementDetails"))
                                            If dr3.Read = True Then
                                            Else
                                                Exit While
                                            End If
                                        End While
                                    End If
                                    ugSuppleDetails.DisplayLayout.Bands(0).Columns(2).ValueList = strSuuppVL
                                End If
                            End If
                        End If
                        ' The same query runs again, so the loop below reads from a new reader
                        ' rather than the one passed to fnReturnDataReaderCount.
                        dr2 = objclsComnRes1.fnReturnRecordset("select * from RateSheetSuppDetail where RateSheetPeriodid=" & i & " and ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                        If dr2.HasRows Then
                            While (1)
                                intrCount = intrCount + 1
                                ' Each supplement record gets its own row. A period with records
                                ' therefore never also receives the empty row added above, because
                                ' its count was not zero.
                                ugSuppleDetails.DisplayLayout.Bands(0).AddNew()
                                ugSuppleDetails.DisplayLayout.Bands(0).Columns(2).Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
                                strSuuppVL.ValueListItems.Clear()
                                dr3 = objclsComnRes2.fnReturnRecordset("select SupplementDetails,SupplementID from Supplements where CompanyId= " & GintCompanyID & " order by SupplementCode")
                                If dr3.HasRows Then
                                    While (1)
                                        strSuuppVL.ValueListItems.Add(dr3.Item("SupplementID"), dr3.Item("SupplementDetails"))
                                        If dr3.Read = True Then
                                        Else
                                            Exit While
                                        End If
                                    End While
                                End If
                                ugSuppleDetails.DisplayLayout.Bands(0).Columns(2).ValueList = strSuuppVL
                                ugSuppleDetails.Rows(intrCount).Cells(0).Value = dr2.Item("SupplementID")
                                ugSuppleDetails.Rows(intrCount).Cells(1).Value = strPeriod
                                ' Column 2 holds the SupplementID, shown through the value list as
                                ' its details text. Column 0 keeps the same ID hidden.
                                ugSuppleDetails.Rows(intrCount).Cells(2).Value = dr2.Item("SupplementID")
                                ' The rate is rounded to two decimals before display, so 12.3456
                                ' shows as 12.35.
                                ugSuppleDetails.Rows(intrCount).Cells(3).Value = Math.Round(dr2.Item("Rate"), 2)
                                ugSuppleDetails.Rows(intrCount).Cells(4).Value = strStartDate
                                ugSuppleDetails.Rows(intrCount).Cells(5).Value = strEndDate
                                If dr2.Read = True Then
                                Else
                                    Exit While
                                End If
                            End While
                        End If
                        If dr.Read = True Then
                        Else
                            Exit While
                        End If
                    End While
                End If
            Next
            If ugSuppleDetails.Rows.Count > 0 Then
                ' As with transfers, the supplement column can be edited only in "resort" mode,
                ' and this is set only once at least one row exists.
                If strSelectedMode = "resort" Then
                    ugSuppleDetails.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                Else
                    ugSuppleDetails.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                End If
            End If
            ' Only the rate column is masked here, allowing up to six integer digits and two
            ' decimals.
            ugSuppleDetails.DisplayLayout.Bands(0).Columns(3).MaskInput = "999999.99"
        Catch ex As Exception
            ' The same logging and message path as the transfer method. Rows already added to the
            ' supplement grid remain.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

End Class
