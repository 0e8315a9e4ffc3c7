' Lets the user change the date period of a rate set already entered on objfrmRates and carries
' that change into every grid that holds the period. The OK handler checks the new range and then
' rejects it if it overlaps another period in the room rate master grid. It then finds the rows
' whose hidden from/to cells equal strStartDat and strEndDat, and rewrites both the visible period
' text and the hidden dates in seven grids. Last, it refreshes the period labels and the
' next-period pickers on objfrmRates. strStartDat and strEndDat must hold the old period, in the
' same text form as the hidden cells, before this form opens.
Imports FiesMessageBox
Public Class frmDate
    'Update Period for All the Rates Entered on Consideration of Change in Period

    Dim intColCount As Integer
    Dim intRowCount As Integer
    Dim i As Integer

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try
            'Validation for Period
            Dim intMstrColCount As Integer
            Dim intMstrRowCount As Integer
            ' Equal dates pass, so a one-day period is allowed.
            If dtpFrmDt.Value > dtpToDt.Value Then
                FiesMsgBox.Show(("From date should be less than To date"), GStrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.ERR)
                Exit Sub
            End If
            'Checked if the Date Exists already and the modified date already exists
            intColCount = objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count
            intRowCount = objfrmRates.ugRoomRateMstr.Rows.Count
            For i = 0 To intRowCount - 1
                ' A row is tested for overlap only when both its start and its end differ from the
                ' period being edited; the edited period itself is skipped.
                If strStartDat <> objfrmRates.ugRoomRateMstr.Rows(i).Cells(intColCount - 2).Value And strEndDat <> objfrmRates.ugRoomRateMstr.Rows(i).Cells(intColCount - 1).Value Then
                    Dim StrUpdFrmDate As String = CStr(objfrmRates.ugRoomRateMstr.Rows(i).Cells(intColCount - 2).Value)
                    Dim StrUpdToDate As String = CStr(objfrmRates.ugRoomRateMstr.Rows(i).Cells(intColCount - 1).Value)
                    ' The four clauses reject a new range that lies inside another period, starts
                    ' inside it, ends inside it, or encloses it. For example, with an existing
                    ' 01/01–10/01, a new 05/01–20/01 is rejected by the second clause.
                    If (dtpFrmDt.Value.Date >= CDate(StrUpdFrmDate) And dtpToDt.Value.Date <= CDate(StrUpdToDate)) Or (dtpFrmDt.Value.Date >= CDate(StrUpdFrmDate) And dtpFrmDt.Value.Date <= CDate(StrUpdToDate)) Or (dtpToDt.Value.Date >= CDate(StrUpdFrmDate) And dtpToDt.Value.Date <= CDate(StrUpdToDate)) Or (dtpFrmDt.Value.Date < CDate(StrUpdFrmDate) And dtpToDt.Value.Date > CDate(StrUpdToDate)) Then
                        FiesMsgBox.Show(("Period " & StrUpdFrmDate & "-" & StrUpdToDate & " already selected"), GStrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.ERR)
                        Exit Sub
                    End If
                End If
            Next
            'Update the Rates in "Room Rate Master Grid"
            For i = 0 To intRowCount - 1
                ' Rows are matched on the old period text, so every row of the edited period is
                ' renamed, and rows of other periods are left alone.
                If strStartDat = objfrmRates.ugRoomRateMstr.Rows(i).Cells(intColCount - 2).Value And strEndDat = objfrmRates.ugRoomRateMstr.Rows(i).Cells(intColCount - 1).Value Then
                    ' The visible period uses "dd/MMM/yyyy" and the hidden cells use "dd/MM/yyyy".
                    ' Later matches compare against the hidden form, so both must be written
                    ' together.
                    objfrmRates.ugRoomRateMstr.Rows(i).Cells(2).Value = Format(dtpFrmDt.Value, "dd/MMM/yyyy") & " to " & Format(dtpToDt.Value, "dd/MMM/yyyy")
                    objfrmRates.ugRoomRateMstr.Rows(i).Cells(intColCount - 2).Value = Format(dtpFrmDt.Value, "dd/MM/yyyy")  'from date hidden
                    objfrmRates.ugRoomRateMstr.Rows(i).Cells(intColCount - 1).Value = Format(dtpToDt.Value, "dd/MM/yyyy")  'to date hidden
                End If
            Next
            'Update the Rates in "Child Rate Master Grid"
            intColCount = objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count
            intRowCount = objfrmRates.ugChildRateMstr.Rows.Count
            For i = 0 To intRowCount - 1
                If strStartDat = objfrmRates.ugChildRateMstr.Rows(i).Cells(intColCount - 2).Value And strEndDat = objfrmRates.ugChildRateMstr.Rows(i).Cells(intColCount - 1).Value Then
                    objfrmRates.ugChildRateMstr.Rows(i).Cells(1).Value = Format(dtpFrmDt.Value, "dd/MMM/yyyy") & " to " & Format(dtpToDt.Value, "dd/MMM/yyyy")
                    objfrmRates.ugChildRateMstr.Rows(i).Cells(intColCount - 2).Value = Format(dtpFrmDt.Value, "dd/MM/yyyy")  'from date hidden
                    objfrmRates.ugChildRateMstr.Rows(i).Cells(intColCount - 1).Value = Format(dtpToDt.Value, "dd/MM/yyyy")  'to date hidden
                End If
            Next
            'Update the Rates in "Tour Leader Details Grid"
            intRowCount = objfrmRates.ugTourLeader.Rows.Count
            For i = 0 To intRowCount - 1
                If strStartDat = objfrmRates.ugTourLeader.Rows(i).Cells(2).Value And strEndDat = objfrmRates.ugTourLeader.Rows(i).Cells(3).Value Then
                    objfrmRates.ugTourLeader.Rows(i).Cells(0).Value = Format(dtpFrmDt.Value, "dd/MMM/yyyy") & " to " & Format(dtpToDt.Value, "dd/MMM/yyyy")
                    objfrmRates.ugTourLeader.Rows(i).Cells(2).Value = Format(dtpFrmDt.Value, "dd/MM/yyyy")  'from date hidden
                    objfrmRates.ugTourLeader.Rows(i).Cells(3).Value = Format(dtpToDt.Value, "dd/MM/yyyy")  'to date hidden
                End If
            Next
            'Update the Rates in "Transfer Details Grid"
            intRowCount = objfrmRates.ugTransferDetails.Rows.Count
            For i = 0 To intRowCount - 1
                If strStartDat = objfrmRates.ugTransferDetails.Rows(i).Cells(5).Value And strEndDat = objfrmRates.ugTransferDetails.Rows(i).Cells(6).Value Then
                    objfrmRates.ugTransferDetails.Rows(i).Cells(1).Value = Format(dtpFrmDt.Value, "dd/MMM/yyyy") & " to " & Format(dtpToDt.Value, "dd/MMM/yyyy")
                    objfrmRates.ugTransferDetails.Rows(i).Cells(5).Value = Format(dtpFrmDt.Value, "dd/MM/yyyy")  'from date hidden
                    objfrmRates.ugTransferDetails.Rows(i).Cells(6).Value = Format(dtpToDt.Value, "dd/MM/yyyy")  'to date hidden
                End If
            Next
            'Update the Rates in "Supplement Grid"
            intRowCount = objfrmRates.ugSuppleDetails.Rows.Count
            For i = 0 To intRowCount - 1
                If strStartDat = objfrmRates.ugSuppleDetails.Rows(i).Cells(4).Value And strEndDat = objfrmRates.ugSuppleDetails.Rows(i).Cells(5).Value Then
                    objfrmRates.ugSuppleDetails.Rows(i).Cells(1).Value = Format(dtpFrmDt.Value, "dd/MMM/yyyy") & " to " & Format(dtpToDt.Value, "dd/MMM/yyyy")
                    objfrmRates.ugSuppleDetails.Rows(i).Cells(4).Value = Format(dtpFrmDt.Value, "dd/MM/yyyy")  'from date hidden
                    objfrmRates.ugSuppleDetails.Rows(i).Cells(5).Value = Format(dtpToDt.Value, "dd/MM/yyyy")  'to date hidden
                End If
            Next
            'Update the Rates in "Other Charges Grid"
            intRowCount = objfrmRates.ugFacilityDetails.Rows.Count
            For i = 0 To intRowCount - 1
                If strStartDat = objfrmRates.ugFacilityDetails.Rows(i).Cells(4).Value And strEndDat = objfrmRates.ugFacilityDetails.Rows(i).Cells(5).Value Then
                    objfrmRates.ugFacilityDetails.Rows(i).Cells(1).Value = Format(dtpFrmDt.Value, "dd/MMM/yyyy") & " to " & Format(dtpToDt.Value, "dd/MMM/yyyy")
                    objfrmRates.ugFacilityDetails.Rows(i).Cells(4).Value = Format(dtpFrmDt.Value, "dd/MM/yyyy")  'from date hidden
                    objfrmRates.ugFacilityDetails.Rows(i).Cells(5).Value = Format(dtpToDt.Value, "dd/MM/yyyy")  'to date hidden
                End If
            Next
            'Update the Rates in Cancellation Grid
            intRowCount = objfrmRates.ugCancellationGrid.Rows.Count
            For i = 0 To intRowCount - 1
                If strStartDat = objfrmRates.ugCancellationGrid.Rows(i).Cells(12).Value And strEndDat = objfrmRates.ugCancellationGrid.Rows(i).Cells(13).Value Then
                    objfrmRates.ugCancellationGrid.Rows(i).Cells(0).Value = Format(dtpFrmDt.Value, "dd/MMM/yyyy") & " to " & Format(dtpToDt.Value, "dd/MMM/yyyy")
                    objfrmRates.ugCancellationGrid.Rows(i).Cells(12).Value = Format(dtpFrmDt.Value, "dd/MM/yyyy")  'from date hidden
                    objfrmRates.ugCancellationGrid.Rows(i).Cells(13).Value = Format(dtpToDt.Value, "dd/MM/yyyy")  'to date hidden
                End If
            Next
            'Update the Labels for Period
            intMstrColCount = objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count
            intMstrRowCount = objfrmRates.ugRoomRateMstr.Rows.Count
            ' The labels show the first row's hidden start and the last row's hidden end. With an
            ' empty master grid, Rows(0) throws and the Catch block handles it.
            objfrmRates.lblFromDate.Text = CStr(objfrmRates.ugRoomRateMstr.Rows(0).Cells(intMstrColCount - 2).Value)
            objfrmRates.lblToDate.Text = CStr(objfrmRates.ugRoomRateMstr.Rows(intMstrRowCount - 1).Cells(intMstrColCount - 1).Value)
            ' Sets up the next entry on objfrmRates. A new To of 20/01 gives a next period of
            ' 21/01 to 19/02.
            objfrmRates.dtpFrmDt.Value = dtpToDt.Value.AddDays(1)
            objfrmRates.dtpToDt.Value = dtpToDt.Value.AddDays(30)
            Me.Close()
        Catch ex As Exception
            ' On any error the exception is logged and shown, and the form stays open, because
            ' Me.Close is skipped.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub
    ''' <summary>
    ''' Closes without touching objfrmRates, so every grid keeps its old period.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Puts focus on the from-date picker each time the form is activated.
    ''' </summary>
    Private Sub frmDate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        dtpFrmDt.Select()
    End Sub

    Private Sub frmDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Character code 27 is Escape, so Escape closes the form like Cancel.
        If Asc(e.KeyChar) = 27 Then
            Me.Close()
        End If
    End Sub
    Private Sub frmDate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GintMode 0 gets the rates icon; any other value gets the special rate icon.
        If GintMode = 0 Then
            Me.Icon = My.Resources.rates1
        Else
            Me.Icon = My.Resources.special_rate
        End If
    End Sub
    Private Sub dtpFrmDt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFrmDt.KeyDown
        ' Enter is turned into a Tab keystroke so focus moves on to the next control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
        End If
    End Sub
    Private Sub dtpToDt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpToDt.KeyDown
        ' Same Enter-to-Tab handling as the from-date picker.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
        End If
    End Sub
End Class
