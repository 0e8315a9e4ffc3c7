' Converts the rate form's amounts from one currency to another, and builds and fills the
' cancellation-policy grid for the current rate sheet. CalculateAmount scales each convertible
' amount by the ratio of the old and new buying rates. It skips cells whose back color marks them
' as not in use, which ties it to the PeachPuff shading that fillCancellationPolicyGrid applies.
' fillCancellationPolicyGrid lays out fourteen columns, then either seeds one row per rate period
' or reloads saved policy rows. Both methods share the form-level readers dr and dr2 and filter
' every query by GintCompanyID and, for the policy grid, MasterID.
Imports System.Data.SqlClient
Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rescales the infant rate and the grid amounts from the currency whose id sits in
    ''' txtCurrencyId to currencyid, then makes currencyid the current currency.
    ''' </summary>
    Private Sub CalculateAmount(ByVal currencyid As Integer)
        ' newRate is the target currency's buying rate; a currency with no exchange-rate row is
        ' treated as rate 1.
        dr = objclsComnAcc.fnReturnRecordset("select BuyingRate from exchangeratedetail where CurrencyID=" & currencyid & " and CompanyID=" & GintCompanyID)
        Dim prevRate, newRate As Double
        Dim childColCount, roomColCount As Integer
        If dr.HasRows Then
            newRate = CDbl(dr.GetValue(0))
        Else
            newRate = 1
        End If
        ' This query must run before txtCurrencyId is overwritten below, because it reads the old
        ' currency's rate from that text box.
        dr = objclsComnAcc.fnReturnRecordset("select BuyingRate from exchangeratedetail where CurrencyID=" & Val(txtCurrencyId.Text) & " and CompanyID=" & GintCompanyID)
        If dr.HasRows Then
            prevRate = CDbl(dr.GetValue(0))
        Else
            prevRate = 1
        End If
        txtCurrencyId.Text = CStr(currencyid)
        ' Each amount becomes prevRate / newRate times the old value, rounded to two decimals;
        ' e.g. prevRate 2, newRate 4 and an amount of 100 gives 50.00. Text that Val cannot parse
        ' counts as 0 and becomes 0.00.
        txtInfentRate.Text = Format(Math.Round(prevRate / newRate * Val(txtInfentRate.Text), 2), "0.00")

        ' roomColCount is the last column index, so the loop below covers column 5 up to the
        ' third-from-last column and leaves the first five and last two columns untouched.
        roomColCount = ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count - 1
        For i = 0 To ugRoomRateMstr.Rows.Count - 1
            For j = 5 To roomColCount - 2
                ' Hidden columns are skipped, so only visible amount columns are converted.
                If Not ugRoomRateMstr.DisplayLayout.Bands(0).Columns(j).Hidden Then
                    ' Cells painted with CellColor are left unchanged by the conversion.
                    If ugRoomRateMstr.Rows(i).Cells(j).Appearance.BackColor <> CellColor Then
                        ugRoomRateMstr.Rows(i).Cells(j).Value = Format(Math.Round(prevRate / newRate * Val(ugRoomRateMstr.Rows(i).Cells(j).Text), 2), "0.00")
                    End If
                End If
            Next
        Next

        childColCount = ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count - 1
        For i = 0 To ugChildRateMstr.Rows.Count - 1
            ' The child grid's amounts start at column 3; as with rooms, the last two columns are
            ' excluded.
            For j = 3 To childColCount - 2
                If Not ugChildRateMstr.DisplayLayout.Bands(0).Columns(j).Hidden Then
                    If ugChildRateMstr.Rows(i).Cells(j).Appearance.BackColor <> CellColor Then
                        ugChildRateMstr.Rows(i).Cells(j).Value = Format(Math.Round(prevRate / newRate * Val(ugChildRateMstr.Rows(i).Cells(j).Text), 2), "0.00")
                    End If
                End If
            Next
        Next

        ' Only column 1 of the tour-leader grid holds an amount.
        For i = 0 To ugTourLeader.Rows.Count - 1
            ugTourLeader.Rows(i).Cells(1).Value = Format(Math.Round(prevRate / newRate * Val(ugTourLeader.Rows(i).Cells(1).Text), 2), "0.00")
        Next

        ' Columns 3, 4 and 7 of each transfer row are converted; other columns are kept.
        For i = 0 To ugTransferDetails.Rows.Count - 1
            ugTransferDetails.Rows(i).Cells(3).Value = Format(Math.Round(prevRate / newRate * Val(ugTransferDetails.Rows(i).Cells(3).Text), 2), "0.00")
            ugTransferDetails.Rows(i).Cells(4).Value = Format(Math.Round(prevRate / newRate * Val(ugTransferDetails.Rows(i).Cells(4).Text), 2), "0.00")
            ugTransferDetails.Rows(i).Cells(7).Value = Format(Math.Round(prevRate / newRate * Val(ugTransferDetails.Rows(i).Cells(7).Text), 2), "0.00")
        Next

        ' Supplement and facility rows each carry their amount in column 3.
        For i = 0 To ugSuppleDetails.Rows.Count - 1
            ugSuppleDetails.Rows(i).Cells(3).Value = Format(Math.Round(prevRate / newRate * Val(ugSuppleDetails.Rows(i).Cells(3).Text), 2), "0.00")
        Next

        For i = 0 To ugFacilityDetails.Rows.Count - 1
            ugFacilityDetails.Rows(i).Cells(3).Value = Format(Math.Round(prevRate / newRate * Val(ugFacilityDetails.Rows(i).Cells(3).Text), 2), "0.00")
        Next

        For i = 0 To ugCancellationGrid.Rows.Count - 1
            ' A PeachPuff Extra Amount cell means the row uses Extra % instead, so its value is
            ' not a currency amount and is skipped.
            If ugCancellationGrid.Rows(i).Cells(10).Appearance.BackColor <> Color.PeachPuff Then
                ugCancellationGrid.Rows(i).Cells(10).Value = Format(Math.Round(prevRate / newRate * Val(ugCancellationGrid.Rows(i).Cells(10).Text), 2), "0.00")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the cancellation grid's columns, then fills it from saved policy rows for MasterID,
    ''' or with one empty row per rate period when none are saved.
    ''' </summary>
    Private Sub fillCancellationPolicyGrid()
        ' Resets the band layout before the fixed set of columns is added.
        ugCancellationGrid.DisplayLayout.Bands(0).Reset()
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(0, "Period")
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(1, "From Day")
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(2, "To Day")
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(3, "Acc %")
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(4, "Acc Days")
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(5, "Transfer")
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(6, "Transfer %")
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(7, "Supplement %")
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(8, "Facility %")
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(9, "Extra %")
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(10, "Extra Amount")
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(11, "PeriodId")
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(12, "StartDate")
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(13, "End Date")
        ' PeriodId, StartDate and End Date stay hidden; they hold each row's period id and dates
        ' alongside the visible "from to" label.
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(11).Hidden = True
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(12).Hidden = True
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(13).Hidden = True
        ugCancellationGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(0).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(0).MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Never
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(0).Width = 150
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(1).Width = 75
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(2).Width = 75
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(3).Width = 75
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(4).Width = 75
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(5).Width = 75
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(6).Width = 75
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(7).Width = 75
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(8).Width = 75
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(9).Width = 75
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(10).Width = 75
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(11).Width = 50
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(12).Width = 50
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(13).Width = 50
        ' Masks limit day columns to three digits, percentages to 999.99, and Extra % and Extra
        ' Amount to 9999.99.
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(1).MaskInput = "999"
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(2).MaskInput = "999"
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(3).MaskInput = "999.99"
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(4).MaskInput = "999"
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(6).MaskInput = "999.99"
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(7).MaskInput = "999.99"
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(8).MaskInput = "999.99"
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(9).MaskInput = "9999.99"
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(10).MaskInput = "9999.99"
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(5).Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList

        Dim existingSheetId, maxPeriodId As Integer
        ' Transfer is a drop-down whose stored values are 0 (blank), 1 (one way) and 2 (two way).
        Dim vlTransport As New Infragistics.Win.ValueList
        vlTransport.ValueListItems.Add(0, " ")
        vlTransport.ValueListItems.Add(1, "1 Way")
        vlTransport.ValueListItems.Add(2, "2 Way")
        objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(5).ValueList = vlTransport

        Dim periodId, lastPeriodId As Integer
        ' Val turns an empty or null result into 0, so a sheet without periods gives maxPeriodId 0
        ' and no seeded rows.
        maxPeriodId = CInt(Val(objclsComnRes.fnReturnField("select max(ratecodeperiodid) from ratesheetdetail where companyid=" & GintCompanyID & "  and ratesheetid=" & MasterID & "")))
        existingSheetId = CInt(Val(objclsComnRes.fnReturnField("select ratesheetid from cancellationpolicytype where companyid=" & GintCompanyID & "  and ratesheetid=" & MasterID & "")))

        ' existingSheetId is 0 when no cancellation policy is stored for this sheet.
        If existingSheetId = 0 Then
            ' Looks up each period id from 1 to maxPeriodId and adds one row for it at index i -
            ' 1.
            For i = 1 To maxPeriodId
                ugCancellationGrid.DisplayLayout.Bands(0).AddNew()
                dr = objclsComnRes.fnReturnRecordset("select startdate,enddate from ratesheetdetail where companyid=" & GintCompanyID & " and ratecodeperiodid = " & i & " and ratesheetid=" & MasterID & "")
                ugCancellationGrid.Rows(i - 1).Cells(0).Value = Format(dr("startdate"), "dd/MMM/yyyy") & " to " & Format(dr("enddate"), "dd/MMM/yyyy")
                ugCancellationGrid.Rows(i - 1).Cells(11).Value = i
                ' The hidden date columns use dd/MM/yyyy, while the visible label uses
                ' dd/MMM/yyyy.
                ugCancellationGrid.Rows(i - 1).Cells(12).Value = Format(dr("startdate"), "dd/MM/yyyy")
                ugCancellationGrid.Rows(i - 1).Cells(13).Value = Format(dr("enddate"), "dd/MM/yyyy")
            Next
        Else
            lastPeriodId = 0
            i = 0
            dr = objclsComnRes.fnReturnRecordset("select * from cancellationpolicytype where companyid=" & GintCompanyID & "  and ratesheetid=" & MasterID & " ")
            If dr.HasRows Then
                ' The loop reads the current row before calling Read, so it assumes the reader
                ' arrives positioned on its first row.
                Do
                    periodId = CInt(dr("periodid"))
                    ' Period dates are fetched again only when periodid changes from the previous
                    ' row, so consecutive rows of one period reuse dr2 and the stored date
                    ' strings.
                    If lastPeriodId <> periodId Then
                        dr2 = objclsComnRes1.fnReturnRecordset("select startdate,enddate from ratesheetdetail where companyid=" & GintCompanyID & " and ratecodeperiodid = " & periodId & " and ratesheetid=" & MasterID & "")
                        strStartDat = CStr(dr2("startdate"))
                        strEndDat = CStr(dr2("enddate"))
                        lastPeriodId = periodId
                    End If
                    ugCancellationGrid.DisplayLayout.Bands(0).AddNew()
                    ugCancellationGrid.Rows(i).Cells(0).Value = Format(dr2("startdate"), "dd/MMM/yyyy") & " to " & Format(dr2("enddate"), "dd/MMM/yyyy")
                    ugCancellationGrid.Rows(i).Cells(1).Value = dr("fromday")
                    ugCancellationGrid.Rows(i).Cells(2).Value = dr("today")
                    ' accommodationbit 0 means the value is a percentage in Acc %, with Acc Days
                    ' shaded PeachPuff; any other value puts it in Acc Days and shades Acc %.
                    If dr("accommodationbit") = 0 Then
                        ugCancellationGrid.Rows(i).Cells(3).Value = dr("accommodation")
                        ugCancellationGrid.Rows(i).Cells(4).Appearance.BackColor = Color.PeachPuff
                    Else
                        ugCancellationGrid.Rows(i).Cells(4).Value = dr("accommodation")
                        ugCancellationGrid.Rows(i).Cells(3).Appearance.BackColor = Color.PeachPuff
                    End If
                    ' A transport value of 0 leaves the Transfer cell empty.
                    If dr("transport") <> 0 Then
                        ugCancellationGrid.Rows(i).Cells(5).Value = dr("transport")
                    End If
                    ugCancellationGrid.Rows(i).Cells(6).Value = dr("transferPercentage")
                    ugCancellationGrid.Rows(i).Cells(7).Value = dr("supplement")
                    ugCancellationGrid.Rows(i).Cells(8).Value = dr("facility")
                    ' extrabit chooses between Extra % and Extra Amount the same way; the shaded
                    ' Extra Amount cell is what CalculateAmount skips.
                    If dr("extrabit") = 0 Then
                        ugCancellationGrid.Rows(i).Cells(9).Value = dr("extra")
                        ugCancellationGrid.Rows(i).Cells(10).Appearance.BackColor = Color.PeachPuff
                    Else
                        ugCancellationGrid.Rows(i).Cells(10).Value = dr("extra")
                        ugCancellationGrid.Rows(i).Cells(9).Appearance.BackColor = Color.PeachPuff
                    End If
                    ugCancellationGrid.Rows(i).Cells(11).Value = periodId
                    ' In this branch the hidden dates hold CStr of the database values rather than
                    ' the dd/MM/yyyy format used for new rows.
                    ugCancellationGrid.Rows(i).Cells(12).Value = strStartDat
                    ugCancellationGrid.Rows(i).Cells(13).Value = strEndDat
                    ' i advances only when another row was read, so it stays equal to the index of
                    ' the row just added.
                    If dr.Read() Then
                        i = i + 1
                    Else
                        Exit Do
                    End If
                Loop
            End If
        End If

        ' In Tour Operator mode the From Day and To Day columns cannot be edited.
        If strSelectedMode = "Tour Operator" Then
            ugCancellationGrid.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
            ugCancellationGrid.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        End If
    End Sub
End Class
