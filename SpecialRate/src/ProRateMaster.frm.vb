' Lists rate sheet headers in a grid, with a buying (resort) view and a selling (tour operator)
' view, each as ordinary or special rates. On load the form reads the detailed-rate-sheet setting,
' sets its caption and icon, and calls populateGrid, which rebinds the grid, lays out its columns,
' reselects the row at intGridIndex and colours rows through SetRowColor. The delete buttons
' follow the hidden verified column (index 9) of the selected or active row. Typing in the search
' box filters the grid on the column chosen in cboSearch, mapped by SearchString_Resort. New opens
' the shared objfrmRates dialog and refreshes the grid after it closes.
Imports CommonModule
Imports System.Drawing.Printing
Partial Friend Class frmMaster
    Inherits System.Windows.Forms.Form

#Region " frmMaster_Load "
    Private Sub frmMaster_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim strDetailedRateSheet As String
        Try

            strDetailedRateSheet = ""
            ' IsNull turns a missing setting into an empty string, so a null setting and an empty
            ' one both take the False branch below; any other text goes through CBool, and text
            ' CBool cannot convert raises an error that the Catch logs and shows.
            strDetailedRateSheet = objclsComnRes.fnReturnField("select IsNull(detailedRatesheet,'') from settings where companyid=" & GintCompanyID & "")
            If strDetailedRateSheet = "" Then
                blnRateSheetType = False
            Else
                blnRateSheetType = CBool(strDetailedRateSheet)
            End If
            ' The max-limit button is shown only when the company uses detailed rate sheets.
            If blnRateSheetType = False Then
                cmdMaxLimit.Visible = False
            Else
                cmdMaxLimit.Visible = True
            End If

            ' GintMode 0 is the ordinary rate sheet; any other value is treated as special rate.
            ' populateGrid copies the same value into intSpRate to filter the SpRate column.
            If GintMode = 0 Then
                Me.Text = "Rate Sheet"
                Me.Icon = My.Resources.rates1
            Else
                Me.Text = "Special Rate"
                Me.Icon = My.Resources.special_rate
            End If

            Call populateGrid()
            ' An empty grid leaves no row for edit, delete, duplicate or preview, so every copy of
            ' these commands is disabled.
            If ugMasterGrid.Rows.Count < 1 Then
                CmdEdit.Enabled = False
                CmdDelete.Enabled = False
                cmdDuplicate.Enabled = False
                ToolStripBtnDuplicate.Enabled = False
                DuplicateToolStripMenuItem.Enabled = False
                ToolStripDelete.Enabled = False
                ToolStripBtndelete.Enabled = False
                ToolStripEdit.Enabled = False
                ToolStripBtnEdit.Enabled = False

                cmdPreview.Enabled = False
                ToolStripBtnPreview.Enabled = False
                PreviewToolStripMenuItem.Enabled = False

            End If

            ' Delete state is set again after SecurityCheck, so it ends up following the verified
            ' flag of the row at intGridIndex, whatever SecurityCheck left it as.
            Call SecurityCheck(GintInterfaceid)
            If ugMasterGrid.Rows.Count > 0 Then

                ' Cell 9 is rh.verified. Only an unverified sheet ("False") can be deleted.
                If ugMasterGrid.Rows(intGridIndex).Cells(9).Value = "False" Then
                    CmdDelete.Enabled = True
                    ToolStripDelete.Enabled = True
                    ToolStripBtndelete.Enabled = True

                Else
                    CmdDelete.Enabled = False
                    ToolStripDelete.Enabled = False
                    ToolStripBtndelete.Enabled = False

                End If
            End If
            cmdnew.Focus()

        Catch ex As Exception
            ' Any failure during load is written to the event log and shown to the user; the form
            ' stays open.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub
#End Region

#Region " optAscend_CheckedChanged "
    Private Sub optAscend_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If eventSender.Checked Then

        End If
    End Sub
