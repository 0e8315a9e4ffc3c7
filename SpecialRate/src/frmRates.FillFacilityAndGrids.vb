' Fills the rate form's two grids and handles keyboard navigation and resort selection.
' fillUgFacilityRate walks the current rate sheet's periods (MasterID) and puts one row per
' facility rate into ugFacilityDetails, plus an empty row for a period that has none when the mode
' allows it. fillGrids loads the running, verified rate sheets for the selected resort (resId)
' into ugTourOprator. cboResort_SelectionChangeCommitted sets resId, pre-fills the rate code and
' loads the market combo. The methods share form-level state: strSelectedMode, Strmode, resId, the
' row counter intrCount and several flags.
#Region " Imports "
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.Collections.Generic

#End Region

Partial Class frmRates
    Inherits System.Windows.Forms.Form
    'this case is used to find the very first item in tour operator grid
    'this case is used to find the first item in Resort combo

#Region " Windows Form Designer generated code "

    Private Sub fillUgFacilityRate()
        Try
            ' Row index of the last row added; starting at -1 makes the first AddNew land at
            ' Rows(0). This requires the grid to be empty on entry, or Rows(intrCount) would point
            ' at older rows.
            intrCount = -1

            ' Makes the column setup below run once per call, on the first detail record found.
            blnVeryFirst = True

            ' In resort mode this count is also the last period ID, so 3 detail rows means periods
            ' 1, 2 and 3 are queried.
            intIdCount = objclsComnRes.fnReturnField("select count(RateCodePeriodID) from RateSheetDetail where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")

            Dim intStPeriod As Integer
            Dim intEndPeriod As Integer

            ' Tour Operator mode loops from the lowest to the highest period ID instead, e.g. 7 to
            ' 9. IDs in a gap simply return no rows and are skipped.
            If strSelectedMode = "Tour Operator" Then
                intStPeriod = objclsComnRes.fnReturnField("select min(RateCodePeriodID) from RateSheetDetail where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                intEndPeriod = objclsComnRes.fnReturnField("select max(RateCodePeriodID) from RateSheetDetail where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                i = intStPeriod
            Else
                'for resort
                i = 1
                intEndPeriod = intIdCount
            End If

            ' The loop variable i is a form-level field. Its start value was set in the branch
            ' above.
            For i = i To intEndPeriod

                'fetch master data
                dr = objclsComnRes.fnReturnRecordset("select * from RateSheetDetail where RateCodePeriodid=" & i & " and ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                ' Fields are read before the first Read call, so this Do/Loop While pattern
                ' expects the reader to come back already positioned on its first row. The same
                ' holds for dr2 and dr3 below.
                If dr.HasRows() = True Then
                    Do

                        strStartDate = dr("StartDate")
                        strEndDate = dr("EndDate")
                        ' Shows the period as day, three-letter month and four-digit year for each
                        ' end, joined by " to ".
                        strPeriod = Format(dr("StartDate"), "dd/MMM/yyyy") + " to " + Format(dr("EndDate"), "dd/MMM/yyyy")

                        ' Columns are created lazily, so the grid gets none if no period has
                        ' detail rows. Their keys "0" to "5" match their positions, so Cells(n)
                        ' and Columns(n) below address the same columns.
                        If blnVeryFirst = True Then
                            blnVeryFirst = False
                            'add columns to first Detail Band
                            ugFacilityDetails.DisplayLayout.Bands(0).Columns.Add("0", "SuppId")
                            ugFacilityDetails.DisplayLayout.Bands(0).Columns.Add("1", "Period")
                            ugFacilityDetails.DisplayLayout.Bands(0).Columns.Add("2", "Facility")
                            ugFacilityDetails.DisplayLayout.Bands(0).Columns.Add("3", "Rate")
                            ugFacilityDetails.DisplayLayout.Bands(0).Columns.Add("4", "Start Date")
                            ugFacilityDetails.DisplayLayout.Bands(0).Columns.Add("5", "End Date")

                            ' Only Period, Facility and Rate stay visible. Column 0 keeps the raw
                            ' facility ID, and columns 4 and 5 carry the unformatted dates for
                            ' each row.
                            ugFacilityDetails.DisplayLayout.Bands(0).Columns(0).Hidden = True
                            ugFacilityDetails.DisplayLayout.Bands(0).Columns(4).Hidden = True
                            ugFacilityDetails.DisplayLayout.Bands(0).Columns(5).Hidden = True

                            ugFacilityDetails.DisplayLayout.BorderStyle = UIElementBorderStyle.None
                            ugFacilityDetails.DisplayLayout.Bands(0).Columns(1).CellActivation = Activation.NoEdit
                            ugFacilityDetails.DisplayLayout.Bands(0).Columns(1).MergedCellStyle = MergedCellStyle.Never
                            ugFacilityDetails.DisplayLayout.Bands(0).Columns(1).Width = 150
                            ugFacilityDetails.DisplayLayout.Bands(0).Columns(2).Width = 150
                            ugFacilityDetails.DisplayLayout.Bands(0).Columns(3).Width = 75
                            ugFacilityDetails.DisplayLayout.Bands(0).Columns(4).Width = 75
                            ugFacilityDetails.DisplayLayout.Bands(0).Columns(5).Width = 75

                        End If

                        'fetch table details

                        dr2 = objclsComnRes1.fnReturnRecordset("select * from RateSheetFacilityDetail where RateCodePeriodid=" & i & " and ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                        ' Decides whether an empty row may be added for this period. In Tour
                        ' Operator mode, a period with no facility rows sets intChild to 1, so it
                        ' gets no empty row. In resort mode intChild stays 0 and the count below
                        ' decides.
                        intChild = 0

                        If strSelectedMode = "Tour Operator" Then
                            If dr2.HasRows = True Then
                                intChild = 0
                            Else
                                intChild = 1
                            End If
                        End If
                        If intChild = 0 Then
                            ' The same query is run again before binding, so the rows below come
                            ' from a fresh reader whatever counting did to this one.
                            intDrCount = objclsComnRes1.fnReturnDataReaderCount(dr2)
                            If intDrCount = 0 Then
                                ' An empty row is added only when the period has no facility rows
                                ' and intChkedFlag is not 1.
                                If intChkedFlag <> 1 Then
                                    intrCount = intrCount + 1
                                    ' The empty row gets the period and its dates but no facility
                                    ' or rate, leaving those for the user to enter.
                                    ugFacilityDetails.DisplayLayout.Bands(0).AddNew()
                                    ugFacilityDetails.Rows(intrCount).Cells(1).Value = strPeriod
                                    ugFacilityDetails.Rows(intrCount).Cells(4).Value = strStartDate
                                    ugFacilityDetails.Rows(intrCount).Cells(5).Value = strEndDate

                                    'bind value list of facility
                                    ugFacilityDetails.DisplayLayout.Bands(0).Columns(2).Style = ColumnStyle.DropDownValidate
                                    ' The list is cleared before refilling so items do not pile up
                                    ' on each row. FsID is the stored value and FsDescription the
                                    ' text shown, so the Facility cell holds an ID and displays a
                                    ' name.
                                    strFacilityVL.ValueListItems.Clear()
                                    dr3 = objclsComnRes2.fnReturnRecordset("select FsDescription,FsID from Facilities where CompanyId= " & GintCompanyID & " order by FsDescription")
                                    If dr3.HasRows = True Then
                                        Do
                                            strFacilityVL.ValueListItems.Add(dr3("FsID"), dr3("FsDescription"))
                                        Loop While dr3.Read
                                    End If
                                    ugFacilityDetails.DisplayLayout.Bands(0).Columns(2).ValueList = strFacilityVL
                                End If
                            End If
                        End If

                        'fetch data from RateSheetFacilityDetail table and bind it to ugFacilityDetails grid
                        dr2 = objclsComnRes1.fnReturnRecordset("select * from RateSheetFacilityDetail where RateCodePeriodid=" & i & " and ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")

                        ' Each facility rate becomes one appended row, and Rows(intrCount) then
                        ' addresses the row just added.
                        If dr2.HasRows = True Then
                            Do
                                intrCount = intrCount + 1

                                ugFacilityDetails.DisplayLayout.Bands(0).AddNew()
                                'bind value list of facility
                                ugFacilityDetails.DisplayLayout.Bands(0).Columns(2).Style = ColumnStyle.DropDownValidate
                                strFacilityVL.ValueListItems.Clear()
                                dr3 = objclsComnRes2.fnReturnRecordset("select FsDescription,FsID from Facilities where CompanyId= " & GintCompanyID & " order by FsDescription")
                                If dr3.HasRows = True Then
                                    Do
                                        strFacilityVL.ValueListItems.Add(dr3("FsID"), dr3("FsDescription"))
                                    Loop While dr3.Read
                                End If
                                ugFacilityDetails.DisplayLayout.Bands(0).Columns(2).ValueList = strFacilityVL


                                ' FacilityID goes into two columns: hidden column 0 keeps the raw
                                ' ID, while column 2 shows it through the facility value list.
                                ugFacilityDetails.Rows(intrCount).Cells(0).Value = dr2("FacilityID")

                                ugFacilityDetails.Rows(intrCount).Cells(1).Value = strPeriod

                                ugFacilityDetails.Rows(intrCount).Cells(2).Value = dr2("FacilityID")

                                ugFacilityDetails.Rows(intrCount).Cells(3).Value = dr2("Rate")

                                ugFacilityDetails.Rows(intrCount).Cells(4).Value = strStartDate
                                ugFacilityDetails.Rows(intrCount).Cells(5).Value = strEndDate

                            Loop While dr2.Read
                        End If


                    Loop While dr.Read
                End If
            Next i

            ' The Facility column is editable only when the mode string is exactly "resort".
            ' Otherwise existing facility choices are read-only.
            If ugFacilityDetails.Rows.Count > 0 Then
                If strSelectedMode = "resort" Then
                    ugFacilityDetails.DisplayLayout.Bands(0).Columns(2).CellActivation = Activation.AllowEdit
                Else
                    ugFacilityDetails.DisplayLayout.Bands(0).Columns(2).CellActivation = Activation.NoEdit
                End If

            End If
            ' The mask allows up to six whole digits and two decimals.
            ugFacilityDetails.DisplayLayout.Bands(0).Columns(3).MaskInput = "999999.99"
        Catch ex As Exception
            ' Errors are logged with the company, user and interface IDs and then shown to the
            ' user. The grid keeps any rows added before the failure.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try

    End Sub

#End Region
    ''' <summary>
    ''' Enter moves on to the infant rate box.
    ''' </summary>
    Private Sub txtDesc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesc.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtInfentRate.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter keeps focus in an empty infant rate box, so the currency combo is reached only once a
    ''' value is typed.
    ''' </summary>
    Private Sub txtInfentRate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtInfentRate.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
            If txtInfentRate.Text = "" Then
                txtInfentRate.Focus()
            Else
                cboCrrency.Focus()
            End If
        End If
    End Sub
    Private Sub txtInfentRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInfentRate.KeyPress
        ' Each key press is passed through the shared numeric check before it reaches the text
        ' box.
        objclsComnGen.IsDataNumeric(e)
    End Sub
    Private Sub txtRateCode_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRateCode.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub
    Private Sub FillToGrid(ByRef strSql As String, ByRef strtablemain As String, Optional ByRef strTableRelation As String = "")


    End Sub


    Private Function fncheck_Duplecate() As Boolean

    End Function

    Private Sub fillGrids()

        Dim strSQL As String
        Try

            ' The grid is detached before the shared DataTable is cleared and replaced, so it is
            ' not bound to the table while it changes.
            ugTourOprator.DataSource = Nothing

            dt.Clear()  'Method 4 
            ' Both queries keep only this company's verified sheets for resort resId with tobit 0
            ' and the current special-rate value, whose end date is on or after the process date.
            ' This branch reads the split view and brings four extra columns, hidden below.
            If blnRateSheetType = True Then

                strSQL = "select RH.RateSheetId,RH.RatesheetCode,  M.Marketname,vse.minDate,vse.maxdate , ratecodeperiodid,RefNo,sprate,RateCodePeriodID " _
                      & " From Market M ,  RateSheetHeader RH left outer join vwStartEnddateSplitted vse  on RH.RateSheetId =  vse.RateSheetId  AND RH.CompanyID= vse.companyID " _
                      & " WHERE   RH.CompanyID= " & GintCompanyID & "  AND M.MarketID=RH.MarketID AND  M.CompanyID = RH.CompanyID  AND ResortID= " & resId & " AND RH.tobit=0" _
                      & " AND RH.Sprate=" & intSpRate & " and Rh.verified=1 and  vse.maxdate >= '" & Format(GdtProcessDate, "yyyy/MM/dd") & "'"

                ' dt is replaced by the returned table, and the grid is then bound to it.
                dt = objclsComnRes.fnReturnDataTable(strSQL)

                ugTourOprator.DataSource = dt

            Else

                ' The VB6-style "yyyy/mm/dd" treats mm as the month here, so both branches send
                ' the process date as year/month/day.
                dt = objclsComnRes.fnReturnDataTable("select RH.RateSheetId,RH.RatesheetCode,M.Marketname,vse.minDate,vse.maxdate " _
                      & "From Market M ,  RateSheetHeader RH left outer join vwstartenddate vse  on RH.RateSheetId =  vse.RateSheetId  AND RH.CompanyID= vse.companyID " _
                      & " WHERE   RH.CompanyID= " & GintCompanyID & "  AND M.MarketID=RH.MarketID AND  M.CompanyID = RH.CompanyID  AND ResortID= " & resId & " AND RH.tobit=0" _
                      & " AND RH.Sprate=" & intSpRate & " and Rh.verified=1 and  vse.maxdate >= '" & VB6.Format(GdtProcessDate, "yyyy/mm/dd") & "'")
                ugTourOprator.DataSource = dt
            End If

            ' Columns are addressed by position in the select list: 0 sheet ID (hidden), 1 sheet
            ' code, 2 market, 3 and 4 the period's first and last dates, which are read-only.
            ugTourOprator.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Ratesheet ID"
            ugTourOprator.DisplayLayout.Bands(0).Columns(0).Hidden = True
            ugTourOprator.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Rate Sheet"
            ugTourOprator.DisplayLayout.Bands(0).Columns(1).Width = 200
            ugTourOprator.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Market"
            ugTourOprator.DisplayLayout.Bands(0).Columns(2).Width = 200
            ugTourOprator.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Start Period"
            ugTourOprator.DisplayLayout.Bands(0).Columns(3).Width = 100
            ugTourOprator.DisplayLayout.Bands(0).Columns(4).Header.Caption = "End Period"
            ugTourOprator.DisplayLayout.Bands(0).Columns(4).Width = 100

            ugTourOprator.DisplayLayout.Bands(0).Columns(3).CellActivation = Activation.NoEdit
            ugTourOprator.DisplayLayout.Bands(0).Columns(4).CellActivation = Activation.NoEdit
            ' Columns 5 to 8 exist only in the split-view query, so hiding them is limited to that
            ' branch.
            If blnRateSheetType = True Then
                ugTourOprator.DisplayLayout.Bands(0).Columns(5).Hidden = True   'Rate codeperiodID
                ugTourOprator.DisplayLayout.Bands(0).Columns(6).Hidden = True   'Reference Number
                ugTourOprator.DisplayLayout.Bands(0).Columns(7).Hidden = True   'special Rate 
                ugTourOprator.DisplayLayout.Bands(0).Columns(8).Hidden = True
            End If
            ' Selecting the first row leaves a rate sheet chosen as soon as the grid loads.
            If ugTourOprator.Rows.Count > 0 Then
                ugTourOprator.Rows(0).Selected = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try

    End Sub

    Private Sub txtRateCode_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRateCode.Leave
        ' Tag is compared with the current text, and any difference marks the form as needing a
        ' save through GblnSave.
        If txtRateCode.Tag <> txtRateCode.Text Then
            GblnSave = True
        End If
    End Sub

    Private Sub cboResort_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboResort.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' In "new period" mode, Enter moves to the market combo only once a resort is chosen.
            ' Otherwise it always moves on.
            If Strmode = "new period" Then
                If cboResort.Text <> "" Then
                    cbomarket.Focus()
                End If
            Else
                cbomarket.Focus()
            End If
        End If
        ' Any key other than Left, Right or Enter may change the resort, so the resort currency
        ' shown is cleared.
        If e.KeyCode <> Keys.Left And e.KeyCode <> Keys.Right And e.KeyCode <> Keys.Enter Then
            lblResortCurrencyValue.Text = ""
        End If
    End Sub

    Private Sub cboResort_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboResort.SelectionChangeCommitted
        Try
            blnMsgFlag2 = True
            blnflag = True

            ' In "Next new period" mode, changing the resort first asks for confirmation. Yes
            ' clears the grids, returns to "new period" with placeholder dates, and exits without
            ' loading the new resort. No puts the previous resort back.
            If Strmode = "Next new period" Then
                If blnflag Then
                    If CaldanixMessageBox.CaldanixMsgBox.Show("All the entered data will be cleared." + "Do you want to continue?", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Yes_No, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information) = Windows.Forms.DialogResult.Yes Then
                        blnflag = False
                        blnFirstEntry = False
                        blnMsgFlag2 = False
                        blnMsgFlag1 = False
                        Call ClearGrids()
                        lblResortCurrencyValue.Text = ""
                        Strmode = "new period"
                        lblFromDate.Text = "--/--/----"
                        lblToDate.Text = "--/--/----"
                        Exit Sub
                    Else
                        If cboResort.SelectedIndex <> -1 Then
                            ' Restores the combo to the resort that was in use before the change.
                            cboResort.SelectedValue = resId
                            Exit Sub
                        Else
                            If blnMsgFlag2 = True Then
                            End If
                        End If
                    End If
                End If
            End If
            txtDesc.Text = ""
            txtRateCode.Text = ""
            If cboResort.SelectedIndex <> -1 Then
                ' resId comes from the first column of the selected item's row. fillGrids later
                ' uses it to filter rate sheets.
                resId = cboResort.SelectedItem.row(0)

                ' The rate code is pre-filled as the resort code followed by " - ". The
                ' description starts as a copy of it.
                txtRateCode.Text = objclsComnRes.fnReturnField("select ResortCode from resort where ResortID= " & resId & " " & "And CompanyID = " & GintCompanyID & "") & " - "
                txtDesc.Text = txtRateCode.Text

                'bind combo market
                objclsComnRes.PopulateCombo(cbomarket, "market", "MarketName", "MarketId", "companyid=" & GintCompanyID & " order by MarketName")

            Else
                If blnMsgFlag2 = True Then
                End If
            End If
            ' After a completed selection the flags return to their settled state: not first
            ' entry, with both message flags set.
            blnFirstEntry = False
            blnMsgFlag2 = True
            blnMsgFlag1 = True
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try

    End Sub

    Private Sub cbomarket_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbomarket.Click
        ' In "Next new period" mode, every click on the market combo moves the end date one more
        ' year ahead, so two clicks add two years.
        If Strmode = "Next new period" Then
            dtpToDt.Value = DateAdd(DateInterval.Year, 1, dtpToDt.Value)
        End If

    End Sub


End Class
