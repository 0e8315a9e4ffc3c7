' Builds an occupancy forecast workbook in Excel for either one resort or one tour operator at a
' resort, after checking the form's selections. OccupancyTOWise validates the resort, tour
' operator, room categories and date range, then joins the chosen room-category values into a
' comma list. It reads the company header and runs one of two stored procedures, chosen by
' strselectedtext. Rows come back grouped by room category with one row per date, and each
' category gets a four-column block of allotted, occupied, available and occupancy percent, with a
' total row under it. A further block after the last category sums every category per date and is
' converted to a percentage in a second pass once the reader is closed; Option Strict Off is what
' allows the late-bound calls on the Object-typed workbook and sheet.
Option Strict Off
Option Explicit On
Imports System
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Office.Interop
Partial Public Class frmReport
	Inherits System.Windows.Forms.Form
	
	'Occupancy forecast for Resort ,Tour - operator wise
    Private Sub OccupancyTOWise()
        ' Holds the forecast rows from the stored procedure; every early exit after it is opened
        ' closes it first.
        Dim rs As SqlClient.SqlDataReader
        Dim rscompany As SqlClient.SqlDataReader

        Dim stroperator As String
        Dim strresort As String


        ' Report-specific checks: the resort-wise report needs a resort, and the operator-wise
        ' report needs an operator and then a resort; any other strselectedtext skips both and
        ' goes straight to the general checks below.
        Select Case strselectedtext
            Case "Occupancy Forecast Resort wise "
                If cboresortname.SelectedIndex = -1 Then
                    FiesMessageBox.FiesMsgBox.Show("Select Resort", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                    cboresortname.Focus()
                    Exit Sub
                End If
            Case "Occupancy forecast Tour Operator wise "
                If cboTouroperator.SelectedIndex = -1 Then
                    FiesMessageBox.FiesMsgBox.Show("Select Tour Operator", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                    cboTouroperator.Focus()
                    Exit Sub
                End If
                If cboresortname.SelectedIndex = -1 Then
                    FiesMessageBox.FiesMsgBox.Show("Select Resort", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                    cboresortname.Focus()
                    Exit Sub
                End If
        End Select

        Dim curtotalrooms, colrooms, totaloccupied As Integer
        Dim strCompanyname, stradd1, stradd2, stradd3 As String
        ' noofresort is the number of date rows per category and noofrows the number of room
        ' categories; both are taken from the first result row.
        Dim i, k, noofresort, noofrows As Integer

        stroperator = ""
        strresort = ""
        strCompanyname = ""
        stradd1 = ""
        stradd2 = ""
        stradd3 = ""

        If cboresortname.SelectedIndex = -1 Then
            FiesMessageBox.FiesMsgBox.Show("Select Resort", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
            cboresortname.Focus()
            Exit Sub
        End If
        ' With no room categories listed there is nothing to build the category filter from, so
        ' the report stops before any query runs.
        If lstRoomcategory.Items.Count = 0 Then
            FiesMessageBox.FiesMsgBox.Show("Room category not available", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
            cboresortname.Focus()
            Exit Sub
        End If
        If lstRoomcategory.Items.Count = 0 Then
            Exit Sub
        End If
        ' Collects the second-column text of each checked category into a comma-terminated list,
        ' which is passed to the stored procedure as one quoted argument.
        For i = 0 To lstRoomcategory.Items.Count - 1
            If lstRoomcategory.Items(i).Checked = True Then
                stroperator = stroperator & lstRoomcategory.Items(i).SubItems(1).Text & ","
            End If
        Next
        ' When nothing is checked, both forecast reports fall back to every listed category rather
        ' than rejecting the request.
        If stroperator = "" AndAlso (strselectedtext = "Occupancy Forecast Resort wise " Or strselectedtext = "Occupancy forecast Tour Operator wise ") Then
            For i = 0 To lstRoomcategory.Items.Count - 1
                stroperator = stroperator & lstRoomcategory.Items(i).SubItems(1).Text & ","
            Next
        End If

        ' The list can only still be empty for a strselectedtext other than the two forecast
        ' reports, because those always fill it above once at least one item exists.
        If stroperator = "" Then
            FiesMessageBox.FiesMsgBox.Show("Select RoomCategory ", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
            lstRoomcategory.Focus()
            Exit Sub
        End If
        ' Drops the trailing comma, e.g. "3,7," becomes "3,7"; this only works because the list is
        ' known to be non-empty at this point.
        stroperator = stroperator.Remove(Len(stroperator) - 1, 1)
        ' Equal dates pass and give a one-day forecast; only a From date later than the To date is
        ' refused.
        If dtpFrom.Value > dtpTo.Value Then
            FiesMessageBox.FiesMsgBox.Show("To date should be greater than from date", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
            Exit Sub
        End If
        Dim frmdate As String
        ' Dates go into the call as quoted yyyy/MM/dd literals, built with a fixed pattern rather
        ' than the picker's display format.
        frmdate = "'" & Format(dtpFrom.Value, "yyyy/MM/dd") & "'"

        Dim todate As String

        todate = "'" & Format(dtpTo.Value, "yyyy/MM/dd") & "'"

        rs = Nothing
        objReport = New ReportDocument
        ' The company name and three address lines fill the sheet header; if no company row comes
        ' back they stay empty strings and the header rows are still written.
        rscompany = objclsres.fnReturnRecordset("select companyname, companyaddress1,companyaddress2,companyaddress3 from company where companyid = " & Gintcompanyid & "")
        If rscompany.HasRows = True Then
            strCompanyname = UCase(rscompany.Item("companyname"))
            stradd1 = rscompany.Item("companyaddress1").ToString()
            stradd2 = rscompany.Item("companyaddress2").ToString()
            stradd3 = rscompany.Item("companyaddress3").ToString()
        End If
        rscompany.Close()
        Dim strfirstquery As String
        ' Both procedures take the date range, the resort value, the category list with single
        ' quotes doubled, and the company id; the operator-wise one also takes the tour operator
        ' value before the company id.
        Select Case strselectedtext
            Case "Occupancy Forecast Resort wise "
                strfirstquery = "spresortoccupancyforecast " & frmdate & "," & todate & "," & cboresortname.SelectedValue & ",'" & stroperator.Replace("'", "''") & "'," & Gintcompanyid & ""
                rs = objclsres.fnReturnRecordset("spresortoccupancyforecast " & frmdate & "," & todate & "," & cboresortname.SelectedValue & ",'" & stroperator.Replace("'", "''") & "'," & Gintcompanyid & "")

            Case "Occupancy forecast Tour Operator wise "
                rs = objclsres.fnReturnRecordset("sptooccupancyforecast " & frmdate & "," & todate & "," & Val(cboresortname.SelectedValue) & ",'" & stroperator.Replace("'", "''") & "'," & Val(cboTouroperator.SelectedValue) & "," & Gintcompanyid & "")
        End Select
        'When the result is no null process following steps
        If rs.HasRows = True Then
            ' Fields are read here before any Read call, and the loop below handles the current
            ' row before advancing, so the code relies on the returned reader already standing on
            ' its first row.
            noofrows = rs.Item("noofRoomcategory")
            ' A zero category count from the procedure is reported as a selection problem, and the
            ' method stops before Excel is started.
            If noofrows = 0 Then
                FiesMessageBox.FiesMsgBox.Show("Select Room category", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                rs.Close()
                Exit Sub
            End If
        Else
            FiesMessageBox.FiesMsgBox.Show("No records are available", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
            rs.Close()
            Exit Sub
        End If
        Dim oXL As Microsoft.Office.Interop.Excel.Application
        Dim oWB As Object
        Dim oSheet As Object
        ' A new Excel instance is started for each report; the workbook and sheet are typed as
        ' Object, so their members are resolved late.
        oXL = New Microsoft.Office.Interop.Excel.ApplicationClass
        oWB = oXL.Workbooks.Add()
        oSheet = oWB.Worksheets(1)
        oSheet.PageSetup.Orientation = Microsoft.Office.Interop.Excel.XlPageOrientation.xlLandscape
        ' Rows 1 to 4 hold the company header, each merged across columns A to O and indented with
        ' three spaces.
        oSheet.Cells(1, 1) = "   " & strCompanyname
        oSheet.Range(oSheet.Cells(1, 1), oSheet.Cells(1, 15)).MergeCells = True
        oSheet.Cells(1, 1).Font.Bold = True
        oSheet.Cells(1, 1).Font.Size = 14
        oSheet.Cells(2, 1) = "   " & stradd1
        oSheet.Range(oSheet.Cells(2, 1), oSheet.Cells(2, 15)).MergeCells = True
        oSheet.Cells(2, 1).Font.Size = 12
        oSheet.Cells(3, 1) = "   " & stradd2
        oSheet.Range(oSheet.Cells(3, 1), oSheet.Cells(3, 15)).MergeCells = True
        oSheet.Cells(3, 1).Font.Size = 12
        oSheet.Cells(4, 1) = "   " & stradd3
        oSheet.Range(oSheet.Cells(4, 1), oSheet.Cells(4, 15)).MergeCells = True
        oSheet.Cells(4, 1).Font.Size = 12
        Dim m As Long
        ' Underlines the header block on row 4 across columns A to M.
        For m = 1 To 13
            oSheet.Cells(4, m).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
            oSheet.Cells(4, m).Borders(Excel.XlBordersIndex.xlEdgeBottom).Weight = 2
        Next
        ' Rows 6 and 7 carry a title and the period line, worded for whichever report was run; the
        ' period uses dd/MM/yyyy while the date column below uses yyyy/MM/dd.
        Select Case strselectedtext
            Case "Occupancy Forecast Resort wise "
                oSheet.Cells(6, 1) = "Occupancy forecast:" & cboresortname.Text
                oSheet.Range(oSheet.Cells(6, 1), oSheet.Cells(6, 15)).MergeCells = True
                oSheet.Cells(6, 1).Font.Size = 12

                oSheet.Cells(7, 1) = "Resort Occupancy forecast for the period " & Format(dtpFrom.Value, "dd/MM/yyyy ") & " to " & Format(dtpTo.Value, "dd/MM/yyyy ")
                oSheet.Range(oSheet.Cells(7, 1), oSheet.Cells(7, 15)).MergeCells = True
                oSheet.Cells(7, 1).Font.Size = 12

            Case "Occupancy forecast Tour Operator wise "
                oSheet.Cells(6, 1) = "Occupancy forecast:" & cboTouroperator.Text & " with " & cboresortname.Text
                oSheet.Range(oSheet.Cells(6, 1), oSheet.Cells(6, 15)).MergeCells = True
                oSheet.Cells(6, 1).Font.Size = 12

                oSheet.Cells(7, 1) = "Operator Occupancy forecast for the period " & Format(dtpFrom.Value, "dd/MM/yyyy ") & " to " & Format(dtpTo.Value, "dd/MM/yyyy ")
                oSheet.Range(oSheet.Cells(7, 1), oSheet.Cells(7, 15)).MergeCells = True
                oSheet.Cells(7, 1).Font.Size = 12

        End Select
        ' noofRecords is used as the number of date rows in every category block, so each category
        ' must return the same count of dates in the same order for the rows to line up and for
        ' the total row to fall directly below the data.
        noofresort = rs.Item("noofRecords")

        Dim row, col As Integer
        ' Row 9 holds the category names, row 10 (k) holds the column headings, and data starts on
        ' row 11; the total row is k + noofresort + 1, e.g. 30 dates give data in rows 11 to 40
        ' and totals in row 41.
        k = 10
        row = k
        colrooms = (noofrows * 4) + 2
        oSheet.Range("a1").ColumnWidth = 11

        Dim catCol, sumrooms, pscen, sumoccupied, sumAlloted As Integer

        ' col is the start of the next free category block and catCol the block being filled;
        ' curtotalrooms and totaloccupied gather the allotted and occupied totals of all
        ' categories for the final percentage.
        col = 2
        catCol = col
        curtotalrooms = 0
        totaloccupied = 0
        If rs.HasRows Then
            Do
                ' A change of roomCategory starts a new block, so the procedure must return each
                ' category's rows together; a category that reappeared later would get a second
                ' block.
                If strresort <> rs.Item("roomCategory") Then

                    ' The previous category's totals are written only when the next category
                    ' starts, and the last category is finished after the loop; the first category
                    ' skips this step because strresort is still empty.
                    If strresort <> "" Then

                        oSheet.Cells(noofresort + k + 1, 1) = "Total"
                        oSheet.Cells(noofresort + k + 1, 1).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                        oSheet.Cells(noofresort + k + 1, catCol) = sumAlloted
                        oSheet.Cells(noofresort + k + 1, catCol).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1

                        oSheet.Cells(noofresort + k + 1, catCol + 1) = sumoccupied
                        oSheet.Cells(noofresort + k + 1, catCol + 1).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1

                        oSheet.Cells(noofresort + k + 1, catCol + 2) = sumAlloted - sumoccupied
                        oSheet.Cells(noofresort + k + 1, catCol + 2).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1

                        ' A category with zero allotted rooms gets 0 instead of a division by
                        ' zero; otherwise, e.g. 45 occupied of 60 allotted gives the text 75.00.
                        If sumAlloted = 0 Then
                            oSheet.Cells(noofresort + k + 1, catCol + 3) = 0
                        Else
                            oSheet.Cells(noofresort + k + 1, catCol + 3) = Format((sumoccupied / sumAlloted * 100), "###0.00")
                        End If
                        oSheet.Cells(noofresort + k + 1, catCol + 3).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                        curtotalrooms = curtotalrooms + sumAlloted
                        totaloccupied = totaloccupied + sumoccupied
                    End If
                    ' Resets the per-category sums and sends row back to the first data row, so
                    ' the new block fills the same date rows as the previous one.
                    sumAlloted = 0
                    sumoccupied = 0
                    row = k + 1
                    pscen = 0
                    oSheet.Cells(9, col) = rs.Item("roomCategory")
                    oSheet.Range(oSheet.Cells(9, col), oSheet.Cells(9, col + 3)).MergeCells = True
                    oSheet.Cells(9, col).HorizontalAlignment = Excel.Constants.xlCenter
                    ' The shared Date heading and the all-category headings are rewritten on every
                    ' category change; writing them again leaves the same text.
                    oSheet.Cells(k, 1) = "Date"
                    oSheet.Cells(k, 1).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                    oSheet.Cells(k, 1).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                    oSheet.Cells(k, 1).HorizontalAlignment = Excel.Constants.xlCenter
                    oSheet.Cells(k, col) = "Allo"
                    oSheet.Cells(k, col).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                    oSheet.Cells(k, col).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                    oSheet.Cells(k, col).ColumnWidth = 10
                    oSheet.Cells(k, col).HorizontalAlignment = Excel.Constants.xlRight
                    oSheet.Cells(k, col + 1) = "Occp"
                    oSheet.Cells(k, col + 1).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                    oSheet.Cells(k, col + 1).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                    oSheet.Cells(k, col + 1).ColumnWidth = 10
                    oSheet.Cells(k, col + 1).HorizontalAlignment = Excel.Constants.xlRight
                    oSheet.Cells(k, col + 2) = "Avl"
                    oSheet.Cells(k, col + 2).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                    oSheet.Cells(k, col + 2).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                    oSheet.Cells(k, col + 2).ColumnWidth = 10
                    oSheet.Cells(k, col + 2).HorizontalAlignment = Excel.Constants.xlRight
                    oSheet.Cells(k, col + 3) = "Occp %"
                    oSheet.Cells(k, col + 3).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                    oSheet.Cells(k, col + 3).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                    oSheet.Cells(k, col + 3).ColumnWidth = 10
                    oSheet.Cells(k, col + 3).HorizontalAlignment = Excel.Constants.xlRight

                    ' In the all-category block, Tot Pax holds summed pax, Tot Rms summed occupied
                    ' rooms and Avl summed available rooms; Tot Occ % first collects summed
                    ' allotted rooms and is turned into a percentage after the loop.
                    oSheet.Cells(k, colrooms) = "Tot Pax"
                    oSheet.Cells(k, colrooms).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                    oSheet.Cells(k, colrooms).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                    oSheet.Cells(k, colrooms).ColumnWidth = 10
                    oSheet.Cells(k, colrooms).HorizontalAlignment = Excel.Constants.xlRight
                    oSheet.Cells(k, colrooms + 1) = " Tot Rms "
                    oSheet.Cells(k, colrooms + 1).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                    oSheet.Cells(k, colrooms + 1).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                    oSheet.Cells(k, colrooms + 1).ColumnWidth = 10
                    oSheet.Cells(k, colrooms + 1).HorizontalAlignment = Excel.Constants.xlRight
                    oSheet.Cells(k, colrooms + 2) = " Avl  "
                    oSheet.Cells(k, colrooms + 2).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                    oSheet.Cells(k, colrooms + 2).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                    oSheet.Cells(k, colrooms + 2).ColumnWidth = 10
                    oSheet.Cells(k, colrooms + 2).HorizontalAlignment = Excel.Constants.xlRight
                    oSheet.Cells(k, colrooms + 3) = "Tot Occ %"
                    oSheet.Cells(k, colrooms + 3).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                    oSheet.Cells(k, colrooms + 3).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                    oSheet.Cells(k, colrooms + 3).ColumnWidth = 12
                    oSheet.Cells(k, colrooms + 3).HorizontalAlignment = Excel.Constants.xlRight

                    ' catCol keeps the start column of the category being filled; col already points
                    ' at the next block.
                    catCol = col
                    col = col + 4
                End If
                ' Every category rewrites the date cell of the same row, which is why the dates
                ' must match across categories; the 0.07 width nudge on each row is undone by the
                ' AutoFit at the end.
                oSheet.Cells(row, 1) = Format(CDate(rs.Item("dtDate")), "yyyy/MM/dd")
                oSheet.Cells(row, 1).ColumnWidth = oSheet.Cells(row, 1).ColumnWidth + 0.07

                ' Per-date cells of the current block hold allotted, occupied, available as their
                ' difference, and occupancy percent, with 0 for a date where nothing is allotted.
                oSheet.Cells(row, catCol) = rs.Item("alloted")
                sumAlloted = sumAlloted + rs.Item("alloted")

                oSheet.Cells(row, catCol + 1) = rs.Item("occupied")
                sumoccupied = sumoccupied + rs.Item("occupied")

                oSheet.Cells(row, catCol + 2) = rs.Item("alloted") - rs.Item("occupied")
                If rs.Item("alloted") = 0 Then
                    oSheet.Cells(row, catCol + 3) = 0
                Else
                    oSheet.Cells(row, catCol + 3) = Format((rs.Item("occupied") / rs.Item("alloted")) * 100, "###0.00")
                End If
                ' The all-category cells add onto whatever earlier categories left in the same
                ' row; an empty cell reads as Nothing, which late binding adds as zero, so the
                ' first category starts each sum.
                oSheet.Cells(row, colrooms) = oSheet.Cells(row, colrooms).value + Val(rs.Item("noofpax"))
                oSheet.Cells(row, colrooms + 1) = oSheet.Cells(row, colrooms + 1).value + rs.Item("occupied")


                oSheet.Cells(row, colrooms + 2) = oSheet.Cells(row, colrooms + 2).value + (rs.Item("alloted") - rs.Item("occupied"))
                ' This column holds allotted rooms for now, not a percentage; e.g. 10 and 12
                ' allotted in two categories leave 22 here until the pass after the loop.
                oSheet.Cells(row, colrooms + 3) = oSheet.Cells(row, colrooms + 3).value + (rs.Item("alloted"))
                row = row + 1
                ' Recording the category after the row is written is what lets the next row detect
                ' a change.
                strresort = rs.Item("roomCategory")

            Loop Until rs.Read = False
        End If
        ' Everything after this point works only from cell values already on the sheet.
        rs.Close()

        ' Finishes the total row of the last category, which the change check inside the loop
        ' never reaches.
        oSheet.Cells(noofresort + k + 1, 1) = "Total"
        oSheet.Cells(noofresort + k + 1, 1).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
        oSheet.Cells(noofresort + k + 1, catCol) = sumAlloted
        oSheet.Cells(noofresort + k + 1, catCol).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1

        oSheet.Cells(noofresort + k + 1, catCol + 1) = sumoccupied
        oSheet.Cells(noofresort + k + 1, catCol + 1).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1

        oSheet.Cells(noofresort + k + 1, catCol + 2) = sumAlloted - sumoccupied
        oSheet.Cells(noofresort + k + 1, catCol + 2).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1

        If sumAlloted = 0 Then
            oSheet.Cells(noofresort + k + 1, catCol + 3) = 0
        Else
            oSheet.Cells(noofresort + k + 1, catCol + 3) = Format((sumoccupied / sumAlloted * 100), "###0.00")
        End If
        oSheet.Cells(noofresort + k + 1, catCol + 3).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
        curtotalrooms = curtotalrooms + sumAlloted
        totaloccupied = totaloccupied + sumoccupied


        ' A second pass over the same date rows reuses sumrooms, sumoccupied and sumAlloted to
        ' total pax, occupied and available rooms, so sumAlloted no longer means allotted here.
        sumrooms = 0
        sumAlloted = 0
        sumoccupied = 0
        row = k + 1

        For i = 1 To noofresort

            sumrooms = sumrooms + oSheet.Cells(row, colrooms).value
            sumoccupied = sumoccupied + oSheet.Cells(row, colrooms + 1).value
            sumAlloted = sumAlloted + oSheet.Cells(row, colrooms + 2).value
            ' Turns the accumulated allotted count into occupancy as allotted minus available over
            ' allotted; e.g. 22 allotted and 6 available give (22-6)/22*100 = 72.73, and a zero
            ' count leaves the cell blank.
            If oSheet.Cells(row, colrooms + 3).value <> 0 Then
                oSheet.Cells(row, colrooms + 3).value = Format((oSheet.Cells(row, colrooms + 3).value - oSheet.Cells(row, colrooms + 2).value) / oSheet.Cells(row, colrooms + 3).value * 100, "###0.00")
            Else
                oSheet.Cells(row, colrooms + 3) = ""
            End If

            row = row + 1
        Next
        oSheet.Cells(noofresort + k + 1, colrooms) = sumrooms
        oSheet.Cells(noofresort + k + 1, colrooms).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1

        oSheet.Cells(noofresort + k + 1, colrooms + 1) = sumoccupied
        oSheet.Cells(noofresort + k + 1, colrooms + 1).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1

        oSheet.Cells(noofresort + k + 1, colrooms + 2) = sumAlloted
        oSheet.Cells(noofresort + k + 1, colrooms + 2).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1

        ' The overall percentage uses the per-category totals in curtotalrooms and totaloccupied
        ' rather than the column just summed, and gives 0 when nothing was allotted.
        If curtotalrooms = 0 Then
            oSheet.Cells(noofresort + k + 1, colrooms + 3) = 0
        Else
            oSheet.Cells(noofresort + k + 1, colrooms + 3) = Format((totaloccupied / curtotalrooms * 100), "###0.00")
        End If

        oSheet.Cells(noofresort + k + 1, colrooms + 3).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1

        oXL.FixedDecimalPlaces = 2
        ' Autofits column A through the all-category Avl column; the last heading column keeps its
        ' width of 12.
        For i = 1 To colrooms + 2

            oSheet.Cells(k + 1, i).EntireColumn.AutoFit()
        Next

        ' Marking the workbook saved stops Excel from asking to save when the user closes it; the
        ' sheet is then shown to the user instead of being written to a file.
        oWB.Saved = True
        oXL.Visible = True

    End Sub
End Class
