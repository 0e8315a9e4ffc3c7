' Fills an Office Web Components spreadsheet with an occupancy forecast for a resort, either
' across all its rooms or for one tour operator. It checks the resort, room category and date
' choices on the form, reads the company header, then runs one of two stored procedures picked by
' the selected report text. The returned rows, grouped by room category, are laid out as
' side-by-side four-column blocks that share one date column, with a total row under each block.
' The reader's current row supplies the category count and per-category row count, which fix where
' the blocks and totals go.
#Region "Added Namespaces"
Imports Microsoft.Office.Interop.Excel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
#End Region

Partial Public Class frmReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the whole sheet into objex from the reader returned by the stored procedure. It exits
    ''' early, with a message, when input is missing or the procedure returns no rows or no
    ''' categories.
    ''' </summary>
    Private Sub OccupancyForecast(ByVal objex As AxOWC10.AxSpreadsheet)
        Dim Totalroomsavailable As Integer
        Dim totaloccupied As Integer
        Dim i As Integer
        Dim j As Integer
        Dim dtrrptdata As SqlClient.SqlDataReader
        Dim reccount As Integer
        Dim RwCnt As Integer
        Dim colcount As Integer
        Dim colno As Integer
        Dim HeadcolCount As Integer
        Dim roomcategory As String
        Dim speccount As Integer
        Dim tempdate As String
        Dim RcCount As Integer
        Dim RecCnt As Integer
        Dim objAccessible As System.Windows.Forms.AccessibleObject

        Dim strtodate As String
        Dim TotTotalroomsavailable As Integer
        Dim Tottotaloccupied As Integer
        Dim Calcolno As Integer
        Dim strfromdate As String
        Dim strsql As String
        Dim strcategory As String
        Dim strcompanyname As String
        Dim strcompanyaddress1 As String
        Dim strcompanyaddress2 As String
        Dim strcompanyaddress3 As String
        Dim rsTmp As SqlClient.SqlDataReader

        strcategory = ""
        roomcategory = ""
        strcompanyname = ""
        strcompanyaddress1 = ""
        strcompanyaddress2 = ""
        strcompanyaddress3 = ""
        objAccessible = objex.AccessibilityObject

        If cboresortname.SelectedIndex = -1 Then
            FiesMessageBox.FiesMsgBox.Show("Select Resort", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
            cboresortname.Focus()
            Exit Sub
        End If

        If lstRoomcategory.Items.Count = 0 Then
            FiesMessageBox.FiesMsgBox.Show("Room category not available", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
            cboresortname.Focus()
            Exit Sub
        End If

        If lstRoomcategory.Items.Count = 0 Then Exit Sub
        For i = 0 To lstRoomcategory.Items.Count - 1
            If lstRoomcategory.Items.Item(i).Checked = True Then
                ' Each checked category's second column is appended with single quotes doubled,
                ' because the list is later placed inside a quoted literal. With A and B checked
                ' the string becomes "A,B," before trimming.
                strcategory = strcategory & lstRoomcategory.Items.Item(i).SubItems(1).Text.Replace("'", "''") & ","

            End If
        Next
        If strcategory = "" Then
            FiesMessageBox.FiesMsgBox.Show("Select RoomCategory ", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
            lstRoomcategory.Focus()
            Exit Sub
        End If
        ' Drops the trailing comma, so "A,B," becomes "A,B". This is reached only when at least
        ' one category was checked, so the string is never empty here.
        strcategory = strcategory.Remove(Len(strcategory) - 1, 1)

        ' Equal dates pass this check, which gives a one-day forecast.
        If dtpFrom.Value > dtpTo.Value Then
            FiesMessageBox.FiesMsgBox.Show("To date should be greater than from date", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
            Exit Sub
        End If
        ' Both dates go to the procedure as quoted literals, the From date first.
        strfromdate = "'" & Format(dtpFrom.Value, "yyyy/MM/dd") & "'"
        strtodate = "'" & Format(dtpTo.Value, "yyyy/MM/dd") & "'"

        dtrrptdata = Nothing
        objReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument

        ' Company fields default to empty strings and are overwritten only when a company row
        ' exists, so the header rows are still written, blank, when none is found.
        rsTmp = objclsres.fnReturnRecordset("select companyname, companyaddress1,companyaddress2,companyaddress3 from company where companyid = " & Gintcompanyid & "")
        If rsTmp.HasRows = True Then
            strcompanyname = UCase(rsTmp.Item("companyname"))
            strcompanyaddress1 = rsTmp.Item("companyaddress1")
            strcompanyaddress2 = rsTmp.Item("companyaddress2")
            strcompanyaddress3 = rsTmp.Item("companyaddress3")
        End If
        rsTmp.Close()
        ' The match is on the exact report text, trailing space included. The tour operator
        ' procedure takes the operator id as an extra argument before the company id.
        Select Case strselectedtext
            Case "Occupancy Forecast Resort wise "
                strsql = "spresortoccupancyforecast " & strfromdate & "," & strtodate & "," & Val(cboresortname.SelectedValue) & ",'" & strcategory & "'," & Gintcompanyid & ""
                dtrrptdata = objclsres.fnReturnRecordset("spresortoccupancyforecast " & strfromdate & "," & strtodate & "," & Val(cboresortname.SelectedValue) & ",'" & strcategory & "'," & Gintcompanyid & "")
            Case Is = "Occupancy forecast Tour Operator wise "
                dtrrptdata = objclsres.fnReturnRecordset("sptooccupancyforecast " & strfromdate & "," & strtodate & "," & Val(cboresortname.SelectedValue) & ",'" & strcategory & "'," & Val(cboTouroperator.SelectedValue) & "," & Gintcompanyid & "")
        End Select
        ' Items are read with no Read call before them, so the first row must already be current
        ' when the reader comes back. The same row is later processed as the first data row.
        If dtrrptdata.HasRows Then
            colno = dtrrptdata.Item("noofRoomcategory")
            ' A count of zero categories means there is nothing to lay out, so the sheet is left
            ' untouched.
            If colno = 0 Then
                FiesMessageBox.FiesMsgBox.Show("Select Room category", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
                dtrrptdata.Close()
                Exit Sub
            End If
        Else
            FiesMessageBox.FiesMsgBox.Show("No records are available", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
            dtrrptdata.Close()
            Exit Sub
        End If

        ' Rows 1 to 4 hold the company name and address, each indented by three spaces.
        objex.Cells(1, 1) = "   " & strcompanyname
        objex.Cells(1, 1).Font.Bold = True
        objex.Cells(1, 1).Font.Size = 14

        objex.Cells(2, 1) = "   " & strcompanyaddress1
        objex.Cells(2, 1).Font.Size = 12

        objex.Cells(3, 1) = "   " & strcompanyaddress2
        objex.Cells(3, 1).Font.Size = 12

        objex.Cells(4, 1) = "   " & strcompanyaddress3
        objex.Cells(4, 1).Font.Size = 12


        ' Applies thin continuous borders to the cells addressed by single indexes 1 through 13.
        For j = 1 To 13
            CType(objex.Cells(j), OWC10._Range).Borders.LineStyle = OWC10.XlLineStyle.xlContinuous
            CType(objex.Cells(j), OWC10._Range).Borders.Weight = OWC10.XlBorderWeight.xlHairline
        Next
        Select Case strselectedtext
            Case "Occupancy Forecast Resort wise "
                objex.Cells(6, 1) = "Occupancy forecast:" + cboresortname.Text
                objex.Cells(6, 1).Font.Size = 12
                objex.Cells(7, 1) = "Resort Occupancy forecast for the period " & Format(dtpFrom.Value, "dd/ MM /yyyy ") & " to " & Format(dtpTo.Value, "dd/ MM /yyyy ")
                objex.Cells(7, 1).Font.Size = 12

            Case Is = "Occupancy forecast Tour Operator wise "
                objex.Cells(6, 1) = "Occupancy forecast:" + cboTouroperator.Text + " with " & cboresortname.Text
                objex.Cells(6, 1).Font.Size = 12
                objex.Cells(7, 1) = "Operator Occupancy forecast for the period " & Format(dtpFrom.Value, "dd/ MM /yyyy ") & " to " & Format(dtpTo.Value, "dd/ MM /yyyy ")
                objex.Cells(7, 1).Font.Size = 12
        End Select
        ' noofRecords sets how many date rows each category block has, and so where every total
        ' row sits.
        reccount = dtrrptdata.Item("noofRecords")
        ' Row 10 holds the column headings and row 9 the category names. Data rows start at row
        ' 11.
        RwCnt = 10

        RecCnt = RwCnt
        ' Each category takes four columns starting at column 2, so the overall heading block
        ' begins just after the last category. With 3 categories they fill columns 2–13 and
        ' colcount is 14.
        colcount = (colno * 4) + 2
        RcCount = 2
        HeadcolCount = RcCount
        TotTotalroomsavailable = 0
        Tottotaloccupied = 0
        If dtrrptdata.HasRows = True Then
            Do
                ' A change of category closes the previous block and opens a new one. The rows
                ' must come grouped by category, because a category that appears again later would
                ' get a second block.
                If roomcategory <> dtrrptdata.Item("roomCategory") Then
                    If roomcategory <> "" Then
                        ' The total row is reccount + 11. With 30 dates the data fills rows 11–40
                        ' and the total lands on row 41, in the previous block's columns, which
                        ' HeadcolCount still points to.
                        objex.Cells(reccount + RwCnt + 1, 1) = "Total"
                        objex.Cells(reccount + RwCnt + 1, HeadcolCount) = Totalroomsavailable
                        objex.Cells(reccount + RwCnt + 1, HeadcolCount + 1) = totaloccupied
                        objex.Cells(reccount + RwCnt + 1, HeadcolCount + 2) = Totalroomsavailable - totaloccupied
                        ' A zero allotment would make the percentage divide by zero, so 0 is
                        ' written instead.
                        If Totalroomsavailable = 0 Then
                            objex.Cells(reccount + RwCnt + 1, HeadcolCount + 3) = 0
                        Else
                            objex.Cells(reccount + RwCnt + 1, HeadcolCount + 3) = Format((totaloccupied / Totalroomsavailable) * 100, "###0.00")
                        End If
                        ' Block totals are added into running totals across all categories.
                        TotTotalroomsavailable = TotTotalroomsavailable + Totalroomsavailable
                        Tottotaloccupied = Tottotaloccupied + totaloccupied
                    End If
                    Totalroomsavailable = 0
                    totaloccupied = 0
                    ' Every block restarts at row 11, so each category rewrites the same date
                    ' column and its rows line up beside the others.
                    RecCnt = RwCnt + 1
                    Calcolno = 0
                    objex.Cells(9, RcCount) = dtrrptdata.Item("roomCategory")
                    objex.Cells(RwCnt, 1) = "Date"

                    objex.Cells(RwCnt, RcCount) = "Allo"
                    objex.Cells(RwCnt, RcCount).ColumnWidth = 10
                    objex.Cells(RwCnt, RcCount + 1) = "Occp"
                    objex.Cells(RwCnt, RcCount + 1).ColumnWidth = 10
                    objex.Cells(RwCnt, RcCount + 2) = "Avl"
                    objex.Cells(RwCnt, RcCount + 2).ColumnWidth = 10
                    objex.Cells(RwCnt, RcCount + 3) = "Occp %"
                    objex.Cells(RwCnt, RcCount + 3).ColumnWidth = 5

                    objex.Cells(RwCnt, colcount) = "Tot Pax"
                    objex.Cells(RwCnt, colcount).ColumnWidth = 10

                    objex.Cells(RwCnt, colcount + 1) = " Tot Rms "
                    objex.Cells(RwCnt, colcount + 1).ColumnWidth = 10
                    objex.Cells(RwCnt, colcount + 2) = " Avl  "
                    objex.Cells(RwCnt, colcount + 2).ColumnWidth = 10
                    objex.Cells(RwCnt, colcount + 3) = "Tot Occ %"
                    objex.Cells(RwCnt, colcount + 3).ColumnWidth = 12
                    ' HeadcolCount takes the new block's first column, and RcCount moves four
                    ' columns right for the next category, e.g. 2 then 6 then 10.
                    HeadcolCount = RcCount
                    RcCount = RcCount + 4
                End If

                tempdate = dtrrptdata.Item("dtDate")

                objex.Cells(RecCnt, 1) = RTrim(tempdate)
                ' Column 1 widens by 0.09 for each data row written, across all blocks, so its
                ' final width grows with the total row count.
                objex.Cells(RecCnt, 1).ColumnWidth = objex.Cells(RecCnt, 1).ColumnWidth + 0.09
                objex.Cells(RecCnt, HeadcolCount) = dtrrptdata.Item("rcalloted")
                ' The block's allotted and occupied sums build up row by row for its total row.
                Totalroomsavailable = Totalroomsavailable + dtrrptdata.Item("rcalloted")
                objex.Cells(RecCnt, HeadcolCount + 1) = dtrrptdata.Item("occupied")
                totaloccupied = totaloccupied + dtrrptdata.Item("occupied")
                objex.Cells(RecCnt, HeadcolCount + 2) = dtrrptdata.Item("rcalloted") - dtrrptdata.Item("occupied")
                If dtrrptdata.Item("rcalloted") = 0 Then
                    objex.Cells(RecCnt, HeadcolCount + 3) = 0
                Else
                    ' Occupancy percent is occupied over allotted times 100, in two decimals. For
                    ' example, 7 of 20 gives 35.00.
                    objex.Cells(RecCnt, HeadcolCount + 3) = Format((dtrrptdata.Item("occupied") / dtrrptdata.Item("rcalloted")) * 100, "###0.00")
                End If
                RecCnt = RecCnt + 1
                ' The current category is remembered after the row is written, so the next row's
                ' comparison can spot the category change.
                roomcategory = dtrrptdata.Item("roomCategory")
            Loop Until dtrrptdata.Read = False

            ' The last category never meets a change of category, so its total row is written
            ' after the loop, with the same layout and zero check.
            objex.Cells(reccount + RwCnt + 1, 1) = "Total"
            objex.Cells(reccount + RwCnt + 1, HeadcolCount) = Totalroomsavailable
            objex.Cells(reccount + RwCnt + 1, HeadcolCount + 1) = totaloccupied
            objex.Cells(reccount + RwCnt + 1, HeadcolCount + 2) = Totalroomsavailable - totaloccupied
            If Totalroomsavailable = 0 Then
                objex.Cells(reccount + RwCnt + 1, HeadcolCount + 3) = 0
            Else
                objex.Cells(reccount + RwCnt + 1, HeadcolCount + 3) = Format((totaloccupied / Totalroomsavailable) * 100, "###0.00")
            End If
            TotTotalroomsavailable = TotTotalroomsavailable + Totalroomsavailable
            Tottotaloccupied = Tottotaloccupied + totaloccupied

            ' Counters are reset after the final block.
            speccount = 0
            Totalroomsavailable = 0
            totaloccupied = 0
            RecCnt = RwCnt + 1

        End If
        ' The reader is closed on this path as well as on each early exit above.
        dtrrptdata.Close()
    End Sub
End Class
