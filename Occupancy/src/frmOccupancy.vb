' Builds a room-occupancy chart in an Infragistics grid for the resorts checked in a list view,
' over the range set by two date pickers, and can export that grid to an Excel file. The resort
' list is filled on load. If a resort ID is already set, that resort is checked and the chart is
' built at once using the arrival and departure dates. For each checked resort, generateChart
' calls getRoomcategory, which fills the two form fields generateChart then reads. It runs a
' stored procedure, adds one column per room and one row per date below four legend rows, and
' colours each cell by its room state.
Imports CommonModule

Public Class frmOccupancy
    Dim objComnRes As New ClsCommonDB
    ''' <summary>
    ''' Set by getRoomcategory and read by generateChart right after: the number of room categories
    ''' with rooms for the current resort. Zero makes generateChart skip that resort.
    ''' </summary>
    Dim intRoomRCCount As Integer
    ''' <summary>
    ''' Comma-separated room category IDs for the current resort, such as "12,15". This is passed as
    ''' the last argument to the occupancy procedure.
    ''' </summary>
    Dim strRoomCategoryID As String

    Private Sub frmOccupancy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' The list is filled before the preselect loop below, because that loop searches the list
    ''' items for intResortID in sub-item 1.
    ''' </summary>
    Private Sub frmOccupancy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call populateResort()
        ProgressBar1.Visible = False
        lvwResort.View = View.SmallIcon
        dtpFromDate.Value = Now
        dtpToDate.Value = Now
        cmdExport.Visible = False

        ' A nonzero intResortID means a resort is already chosen. The pickers take the date parts
        ' of dtArrdate and dtDepdate, the matching list item is checked, and the chart is built
        ' without pressing the run button.
        If intResortID <> 0 Then
            lvwResort.View = View.SmallIcon
            dtpFromDate.Value = dtArrdate.Date
            dtpToDate.Value = dtDepdate.Date
            Dim intCount As Integer
            For intCount = 0 To lvwResort.Items.Count - 1
                If lvwResort.Items(intCount).SubItems(1).Text = intResortID Then
                    lvwResort.Items(intCount).Checked = True
                    Exit For
                End If
            Next
            Call generateChart()
            ' Export is offered only when the chart produced at least one row.
            If ugresort.Rows.Count <> 0 Then cmdExport.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Lists each resort of the current company whose room categories total a nonzero room count.
    ''' The name goes in the item text and the ID in sub-item 1, which generateChart and the load
    ''' handler read back.
    ''' </summary>
    Private Sub populateResort()
        obj.fnInsertListView(lvwResort, "select r.Name,r.ResortID " & _
            "from resort r inner join ResortRoomCategory rc on rc.ResortID=r.ResortID and rc.Companyid=r.CompanyID and r.companyid=" & intCompanyID & _
            " group by r.Name,r.ResortID having SUM(rc.noofrooms)<>0 ", 2)
    End Sub
    ''' <summary>
    ''' Checks or unchecks every resort item to match the select-all box.
    ''' </summary>
    Private Sub chkSelectResort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectResort.CheckedChanged
        Dim intCount As Integer
        If chkSelectResort.Checked Then
            For intCount = 0 To lvwResort.Items.Count - 1
                lvwResort.Items(intCount).Checked = True
            Next
        Else
            For intCount = 0 To lvwResort.Items.Count - 1
                lvwResort.Items(intCount).Checked = False
            Next
        End If
    End Sub
    ''' <summary>
    ''' Reloads the resort list, which also clears its check marks, and then empties the grid so no
    ''' stale chart can be exported.
    ''' </summary>
    Private Sub cmdResort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResort.Click
        Dim intcount As Integer
        Call populateResort()
        chkSelectResort.Checked = False
        cmdExport.Visible = False
        ugresort.DisplayLayout.Bands(0).Reset()
        ' Rows are deleted from the last index down, so earlier indexes stay valid while rows are
        ' removed.
        For intcount = ugresort.Rows.Count - 1 To 0 Step -1
            ugresort.Rows(intcount).Delete(False)
        Next
    End Sub
    ''' <summary>
    ''' Lays out and colours the chart for every checked resort. Columns 0 to 3 are the date column
    ''' and three hidden columns. Each resort then gets a name column followed by one narrow column
    ''' per room, captioned with its room type. Rows 0 to 3 are legend rows, and date rows start at
    ''' row 4.
    ''' </summary>
    Private Sub generateChart()
        Dim blnskip_RoomType As Boolean, blnFirstRow As Boolean, intNoRC As Integer, blnFirst_RowType As Boolean
        Dim blnisFirstResortCategory As Boolean, strLastRoomType As String, intAddCursor As Integer
        Dim blnFirstPreAlloted As Boolean, blnAddLegendRows As Boolean
        Dim intRCcount As Integer, intRCindex2 As Integer, dtLayout As New DataTable, dtColouring As New DataTable
        Dim intCountColHeader As Integer, intCountRowHeader As Integer
        Dim strresortcategory As String, intIndex As Integer, strPreAlloted As String
        Dim intRCCursorPos As Integer, intAllotted As Integer, intOccupied As Integer
        Dim strRoomType As String, sSQLQuery As String, intSelResortID As Integer

        intCountColHeader = 0
        ProgressBar1.Minimum() = 0
        ugresort.DisplayLayout.Bands(0).Reset()
        For intCountColHeader = ugresort.Rows.Count - 1 To 0 Step -1
            ugresort.Rows(intCountColHeader).Delete(False)
        Next

        Dim intMaximumLvwResort As Integer
        intMaximumLvwResort = lvwResort.Items.Count
        ' The progress bar counts every list item, checked or not, and advances once per item in
        ' the loop below.
        ProgressBar1.Maximum = intMaximumLvwResort

        ' Column index where the first resort's name column goes, after the date column and the
        ' three hidden columns.
        intCountColHeader = 4
        blnFirstPreAlloted = True
        blnAddLegendRows = True
        blnisFirstResortCategory = False
        blnFirst_RowType = True
        blnskip_RoomType = False
        Dim intColCount As Integer
        Dim intAssignSoSS As Integer

        ' Setting Value above Maximum throws, which happens when the list is empty. The Try lets
        ' that pass silently.
        Try
            ProgressBar1.Value() = 1
        Catch ex As Exception
        End Try

        For intcount As Integer = 0 To intMaximumLvwResort - 1
            If lvwResort.Items(intcount).Checked Then
                intSelResortID = lvwResort.Items(intcount).SubItems(1).Text
                strresortcategory = lvwResort.Items(intcount).Text
                ' Must run before the query is built. It refreshes intRoomRCCount and
                ' strRoomCategoryID for this resort.
                Call getRoomcategory(intSelResortID)
                If intRoomRCCount <> 0 Then
                    sSQLQuery = "spResortOccupancy '" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "','" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'," & _
                    intSelResortID & " ," & intCompanyID & ",'" & strRoomCategoryID & "'"

                    ' The same query fills two tables: dtLayout builds columns and rows, and
                    ' dtColouring drives the colouring.
                    dtLayout = objsto.fnReturnDataTable(sSQLQuery)
                    dtColouring = objsto.fnReturnDataTable(sSQLQuery)
                    strRoomType = ""
                    blnFirstRow = True
                    For intCountRowHeader = 0 To dtLayout.Rows.Count - 1
                        ' A row with zero rooms stops the layout scan for this resort, and
                        ' blnskip_RoomType then suppresses its colouring pass.
                        If dtLayout.Rows(intCountRowHeader)("noofrooms") <> 0 Then
                            blnskip_RoomType = False
                            ' A new room type begins a new block of columns, one per room of that
                            ' type.
                            If dtLayout.Rows(intCountRowHeader)("roomtype") <> strRoomType Then
                                intNoRC = dtLayout.Rows(intCountRowHeader)("noofrooms")
                                If intNoRC <> 0 Then
                                    ' The fixed date and hidden columns are added once for the
                                    ' whole chart, before the first resort column.
                                    If blnFirst_RowType Then
                                        ugresort.DisplayLayout.Bands(0).Columns.Add(0, "Date")
                                        ugresort.DisplayLayout.Bands(0).Columns(0).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                                        ugresort.DisplayLayout.Bands(0).Columns.Add(1, " ")
                                        ugresort.DisplayLayout.Bands(0).Columns.Add(2, " ")
                                        ugresort.DisplayLayout.Bands(0).Columns.Add(3, " ")
                                        ugresort.DisplayLayout.Bands(0).Columns(0).Width = 75
                                        ugresort.DisplayLayout.Bands(0).Columns(1).Hidden = True
                                        ugresort.DisplayLayout.Bands(0).Columns(2).Hidden = True
                                        ugresort.DisplayLayout.Bands(0).Columns(3).Hidden = True
                                        blnFirst_RowType = False
                                    End If
                                    ' Runs once per resort. It adds the resort name column at
                                    ' intCountColHeader with a shaded body, and keeps legend rows
                                    ' 0 to 3 white in that column.
                                    If blnFirstRow Then
                                        ugresort.DisplayLayout.Bands(0).Columns.Add(intCountColHeader, strresortcategory)
                                        ugresort.DisplayLayout.Bands(0).Columns(intCountColHeader).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                                        ugresort.DisplayLayout.Bands(0).Columns(intCountColHeader).Header.Appearance.FontData.SizeInPoints = 6
                                        ' If the Try fails, the same shading and legend whitening
                                        ' are applied to the previous column index.
                                        Try
                                            ugresort.DisplayLayout.Bands(0).Columns(intCountColHeader).CellAppearance.BackColor = Color.FromArgb(253, 233, 217)
                                            ugresort.DisplayLayout.Bands(0).Columns(intCountColHeader).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                                            If ugresort.Rows.Count <> 0 Then
                                                ugresort.Rows(0).Cells(intCountColHeader).Appearance.BackColor = Color.White
                                                ugresort.Rows(1).Cells(intCountColHeader).Appearance.BackColor = Color.White
                                                ugresort.Rows(2).Cells(intCountColHeader).Appearance.BackColor = Color.White
                                                ugresort.Rows(3).Cells(intCountColHeader).Appearance.BackColor = Color.White
                                            End If

                                        Catch ex As Exception
                                            ugresort.DisplayLayout.Bands(0).Columns(intCountColHeader - 1).CellAppearance.BackColor = Color.FromArgb(253, 233, 217)
                                            If ugresort.Rows.Count <> 0 Then
                                                ugresort.Rows(0).Cells(intCountColHeader - 1).Appearance.BackColor = Color.White
                                                ugresort.Rows(1).Cells(intCountColHeader - 1).Appearance.BackColor = Color.White
                                                ugresort.Rows(2).Cells(intCountColHeader - 1).Appearance.BackColor = Color.White
                                                ugresort.Rows(3).Cells(intCountColHeader - 1).Appearance.BackColor = Color.White
                                            End If
                                        End Try

                                        ' The four legend rows are added only once, with the first
                                        ' resort. Their label colours match the cell states used
                                        ' later: grey for released, white for allotted, red for
                                        ' stop sales and green for sold.
                                        If blnAddLegendRows Then
                                            ugresort.DisplayLayout.Bands(0).AddNew()
                                            ugresort.DisplayLayout.Bands(0).AddNew()
                                            ugresort.DisplayLayout.Bands(0).AddNew()
                                            ugresort.DisplayLayout.Bands(0).AddNew()

                                            ugresort.Rows(0).Cells(0).Appearance.BackColor = Color.FromArgb(127, 127, 127)
                                            ugresort.Rows(0).Cells(0).Value = "Released"
                                            ugresort.Rows(1).Cells(0).Value = "Allotted"
                                            ugresort.Rows(2).Cells(0).Appearance.BackColor = Color.Red
                                            ugresort.Rows(2).Cells(0).Value = "Stop Sales"
                                            ugresort.Rows(3).Cells(0).Appearance.BackColor = Color.FromArgb(146, 208, 80)
                                            ugresort.Rows(3).Cells(0).Value = "CMFD Sold"

                                            ugresort.Rows(0).Cells(intCountColHeader).Appearance.BackColor = Color.White
                                            ugresort.Rows(1).Cells(intCountColHeader).Appearance.BackColor = Color.White
                                            ugresort.Rows(2).Cells(intCountColHeader).Appearance.BackColor = Color.White
                                            ugresort.Rows(3).Cells(intCountColHeader).Appearance.BackColor = Color.White

                                            blnAddLegendRows = False
                                        End If
                                        blnFirstRow = False
                                    End If
                                    intCountColHeader = intCountColHeader + 1
                                    ' The next free index is taken from the column count, so new
                                    ' columns are always appended. For example, a name column at 4
                                    ' gives 5 here, and 3 rooms make intNoRC 8, which adds columns
                                    ' 5, 6 and 7.
                                    intCountColHeader = ugresort.DisplayLayout.Bands(0).Columns.Count
                                    intNoRC = intNoRC + intCountColHeader
                                    intColCount = intCountColHeader
                                    'Column ranges for a roomcategory
                                    intIndex = intCountColHeader
                                    For intCountColHeader = intIndex To intNoRC - 1
                                        ugresort.DisplayLayout.Bands(0).Columns.Add(intCountColHeader, dtLayout.Rows(intCountRowHeader)("roomtype"))
                                        ugresort.DisplayLayout.Bands(0).Columns(intCountColHeader).Width = 35
                                        ugresort.DisplayLayout.Bands(0).Columns(intCountColHeader).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                                        ugresort.DisplayLayout.Bands(0).Columns(intCountColHeader).Header.Appearance.FontData.SizeInPoints = 6
                                    Next
                                End If
                                strRoomType = dtLayout.Rows(intCountRowHeader)("roomtype")
                            End If
                            ' Date rows are added only for rows of the first room type seen in the
                            ' whole run, since blnFirstPreAlloted is never reset. That makes one
                            ' grid row per date, shared by all resorts and room types.
                            If ugresort.DisplayLayout.Bands(0).Columns.Count > 3 Then
                                If blnFirstPreAlloted Then
                                    strPreAlloted = dtLayout.Rows(intCountRowHeader)("roomtype")
                                    blnFirstPreAlloted = False
                                End If
                                If dtLayout.Rows(intCountRowHeader)("roomtype") = strPreAlloted Then
                                    ugresort.DisplayLayout.Bands(0).AddNew()
                                    ugresort.Rows(ugresort.Rows.Count - 1).Cells(0).Value = Format(dtLayout.Rows(intCountRowHeader)("dtdate"), "dd-MMM-yy")
                                End If

                            End If
                        Else
                            blnskip_RoomType = True
                            Exit For
                        End If

                    Next
                    If Not blnskip_RoomType Then
                        ' The first resort's room columns start at 5, just after its name column
                        ' at 4. A later resort starts one past the previous resort's last room
                        ' column, which skips its own name column.
                        If blnisFirstResortCategory = False Then
                            intRCCursorPos = 5
                            intAddCursor = 5
                        Else
                            intRCCursorPos = intRCindex2 + 1
                            intAddCursor = intRCindex2 + 1
                        End If
                        ' Row 4 is the first date row, under the four legend rows.
                        intCountRowHeader = 4

                        ' Second pass: colouring. It assumes dtColouring is grouped by room type,
                        ' each group holding one row per date in the same order as the date rows
                        ' built above. Cells are reached by position, not by matching the date.
                        For intRCcount = 0 To dtColouring.Rows.Count - 1
                            intOccupied = dtColouring.Rows(intRCcount)("occupied")
                            intAllotted = dtColouring.Rows(intRCcount)("rcalloted")
                            intMaximumLvwResort = dtColouring.Rows(intRCcount)("noofrooms")
                            ' For one room type on one date, cells from intRCCursorPos to
                            ' intRCCursorPos + noofrooms - 1 are painted in layers. All matching
                            ' cells turn grey, then the first rcalloted cells turn white, then the
                            ' first occupied cells turn green, then the first stop-sales cells
                            ' turn red. Each later layer paints over the earlier ones from the
                            ' left. For example, 3 rooms at 5 to 7 with 2 allotted and 1 occupied
                            ' give 5 green, 6 white and 7 grey.
                            If intMaximumLvwResort <> 0 Then
                                intMaximumLvwResort = intMaximumLvwResort + intRCCursorPos
                                For intRCindex2 = intRCCursorPos To intMaximumLvwResort - 1
                                    If ugresort.DisplayLayout.Bands(0).Columns(intRCindex2).Header.Caption = dtColouring.Rows(intRCcount)("roomtype") Then
                                        ugresort.Rows(intCountRowHeader).Cells(intRCindex2).Appearance.BackColor = Color.FromArgb(127, 127, 127)
                                        ' strLastRoomType holds the previous room type, so the
                                        ' release period label is written once per room type, in
                                        ' legend row 0 above its first column.
                                        If dtColouring.Rows(intRCcount)("roomtype") <> strLastRoomType Then
                                            If Not IsDBNull(dtColouring.Rows(intRCcount)("relperiod")) Then
                                                If dtColouring.Rows(intRCcount)("relperiod") <> 0 Then
                                                    ugresort.Rows(0).Cells(intRCindex2).Value = "RP-" & dtColouring.Rows(intRCcount)("relperiod")
                                                End If
                                            End If
                                        End If
                                        strLastRoomType = dtColouring.Rows(intRCcount)("roomtype")
                                    End If
                                Next

                                For intRCindex2 = intRCCursorPos To intMaximumLvwResort - 1
                                    If intAllotted <> 0 Then
                                        ugresort.Rows(intCountRowHeader).Cells(intRCindex2).Appearance.BackColor = Color.White
                                        intAllotted = intAllotted - 1
                                    End If
                                Next

                                For intRCindex2 = intRCCursorPos To intMaximumLvwResort - 1
                                    If intOccupied <> 0 Then
                                        ugresort.Rows(intCountRowHeader).Cells(intRCindex2).Appearance.BackColor = Color.FromArgb(146, 208, 80)
                                        intOccupied = intOccupied - 1
                                    End If
                                Next

                                ' The date goes in yyyyMMdd form so the string can be compared
                                ' against the stop-sales date range. Val turns a missing result
                                ' into 0, which skips the red layer.
                                Dim strDate As String = Format(dtColouring.Rows(intRCcount)("dtdate"), "yyyyMMdd")
                                intAssignSoSS = Val(objsto.fnReturnField("select NoOfRooms from StopSalesDetails ssd inner join StopSalesHeader ssh on ssd.StopSalesHeadId=ssh.StopSalesID where ssd.dRoomcategoryid=" & _
                                                                         dtColouring.Rows(intRCcount)("roomcatid") & " and ssd.Companyid=" & intCompanyID & " and '" & strDate & "' between ssd.FromDate and ssd.todate " & _
                                                                         "and ssh.Cancelled=0 and ssh.Confirmed=1"))
                                If intAssignSoSS <> 0 Then
                                    For intRCindex2 = intRCCursorPos To intMaximumLvwResort - 1
                                        If intAssignSoSS <> 0 Then
                                            ugresort.Rows(intCountRowHeader).Cells(intRCindex2).Appearance.BackColor = Color.Red
                                            intAssignSoSS = intAssignSoSS - 1
                                        End If
                                    Next
                                End If

                            End If
                            ' Same room type on the next row: the cursor returns to this type's
                            ' first column, and the row index moves down one date.
                            intRCCursorPos = intAddCursor

                            ' When the room type changes, the cursor moves to intRCindex2, which
                            ' the last For loop left one past this type's final column. The row is
                            ' set to 3 so the increment below brings it back to date row 4.
                            If intRCcount <> dtColouring.Rows.Count - 1 Then
                                If dtColouring.Rows(intRCcount)("roomtype") <> dtColouring.Rows(intRCcount + 1)("roomtype") Then
                                    intRCCursorPos = intRCindex2
                                    intCountRowHeader = 3
                                    intAddCursor = intRCindex2
                                End If
                            End If
                            intCountRowHeader = intCountRowHeader + 1
                        Next
                        ' Later resorts take their starting column from intRCindex2 instead of the
                        ' fixed 5.
                        blnisFirstResortCategory = True
                    End If
                End If
            End If
            ProgressBar1.Value() = intcount + 1
        Next intcount
    End Sub
    ''' <summary>
    ''' Collects the IDs of this resort's room categories that have rooms, joined by commas. The
    ''' trailing comma is removed only when at least one ID was added, so an empty result stays
    ''' empty and the count stays 0.
    ''' </summary>
    Private Sub getRoomcategory(ByVal intresortid As Integer)
        Dim dtroomcategory As New DataTable
        Dim I As Integer
        strRoomCategoryID = ""
        intRoomRCCount = 0
        dtroomcategory = objsto.fnReturnDataTable("select CompanyID,RoomCategoryId,resortid from ResortRoomCategory where NoOfRooms >0 " & _
                " and companyid=" & intCompanyID & " and resortid=" & intresortid & " ")
        For I = 0 To dtroomcategory.Rows.Count - 1
            strRoomCategoryID = strRoomCategoryID & dtroomcategory.Rows(I)(1) & ","
            intRoomRCCount = intRoomRCCount + 1
        Next
        If intRoomRCCount <> 0 Then strRoomCategoryID = strRoomCategoryID.Remove(Len(strRoomCategoryID) - 1, 1)
    End Sub
    ''' <summary>
    ''' Asks for a .xls file name, exports the grid to it, then opens the file with the shell.
    ''' Cancelling the dialog or giving an empty name exits without exporting. Any exception is
    ''' shown in a message box.
    ''' </summary>
    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        Try
            If ugresort.Rows.Count <> 0 Then
                SaveFileDialog1.Filter = "Excel|*.xls"
                If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
                If SaveFileDialog1.FileName = Nothing Then Exit Sub
                UltraGridExcelExporter1.Export(ugresort, SaveFileDialog1.FileName)
                System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
            End If
        Catch ex As Exception
            FiesMessageBox.FiesMsgBox.Show(ex.Message, GStrMsgBoxCaption)
        End Try
    End Sub
    ''' <summary>
    ''' Requires at least one checked resort and a from date no later than the to date. It then
    ''' builds the chart, keeping the progress bar visible while it runs, and shows Export only if
    ''' rows were produced.
    ''' </summary>
    Private Sub cmdExe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExe.Click
        If lvwResort.CheckedItems.Count = 0 Then
            FiesMessageBox.FiesMsgBox.Show("Select any resort", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.COk, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
            Exit Sub
        End If
        If dtpFromDate.Value > dtpToDate.Value Then
            FiesMessageBox.FiesMsgBox.Show("From date should not be greater than To date", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.COk, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
        Else
            ProgressBar1.Visible = True
            Call generateChart()
            ProgressBar1.Visible = False
            If ugresort.Rows.Count > 0 Then
                cmdExport.Visible = True
            Else
                cmdExport.Visible = False
            End If
        End If
    End Sub
    Private Sub invControls()
    End Sub
    Private Sub cmdexit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdexit.Click
        Me.Close()
    End Sub

End Class
