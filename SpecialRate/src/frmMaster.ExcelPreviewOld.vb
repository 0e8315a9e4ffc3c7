' Builds a rate sheet report in a new, hidden Excel workbook for the rate sheet in MasterID, then
' shows it to the user. Excel is driven late-bound through CreateObject, and the interop enums
' only supply constant values. Each query result is read from a data reader that the code treats
' as already positioned on its first row. The company header, titles and column headers are
' written first, then the period, category and meal rows, then the rates through putvalue and
' puttransfervalue, then borders, formats and notes. Column positions all derive from three
' counts: N room types, D adult transfer types and C child transfer types.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FiesMessageBox.FiesMsgBox
Imports CommonModule.ClsCommonDB
Imports Excel = Microsoft.Office.Interop.Excel
Partial Friend Class frmMaster
    Inherits System.Windows.Forms.Form

    Public Sub Excelpreview_Old()
        ' Declared outside the Try so the Catch block can quit the Excel instance if any step
        ' fails.
        Dim objxls As Object = Nothing


        Try   '<-----------------------select for excel 
            Dim intper As Integer
            Dim introw, intcolumn, intlinens, intlines As Integer
            Dim intnoofroomtypecode As Integer
            Dim intnoofDefaulttransfertype As Integer
            Dim strwhere, strtransfersql As String
            findRateSheetID()
            Dim objwb, objws
            ' Starts a separate Excel process; each exit path below either makes it visible or
            ' calls Quit, so no hidden instance is left running.
            objxls = CreateObject("Excel.Application")  '>>> create new object
            objwb = objxls.Workbooks.Add()      '>>> open WorkBooK object
            objws = objwb.Worksheets(1)
            ' The workbook stays hidden while it is filled and is shown only at the end, once the
            ' sheet is protected.
            objws.Application.visible = False

            If optResort.Checked = True Then
                strName = "*Resort Rate Sheet*"
            End If
            ' Rows 1 to 3 hold the company name and two address lines, each merged across columns
            ' 1 to 10; they are left empty if the company row is missing.
            dr = objclsComnRes.fnReturnRecordset("select companyname, companyaddress1,companyaddress2,companyaddress3 from company where companyid = " & GintCompanyID & "")
            If dr.HasRows Then
                strAddress1 = dr.GetValue(0)
                'Company Name
                objws.Cells(1, 1) = strAddress1
                objws.Range(objws.Cells(1, 1), objws.Cells(1, 10)).MergeCells = True
                objws.Cells(1, 1).font.size = 24
                'Company Address1
                objws.Cells(2, 1) = dr.GetValue(1)
                objws.Range(objws.Cells(2, 1), objws.Cells(2, 10)).MergeCells = True
                'Company Address2
                objws.Cells(3, 1) = dr.GetValue(2)
                objws.Range(objws.Cells(3, 1), objws.Cells(3, 10)).MergeCells = True
            End If
            ' Row 4 is an empty merged strip whose bottom border draws a rule under the company
            ' header.
            objws.Range(objws.Cells(4, 1), objws.Cells(4, 10)).MergeCells = True
            For intline = 1 To 10
                objws.Cells(4, intline).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                objws.Cells(4, intline).Borders(Excel.XlBordersIndex.xlEdgeBottom).Weight = 2
            Next
            ' One row per period, room category and meal plan, ordered by period id, category
            ' display order and meal display order; this query fixes the left-hand data rows and
            ' is run again later to write them.
            sqlCmn = "select v.companyid, ratesheetid, ratesheetperiodid, max(rtype) rtype, max(ratesheetcode) ratesheetcode, " & _
                    " max(ratesheetdesc) ratesheetdesc, max(marketname) marketname, max(resortname) resort, max(toname) toname, period, " & _
                    " RoomCategorycode, mealcode,max(rc.dorder) rcdorder, " & _
                    " max(mpdorder) mpdorder " & _
                    " from vwratesheetrep v , resortroomcategory rc where v.companyid = " & GintCompanyID & " and ratesheetid = " & MasterID & _
                    " and v.companyid = rc.companyid and v.roomcategoryid = rc.roomcategoryid  and v.resortid = rc.resortid " & _
                    " group by v.companyid, ratesheetid, ratesheetperiodid, period, RoomCategorycode, mealcode order by v.companyid, ratesheetid, ratesheetperiodid, rcdorder, mpdorder"
            dr = objclsComnRes.fnReturnRecordset(sqlCmn)
            ' With no rows for the rate sheet, the Else branch closes Excel and reports that
            ' nothing is available.
            If dr.HasRows Then
                ' The title comes from the first grouped row: "R" gives the resort heading, and
                ' any other value gives the tour operator heading plus a tour operator line in row
                ' 9.
                If dr.Item("rtype") = "R" Then
                    objws.Cells(5, 1) = ("* Resort Rate Sheet *")
                Else
                    objws.Cells(5, 1) = ("* T/O Rate Sheet *")
                    objws.Cells(9, 1) = ("Tour Operator: " & dr.Item("toname"))
                    objws.Range(objws.Cells(9, 1), objws.Cells(9, 2)).MergeCells = True
                    objws.Cells(9, 1).Font.Size = 8

                End If
                'Report Name
                objws.Range(objws.Cells(5, 1), objws.Cells(5, 10)).MergeCells = True
                objws.Range(objws.Cells(5, 1), objws.Cells(5, 10)).HorizontalAlignment = Excel.Constants.xlCenter
                objws.Cells(5, 1).Activate()
                objws.Cells(6, 1) = ""
                objws.Cells(6, 1).Font.Size = 12
                objws.Cells(7, 1) = ("Resort: " & dr.Item("resort"))
                objws.Cells(7, 1).Font.Size = 8
                objws.Range(objws.Cells(7, 1), objws.Cells(7, 5)).MergeCells = True

                objws.Cells(8, 1) = ("Market:" & dr.Item("Marketname"))
                objws.Cells(8, 1).Font.Size = 8
                objws.Range(objws.Cells(8, 1), objws.Cells(8, 5)).MergeCells = True
                'Rate Sheet Code
                objws.Cells(7, 6) = ("Rate Sheet Code: " & dr.Item("ratesheetcode"))
                objws.Cells(7, 6).Font.Size = 8
                objws.Range(objws.Cells(7, 6), objws.Cells(7, 10)).MergeCells = True
                'Rate Sheet Desc
                objws.Cells(8, 6) = ("Rate Sheet Desc: " & dr.Item("ratesheetdesc"))
                objws.Cells(8, 6).WrapText = True
                ' Row 8 is given twice the height of row 7 so that the wrapped description has
                ' room for a second line.
                objws.Cells(8, 1).RowHeight = objws.Cells(7, 1).RowHeight * 2
                objws.Cells(8, 6).Font.Size = 8
                objws.Range(objws.Cells(8, 6), objws.Cells(8, 10)).MergeCells = True
                ' The column headers take rows 10 and 11, so data rows start at row 12 (intper +
                ' 2).
                intper = 10
                introw = intper + 1
                intcolumn = 2
                intlinens = 1
                '*************************ROOMTYPE
                sql = "select distinct vw.roomtypecode, dorder from  vwratesheetrep vw, roomtype rt where vw.companyid = rt.companyid and  vw.roomtypecode = rt.roomtypecode and vw.companyid = " & GintCompanyID & " and " & _
                      " vw.ratesheetid = " & MasterID & " order by dorder"

                dr = objclsComnRes.fnReturnRecordset(sql)
                ' N, the number of distinct room types, sets how wide the Accommodation header is
                ' and where every later column starts.
                intnoofroomtypecode = objclsComnRes.fnReturnDataReaderCount(dr)
                '**********************DEFAULT TRANSFER START
                strtransfersql = "select distinct a.transfertypecode, t.dorder from (select tr.companyid, tr.RateSheetID, " & _
                      " tr.ratesheetperiodid, t.TransferTypeCode,tr.rate from RateSheetTransferDetail tr, transfertype t " & _
                      " Where t.companyid = tr.companyid And tr.transferid = t.transfertypeid And tr.ratesheetid = " & MasterID & " and tr.companyid = " & GintCompanyID & ") a, transfertype t where a.companyid = " & _
                      " t.companyid and a.transfertypecode = t.transfertypecode order by t.dorder"
                ' D, the number of transfer types that have adult rates, stays 0 when the query
                ' returns no rows.
                dr = objclsComnRes.fnReturnRecordset(strtransfersql)
                If dr.HasRows Then
                    intnoofDefaulttransfertype = objclsComnRes.fnReturnDataReaderCount(dr)
                End If
                '*************DEFAULT TRANSFER END

                introw = intper + 2
                '******************PERIOD
                objws.Cells(intper, 1) = ("Period")
                objws.Cells(intper, 1).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                objws.Cells(intper + 1, 1).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                objws.Cells(intper, 1).HorizontalAlignment = Excel.Constants.xlCenter
                ' "Period" spans both header rows, so column 1 has no second-row label.
                objws.Range(objws.Cells(intper, 1), objws.Cells(intper + 1, 1)).MergeCells = True
                objws.Range(objws.Cells(intper, 1), objws.Cells(intper + 1, 1)).VerticalAlignment = Excel.Constants.xlCenter

                '**************ROOMTYPE
                objws.Cells(intper, intcolumn) = ("Room")
                objws.Cells(intper, intcolumn).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                objws.Cells(intper + 1, intcolumn).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                objws.Cells(intper, intcolumn).HorizontalAlignment = Excel.Constants.xlRight
                objws.Cells(intper + 1, intcolumn) = ("Type")
                objws.Cells(intper + 1, intcolumn).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                objws.Cells(intper + 1, intcolumn).HorizontalAlignment = Excel.Constants.xlRight

                intcolumn = intcolumn + 1
                objws.Cells(intper, intcolumn) = ("Meal")
                objws.Cells(intper, intcolumn).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                objws.Cells(intper, intcolumn).HorizontalAlignment = Excel.Constants.xlRight
                objws.Cells(intper + 1, intcolumn) = ("Plan")
                objws.Cells(intper + 1, intcolumn).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                objws.Cells(intper + 1, intcolumn).HorizontalAlignment = Excel.Constants.xlRight

                intcolumn = intcolumn + 1
                objws.Cells(intper, intcolumn) = ("Accomodation")
                objws.Cells(intper, intcolumn).HorizontalAlignment = Excel.Constants.xlCenter
                ' Accommodation covers one column per room type starting at column 4; with N = 3
                ' it merges columns 4 to 6.
                objws.Range(objws.Cells(intper, intcolumn), objws.Cells(intper, intcolumn + intnoofroomtypecode - 1)).MergeCells = True

                '*******************************ROOMTYPE LOOP 
                intlines = -1
                ' The same query is run again to get a fresh reader for writing the room type
                ' headers, since the earlier one was used for the count.
                dr = objclsComnRes.fnReturnRecordset(sql)
                If dr.HasRows Then
                    Do
                        ' intlines starts at -1 and is raised before each write, so the first room
                        ' type lands at offset 0 (column 4).
                        intlines = intlines + 1
                        objws.Cells(intper + 1, intcolumn + intlines) = dr("roomtypecode")
                        objws.Cells(intper, intcolumn + intlines).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                        objws.Cells(intper, intcolumn + intlines).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                        objws.Cells(intper + 1, intcolumn + intlines).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                        objws.Cells(intper + 1, intcolumn + intlines).HorizontalAlignment = Excel.Constants.xlRight
                        ' Read is called after the current row is written, which matches a reader
                        ' already sitting on its first row; a False result ends the loop after the
                        ' last row.
                        If dr.Read = False Then
                            Exit Do
                        End If
                    Loop
                End If

                ' The Child column follows the room types at column 4 + N, Infant at 5 + N, and
                ' adult transfers begin at 6 + N.
                intcolumn = intcolumn + intnoofroomtypecode
                objws.Cells(intper, intcolumn) = ("Child")
                objws.Cells(intper, intcolumn).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                objws.Cells(intper, intcolumn).HorizontalAlignment = Excel.Constants.xlRight
                objws.Cells(intper + 1, intcolumn) = ("2-12y")
                objws.Cells(intper + 1, intcolumn).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                objws.Cells(intper + 1, intcolumn).HorizontalAlignment = Excel.Constants.xlRight

                intcolumn = intcolumn + 1
                objws.Cells(intper, intcolumn) = ("Infant")
                objws.Cells(intper, intcolumn).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                objws.Cells(intper, intcolumn).HorizontalAlignment = Excel.Constants.xlRight
                objws.Cells(intper + 1, intcolumn) = " < 2 y"
                objws.Cells(intper + 1, intcolumn).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                objws.Cells(intper + 1, intcolumn).HorizontalAlignment = Excel.Constants.xlRight

                intcolumn = intcolumn + 1
                objws.Cells(intper, intcolumn) = ("Transfer Adult")
                objws.Cells(intper, intcolumn).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                objws.Cells(intper, intcolumn).HorizontalAlignment = Excel.Constants.xlCenter
                ' The merge is skipped when there are no adult transfer types, because the range
                ' would end one column before it starts.
                If intnoofDefaulttransfertype > 0 Then
                    objws.Range(objws.Cells(intper, intcolumn), objws.Cells(intper, intcolumn + intnoofDefaulttransfertype - 1)).MergeCells = True
                End If

                dr = objclsComnRes.fnReturnRecordset(strtransfersql)
                If dr.HasRows Then
                    intlines = 0
                    Do
                        objws.Cells(intper + 1, intcolumn + intlines) = dr("transfertypecode")
                        objws.Cells(intper + 1, intcolumn + intlines).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                        objws.Cells(intper + 1, intcolumn + intlines).HorizontalAlignment = Excel.Constants.xlRight
                        intlines = intlines + 1
                        If dr.Read = False Then
                            Exit Do
                        End If
                    Loop
                End If

                '*********************TRANSFER CHILD
                sql = "select distinct a.transfertypecode, t.dorder from (select tr.companyid, tr.RateSheetID, " & _
                      " tr.ratesheetperiodid, t.TransferTypeCode,tr.childrate from RateSheetTransferDetail tr, transfertype t " & _
                      " Where t.companyid = tr.companyid And tr.transferid = t.transfertypeid And tr.ratesheetid = " & MasterID & " and tr.companyid = " & GintCompanyID & ") a, transfertype t where a.companyid = " & _
                      " t.companyid and a.transfertypecode = t.transfertypecode order by t.dorder"

                dr = objclsComnRes.fnReturnRecordset(sql)
                ' C, the count of child transfer types, is kept in a class-level variable rather
                ' than a local one.
                intnoofChildtransfertype = objclsComnRes.fnReturnDataReaderCount(dr)
                ' Child transfer columns start right after the adult ones at 6 + N + D; for N = 3
                ' and D = 2 that is column 11, after adult transfers in columns 9 and 10.
                intcolumn = intcolumn + intnoofDefaulttransfertype
                objws.Cells(intper, intcolumn) = ("Transfer Child")
                objws.Cells(intper, intcolumn).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                objws.Cells(intper, intcolumn).HorizontalAlignment = Excel.Constants.xlCenter
                If intnoofDefaulttransfertype > 0 Then
                    objws.Range(objws.Cells(intper, intcolumn), objws.Cells(intper, intcolumn + intnoofDefaulttransfertype - 1)).MergeCells = True
                End If

                dr = objclsComnRes.fnReturnRecordset(sql)
                If dr.HasRows Then
                    intlines = 0
                    Do
                        objws.Cells(intper + 1, intcolumn + intlines) = dr("transfertypecode")
                        objws.Cells(intper + 1, intcolumn + intlines).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                        objws.Cells(intper + 1, intcolumn + intlines).HorizontalAlignment = Excel.Constants.xlRight
                        intlines = intlines + 1
                        If dr.Read = False Then
                            Exit Do
                        End If
                    Loop
                End If
                '********************TRANSFER CHILD END

                '*****************************PERIOD START VALUE
                dr = objclsComnRes.fnReturnRecordset(sqlCmn)
                If dr.HasRows Then
                    Do
                        ' Only the three key columns are written here, one sheet row per grouped
                        ' row, starting at row 12.
                        objws.Cells(introw, 1) = (dr("Period"))
                        objws.Cells(introw, 2) = (dr("roomcategorycode"))
                        objws.Cells(introw, 3) = (dr("mealcode"))
                        introw = introw + 1
                        If dr.Read = False Then
                            Exit Do      '<---------------------end if dr.eof()
                        End If
                    Loop
                End If

                ' The last data row: with 5 grouped rows they fill rows 12 to 16, introw ends at
                ' 17 and lngendrow is 16.
                lngendrow = introw - 1

                introw = intper + 2
                '*********************RATESHEET DETAIL START
                dr = objclsComnRes.fnReturnRecordset("select period,RoomCategorycode, roomtypecode, Mealcode, rate, childrate, infantbedrate  " & _
                                                     " from vwratesheetrep where companyid = " & GintCompanyID & " and ratesheetid = " & MasterID & "" & _
                                                     " order by companyid, ratesheetid, ratesheetperiodid, rcdorder, mpdorder")

                ' Each detail row goes to putvalue with the data row span (intper + 2 to
                ' lngendrow), the room type column span (4 to 4 + N - 1), its key fields and its
                ' adult, child and infant rates.
                If dr.HasRows Then
                    Do
                        putvalue(objws, intper + 2, lngendrow, 4, (4 + intnoofroomtypecode - 1), dr("Period"), (dr("roomcategorycode")), (dr("mealcode")), _
                                 (dr("roomtypecode")), (dr("Rate")), (dr("childrate")), (dr("infantbedrate")))
                        If dr.Read = False Then
                            Exit Do
                        End If
                    Loop
                End If
                '*********************END RATESHEET DETAIL CODE
                '***************DEFAULT TRANSFER 
                dr = objclsComnRes.fnReturnRecordset("select tr.companyid, tr.RateSheetID, tr.ratesheetperiodid, vw.period, t.TransferTypeCode,tr.rate from  RateSheetTransferDetail tr, transfertype t, vwratesheetrep vw " & _
                                                     " Where vw.companyid = tr.companyid and  vw.ratesheetid = tr.ratesheetid and vw.ratesheetperiodid = tr.ratesheetperiodid and  t.companyid = tr.companyid And tr.transferid = " & _
                                                     " t.transfertypeid And tr.ratesheetid = " & MasterID & " and tr.companyid = " & GintCompanyID & " order by tr.companyid, tr.RateSheetID, tr.ratesheetperiodid,vw.period, " & _
                                                     " t.dorder")
                ' Adult transfer rates go to puttransfervalue with the data row span and the adult
                ' transfer columns 6 + N to 6 + N + D - 1, keyed by period and transfer type.
                If dr.HasRows Then
                    Do
                        puttransfervalue(objws, intper + 2, lngendrow, (6 + intnoofroomtypecode), ((6 + intnoofroomtypecode + intnoofDefaulttransfertype - 1)), 1, (dr("Period")), dr("TransferTypeCode"), (dr("Rate")))
                        If dr.Read = False Then
                            Exit Do      '<---------------------end if dr.eof()
                        End If
                    Loop
                End If

                '*********************TRANSFER CHILD
                dr = objclsComnRes.fnReturnRecordset("select tr.companyid, tr.RateSheetID, tr.ratesheetperiodid, vw.period, t.TransferTypeCode,tr.childrate from  RateSheetTransferDetail tr, transfertype t, vwratesheetrep vw " & _
                                                     " Where vw.companyid = tr.companyid and  vw.ratesheetid = tr.ratesheetid and vw.ratesheetperiodid = tr.ratesheetperiodid and  t.companyid = tr.companyid And tr.transferid = " & _
                                                     " t.transfertypeid And tr.ratesheetid = " & MasterID & " and tr.companyid = " & GintCompanyID & " order by tr.companyid, tr.RateSheetID, tr.ratesheetperiodid,vw.period, " & _
                                                     " t.dorder")


                ' Child transfer rates use the next block of columns, 6 + N + D to 6 + N + D + C -
                ' 1, with the same row span.
                If dr.HasRows Then
                    Do
                        puttransfervalue(objws, intper + 2, lngendrow, ((6 + intnoofroomtypecode + intnoofDefaulttransfertype)), ((6 + intnoofroomtypecode + intnoofDefaulttransfertype + intnoofChildtransfertype - 1)), 1, (dr("Period")), (dr("TransferTypeCode")), (dr("childRate")))
                        If dr.Read = False Then
                            Exit Do
                        End If
                    Loop
                End If


                ' Column widths are fitted only after every value has been written, so they match
                ' the final contents.
                For intlines = 1 To (6 + intnoofroomtypecode + intnoofDefaulttransfertype + intnoofChildtransfertype)
                    objws.Cells(intper + 1, intlines).EntireColumn.AutoFit()
                Next

                For intlines = 4 To (6 + intnoofroomtypecode + intnoofDefaulttransfertype + intnoofChildtransfertype)
                    ' Every column from 4 onward shows two decimals with a thousands separator,
                    ' and negative values appear in parentheses.
                    objws.Cells(1, intlines).EntireColumn.NumberFormat = "#,##0.00_);(#,##0.00)"
                Next

                ' strAddress1 is reused here to hold the period of the current run of rows.
                strAddress1 = objws.Cells(intper + 2, 1).value

                introw = intper + 2
                ' Rows with the same period are merged into one cell: if rows 12 to 14 say "Jan"
                ' and row 15 says "Feb", reaching row 15 merges 12 to 14 and starts a new run at
                ' 15.
                For intlines = (intper + 3) To lngendrow
                    If objws.Cells(intlines, 1).value <> strAddress1 Then
                        objws.Range(objws.Cells(introw, 1), objws.Cells(intlines - 1, 1)).MergeCells = True
                        objws.Range(objws.Cells(introw, 1), objws.Cells(intlines - 1, 1)).VerticalAlignment = Excel.Constants.xlCenter
                        introw = intlines
                        strAddress1 = objws.Cells(intlines, 1).value
                    End If

                Next

                ' After the loop intlines is lngendrow + 1, so this merges the final run up to
                ' lngendrow; if the loop never ran, intlines is intper + 3 and only row 12 is
                ' covered.
                objws.Range(objws.Cells(introw, 1), objws.Cells(intlines - 1, 1)).MergeCells = True
                objws.Range(objws.Cells(introw, 1), objws.Cells(intlines - 1, 1)).VerticalAlignment = Excel.Constants.xlCenter


                ' Room type and meal plan codes are centred across the whole column, header cells
                ' included.
                objws.Cells(intper + 1, 2).EntireColumn.HorizontalAlignment = Excel.Constants.xlCenter
                objws.Cells(intper + 1, 3).EntireColumn.HorizontalAlignment = Excel.Constants.xlCenter

                '*********************************FIND THE COLUMN FOR BORDER
                For intlines = 1 To (6 + intnoofroomtypecode + intnoofDefaulttransfertype + intnoofChildtransfertype - 1)
                    objws.Cells(lngendrow, intlines).Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                Next

                For intlines = 1 To (6 + intnoofroomtypecode + intnoofDefaulttransfertype + intnoofChildtransfertype - 1)
                    objws.Cells(intper, intlines).Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                Next

                ' Inner horizontal and vertical lines plus left and right edges are set on the
                ' whole table block, from the header row to the last data row.
                objws.Range(objws.Cells(intper, 1), objws.Cells(lngendrow, (6 + intnoofroomtypecode + intnoofDefaulttransfertype + intnoofChildtransfertype - 1))).Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = 1


                objws.Range(objws.Cells(intper, 1), objws.Cells(lngendrow, (6 + intnoofroomtypecode + intnoofDefaulttransfertype + intnoofChildtransfertype - 1))).Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = 1

                objws.Range(objws.Cells(intper, 1), objws.Cells(lngendrow, (6 + intnoofroomtypecode + intnoofDefaulttransfertype + intnoofChildtransfertype - 1))).Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = 1
                objws.Range(objws.Cells(intper, 1), objws.Cells(lngendrow, (6 + intnoofroomtypecode + intnoofDefaulttransfertype + intnoofChildtransfertype - 1))).Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = 1

                ' The notes are read as one string, and a null value comes back as an empty one.
                strwhere = objclsComnRes.fnReturnField("select isnull(notes,'') as notes from RatesheetHeader where ratesheetid=" & MasterID & " AND companyid=" & GintCompanyID & "")

                ' VB string comparison treats Nothing as an empty string, so blank or null notes
                ' add no rows.
                If strwhere <> Nothing Then
                    strnotes = Split(strwhere, vbCr)
                End If
                If strwhere <> Nothing Then
                    If UBound(strnotes) > -1 Then
                        ' Each note line goes into its own row below the table, merged across
                        ' columns 1 to 11, and lngendrow is moved down for each line.
                        For intlines = 0 To UBound(strnotes)
                            lngendrow = lngendrow + 1
                            If intlines = 0 Then
                                objws.Cells(lngendrow, 1) = strnotes(intlines)
                            Else
                                ' Splitting on vbCr leaves a line feed at the start of every later
                                ' line when the notes use CR LF; "A" CR LF "B" becomes "A" and LF
                                ' "B", and "B" is written.
                                objws.Cells(lngendrow, 1) = strnotes(intlines).Replace(vbLf, "")   'remove vbLf
                            End If

                            objws.Range(objws.Cells(lngendrow, 1), objws.Cells(lngendrow, 11)).MergeCells = True
                        Next
                    End If
                End If

                ' The finished sheet is locked with a password that includes the company id before
                ' the workbook is shown.
                objws.Protect("PASSWORD_PLACEHOLDER" & GintCompanyID, , Excel.Constants.xlSingle)

                objws.Application.visible = True

            Else
                ' DisplayAlerts is turned off first so that Quit does not stop on a prompt to save
                ' the unsaved workbook.
                objxls.DisplayAlerts = False
                objxls.Quit()
                FiesMessageBox.FiesMsgBox.Show("No records are available", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.BSOk, FiesMessageBox.FiesMsgBox.CYIcon.BSInformation)

                Exit Sub '<---------------------End if dr
            End If
        Catch ex As Exception
            ' Any failure, including a failed CreateObject that leaves objxls as Nothing, ends
            ' here; Excel is closed if it was started, and the message is shown.
            If objxls IsNot Nothing Then
                objxls.DisplayAlerts = False
                objxls.Quit()
            End If
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

End Class
