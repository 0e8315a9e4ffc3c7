' Checks the rate grids on the form before a save. rateValidations walks the adult room-rate grid,
' the child-rate grid and the transfer grid period by period. duplicateChk queries the database
' for stored rate sheets whose period overlaps each adult-grid row. Both return True to block the
' caller and False to let it go on, and when they block they show a message box and usually select
' the tab that holds the problem. Counters, counts, the current period and intFlag live in
' form-level fields rather than locals, so their values carry from one section into the next.
Imports System.Data.SqlClient
Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

    ''' <summary>
    ''' Returns True as soon as a check blocks, otherwise falls through with the default False. Rows
    ''' are grouped by the period in their last two cells, and l marks the first row of the next
    ''' group. Example: three rows with periods A, A, B. The first pass counts two A rows, so l
    ''' becomes 2. The next pass starts at row 2, reads B, counts one row and sets l to 3, which
    ''' equals the row count and ends the loop. This stepping only lands on group starts when rows
    ''' of one period are next to each other.
    ''' </summary>
    Private Function rateValidations() As Boolean
        Try
            Dim clrSkip As System.Drawing.Color
            Dim strPrevSDate As String
            Dim strPrevEDate As String
            ' Cells painted this back colour are exempt from the completeness check further down.
            clrSkip = System.Drawing.ColorTranslator.FromOle(RGB(239, 176, 173))
            ' The last two columns hold the period start and end dates, so the rate columns lie
            ' before index intcCount - 2.
            intcCount = ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count
            intrCount = ugRoomRateMstr.Rows.Count

            ''=======Adult==============='---
            l = 0
            ' i only bounds the iterations. The group being examined always starts at row l, and m
            ' keeps that start for the inner scans.
            For i = l To intrCount - 1
                m = l
                sDate = ugRoomRateMstr.Rows(l).Cells(intcCount - 2).Value
                eDate = ugRoomRateMstr.Rows(l).Cells(intcCount - 1).Value
                ' Counts every row from m to the end that has the same start and end dates, which
                ' moves l past the current group.
                For j = m To intrCount - 1
                    If sDate = ugRoomRateMstr.Rows(j).Cells(intcCount - 2).Value And eDate = ugRoomRateMstr.Rows(j).Cells(intcCount - 1).Value Then
                        l = l + 1
                    End If
                Next j
                Dim blnRatesComplete As Boolean = True
                For j = m To intrCount - 1
                    If sDate = ugRoomRateMstr.Rows(j).Cells(intcCount - 2).Value And eDate = ugRoomRateMstr.Rows(j).Cells(intcCount - 1).Value Then
                        ' Rate columns run from index 5 up to the column before the two date
                        ' columns. Hidden columns are ignored.
                        For k = 5 To intcCount - 3
                            If ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Item(k).Hidden = False Then
                                If Val(ugRoomRateMstr.Rows(j).Cells(k).Text) = 0 Then
                                    intFlag = 0
                                Else
                                    intFlag = 1
                                    ' The jump leaves the column loop on the first non-zero rate
                                    ' and lands on the check that also leaves the row loop, so
                                    ' intFlag = 1 means the period has at least one rate.
                                    GoTo 1
                                End If
                            End If
                        Next k
                    End If