#End Region
#Region " optAscend_KeyPress "
    Private Sub optAscend_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        ' Enter is turned into a Tab so the keyboard moves to the next control. SendWait blocks
        ' until the Tab has been processed.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.SendWait("{TAB}")
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
#End Region

#Region " optDescend_CheckedChanged "
    Private Sub optDescend_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If eventSender.Checked Then

        End If
    End Sub
#End Region
#Region " optDescend_KeyPress "
    Private Sub optDescend_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        ' Same Enter-to-Tab handling as optAscend_KeyPress.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.SendWait("{TAB}")
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
#End Region
#Region " populateGrid "
    ''' <summary>
    ''' Rebuilds the grid for the current view. optResort selects buying rates (RH.Tobit=0) and
    ''' otherwise selling rates (RH.Tobit=1). Both queries return the same ten columns in the same
    ''' order: id, resort, tour operator, code, description, market, start, end, EditToBit,
    ''' verified. The column indexes used across the form depend on that order.
    ''' </summary>
    Public Sub populateGrid()

        ' A new frmRates is created on every refresh. cmdnew_Click shows this instance in the tour
        ' operator view, so the tab visibility set here carries over to it.
        objfrmRates = New frmRates
        intSpRate = GintMode
        ' The band layout is reset so that captions, widths and hidden flags from the other view
        ' do not carry over before the new layout is applied.
        Me.ugMasterGrid.DisplayLayout.Bands(0).Reset()

        Try

            If optResort.Checked = True Then
                If intSpRate = 0 Then
                    Me.Text = "Buying Rates"
                Else
                    Me.Text = "Buying Rates(Special)"
                End If

                ' The search list leaves out column ids 1 and 3 here, and 1 and 4 in the selling
                ' branch, so the search choices differ between the two views.
                objclsComnRes.PopulateComboMultipleTable(Me.cboSearch, "select columnid,columnheader from tablecolumns tc inner join tables tb on tc.tableid=tb.tableid where tb.tablename='RateSheet'and tc.columnid<>1 and tc.columnid<>3 order by columnid")

                objfrmRates.sstRorTo.Tabs(0).Visible = True
                objfrmRates.sstRorTo.Tabs(1).Visible = False
                strSelectedMode = "resort"
                ' Only sheets whose end date from vwstartenddate is on or after the process date
                ' are listed. A sheet with no matching view row gets a null maxdate, fails that
                ' comparison, and is dropped despite the outer join.
                ugMasterGrid.DataSource = objclsComnRes.fnReturnDataTable("select RH.RateSheetId, case rh.resortid when null " & _
                            "then ' ' else (select r.Name from resort r  (nolock) " & _
                            "where r.resortid=rh.resortid AND companyid=" & GintCompanyID & ") end as name, " & _
                            " case rh.toid when null then ' ' else  (select t.toname from touroperator t  (nolock) " & _
                            "where  t.toid=rh.toid AND companyid=" & GintCompanyID & ") end as toname  ,RateSheetCode,RateSheetDesc," & _
                            "M.Marketname, vse.minDate,vse.maxdate,RH.EditToBit, rh.verified " & _
                            "From Market M  (nolock) ,resort R  (nolock),  RateSheetHeader RH  (nolock) " & _
                            "left outer join vwstartenddate vse  on RH.RateSheetId =  vse.RateSheetId  AND RH.CompanyID= vse.companyID  " & _
                            "WHERE   RH.CompanyID= " & GintCompanyID & "  AND M.MarketID=RH.MarketID AND  M.CompanyID = RH.CompanyID " & _
                            "And R.resortid = RH.resortid AND  R.companyid = RH.companyid AND RH.Tobit=0 AND RH.SpRate=" & intSpRate & " and " & _
                            " vse.maxdate >= '" & Format(GdtProcessDate, "yyyy/MM/dd") & "' order by rh.RateSheetcode")

                ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
                ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Resort"
                ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 225
                ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Tour Operator"
                ' The buying view hides the tour operator column; the selling view below hides the
                ' rate sheet code instead.
                ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Hidden = True
                ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Rate Sheet Code"
                ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Width = 200
                ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Rate Sheet Desc"
                ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Width = 200
                ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Market"
                ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Width = 200
                ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Start Date"
                ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Width = 75
                ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Header.Caption = "End Date"
                ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Width = 75
                ugMasterGrid.DisplayLayout.Bands(0).Columns(8).Hidden = True
                ugMasterGrid.DisplayLayout.Bands(0).Columns(9).Hidden = True
                ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.None

                If intGridIndex = -1 Then
                    intGridIndex = 0
                End If
                If ugMasterGrid.Rows.FilteredInRowCount > 0 Then
                    If intGridIndex >= ugMasterGrid.Rows.Count Then
                        intGridIndex = ugMasterGrid.Rows.Count - 1
                    End If

                    ' Reselecting the row at intGridIndex keeps the selection near where the user
                    ' was before the refresh.
                    ugMasterGrid.Rows(intGridIndex).Selected = True
                    SetRowColor()
                    If ugMasterGrid.Rows(intGridIndex).Cells(9).Value = "False" Then
                        CmdDelete.Enabled = True
                        ToolStripDelete.Enabled = True
                        ToolStripBtndelete.Enabled = True
                    Else
                        CmdDelete.Enabled = False
                        ToolStripDelete.Enabled = False
                        ToolStripBtndelete.Enabled = False

                    End If
                End If
            Else
                ' Hides the accommodation button of the frmRates dialog in the selling view only.
                objfrmRates.cmdAccomodation.Visible = False
                If intSpRate = 0 Then
                    Me.Text = "Selling Rates"
                Else
                    Me.Text = "Selling Rates(Special)"
                End If
                objfrmRates.sstRorTo.Tabs(0).Visible = False
                objfrmRates.sstRorTo.Tabs(1).Visible = True
                objclsComnRes.PopulateComboMultipleTable(Me.cboSearch, "select columnid,columnheader from tablecolumns tc inner join tables tb on tc.tableid=tb.tableid where tb.tablename='RateSheet'and tc.columnid<>1 and tc.columnid<>4 order by columnid")

                strSelectedMode = "Tour Operator"
                ' Same query as the buying view except for RH.Tobit=1, so this list holds only
                ' tour operator sheets.
                ugMasterGrid.DataSource = objclsComnRes.fnReturnDataTable("select RH.RateSheetId, case rh.resortid when null " & _
                            "then ' 'else (select r.Name from resort r  (nolock) " & _
                            "where r.resortid=rh.resortid AND companyid=" & GintCompanyID & ") end as name, " & _
                            " case rh.toid when null then ' ' else  (select t.toname from touroperator t  (nolock) " & _
                            "where t.toid=rh.toid AND companyid=" & GintCompanyID & ") end as toname  ,RateSheetCode,RateSheetDesc," & _
                            "M.Marketname, vse.minDate,vse.maxdate,RH.EditToBit, rh.verified  " & _
                            "From Market M  (nolock) ,resort R  (nolock), RateSheetHeader RH  (nolock) " & _
                            "left outer join vwstartenddate vse  on RH.RateSheetId = vse.RateSheetId  AND RH.CompanyID= vse.companyID " & _
                            " WHERE   RH.CompanyID= " & GintCompanyID & "  AND M.MarketID=RH.MarketID AND  M.CompanyID = RH.CompanyID " & _
                            "And R.resortid = RH.resortid AND R.companyid = RH.companyid AND RH.Tobit=1 AND RH.SpRate=" & intSpRate & " and " & _
                            " vse.maxdate >= '" & Format(GdtProcessDate, "yyyy/MM/dd") & "' order by rh.RateSheetcode")

                ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
                ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Resort"
                ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 225
                ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Tour Operator"
                ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 200
                ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Rate Sheet Code"
                ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Hidden = True
                ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Rate Sheet Desc"
                ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Width = 200
                ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Market"
                ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Width = 200
                ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Start Date"
                ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Width = 75
                ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Header.Caption = "End Date"
                ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Width = 75
                ugMasterGrid.DisplayLayout.Bands(0).Columns(8).Hidden = True
                ugMasterGrid.DisplayLayout.Bands(0).Columns(9).Hidden = True
                ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.None

                ' Same reselect and clamp logic as the buying branch. The -1 reset done there is
                ' not repeated here.
                If ugMasterGrid.Rows.FilteredInRowCount > 0 Then
                    If ugMasterGrid.Rows.Count = 0 Then
                        intGridIndex = 0
                    End If
                    If intGridIndex >= ugMasterGrid.Rows.Count Then
                        intGridIndex = ugMasterGrid.Rows.Count - 1
                    End If
                    ugMasterGrid.Rows(intGridIndex).Selected = True
                    SetRowColor()
                    If ugMasterGrid.Rows(intGridIndex).Cells(9).Value = "False" Then
                        CmdDelete.Enabled = True
                        ToolStripDelete.Enabled = True
                        ToolStripBtndelete.Enabled = True
                    Else
                        CmdDelete.Enabled = False
                        ToolStripDelete.Enabled = False
                        ToolStripBtndelete.Enabled = False

                    End If
                End If
            End If

            ' With nothing to select, focus goes to New, the only useful action.
            If Me.ugMasterGrid.Rows.Count = 0 Then
                cmdnew.Focus()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try

    End Sub

    ''' <summary>
    ''' Colours every row whose verified cell is 0 in MediumVioletRed, so unverified sheets stand
    ''' out. Rows are never set back to a default colour here; each populateGrid rebinds fresh rows.
    ''' Errors are swallowed.
    ''' </summary>
    Public Sub SetRowColor()
        Dim intcount As Integer
        Try
            If ugMasterGrid.Rows.Count > 0 Then
                For intcount = 0 To ugMasterGrid.Rows.Count - 1
                    If ugMasterGrid.Rows(intcount).Cells(9).Value = 0 Then
                        ugMasterGrid.Rows(intcount).Appearance.ForeColor = Color.MediumVioletRed
                    End If
                Next
            End If
        Catch ex As Exception


        End Try

    End Sub

#End Region
#Region " optTo_CheckedChanged "
    Private Sub optTo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTo.CheckedChanged
        ' CheckedChanged fires on both check and uncheck, so the grid also reloads when the user
        ' switches back to the resort option. The index is reset so the first row of the new list
        ' is selected.
        blnSellingRate = True
        intGridIndex = 0
        Call populateGrid()
    End Sub
#End Region
    ''' <summary>
    ''' Maps the caption chosen in cboSearch to a query column name and a grid column index that
    ''' match the layout built in populateGrid. Any unmatched caption leaves both values unchanged,
    ''' which is why the caller clears searchText first.
    ''' </summary>
    Public Sub SearchString_Resort()
        If cboSearch.Text = "Resort" Then
            searchText = "name"
            intCol = 1
        ElseIf cboSearch.Text = "Tour Operator" Then
            searchText = "toname"
            intCol = 2
        ElseIf cboSearch.Text = "Rate Sheet Code" Then
            searchText = "RateSheetCode"
            intCol = 3
        ElseIf cboSearch.Text = "Rate Sheet Desc" Then
            searchText = "RateSheetDesc"
            intCol = 4
        ElseIf cboSearch.Text = "Market" Then
            searchText = "Marketname"
            intCol = 5
        ElseIf cboSearch.Text = "Start Date" Then
            searchText = "minDate"
            intCol = 6
        ElseIf cboSearch.Text = "End Date" Then
            searchText = "maxDate"
            intCol = 7
        Else

        End If

    End Sub
    Private Sub txtsearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsearch.KeyDown
        ' Up and Down move focus to the grid so the user can browse the filtered rows; Enter moves
        ' on with a Tab.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            ugMasterGrid.Focus()
        End If
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtsearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsearch.TextChanged

        ' Clearing searchText first means an unrecognised search column leaves it empty, and the
        ' current filter is then kept as is.
        searchText = ""
        Call SearchString_Resort()
        Dim strSearchString As Integer

        If optResort.Checked = True Then
            strSearchString = 0
        Else
            strSearchString = 1
        End If
        Try

            If searchText <> "" Then
                ' Only one filter is active at a time. The trailing "*" makes a prefix match, so
                ' typing "Bea" keeps rows whose chosen column starts with "Bea".
                ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(intCol).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtsearch.Text & "*")
                If ugMasterGrid.Rows.FilteredInRowCount > 0 Then
                    ' The first visible row becomes active and selected, so the count labels and
                    ' delete buttons describe it.
                    ugMasterGrid.Rows.GetRowAtVisibleIndex(0).Activated = True
                    ugMasterGrid.Rows.GetRowAtVisibleIndex(0).Selected = True
                    ' UltraLblCount2 shows how many rows match and UltraLblCount1 shows the
                    ' 1-based position of the active row, here always 1.
                    UltraLblCount2.Text = ugMasterGrid.Rows.FilteredInRowCount
                    UltraLblCount1.Text = ugMasterGrid.ActiveRow.VisibleIndex + 1
                    ' Delete is allowed only when the active row is unverified, the same rule used
                    ' on load.
                    If ugMasterGrid.ActiveRow.Cells(9).Value = "False" Then
                        CmdDelete.Enabled = True
                        ToolStripDelete.Enabled = True
                        ToolStripBtndelete.Enabled = True
                    Else
                        CmdDelete.Enabled = False
                        ToolStripDelete.Enabled = False
                        ToolStripBtndelete.Enabled = False
                    End If
                Else
                    ' No row matches, so both counters show zero.
                    UltraLblCount2.Text = 0
                    UltraLblCount1.Text = 0

                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

