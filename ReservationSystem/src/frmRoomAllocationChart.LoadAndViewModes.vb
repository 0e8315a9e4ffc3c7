' Runs a room status form in which the user picks a date range and either a single resort, tour
' operator and room categories, or one of the resort and T/O options that report on every resort
' of the company at once. Form load fills the two combos while strComboFlag is 0, so their
' SelectedIndexChanged handlers only start reacting once it is set to 1. invisibleAll and
' visibleall switch between the two layouts, and cmdGo_Click runs fillFullStatus, which combines
' stored-procedure results for all resorts into one grouped grid. cmdFullScreen_Click saves the
' tab and grid geometry into shared fields, and cmdClose_Click reads them back, so the first must
' run before the second.
Imports System.Data.SqlClient

Partial Public Class frmRoomAllocationChart
    Inherits System.Windows.Forms.Form
#Region "Declaration"
#End Region

    ''' <summary>
    ''' Runs on every activation, not only the first, so focus returns to the start date whenever
    ''' the user comes back to this form.
    ''' </summary>
    Private Sub frmShowRoomStatus_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        dtpFromDate.Select()
    End Sub

    Private Sub frmRoomAllocationChart_AutoSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.AutoSizeChanged
    End Sub

    ''' <summary>
    ''' Asc of the typed character is compared with Keys.Escape, whose value is 27, the Escape
    ''' character code, so Escape closes the form.
    ''' </summary>
    Private Sub frmRoomStatus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Asc(e.KeyChar) = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Puts the form in its starting state: results hidden, both dates set to gdtProcessDate, and
    ''' ChkRC checked. The combo sources are loaded last.
    ''' </summary>
    Private Sub frmRoomStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blformActive = False
        ugTxtRoomCategory.Text = ""
        blnLoad = False
        ugStatusTab.Visible = False
        cmdFullScreen.Visible = False
        Me.Text = "Room Status-" & strCompany

        ChkRC.Checked = True

        dtpFromDate.Value = gdtProcessDate
        dtpToDate.Value = gdtProcessDate

        lstRoomcategory.Items.Clear()
        ' strComboFlag stays 0 while both combos are being filled, so selection changes raised
        ' during loading do not query room categories or hide results. It is set to 1 only after
        ' both calls return.
        strComboFlag = 0
        ' Tour operators are limited to the current company, a TOID above zero, and StopSales that
        ' is 0 or NULL. They are ordered by name.
        objclscommRes.PopulateComboMultipleTable(cboTouroperator, "SELECT DISTINCT TOID, TOName, StopSales, CompanyID FROM dbo.TourOperator  WHERE ((StopSales = 0) OR (StopSales IS NULL)) AND (TOID > 0) AND (CompanyID = " & GintCompanyID & ") order by toname")
        objclscommRes.PopulateComboMultipleTable(cboResort, "SELECT DISTINCT ResortID, Name FROM Resort where companyid =  " & GintCompanyID & "order by name")
        strComboFlag = 1
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Single-quote validation runs before Enter navigation for the start date, the same as for the
    ''' tour operator combo. The end date and OK button only navigate.
    ''' </summary>
    Private Sub dtpFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpFromDate.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub cboTouroperator_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTouroperator.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub dtpToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpToDate.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub cmdOK_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdOK.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    ''' <summary>
    ''' Enter moves on to the tour operator combo, in the chain resort, tour operator, ChkRC, room
    ''' category list, OK. Backspace or Delete means the resort is being edited, so the room
    ''' categories and results that belonged to the old choice are cleared.
    ''' </summary>
    Private Sub cboResort_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboResort.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboTouroperator.Focus()
        End If
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            lstRoomcategory.Items.Clear()
            ugStatusTab.Visible = False
            ugTxtRoomCategory.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' KeyPress fires for any typed character, not only Backspace or Delete, so typing into the
    ''' resort combo always clears the category list and hides the results and full-screen button.
    ''' </summary>
    Private Sub cboResort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboResort.KeyPress
        objclscommGen.EnterKeyNavigate(e)
        lstRoomcategory.Items.Clear()
        ugStatusTab.Visible = False
        ugTxtRoomCategory.Text = ""
        cmdFullScreen.Visible = False
    End Sub

    ''' <summary>
    ''' Both checks are needed. The flag test skips events raised while the form loads, and the
    ''' index test skips the -1 that visibleall sets when it clears the combo.
    ''' </summary>
    Private Sub cboResort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboResort.SelectedIndexChanged
        If strComboFlag = 1 Then
            If cboResort.SelectedIndex > -1 Then
                ' Reloads the room categories of the chosen resort into the list view, ordered by
                ' rrc.DOrder. getrommcategoryid later reads the RoomCategoryID from each item's
                ' second column.
                objclscommRes.fnInsertListView(lstRoomcategory, "SELECT  TOP 100 PERCENT Rc.RoomCategoryDescription,Rc.RoomCategoryID FROM         dbo.RoomCategory Rc INNER JOIN dbo.ResortRoomCategory rrc ON Rc.CompanyID = rrc.Companyid AND Rc.RoomCategoryID = rrc.RoomCategoryId " &
                        "WHERE     (Rc.CompanyID = " & intCompanyID & " ) AND (rrc.ResortID =" & cboResort.SelectedValue &
                        ") ORDER BY rrc.DOrder", 2)
                ' Results shown earlier belong to the previous resort, so they are hidden until a
                ' new query runs.
                ugStatusTab.Visible = False
                ugTxtRoomCategory.Text = ""
                cmdFullScreen.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves to ChkRC. Backspace or Delete hides the results, but unlike the resort combo it
    ''' leaves the room category list alone, because that list depends only on the resort.
    ''' </summary>
    Private Sub cboTouroperator_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTouroperator.KeyDown
        If e.KeyCode = Keys.Enter Then
            ChkRC.Focus()
        End If
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            ugStatusTab.Visible = False
            ugTxtRoomCategory.Text = ""
            cmdFullScreen.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' A new tour operator choice makes the shown results out of date, so they are hidden. The flag
    ''' and index checks work as in the resort handler.
    ''' </summary>
    Private Sub cboTouroperator_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTouroperator.SelectedIndexChanged
        If strComboFlag = 1 Then
            If cboTouroperator.SelectedIndex > -1 Then
                ugStatusTab.Visible = False
                ugTxtRoomCategory.Text = ""
                cmdFullScreen.Visible = False

            End If
        End If
    End Sub

    Private Sub ChkRC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ChkRC.KeyDown
        If e.KeyCode = Keys.Enter Then
            lstRoomcategory.Focus()
        End If
    End Sub

    Private Sub lstRoomcategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstRoomcategory.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdOK.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Stores the current positions and sizes of the tab and resort grid in form fields before
    ''' anything is resized. cmdClose_Click needs these exact values to restore the normal layout.
    ''' </summary>
    Private Sub cmdFullScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFullScreen.Click
        intUgStatusLocationX = ugStatusTab.Location.X
        intUgStatusLocationY = ugStatusTab.Location.Y
        intTabHeight = ugStatusTab.Height
        intTabWidth = ugStatusTab.Width
        intugResortLocationX = ugResortStatus.Location.X
        intugResortLocationY = ugResortStatus.Location.Y
        intGridHeight = ugResortStatus.Height
        intGridWidth = ugResortStatus.Width
        ' Tab captions take the chosen resort and tour operator names only when a combo has a
        ' selection, and otherwise keep their current text.
        If (Not cboResort.SelectedIndex = -1) Then
            ugStatusTab.Tabs(0).Text = strResortName
        End If
        If (Not cboTouroperator.SelectedIndex = -1) Then
            ugStatusTab.Tabs(1).Text = strTOName
        End If
        ' The tab fills the form from the top-left corner and stops 38 pixels short of its height.
        ' Both grids are made 30 pixels shorter than the tab, leaving room for the tab headers.
        ugStatusTab.Location = New System.Drawing.Point(0, 0)
        ugStatusTab.Width = Me.Width
        ugStatusTab.Height = Me.Height - 38
        ' The close button is placed at the tab's top-right corner, and it is the only visible way
        ' back once the selection groups are hidden.
        cmdClose.Location = New System.Drawing.Point(ugStatusTab.Right - cmdClose.Width, ugStatusTab.Top)
        ugResortStatus.Width = ugStatusTab.Width
        ugResortStatus.Height = ugStatusTab.Height - 30
        ugResortStatus.Left = ugStatusTab.Left

        ugTourOperator.Width = ugStatusTab.Width
        ugTourOperator.Height = ugStatusTab.Height - 30
        ugTourOperator.Left = ugStatusTab.Left
        GroupRoomStatus.Visible = False


        GroupDetails.Visible = False
        cmdClose.Visible = True
        ugTourOperator.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Deferred

    End Sub

    ''' <summary>
    ''' Reverses cmdFullScreen_Click using the saved fields. The T/O grid is first collapsed to zero
    ''' and then given the resort grid's restored size and location, so both grids overlap in the
    ''' same spot.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ugTourOperator.Height = 0
        ugTourOperator.Width = 0
        ugTourOperator.Location = New System.Drawing.Point(0, 0)

        ugStatusTab.Height = intTabHeight
        ugStatusTab.Width = intTabWidth
        ugStatusTab.Location = New System.Drawing.Point(intUgStatusLocationX, intUgStatusLocationY)

        ugResortStatus.Height = intGridHeight
        ugResortStatus.Width = intGridWidth
        ugResortStatus.Location = New System.Drawing.Point(intugResortLocationX, intugResortLocationY)

        ugTourOperator.Height = ugResortStatus.Height
        ugTourOperator.Width = ugResortStatus.Width
        ugTourOperator.Location = ugResortStatus.Location

        GroupRoomStatus.Visible = True
        cmdClose.Visible = False
        GroupDetails.Visible = True
        ugStatusTab.Tabs(0).Text = "Resort Status"
        ugStatusTab.Tabs(1).Text = "T/O Status"
        ' If optAll is not the current mode, the form goes back to the all-resorts layout.
        ' invisibleAll hides the status tab again, and the close and show-all buttons are hidden.
        If optAll.Checked = False Then
            invisibleAll()
            ugStatusTab.Tabs(0).Text = "Resort Status"
            cmdClose.Visible = False
            cmdShowAll.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck. Checking switches to the all-resorts layout
    ''' with an empty grid, and unchecking hides the results and the allotment frame so the next
    ''' mode starts from a blank state.
    ''' </summary>
    Private Sub optResort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optResort.CheckedChanged
        If optResort.Checked = True Then
            ugStatusTab.Tabs(0).Text = "Resort Status"
            ugStatusTab.Tabs(1).Text = "T/O Status"
            ugResortStatus.DataSource = New DataTable
            invisibleAll()
        Else
            ugStatusTab.Visible = False
            cmdClose.Visible = False
            ugResortStatus.DataSource = New DataTable
            cmdShowAll.Visible = False
            fraAllotment.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Hides the single-resort selection controls and shows cmdGo and the allotment frame. It also
    ''' hides the T/O tab, because fillFullStatus fills only the resort grid.
    ''' </summary>
    Private Sub invisibleAll()
        Label3.Visible = False
        cboResort.Visible = False
        Label4.Visible = False
        cboTouroperator.Visible = False
        lblRoomcat.Visible = False
        UltraTextEditor1.Visible = False
        GroupRoomStatus.Visible = False
        cmdGo.Visible = True
        cmdFullScreen.Visible = False
        fraAllotment.Visible = True
        ugResortStatus.DataSource = New DataSet
        ugStatusTab.Tabs(1).Visible = False
        ugStatusTab.Visible = False
        ' cmdGo's left edge is dtpToDate.Right - 75 + cmdGo.Width. With a right edge of 300 and a
        ' 75-pixel button that gives 300, so the button sits level with the end date.
        cmdGo.Location = New System.Drawing.Point(dtpToDate.Right - 75 + cmdGo.Width, dtpToDate.Top)
        ' In the same way, a 150-pixel-wide frame lands at cmdGo.Right, and 10 pixels higher than
        ' the button.
        fraAllotment.Location = New System.Drawing.Point((cmdGo.Right - 150 + fraAllotment.Width), cmdGo.Top - 10)
    End Sub
    ''' <summary>
    ''' Does the same work as optResort_CheckedChanged, so both options lead to the same layout and
    ''' the same query.
    ''' </summary>
    Private Sub optTo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTo.CheckedChanged
        If optTo.Checked = True Then
            ugStatusTab.Tabs(0).Text = "Resort Status"
            ugStatusTab.Tabs(1).Text = "T/O Status"
            ugResortStatus.DataSource = New DataTable
            invisibleAll()
        Else
            ugStatusTab.Visible = False
            cmdClose.Visible = False
            fraAllotment.Visible = False
            ugResortStatus.DataSource = New DataTable
            cmdShowAll.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Brings back the single-resort layout. Setting both combos to -1 raises their
    ''' SelectedIndexChanged handlers, but the index checks there skip the reload, and the tab and
    ''' grids get fixed sizes again.
    ''' </summary>
    Private Sub visibleall()
        Label3.Visible = True
        cboResort.Visible = True
        Label4.Visible = True
        cboTouroperator.Visible = True
        lblRoomcat.Visible = True
        UltraTextEditor1.Visible = True
        GroupRoomStatus.Visible = True
        cmdGo.Visible = False
        cboResort.SelectedIndex = -1
        cboTouroperator.SelectedIndex = -1
        lstRoomcategory.Items.Clear()
        ugStatusTab.Location = New System.Drawing.Point(258, 105)
        ugStatusTab.Width = 754
        ugStatusTab.Height = 389
        ugTourOperator.Width = 746
        ugTourOperator.Height = 360
        ugResortStatus.Width = 746
        ugResortStatus.Height = 360
        fraAllotment.Visible = False
    End Sub
    Private Sub optAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.CheckedChanged
        If optAll.Checked = True Then
            visibleall()
        End If
    End Sub

    ''' <summary>
    ''' GSettings runs before the grid is filled. After filling, and only if rows came back, every
    ''' column in band 0 has cell activation disabled, so the results can be viewed but not edited.
    ''' </summary>
    Private Sub cmdGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGo.Click
        GSettings()
        fillFullStatus()
        If ugResortStatus.Rows.Count > 0 Then
            intCellCnt = ugResortStatus.DisplayLayout.Bands(0).Columns.Count
            For i = 0 To intCellCnt - 1
                ugResortStatus.DisplayLayout.Bands(0).Columns(i).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
            Next
        End If
    End Sub
    ''' <summary>
    ''' Builds an eight-column table, fills it from one room status procedure call per resort read
    ''' from the company's resort list, then binds it grouped by date with sums of the count
    ''' columns.
    ''' </summary>
    Private Sub fillFullStatus()
        Me.Cursor = Cursors.WaitCursor
        Dim cnt As Integer
        Dim dr As SqlDataReader
        Dim row As DataRow
        Dim dt1 As New DataTable
        Dim dta As New DataTable
        ' The grid is bound to the new table and its band layout is reset before the columns
        ' exist. This clears sorting, grouping and summaries from an earlier run.
        ugResortStatus.DataSource = dta
        ugResortStatus.DisplayLayout.Bands(0).Reset()
        ugStatusTab.Tabs(0).Text = "Resort Status"
        ugStatusTab.Tabs(1).Text = "T/O Status"
        ' Columns are added with default names and then renamed by position, so the later row(0)
        ' to row(7) assignments depend on this exact order.
        dta.Columns.Add()
        dta.Columns(0).ColumnName = "Resortid"
        dta.Columns.Add()
        dta.Columns(1).ColumnName = "companyid"
        dta.Columns.Add()
        dta.Columns(2).ColumnName = "Date"
        dta.Columns(2).DataType = GetType(Date)
        dta.Columns.Add()
        dta.Columns(3).ColumnName = "Occupied"
        dta.Columns.Add()
        dta.Columns(4).ColumnName = "No of Pax"
        dta.Columns.Add()
        dta.Columns(5).ColumnName = "Alloted"
        dta.Columns.Add()
        dta.Columns(6).ColumnName = "Available"
        dta.Columns.Add()
        dta.Columns(7).ColumnName = "Resort Name"

        Dim strResortSql As String
        strResortSql = "select resortid from resort where companyid=" & GintCompanyID
        dr = objclscommRes.fnReturnRecordset(strResortSql)
        Try
        If dr.HasRows Then
            Do
                ' The shared room category list view is reloaded for the current resort id, and
                ' getrommcategoryid turns it into the id string sent to the procedure. This
                ' replaces any list the user built on the single-resort layout.
                lstRoomcategory.Items.Clear()
                objclscommRes2.fnInsertListView(lstRoomcategory, "SELECT  TOP 100 PERCENT Rc.RoomCategoryDescription,Rc.RoomCategoryID FROM         dbo.RoomCategory Rc INNER JOIN dbo.ResortRoomCategory rrc ON Rc.CompanyID = rrc.Companyid AND Rc.RoomCategoryID = rrc.RoomCategoryId " &
                        "WHERE     (Rc.CompanyID = " & intCompanyID & " ) AND (rrc.ResortID =" & dr.GetValue(0) &
                        ") ORDER BY rrc.DOrder", 2)
                getrommcategoryid()
                ' A resort with no room categories leaves strRoomCatId empty, so no procedure is
                ' called for it and it adds no rows.
                If strRoomCatId <> "" Then
                    ' The allotment option chooses the procedure. All three take the same
                    ' arguments: from date, to date, resort id, company id and the quoted id list,
                    ' with dates written as yyyy/MM/dd text.
                    If optAllotAll.Checked Then
                        sql = "spRoomStatusResortWise '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & dr.GetValue(0) & " ," & GintCompanyID & ",'" & strRoomCatId & "'"
                    ElseIf optAlltIN.Checked Then
                        sql = "spRoomStatusResortWiseInAllot '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & dr.GetValue(0) & " ," & GintCompanyID & ",'" & strRoomCatId & "'"
                    ElseIf optAltOut.Checked Then
                        sql = "spRoomStatusResortWiseOutAllot '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & dr.GetValue(0) & " ," & GintCompanyID & ",'" & strRoomCatId & "'"
                    End If
                    dt1 = objclscommRes3.fnReturnDataTable(sql)
                    cnt = dt1.Rows.Count
                    For j = 0 To cnt - 1
                        row = dta.NewRow()
                        row(0) = dt1.Rows(j).Item(0)
                        row(1) = dt1.Rows(j).Item(1)
                        ' Kept as a date value and shown as dd/MM/yyyy, so 5 March 2024 shows as 05/03/2024.
                        row(2) = dt1.Rows(j).Item(2)
                        ' Procedure columns are reordered here. Columns 4 to 7 go to Occupied, No
                        ' of Pax, Alloted and Available, and column 3 goes last as Resort Name. A
                        ' result row (5, 1, date, "X", 10, 20, 12, 2) becomes (5, 1, date, 10, 20,
                        ' 12, 2, "X").
                        row(3) = dt1.Rows(j).Item(4)
                        row(4) = dt1.Rows(j).Item(5)
                        row(5) = dt1.Rows(j).Item(6)
                        row(6) = dt1.Rows(j).Item(7)
                        row(7) = dt1.Rows(j).Item(3)
                        dta.Rows.Add(row)
                    Next
                End If
            Loop While dr.Read
        End If
        Finally
            ' The reader is closed in Finally so it is released even when a procedure call or row
            ' copy throws.
            dr.Close()
        End Try
        ugResortStatus.DataSource = dta
        ugResortStatus.DisplayLayout.Bands(0).Columns("Date").Format = "dd/MM/yyyy"
        ' Resortid and companyid stay in the table but are hidden, since only the resort name is
        ' meant to be shown.
        ugResortStatus.DisplayLayout.Bands(0).Columns(1).Hidden = True 'companyid
        ugResortStatus.DisplayLayout.Bands(0).Columns(0).Hidden = True 'Resortid
        ' OutlookGroupBy lets band 0 group rows. Adding Date as a sorted column with groupBy True
        ' groups the rows by date in ascending order, and hiding the group-by box stops the user
        ' from changing that grouping.
        ugResortStatus.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        ugResortStatus.DisplayLayout.Bands(0).SortedColumns.Add("Date", False, True)
        ugResortStatus.DisplayLayout.GroupByBox.Hidden = True

        ' Old summaries are cleared before the four Sum summaries are added, so repeated Go clicks
        ' do not stack duplicates. SummaryCells shows each date group's totals in its group row,
        ' for example "Occupied =25".
        ugResortStatus.DisplayLayout.Bands(0).Summaries.Clear()
        ugResortStatus.DisplayLayout.Override.GroupBySummaryDisplayStyle = Infragistics.Win.UltraWinGrid.GroupBySummaryDisplayStyle.SummaryCells
        ugResortStatus.DisplayLayout.Bands(0).Summaries.Add("1", Infragistics.Win.UltraWinGrid.SummaryType.Sum, ugResortStatus.DisplayLayout.Bands(0).Columns("Occupied"), Infragistics.Win.UltraWinGrid.SummaryPosition.UseSummaryPositionColumn).DisplayFormat = "Occupied ={0:F0}"
        ugResortStatus.DisplayLayout.Bands(0).Summaries.Add("2", Infragistics.Win.UltraWinGrid.SummaryType.Sum, ugResortStatus.DisplayLayout.Bands(0).Columns("No of Pax"), Infragistics.Win.UltraWinGrid.SummaryPosition.UseSummaryPositionColumn).DisplayFormat = "No of Pax ={0:F0}"
        ugResortStatus.DisplayLayout.Bands(0).Summaries.Add("3", Infragistics.Win.UltraWinGrid.SummaryType.Sum, ugResortStatus.DisplayLayout.Bands(0).Columns("Alloted"), Infragistics.Win.UltraWinGrid.SummaryPosition.UseSummaryPositionColumn).DisplayFormat = "Alloted ={0:F0}"
        ugResortStatus.DisplayLayout.Bands(0).Summaries.Add("4", Infragistics.Win.UltraWinGrid.SummaryType.Sum, ugResortStatus.DisplayLayout.Bands(0).Columns("Available"), Infragistics.Win.UltraWinGrid.SummaryPosition.UseSummaryPositionColumn).DisplayFormat = "Available ={0:F0}"
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Joins the RoomCategoryID from each list item's second column with commas and then drops the
    ''' trailing comma. Items with ids 3, 7 and 12 give "3,7,12," and then "3,7,12". An empty list
    ''' leaves strRoomCatId as "". strTxtRoomCat is also reset here.
    ''' </summary>
    Private Sub getrommcategoryid()
        Dim cnt As Integer
        cnt = lstRoomcategory.Items.Count
        strTxtRoomCat = ""
        strRoomCatId = ""
        For i = 0 To cnt - 1
            strRoomCatId = strRoomCatId + lstRoomcategory.Items(i).SubItems(1).Text + ","
        Next
        If strRoomCatId <> "" Then
            strRoomCatId = strRoomCatId.Remove(Len(strRoomCatId) - 1, 1)
        End If
    End Sub
End Class
