' Builds and fills the cancellation-policy grid and the notes box on the rates form for the rate
' sheet identified by MasterID within GintCompanyID. fillCancellationPolicyGridForSellingRate
' first rebuilds fourteen grid columns, then branches on whether saved cancellation rows exist for
' the sheet. If none exist, it adds one blank row per rate period. If they exist, it adds one row
' per saved record, with the period dates looked up from ratesheetdetail. fillNotes copies the
' sheet header's notes into txtNotes and reports any failure through objLog.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.EventArgs
Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form


    'To retrieve cancelationpolicy for SellingRate

    Private Sub fillCancellationPolicyGridForSellingRate()
        ' Columns are added by fixed position, and every later line addresses cells by these
        ' indexes (for example 11 = PeriodId), so reordering here means renumbering all Cells(n)
        ' uses below.
        ugCancellationGrid.DisplayLayout.Bands(0).Reset()
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(0, "Period") 'Column(0)
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(1, "From Day") 'Column(1)          
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(2, "To Day") 'Column(2)
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(3, "Acc %") 'Column(3)
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(4, "Acc Days") 'Column(4)
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(5, "Transfer") 'Column(5)
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(6, "Transfer %") 'Column(6)
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(7, "Supplement %") 'Column(7)
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(8, "Facility %") 'Column(8)
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(9, "Extra %") 'Column(9)
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(10, "Extra Amount") 'Column(10)
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(11, "PeriodId") 'Column(11)
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(12, "StartDate") 'Column(12)
        ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(13, "End Date") 'Column(13)
        ' PeriodId and the two dd/MM/yyyy dates are kept on each row but hidden, while column 0
        ' shows the same period in dd/MMM/yyyy form for the user.
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(11).Hidden = True
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(12).Hidden = True
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(13).Hidden = True
        ugCancellationGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(0).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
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
        ' "999" allows whole numbers of up to three digits, "999.99" allows up to 999 with two
        ' decimals, and Extra columns 9 and 10 allow one more integer digit (up to 9999.99).
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(1).MaskInput = "999"
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(2).MaskInput = "999"
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(3).MaskInput = "999.99"
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(4).MaskInput = "999"
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(6).MaskInput = "999.99"
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(7).MaskInput = "999.99"
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(8).MaskInput = "999.99"
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(9).MaskInput = "9999.99"
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(10).MaskInput = "9999.99"
        ' Transfer is a drop-down whose stored value is 0, 1 or 2, matching the transport number
        ' read from the database; 0 shows as a blank entry.
        ugCancellationGrid.DisplayLayout.Bands(0).Columns(5).Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
        Dim noOfRatesheets As Integer
        Dim ratesheetid As Integer
        Dim vList As New Infragistics.Win.ValueList

        vList.ValueListItems.Add(0, " ")
        vList.ValueListItems.Add(1, "1 Way")
        vList.ValueListItems.Add(2, "2 Way")

        objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(5).ValueList = vList

        ' The highest ratecodeperiodid is taken as the number of periods, so periods are assumed
        ' to be numbered 1..N without gaps; Val turns an empty or non-numeric result into 0, in
        ' which case no rows are added.
        noOfRatesheets = Val(objclsComnRes.fnReturnField("select max(ratecodeperiodid) from ratesheetdetail where companyid=" & GintCompanyID & "  and ratesheetid=" & MasterID & ""))
        ' A non-zero result means cancellation rows are already saved for this sheet; the variable
        ' is later reused to hold each record's period id.
        ratesheetid = Val(objclsComnRes.fnReturnField("select ratesheetid from cancellationpolicytype where companyid=" & GintCompanyID & "  and ratesheetid=" & MasterID & ""))
        If ratesheetid = 0 Then
            ' With no saved policy, one row per period is created, e.g. three periods give grid
            ' rows 0, 1, 2 with hidden PeriodId 1, 2, 3 and only the date fields filled.
            For i = 1 To noOfRatesheets
                ugCancellationGrid.DisplayLayout.Bands(0).AddNew()
                ' Each period's dates are read by field right after the fetch with no Read call,
                ' so the returned reader must already be positioned on its first row.
                dr = objclsComnRes.fnReturnRecordset("select startdate,enddate from ratesheetdetail where companyid=" & GintCompanyID & " and ratecodeperiodid = " & i & " and ratesheetid=" & MasterID & "")
                ugCancellationGrid.Rows(i - 1).Cells(0).Value = Format(dr.Item("startdate"), "dd/MMM/yyyy") + " to " + Format(dr.Item("enddate"), "dd/MMM/yyyy")
                ugCancellationGrid.Rows(i - 1).Cells(11).Value = i
                ugCancellationGrid.Rows(i - 1).Cells(12).Value = Format(dr.Item("startdate"), "dd/MM/yyyy")
                ugCancellationGrid.Rows(i - 1).Cells(13).Value = Format(dr.Item("enddate"), "dd/MM/yyyy")
            Next i
        Else
            ' count remembers the period id of the previous record so the date lookup runs only
            ' when the period changes.
            Dim count As Integer
            Dim ratecodeperiodid As Integer
            count = 0
            dr5 = objclsComnRes1.fnReturnRecordset("select refno,toid from RateSheetHeader where companyid=" & GintCompanyID & " and ratesheetid=" & MasterID & "")
            If dr5.HasRows Then
                ' Counts headers sharing this sheet's refno and toid.
                ratecodeperiodid = objclsComnRes.fnReturnField("select count(*) from RateSheetHeader h where h.companyid=" & GintCompanyID & " and exists (select 1 from RateSheetHeader s where s.refno=h.refno and s.toid=h.toid and s.companyid=" & GintCompanyID & " and s.ratesheetid=" & MasterID & ")")
            Else
                ratecodeperiodid = 0
            End If

            ' i is the grid row index for the next added row; it starts at 0, so the rows added
            ' below are expected at indexes 0, 1, 2...
            i = 0
            dr = objclsComnRes.fnReturnRecordset("select * from cancellationpolicytype where companyid=" & GintCompanyID & "  and ratesheetid=" & MasterID & " ")
            If dr.HasRows Then
                ' Fields are read before any dr.Read, so the loop processes the current row first
                ' and only then advances, leaving through Exit Do when Read finds no further row.
                Do
                    ratesheetid = dr.Item("periodid")
                    ' Consecutive records sharing a period reuse the dates already fetched, e.g.
                    ' period ids 1, 1, 2 cause two date queries, not three.
                    If count <> ratesheetid Then
                        If ratecodeperiodid > 1 Then
                            dr2 = objclsComnRes1.fnReturnRecordset("select startdate,enddate from ratesheetdetail where companyid=" & GintCompanyID & " and ratecodeperiodid = " & ratesheetid & " and ratesheetid=" & MasterID & "")
                        Else
                            dr2 = objclsComnRes1.fnReturnRecordset("select startdate,enddate from ratesheetdetail where companyid=" & GintCompanyID & " and ratecodeperiodid = " & ratesheetid & " and ratesheetid=" & MasterID & "")
                        End If
                        If dr2.HasRows Then
                            strStartDat = dr2.Item("startdate")
                            strEndDat = dr2.Item("enddate")
                        Else
                            ' If the period has no detail row, the hidden date cells are cleared
                            ' and column 0 is left empty for those records.
                            strStartDat = Nothing
                            strEndDat = Nothing
                        End If
                        count = ratesheetid
                    End If
                    ugCancellationGrid.DisplayLayout.Bands(0).AddNew()
                    If dr2.HasRows Then
                        ugCancellationGrid.Rows(i).Cells(0).Value = Format(dr2.Item("startdate"), "dd/MMM/yyyy") + " to " + Format(dr2.Item("enddate"), "dd/MMM/yyyy")
                    End If
                    ugCancellationGrid.Rows(i).Cells(1).Value = dr.Item("fromday")
                    ugCancellationGrid.Rows(i).Cells(2).Value = dr.Item("today")
                    ' accommodationbit chooses which column holds the value: 0 puts it in Acc %
                    ' and shades Acc Days; any other value puts it in Acc Days and shades Acc %.
                    ' For example, bit 1 with accommodation 3 shows 3 under Acc Days.
                    If dr.Item("accommodationbit") = 0 Then
                        ugCancellationGrid.Rows(i).Cells(3).Value = dr.Item("accommodation")
                        ugCancellationGrid.Rows(i).Cells(4).Appearance.BackColor = Color.PeachPuff
                    Else
                        ugCancellationGrid.Rows(i).Cells(4).Value = dr.Item("accommodation")
                        ugCancellationGrid.Rows(i).Cells(3).Appearance.BackColor = Color.PeachPuff
                    End If

                    ' A transport value of 0 leaves the drop-down cell unset instead of selecting
                    ' the blank entry.
                    If dr.Item("transport") <> 0 Then
                        ugCancellationGrid.Rows(i).Cells(5).Value = dr.Item("transport")
                    End If
                    ugCancellationGrid.Rows(i).Cells(6).Value = dr.Item("transferPercentage")
                    ugCancellationGrid.Rows(i).Cells(7).Value = dr.Item("supplement")
                    ugCancellationGrid.Rows(i).Cells(8).Value = dr.Item("facility")
                    ' extrabit works like accommodationbit: 0 puts the value in Extra % and shades
                    ' Extra Amount, otherwise the value goes in Extra Amount and Extra % is
                    ' shaded.
                    If dr.Item("extrabit") = 0 Then
                        ugCancellationGrid.Rows(i).Cells(9).Value = dr.Item("extra")
                        ugCancellationGrid.Rows(i).Cells(10).Appearance.BackColor = Color.PeachPuff
                    Else
                        ugCancellationGrid.Rows(i).Cells(10).Value = dr.Item("extra")
                        ugCancellationGrid.Rows(i).Cells(9).Appearance.BackColor = Color.PeachPuff
                    End If
                    ugCancellationGrid.Rows(i).Cells(11).Value = ratesheetid
                    ' These hold the dates of the most recently looked-up period, which is the
                    ' current record's period because of the change check above.
                    ugCancellationGrid.Rows(i).Cells(12).Value = strStartDat
                    ugCancellationGrid.Rows(i).Cells(13).Value = strEndDat
                    If dr.Read Then
                        i = i + 1
                    Else
                        Exit Do
                    End If

                Loop
            End If
        End If
        ' In Tour Operator mode the day ranges become read-only, while the percentage and amount
        ' columns stay editable.
        If strSelectedMode = "Tour Operator" Then
            ugCancellationGrid.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
            ugCancellationGrid.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        End If
    End Sub

    ''' <summary>
    ''' Loads the sheet header's notes text into txtNotes; if there is no header row or the notes
    ''' are database null, the text box keeps whatever it already showed.
    ''' </summary>
    Private Sub fillNotes()
        Try
            dr = objclsComnRes.fnReturnRecordset("select notes from ratesheetheader where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
            If dr.HasRows Then
                If Not IsDBNull(dr.GetValue(0)) Then
                    objfrmRates.txtNotes.Text = dr.GetValue(0)
                End If
            End If
        Catch ex As Exception
            ' Any exception from the query or the text assignment is written to the event log and
            ' shown to the user, then the method returns without rethrowing.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Exit Sub
        End Try

    End Sub
End Class