#Region " cmdnew_Click "
    Private Sub cmdnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnew.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            strClick = "new"
            objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceid, ClsCommonDB.Activity.View, Me, "None", "None")
            ' In the tour operator view a markup form is created, but the dialog shown below is
            ' still objfrmRates, the instance built by the last populateGrid. In the resort view a
            ' fresh frmRates is created instead.
            If strSelectedMode = "Tour Operator" Then
                objfrmMarkup = New frmMarkup
            Else
                objfrmRates = New frmRates
                objfrmRates.blnFormRateFirst = True
            End If

            objfrmRates.lblBlockedCells.Visible = False
            objfrmRates.PictureBoxColor.Visible = False
            objfrmRates.cboCancel.Enabled = True
            ' Clearing the edit and duplicate flags and setting Strmode to "new period" puts the
            ' rates dialog into create mode rather than edit or copy mode.
            intEditFlag = 0
            intDuplicateFlag = 0
            Strmode = "new period"

            ' The dialog grids are cleared before dt is bound, so the new entry starts without
            ' rows from earlier use.
            Call clearUltraGrids()

            If strSelectedMode = "Tour Operator" Then
                objfrmRates.ugTourOprator.DisplayLayout.Bands(0).Reset()
                objfrmRates.ugTourOprator.DataSource = dt
                objfrmRates.lblResortCurrency.Visible = False
            End If
            If strSelectedMode = "resort" Then
                objfrmRates.Width = 981
            End If
            objfrmRates.blnFormRateFirst = True
            ' ShowDialog blocks until the rates form closes. The grid is then reloaded so a newly
            ' saved sheet appears.
            objfrmRates.ShowDialog()


            Call populateGrid()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is restored on failure too, then the error message is shown.
            Me.Cursor = Cursors.Default
            FiesMessageBox.FiesMsgBox.Show(ex.Message, GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly)
        End Try
    End Sub
#End Region
#Region " CmdClose_Click "
    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub
#End Region

End Class