1:
                    If intFlag = 1 Then
                        Exit For
                    End If
                Next j
                ' The second pass looks for gaps only when the period has some rate.
                ' blnRatesComplete turns False at the first visible zero cell that is not painted
                ' the skip colour.
                If intFlag = 1 Then
                    For j = m To intrCount - 1
                        For k = 5 To intcCount - 3
                            If sDate = ugRoomRateMstr.Rows(j).Cells(intcCount - 2).Value And eDate = ugRoomRateMstr.Rows(j).Cells(intcCount - 1).Value Then

                                If ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Item(k).Hidden = False Then
                                    If Val(ugRoomRateMstr.Rows(j).Cells(k).Text) = 0 And ugRoomRateMstr.Rows(j).Cells(k).Appearance.BackColor <> clrSkip Then
                                        blnRatesComplete = False
                                        Exit For
                                    End If
                                End If
                            End If
                        Next k
                        If blnRatesComplete = False Then
                            Exit For
                        End If
                    Next j
                End If
                ' A period with no rate in any visible column blocks outright, with no option to
                ' continue.
                If intFlag = 0 Then
                    CaldanixMessageBox.CaldanixMsgBox.Show("Enter Rate for atleast one Meal Plan for the period :" & vbCrLf & Format(CDate(sDate), "dd/MMM/yyyy") & " to " & Format(CDate(eDate), "dd/MMM/yyyy"), GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                    ugMstrTab.Tabs(0).Selected = True
                    ugRoomRateMstr.Focus()
                    rateValidations = True
                    Exit Function
                End If
                ' The prompt is skipped only when both dates differ from neither of the last
                ' accepted period's dates. A period that shares either its start or its end with
                ' the previously accepted one still gets prompted. Answering Yes records the
                ' period.
                If Not strPrevSDate = sDate And Not strPrevEDate = eDate Then

                    If blnRatesComplete = False Then
                        If CaldanixMessageBox.CaldanixMsgBox.Show("Adult Rate for some rooms are not entered for the period :" & Format(CDate(sDate), "dd/MMM/yyyy") & " to " & Format(CDate(eDate), "dd/MMM/yyyy") & " .Do you want to continue ?", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Question) = DialogResult.No Then
                            ugMstrTab.Tabs(0).Selected = True
                            ugRoomRateMstr.Focus()
                            rateValidations = True
                            Exit Function
                        Else
                            strPrevSDate = sDate
                            strPrevEDate = eDate
                        End If
                    End If
                End If

                ' Leaves once every row has been assigned to a group.
                If l = intrCount Then
                    Exit For
                End If
            Next i
            ''=======Child==============='---
            intcCount = ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count
            intrCount = ugChildRateMstr.Rows.Count
            l = 0
            ' Reset so the adult result does not decide the first child period.
            intFlag = 0
            For i = l To intrCount - 1
                m = l
                sDate = ugChildRateMstr.Rows(l).Cells(intcCount - 2).Value
                eDate = ugChildRateMstr.Rows(l).Cells(intcCount - 1).Value
                For j = m To intrCount - 1
                    If sDate = ugChildRateMstr.Rows(j).Cells(intcCount - 2).Value And eDate = ugChildRateMstr.Rows(j).Cells(intcCount - 1).Value Then
                        l = l + 1
                    End If
                Next j
                For j = m To intrCount - 1
                    If sDate = ugChildRateMstr.Rows(j).Cells(intcCount - 2).Value And eDate = ugChildRateMstr.Rows(j).Cells(intcCount - 1).Value Then
                        ' Child rate columns start at index 3, and hidden columns are not skipped
                        ' here.
                        For k = 3 To intcCount - 3
                            If Val(ugChildRateMstr.Rows(j).Cells(k).Text) = 0 Then
                                intFlag = 0
                            Else
                                intFlag = 1
                                Exit For
                            End If
                        Next k
                    End If
                    If intFlag = 1 Then
                        Exit For
                    End If
                Next j
                If intFlag = 0 Then

                    ' Yes leaves the whole child loop, so later child periods are not examined. No
                    ' blocks on the child tab.
                    If CaldanixMessageBox.CaldanixMsgBox.Show("Child Rate for some Roomcategory is not entered." & vbCrLf & "Do you want to continue?", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Question) = DialogResult.Yes Then
                        Exit For
                    End If
                    ugMstrTab.Tabs(1).Selected = True
                    rateValidations = True
                    Exit Function
                End If
                If l = intrCount Then
                    Exit For
                End If
            Next i
            ''--------------TRANSFER------------
            Dim blnTransfersDone As Boolean = False
            ' Transfer rows hold their period in cells 5 and 6, the transfer in cell 2, the adult
            ' rate in cell 3 and the child rate in cell 4.
            intrCount = ugTransferDetails.Rows.Count
            l = 0
            For i = l To intrCount - 1
                m = l
                sDate = ugTransferDetails.Rows(l).Cells(5).Value
                eDate = ugTransferDetails.Rows(l).Cells(6).Value
                For j = m To intrCount - 1
                    If sDate = ugTransferDetails.Rows(j).Cells(5).Value And eDate = ugTransferDetails.Rows(j).Cells(6).Value Then
                        l = l + 1
                    End If
                Next j
                ' This loop does not filter by period, so the first pass already walks every
                ' transfer row from m to the end. blnTransfersDone then ends the outer loop.
                For j = m To intrCount - 1
                    ' A row with no transfer in cell 2 blocks with a message on the transfer tab.
                    If ugTransferDetails.Rows(j).Cells(2).Value = Nothing Then
                        CaldanixMessageBox.CaldanixMsgBox.Show("Enter Transfer Details", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                        ugMstrTab.Tabs(3).Selected = True
                        rateValidations = True
                        Exit Function
                    End If
                    If IsDBNull(Val(ugTransferDetails.Rows(j).Cells(3).Text)) Then
                        CaldanixMessageBox.CaldanixMsgBox.Show("Enter Transfer Details rate", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                        ugMstrTab.Tabs(3).Selected = True
                        rateValidations = True
                        Exit Function
                    ElseIf Not IsNumeric(Val(ugTransferDetails.Rows(j).Cells(3).Text)) Then
                        CaldanixMessageBox.CaldanixMsgBox.Show("Enter Transfer Details rate", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                        ugMstrTab.Tabs(3).Selected = True
                        rateValidations = True
                        Exit Function
                    End If
                    If Not IsDBNull(Val(ugTransferDetails.Rows(j).Cells(3).Text)) Then
                        ' The rate counts as missing when either the displayed text or the stored
                        ' value evaluates to 0. The user may continue past it or block.
                        If Val(ugTransferDetails.Rows(j).Cells(3).Text) = 0 Or Val(ugTransferDetails.Rows(j).Cells(3).Value) = 0 Then
                            If CaldanixMessageBox.CaldanixMsgBox.Show("Adult rate for some transfer(s) is not entered" & vbCrLf & "Do you want to continue?", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Question) = DialogResult.No Then
                                ugMstrTab.Tabs(3).Selected = True
                                rateValidations = True
                                Exit Function
                            End If
                        Else
                            ' A non-zero adult rate marks the transfers as handled, and that ends
                            ' the outer loop after this pass.
                            blnTransfersDone = True
                        End If
                    Else
                        If CaldanixMessageBox.CaldanixMsgBox.Show("Adult rate for some transfer(s) is not entered" & vbCrLf & "Do you want to continue?", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Question) = DialogResult.No Then
                            ugMstrTab.Tabs(3).Selected = True
                            rateValidations = True
                            Exit Function
                        Else
                            blnTransfersDone = True
                        End If
                    End If
                    ' The child rate gets the same zero test as the adult rate. Answering Yes
                    ' marks the transfers as handled, and No blocks on the transfer tab.
                    If Not IsDBNull(Val(ugTransferDetails.Rows(j).Cells(4).Text)) Then
                        If Val(ugTransferDetails.Rows(j).Cells(4).Text) = 0 Or Val(ugTransferDetails.Rows(j).Cells(4).Value) = 0 Then
                            If CaldanixMessageBox.CaldanixMsgBox.Show("Child rate for some transfer(s) is not entered" & vbCrLf & "Do you want to continue?", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Question) = DialogResult.Yes Then
                                blnTransfersDone = True
                            Else
                                ugMstrTab.Tabs(3).Selected = True
                                rateValidations = True
                                Exit Function
                            End If
                        End If
                    Else
                        If CaldanixMessageBox.CaldanixMsgBox.Show("Child rate for some transfer(s) is not entered" & vbCrLf & "Do you want to continue?", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Question) = DialogResult.Yes Then
                            blnTransfersDone = True
                        Else
                            ugMstrTab.Tabs(3).Selected = True
                            rateValidations = True
                            Exit Function
                        End If
                    End If
                Next j
                ' The loop ends when all rows are grouped, or when a non-zero adult rate or a Yes
                ' answer has set blnTransfersDone.
                If l = intrCount Then
                    Exit For
                ElseIf blnTransfersDone = True Then
                    Exit For
                End If
            Next i
        Catch ex As Exception
            ' Errors are logged and shown, and the function then returns False, because True is
            ' only ever set right before Exit Function.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Function

    ''' <summary>
    ''' Returns True when a row's period overlaps a stored rate sheet that counts as a conflict for
    ''' the current action. Otherwise it returns False, including after a logged exception.
    ''' </summary>
    Private Function duplicateChk() As Boolean
        Try
            intrCount = ugRoomRateMstr.Rows.Count
            intcCount = ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count
            marketId = cbomarket.SelectedValue
            resId = cboResort.SelectedValue
            For i = 0 To intrCount - 1
                sDate = ugRoomRateMstr.Rows(i).Cells(intcCount - 2).Value
                eDate = ugRoomRateMstr.Rows(i).Cells(intcCount - 1).Value
                ' Only resort mode runs the query. In other modes every row passes.
                If strSelectedMode = "resort" Then
                    intRoomCategoryID = Val(ugRoomRateMstr.Rows(i).Cells(0).Value)
                    ' The query matches headers with the same sprate flag, market, resort and
                    ' company and a null toid. A match needs any of four period cases: the row
                    ' inside the stored period, the row start inside it, the row end inside it, or
                    ' the row enclosing it. Example: a row from day 10 to day 20 against a stored
                    ' sheet from day 15 to day 25 fails the first two tests and matches the third.
                    ' Dates are formatted yyyy/MM/dd for the comparison.
                    sql = "select  rd.ratesheetid,rd.RateCodePeriodID,rad.roomcategoryid" & _
                          " from ratesheetdetail rd inner join ratesheetaccodetail rad on rad.ratesheetid=rd.ratesheetid and rad.companyid=rd.companyid" & _
                    " inner join ratesheetheader rh on rd.companyid = rh.companyid And rd.ratesheetid = rh.ratesheetid And rh.sprate =" & intSpRate & " And toid Is Null " & _
                    " and MarketId = " & marketId & " and ResortID =" & resId & " and ( " & _
                    " ('" & Format(CDate(sDate), "yyyy/MM/dd") & "'  >= StartDate  and '" & _
                    Format(CDate(eDate), "yyyy/MM/dd") & "' <= EndDate )  OR ('" & Format(CDate(sDate), "yyyy/MM/dd") & "' >= StartDate  and '" & Format(CDate(sDate), "yyyy/MM/dd") & "' <= EndDate )  OR (" & _
                    "'" & Format(CDate(eDate), "yyyy/MM/dd") & "' >= StartDate  and '" & Format(CDate(eDate), "yyyy/MM/dd") & "' <= EndDate ) OR ( '" & Format(CDate(sDate), "yyyy/MM/dd") & "' <startdate and  '" & Format(CDate(eDate), "yyyy/MM/dd") & "'>enddate)) " & _
                    " and rh.companyid = " & GintCompanyID
                    dr = objclsComnRes.fnReturnRecordset(sql)
                    If dr.HasRows = True Then
                        ' Only the first returned record is inspected. For "duplicate" any overlap
                        ' blocks. For "new" an overlap blocks only when that record's room
                        ' category (column 2) equals this row's category from cell 0.
                        If strClick = "duplicate" Or (strClick = "new" And dr.GetValue(2) = intRoomCategoryID) Then
                            CaldanixMessageBox.CaldanixMsgBox.Show("Period " & sDate & "-" & eDate & vbCrLf & "overlapping with other rates ", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                            duplicateChk = True
                            Exit Function
                        ElseIf strClick = "edit" And strSelectedMode <> "Tour Operator" Then
                            ' When editing, a record from the sheet being edited (MasterID equal
                            ' to column 0) is ignored. Any other record blocks when its room
                            ' category equals intRoomCatId.
                            If MasterID = dr.GetValue(0) Then
                            ElseIf dr.GetValue(2) = intRoomCatId Then
                                CaldanixMessageBox.CaldanixMsgBox.Show("Period " & sDate & "-" & eDate & vbCrLf & "overlapping with other rates ", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                                duplicateChk = True
                                Exit Function
                            End If
                        End If
                    End If
                End If
            Next i
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Function
End Class
