' Builds an Excel occupancy sheet for one resort over a date range. It checks the form's
' selections, reads the company header, and calls a stored procedure that returns one row per room
' type and date. The first row also carries the number of room types and the number of dates. Each
' room type gets its own four-column block (Allo, Occp, Avl, Occp %), placed side by side. The Tot
' columns to the right accumulate across all types, row by row. A Total row sits below the last
' date. The layout relies on the procedure returning rows grouped by room type, with the same
' dates in the same order for every type.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

Partial Public Class frmReport
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the report in a new visible Excel instance rather than in objReport, even though
    ''' objReport is created below. Each early Exit Sub leaves Excel unopened.
    ''' </summary>
    Private Sub OccupancyResortWise()
        If cboresortname.SelectedIndex = -1 Then
            FiesMessageBox.FiesMsgBox.Show("Select Resort", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.aOK, FiesMessageBox.FiesMsgBox.CYIcon.Information)
            cboresortname.Focus()
            Exit Sub
        End If

        Dim rsocccomp As SqlDataReader
        Dim rsroomtype As SqlDataReader
        Dim xlsheet As Microsoft.Office.Interop.Excel.Application
        Dim objWb As Object        ' Excel workbook
        Dim objSheet As Object
        ' i holds the first column of the room-type block being filled. Rowcount is the header row
        ' (10). dateRow is the next data row inside the current block. totCol is the first of the
        ' five cross-type total columns.
        Dim i, Colcount, Rowcount, richildirrow, totCol, dateRow As Integer
        Dim RowIndex As Long
        ' totaltotoccupied and totaltotoccupied1 add up each finished type's allotted and occupied
        ' sums for the grand percentage. intTotatale is the number of date rows per block.
        Dim totaltotoccupied, totaltotoccupied1, intTotatale As Integer
        Dim strroomtype As String
        Dim strCompanyName, strCompanyAddress1, strCompanyAddress2, strCompanyAddress3 As String
        Dim f As Integer
        Dim fromdate, todate As String
        'rooms alloted and rooms occupied per room type
        Dim Protyperoom, Protypetotoccupid1 As Integer
        Dim strrmcgry As String = ""
        Dim intcolumncount As Integer

        strroomtype = ""
        strCompanyName = ""
        strCompanyAddress1 = ""
        strCompanyAddress2 = ""
        strCompanyAddress3 = ""

        If cboresortname.SelectedIndex = -1 Then
            FiesMessageBox.FiesMsgBox.Show("Select Resort", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.aOK, FiesMessageBox.FiesMsgBox.CYIcon.Information)
            cboresortname.Focus()
            Exit Sub
        End If

        If lstRoomcategory.Items.Count = 0 Then
            FiesMessageBox.FiesMsgBox.Show("Room category not available", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.aOK, FiesMessageBox.FiesMsgBox.CYIcon.Information)
            cboresortname.Focus()
            Exit Sub
        End If

        If lstRoomcategory.Items.Count = 0 Then Exit Sub

        ' Joins the second sub-item of every checked category with a trailing comma. For example,
        ' checked items X and Y give "X,Y,". Nothing checked leaves the string empty.
        For f = 0 To lstRoomcategory.Items.Count - 1
            If lstRoomcategory.Items(f).Checked = True Then
                strrmcgry = strrmcgry & lstRoomcategory.Items(f).SubItems.Item(1).Text & ","
            End If
        Next f

        If strrmcgry = "" Then
            FiesMessageBox.FiesMsgBox.Show("Select RoomCategory ", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.aOK, FiesMessageBox.FiesMsgBox.CYIcon.Information)
            lstRoomcategory.Focus()
            Exit Sub
        Else
            ' Drops the trailing comma, so "X,Y," becomes "X,Y". This is reached only when at
            ' least one item was checked, so the string is never shorter than one character here.
            strrmcgry = strrmcgry.Remove(Len(strrmcgry) - 1, 1)
        End If

        ' Equal dates pass this check, giving a one-day report. Only a from date later than the to
        ' date is rejected.
        If dtpFrom.Value > dtpTo.Value Then
            FiesMessageBox.FiesMsgBox.Show("To date should be greater than from date", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.aOK, FiesMessageBox.FiesMsgBox.CYIcon.Information)
            Exit Sub
        End If

        ' Both dates become quoted yyyy/MM/dd literals, because they are concatenated straight
        ' into SQL text.
        fromdate = "'" & Format(dtpFrom.Value, "yyyy/MM/dd") & "'"
        todate = "'" & Format(dtpTo.Value, "yyyy/MM/dd") & "'"

        rsroomtype = Nothing
        objReport = New ReportDocument
        ' If no company row comes back, the four header strings stay empty and the sheet shows
        ' blank header lines. Columns are read right after HasRows with no Read call, as in the
        ' main loop below, so the first row is already current when the reader is returned.
        rsocccomp = objclsres.fnReturnRecordset("select companyname, companyaddress1,companyaddress2,companyaddress3 from company where companyid = " & Gintcompanyid & "")
        If rsocccomp.HasRows Then
            strCompanyName = UCase(rsocccomp.Item("companyname"))
            strCompanyAddress1 = rsocccomp.Item("companyaddress1").ToString()
            strCompanyAddress2 = rsocccomp.Item("companyaddress2").ToString()
            strCompanyAddress3 = rsocccomp.Item("companyaddress3").ToString()
        End If
        rsocccomp.Close()

        Dim strQuery As String
        strQuery = "spresortRoomStatusDupForQualaLor " & fromdate & "," & todate & "," & cboresortname.SelectedValue & "," & Gintcompanyid & ",'" & Replace(strrmcgry, "'", "''") & "'"
        ' Arguments in order: from date, to date, selected resort value, company id, and the
        ' category list in quotes with any single quote doubled.
        rsroomtype = objclsres.fnReturnRecordset("spresortRoomStatusDupForQualaLor " & fromdate & "," & todate & "," & cboresortname.SelectedValue & "," & Gintcompanyid & ",'" & Replace(strrmcgry, "'", "''") & "'")
        If rsroomtype.HasRows Then
            ' noofRoomtype from the first row sets how many four-column blocks the sheet needs,
            ' and totCol depends on it. Zero means the chosen categories have no room types, so
            ' the reader is closed and nothing is drawn.
            richildirrow = rsroomtype.Item("noofRoomtype")
            If richildirrow = 0 Then
                FiesMessageBox.FiesMsgBox.Show("Select Room category", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.aOK, FiesMessageBox.FiesMsgBox.CYIcon.Information)
                rsroomtype.Close()
                Exit Sub
            End If
        Else
            FiesMessageBox.FiesMsgBox.Show("No records are available", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.aOK, FiesMessageBox.FiesMsgBox.CYIcon.Information)
            rsroomtype.Close()
            Exit Sub
        End If

        ' Excel is made visible before any cell is written, so the user sees the sheet fill in.
        xlsheet = New Microsoft.Office.Interop.Excel.ApplicationClass
        objWb = (xlsheet.Workbooks.Add)
        objSheet = objWb.Worksheets(1)
        objSheet.Application.visible = True


        'company name
        objSheet.Cells(1, 1) = "   " & strCompanyName
        ' Rows 1 to 4 and 6 to 7 are each merged across columns A to O, so the header text spans
        ' the report width.
        objSheet.Range(objSheet.Cells(1, 1), objSheet.Cells(1, 15)).MergeCells = True
        objSheet.Cells(1, 1).Font.Bold = True
        objSheet.Cells(1, 1).Font.Size = 14

        'Address line 1
        objSheet.Cells(2, 1) = "   " & strCompanyAddress1
        objSheet.Range(objSheet.Cells(2, 1), objSheet.Cells(2, 15)).MergeCells = True
        objSheet.Cells(2, 1).Font.Size = 12

        'Address line 2 
        objSheet.Cells(3, 1) = "   " & strCompanyAddress2
        objSheet.Range(objSheet.Cells(3, 1), objSheet.Cells(3, 15)).MergeCells = True
        objSheet.Cells(3, 1).Font.Size = 12

        'Address line 3
        objSheet.Cells(4, 1) = "   " & strCompanyAddress3
        objSheet.Range(objSheet.Cells(4, 1), objSheet.Cells(4, 15)).MergeCells = True
        objSheet.Cells(4, 1).Font.Size = 12

        'for border line
        For RowIndex = 1 To 14
            ' The loop variable runs over columns 1 to 14 of row 4, drawing a rule under the
            ' address block.
            objSheet.Cells(4, RowIndex).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
            objSheet.Cells(4, RowIndex).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).Weight = 2 'xlThin
        Next RowIndex

        'resort  name
        objSheet.Cells(6, 1) = ("Resort:" + cboresortname.Text)
        objSheet.Range(objSheet.Cells(6, 1), objSheet.Cells(6, 15)).MergeCells = True
        objSheet.Cells(6, 1).Font.Size = 12

        'From date  name
        objSheet.Cells(7, 1) = ("Room Status for the period " & Format(dtpFrom.Value, "dd/MM/yyyy ") & " to " & Format(dtpTo.Value, "dd/MM/yyyy "))
        objSheet.Range(objSheet.Cells(7, 1), objSheet.Cells(7, 15)).MergeCells = True
        objSheet.Cells(7, 1).Font.Size = 12

        ' noofRecord is taken as the count of dates per room type. The Total row sits at
        ' intTotatale + Rowcount + 1. For example, 31 dates fill rows 11 to 41 and put Total on
        ' row 42.
        intTotatale = rsroomtype.Item("noofRecord")
        Rowcount = 10
        dateRow = Rowcount
        ' totCol is the first column after all room-type blocks. Each type takes four columns
        ' starting at column 2, so with 3 types the blocks use columns 2 to 13 and totCol is 14,
        ' putting Tot Pax to Tot Occ % in columns 14 to 18.
        totCol = (richildirrow * 4) + 2
        objSheet.Range("a1").ColumnWidth = 11
        ' intcolumncount is the start of the next free block, and i is the start of the block in
        ' use. The first type gets columns 2 to 5, the second 6 to 9, and so on.
        intcolumncount = 2
        i = intcolumncount
        totaltotoccupied = 0
        totaltotoccupied1 = 0
        If rsroomtype.HasRows Then

            Do
                ' A change in roomtype starts a new block. If rows of one type were not
                ' contiguous, that type would open a second block, and intcolumncount would run
                ' past totCol into the total columns.
                If strroomtype <> rsroomtype.Item("roomtype") Then

                    ' Skipped for the first type. For later types, the previous type's totals go
                    ' under its block while i still points at it.
                    If strroomtype <> "" Then
                        objSheet.Cells(intTotatale + Rowcount + 1, 1) = "Total"
                        objSheet.Cells(intTotatale + Rowcount + 1, 1).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                        objSheet.Cells(intTotatale + Rowcount + 1, i) = Protyperoom
                        objSheet.Cells(intTotatale + Rowcount + 1, i).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                        objSheet.Cells(intTotatale + Rowcount + 1, i + 1) = Protypetotoccupid1
                        objSheet.Cells(intTotatale + Rowcount + 1, i + 1).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                        objSheet.Cells(intTotatale + Rowcount + 1, i + 2) = Protyperoom - Protypetotoccupid1
                        objSheet.Cells(intTotatale + Rowcount + 1, i + 2).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1

                        ' Zero allotment writes 0 instead of dividing. Otherwise the percent is
                        ' written as text with two decimals, so 45 occupied of 60 allotted gives
                        ' "75.00".
                        If Protyperoom = 0 Then
                            objSheet.Cells(intTotatale + Rowcount + 1, i + 3) = 0
                        Else
                            objSheet.Cells(intTotatale + Rowcount + 1, i + 3) = Format(Protypetotoccupid1 / Protyperoom * 100, "###0.00")
                        End If
                        objSheet.Cells(intTotatale + Rowcount + 1, i + 3).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1

                        totaltotoccupied = totaltotoccupied + Protyperoom
                        totaltotoccupied1 = totaltotoccupied1 + Protypetotoccupid1
                    End If
                    ' Per-type sums restart, and dateRow returns to row 11. Every block therefore
                    ' writes its dates onto the same rows, which is how the total columns line up
                    ' date by date.
                    Protyperoom = 0
                    Protypetotoccupid1 = 0
                    dateRow = Rowcount + 1
                    Colcount = 0
                    ' The room-type name goes in row 9, merged across the block's four columns and
                    ' centred.
                    objSheet.Cells(9, intcolumncount) = rsroomtype.Item("roomtype")

                    objSheet.Range(objSheet.Cells(9, intcolumncount), objSheet.Cells(9, intcolumncount + 3)).MergeCells = True
                    objSheet.Cells(9, intcolumncount).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter

                    ' The Date and Tot headers in row 10 are rewritten for every type. This is
                    ' harmless because the text and format are the same each time.
                    objSheet.Cells(Rowcount, 1) = "Date"
                    objSheet.Cells(Rowcount, 1).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                    objSheet.Cells(Rowcount, 1).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                    objSheet.Cells(Rowcount, 1).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter

                    objSheet.Cells(Rowcount, intcolumncount) = "Allo"
                    objSheet.Cells(Rowcount, intcolumncount).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                    objSheet.Cells(Rowcount, intcolumncount).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                    objSheet.Cells(Rowcount, intcolumncount).ColumnWidth = 10 'to change the width of the column
                    objSheet.Cells(Rowcount, intcolumncount).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight


                    objSheet.Cells(Rowcount, intcolumncount + 1) = "Occp"
                    objSheet.Cells(Rowcount, intcolumncount + 1).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                    objSheet.Cells(Rowcount, intcolumncount + 1).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                    objSheet.Cells(Rowcount, intcolumncount + 1).ColumnWidth = 10 'to change the width of the column
                    objSheet.Cells(Rowcount, intcolumncount + 1).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight

                    objSheet.Cells(Rowcount, intcolumncount + 2) = "Avl"
                    objSheet.Cells(Rowcount, intcolumncount + 2).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                    objSheet.Cells(Rowcount, intcolumncount + 2).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                    objSheet.Cells(Rowcount, intcolumncount + 2).ColumnWidth = 10 'to change the width of the column
                    objSheet.Cells(Rowcount, intcolumncount + 2).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight

                    objSheet.Cells(Rowcount, intcolumncount + 3) = "Occp %"
                    objSheet.Cells(Rowcount, intcolumncount + 3).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                    objSheet.Cells(Rowcount, intcolumncount + 3).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                    objSheet.Cells(Rowcount, intcolumncount + 3).ColumnWidth = 10 'to change the width of the column
                    objSheet.Cells(Rowcount, intcolumncount + 3).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight

                    ' The five total headers always sit at totCol onward, right after the last
                    ' block, whichever type is being drawn.
                    objSheet.Cells(Rowcount, totCol) = "Tot Pax"
                    objSheet.Cells(Rowcount, totCol).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                    objSheet.Cells(Rowcount, totCol).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                    objSheet.Cells(Rowcount, totCol).ColumnWidth = 10 'to change the width of the column
                    objSheet.Cells(Rowcount, totCol).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight

                    objSheet.Cells(Rowcount, totCol + 1) = " Tot Occ"
                    objSheet.Cells(Rowcount, totCol + 1).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                    objSheet.Cells(Rowcount, totCol + 1).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                    objSheet.Cells(Rowcount, totCol + 1).ColumnWidth = 10 'to change the width of the column
                    objSheet.Cells(Rowcount, totCol + 1).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight

                    objSheet.Cells(Rowcount, totCol + 2) = "Tot Avl  "
                    objSheet.Cells(Rowcount, totCol + 2).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                    objSheet.Cells(Rowcount, totCol + 2).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                    objSheet.Cells(Rowcount, totCol + 2).ColumnWidth = 10 'to change the width of the column
                    objSheet.Cells(Rowcount, totCol + 2).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight

                    objSheet.Cells(Rowcount, totCol + 3) = "Tot Altd  "
                    objSheet.Cells(Rowcount, totCol + 3).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                    objSheet.Cells(Rowcount, totCol + 3).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                    objSheet.Cells(Rowcount, totCol + 3).ColumnWidth = 10 'to change the width of the column
                    objSheet.Cells(Rowcount, totCol + 3).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight

                    objSheet.Cells(Rowcount, totCol + 4) = "Tot Occ %"
                    objSheet.Cells(Rowcount, totCol + 4).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                    objSheet.Cells(Rowcount, totCol + 4).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                    objSheet.Cells(Rowcount, totCol + 4).ColumnWidth = 12  'to change the width of the column
                    objSheet.Cells(Rowcount, totCol + 4).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight
                    ' i takes the new block's start before intcolumncount moves four columns on.
                    ' All writes below for this type use i.
                    i = intcolumncount
                    intcolumncount = intcolumncount + 4
                End If

                ' Column A gets the row's date again from each type. When dates match, the value
                ' does not change. The width grows by 0.07 on every row written.
                objSheet.Cells(dateRow, 1) = Format(CDate(rsroomtype.Item("dtDate")), "yyyy/MM/dd")
                objSheet.Cells(dateRow, 1).ColumnWidth = objSheet.Cells(dateRow, 1).ColumnWidth + 0.07
                objSheet.Cells(dateRow, i) = rsroomtype.Item("rcalloted")
                ' Protyperoom sums allotted rooms and Protypetotoccupid1 sums occupied rooms for
                ' the current type, for its Total row.
                Protyperoom = Protyperoom + rsroomtype.Item("rcalloted")


                objSheet.Cells(dateRow, i + 1) = rsroomtype.Item("occupied")
                Protypetotoccupid1 = Protypetotoccupid1 + rsroomtype.Item("occupied")

                ' Available is allotted minus occupied for the day. The percentage uses the same
                ' zero guard and two-decimal text as the Total row.
                objSheet.Cells(dateRow, i + 2) = rsroomtype.Item("rcalloted") - rsroomtype.Item("occupied")
                If rsroomtype.Item("rcalloted") = 0 Then
                    objSheet.Cells(dateRow, i + 3) = 0
                Else
                    objSheet.Cells(dateRow, i + 3) = Format((rsroomtype.Item("occupied") / rsroomtype.Item("rcalloted")) * 100, "###0.00")
                End If

                'For pax no
                objSheet.Cells(dateRow, totCol) = objSheet.Cells(dateRow, totCol).value + Val(rsroomtype.Item("noofpax"))
                'For Occc
                objSheet.Cells(dateRow, totCol + 1) = objSheet.Cells(dateRow, totCol + 1).value + rsroomtype.Item("occupied")
                'For Avl
                objSheet.Cells(dateRow, totCol + 2) = objSheet.Cells(dateRow, totCol + 2).value + _
                (rsroomtype.Item("rcalloted") - rsroomtype.Item("occupied"))
                'For Altd
                objSheet.Cells(dateRow, totCol + 3) = objSheet.Cells(dateRow, totCol + 3).value + rsroomtype.Item("rcalloted")
                'For occpc
                If objSheet.Cells(dateRow, totCol + 3).value = 0 Then
                    objSheet.Cells(dateRow, totCol + 4) = 0
                Else
                    objSheet.Cells(dateRow, totCol + 4) = (objSheet.Cells(dateRow, totCol + 1).value / objSheet.Cells(dateRow, totCol + 3).value) * 100
                End If
                ' dateRow moves to the next date. strroomtype keeps this row's type so the next
                ' row can detect a change.
                dateRow = dateRow + 1
                strroomtype = CStr(rsroomtype.Item("roomtype"))
            Loop While rsroomtype.Read
        End If
        rsroomtype.Close()

        ' No change of type follows the last group, so its totals are written here after the loop,
        ' using the i left by the loop.
        objSheet.Cells(intTotatale + Rowcount + 1, 1) = "Total"
        objSheet.Cells(intTotatale + Rowcount + 1, 1).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
        objSheet.Cells(intTotatale + Rowcount + 1, i) = Protyperoom
        objSheet.Cells(intTotatale + Rowcount + 1, i).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
        objSheet.Cells(intTotatale + Rowcount + 1, i + 1) = Protypetotoccupid1
        objSheet.Cells(intTotatale + Rowcount + 1, i + 1).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
        objSheet.Cells(intTotatale + Rowcount + 1, i + 2) = Protyperoom - Protypetotoccupid1
        objSheet.Cells(intTotatale + Rowcount + 1, i + 2).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
        If Protyperoom = 0 Then
            objSheet.Cells(intTotatale + Rowcount + 1, i + 3) = 0
        Else
            objSheet.Cells(intTotatale + Rowcount + 1, i + 3) = Format(Protypetotoccupid1 / Protyperoom * 100, "###0.00")
        End If
        objSheet.Cells(intTotatale + Rowcount + 1, i + 3).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
        totaltotoccupied = totaltotoccupied + Protyperoom
        totaltotoccupied1 = totaltotoccupied1 + Protypetotoccupid1

        ' Protyperoom and Protypetotoccupid1 are reused for grand totals. Protyperoom now holds
        ' total available rooms (totCol+2), not allotted rooms. rcalloted holds total allotted
        ' rooms (totCol+3).
        Dim rcalloted, noofpax As Integer
        noofpax = 0
        Protyperoom = 0
        Protypetotoccupid1 = 0
        rcalloted = 0

        dateRow = Rowcount + 1
        ' Walks the intTotatale date rows of the total columns, summing four of them into the
        ' Total row. It also rewrites each day's Tot Occ % as two-decimal text.
        For f = 1 To intTotatale
            noofpax = noofpax + objSheet.Cells(dateRow, totCol).value
            Protypetotoccupid1 = Protypetotoccupid1 + objSheet.Cells(dateRow, totCol + 1).value
            Protyperoom = Protyperoom + objSheet.Cells(dateRow, totCol + 2).value
            rcalloted = rcalloted + objSheet.Cells(dateRow, totCol + 3).value
            objSheet.Cells(dateRow, totCol + 4).value = Format(objSheet.Cells(dateRow, totCol + 4).value, "###0.00")
            dateRow = dateRow + 1
        Next

        objSheet.Cells(intTotatale + Rowcount + 1, totCol) = noofpax
        objSheet.Cells(intTotatale + Rowcount + 1, totCol).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1 'For border line
        objSheet.Cells(intTotatale + Rowcount + 1, totCol + 1) = Protypetotoccupid1
        objSheet.Cells(intTotatale + Rowcount + 1, totCol + 1).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1 'For border line
        objSheet.Cells(intTotatale + Rowcount + 1, totCol + 2) = Protyperoom
        objSheet.Cells(intTotatale + Rowcount + 1, totCol + 2).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1 'For border line
        objSheet.Cells(intTotatale + Rowcount + 1, totCol + 3) = rcalloted
        objSheet.Cells(intTotatale + Rowcount + 1, totCol + 3).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1 'For border line

        ' The grand percentage uses the per-type sums gathered at each Total row. Occupied 11 over
        ' allotted 15 gives "73.33", the same ratio as the summed Tot Occ and Tot Altd columns.
        If totaltotoccupied = 0 Then
            objSheet.Cells(intTotatale + Rowcount + 1, totCol + 4) = 0
        Else
            objSheet.Cells(intTotatale + Rowcount + 1, totCol + 4) = Format((totaltotoccupied1 / totaltotoccupied) * 100, "###0.00")
        End If
        objSheet.Cells(intTotatale + Rowcount + 1, totCol + 4).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1 'For border line

        xlsheet.FixedDecimalPlaces = 2
        ' Autofits columns 1 to totCol+2 using row 11. The last two total columns keep the widths
        ' of 10 and 12 set with their headers.
        For f = 1 To totCol + 2
            objSheet.Cells(Rowcount + 1, f).EntireColumn.AutoFit()
        Next
        ' Marking the workbook as saved stops Excel from asking to save when the user closes it.
        objWb.Saved = True
        xlsheet.Visible = True
    End Sub

End Class
