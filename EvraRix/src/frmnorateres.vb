' Lists confirmed reservations that are neither cancelled nor rejected and that have at least one
' accommodation rate with a zero or null adult rate or adult bill rate. It lets the user narrow
' that grid with several filter boxes and open a rate view dialog for the chosen row. On load,
' SecurityCheck decides whether the rate actions are enabled, and Gridfill_Norate binds the grid
' and selects its first row. Every filter box's TextChanged handler rebuilds all column filters
' from the current contents of every box. The rate button, its toolbar items, a row double-click
' and the Enter key all go through cmdrate_Click_1, which opens the dialog only when
' RateSheetSelacted finds a verified rate sheet; the two communicate through the intselectrow
' field.
Imports System.Data.SqlClient
Friend Class frmnorateres
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' When 1, the next Gridfill_Norate call runs Search_Query instead of the default query and
    ''' resets this to 0; being Public, it can be set from outside the form before the grid is
    ''' refilled.
    ''' </summary>
    Public intSFlag As Integer
    Dim intmessage As String
    ''' <summary>
    ''' Set by RateSheetSelacted and read by cmdrate_Click_1: 0 means the check ran, so a False
    ''' result means no rate sheet was found; 1 means the selection problem was already reported or
    ''' an error was raised, so no second message is shown.
    ''' </summary>
    Dim intselectrow As Integer = 0

    ''' <summary>
    ''' Runs each time the form becomes active, returning focus to the reservation number filter so
    ''' typing starts filtering at once.
    ''' </summary>
    Private Sub frmnorateres_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtResvID.Focus()
    End Sub

    ''' <summary>
    ''' Requests a full garbage collection once the form has closed.
    ''' </summary>
    Private Sub frmnorateres_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmnorateres_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    End Sub

    ''' <summary>
    ''' SecurityCheck runs first so the rate button and toolbar item are enabled or disabled before
    ''' any row can be acted on. Gridfill_Norate has its own handler, so its failures close the form
    ''' from there. Only errors from SecurityCheck or the layout calls reach the handler here.
    ''' </summary>
    Public Sub frmnorateres_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            SecurityCheck(GintInterfaceID)
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Gridfill_Norate()
            Ugreservationdetails.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
            txtResvID.Focus()
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            ' Logs the error with company, user, interface and the current straction value, shows
            ' the message, then closes the form; the same pattern ends most handlers in this
            ' class.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, straction, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try

    End Sub
    ''' <summary>
    ''' Returns True when a verified rate sheet exists for the selected row's tour operator (cell
    ''' 13) and resort (cell 14) with a detail period containing either the arrival date (cell 8) or
    ''' the departure date (cell 9). It returns False otherwise, which is also the function's
    ''' default on every early or error exit. Because the two dates are joined with OR, a stay whose
    ''' arrival lies inside a period but whose departure lies after its EndDate still matches, while
    ''' a stay whose both ends fall outside every period does not.
    ''' </summary>
    Private Function RateSheetSelacted() As Boolean
        Dim strfromdate As String
        Dim strtodate As String
        Dim rdrSheet As SqlDataReader
        Dim strQ As String
        Try
            Try
                ' Reset on every call so a 1 left by an earlier failed check cannot silence the
                ' "Rate sheet not available" message later.
                intselectrow = 0
                ' If no row is active, this line throws and control goes to the inner handler
                ' below.
                If Ugreservationdetails.ActiveRow.IsGroupByRow = False Then
                    With Ugreservationdetails
                        ' Cells 8 and 9 are ArrDate and DepDate by the column order of the grid
                        ' query; Format gives year/month/day text that is placed as a quoted
                        ' literal in the SQL below.
                        strfromdate = Format(Ugreservationdetails.Selected.Rows(0).Cells(8).Value, "yyyy/MM/dd")
                        strtodate = Format(Ugreservationdetails.Selected.Rows(0).Cells(9).Value, "yyyy/MM/dd")
                        ' Joins header, market and detail on company and rate sheet id for the
                        ' current company. Val turns the hidden id text into a number, giving 0
                        ' for empty or non-numeric text. Only whether any row comes back is used,
                        ' not the selected columns.
                        strQ = " Select Distinct mk.Marketname , rh.ratesheetid,Rh.RateSheetCode, Rh.RateSheetDesc, Rd.StartDate,Rd.EndDate , rh.SpRate , rh.TOID , rh.MarketID " & _
                               " from RateSheetHeader Rh ,Market mk, RateSheetDetail Rd  " & _
                               " where rh.companyid=" & GintCompanyID & " and rh.companyID=mk.CompanyID and rh.CompanyID=rd.CompanyID and rh.ratesheetid=rd.ratesheetid and rh.marketid = mk.marketid " & _
                               " and rh.toid =  " & Val(Ugreservationdetails.Selected.Rows(0).Cells(13).Text) & _
                               "  and   rh.resortid= " & Val(Ugreservationdetails.Selected.Rows(0).Cells(14).Text) & _
                               " and  ('" & strfromdate & "' between  rd.StartDate  and  rd.EndDate " & _
                               " or '" & strtodate & "' between  rd.StartDate  and  rd.EndDate) and verified=1"
                        ' The reader is only tested with HasRows and then closed, so no rows are
                        ' read from it.
                        rdrSheet = objcommres.fnReturnRecordset(strQ)
                        If rdrSheet.HasRows() Then
                            RateSheetSelacted = True
                        Else
                            RateSheetSelacted = False
                        End If
                        rdrSheet.Close()
                        rdrSheet = Nothing
                    End With
                Else
                    ' A group-by row leaves the function with its default False and intselectrow
                    ' at 0; cmdrate_Click_1 checks for group-by rows before calling, so it does
                    ' not take this path.
                    Exit Function
                End If
            Catch ex As Exception
                ' An exception while no row is active or selected is reported as a missing
                ' selection. Any other failure, such as the query itself, is passed to the outer
                ' handler, which logs it and closes the form.
                If Ugreservationdetails.ActiveRow IsNot Nothing AndAlso Ugreservationdetails.Selected.Rows.Count > 0 Then
                    ' The flag is set before rethrowing so that, after the outer handler logs and
                    ' closes the form, cmdrate_Click_1 sees 1 and does not add a second message.
                    intselectrow = 1
                    Throw
                End If
                ' After the message, intselectrow is 1 and the function returns False, so the
                ' caller exits quietly.
                CaldanixMessageBox.CaldanixMsgBox.Show("Please Select any detail", gstrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                intselectrow = 1
            End Try
        Catch ex As Exception
            ' Reached by a rethrow from the inner handler; the function then returns False.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, straction, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Function
    ''' <summary>
    ''' Loads the no-rate reservation list for the current company. It takes the first pax (paxid 1)
    ''' and keeps only rows that are confirmed, not cancelled and not rejected. A reservation
    ''' qualifies when its id appears in either rate table with a null or zero adult rate or adult
    ''' bill rate. Because accommodation details are joined row by row, one reservation can appear
    ''' once per accommodation detail row.
    ''' </summary>
    Public Sub Gridfill_Norate()
        Dim strReserdetail As String

        Try
            ' A pending search request replaces the default load once, then the flag returns to 0
            ' so later refills use the default query again.
            If intSFlag = 1 Then
                Search_Query()
                intSFlag = 0
                Exit Sub
            End If
            ' The select order fixes the cell indexes used throughout the form: 1 ResNo, 4
            ' ResDate, 5 Resort, 6 TOCode, 7 PaxName, 8 ArrDate, 9 DepDate, 13 toid, 14 resortid.
            ' Reordering these columns would break the filter handlers and RateSheetSelacted.
            strReserdetail = "select  rh.reservationid, rh.reservationno as ResNo,rh.resortrequestno as ResortReq,rh.toreqno as TOReq,rh.reservationdate as ResDate,r.resortcode as Resort, t.tocode as TOCode, rpx.paxname as PaxName, rad.arrdate as ArrDate, rad.depdate as DepDate,rc.roomcategorycode, rh.reservationstatus as Status, rh.cancelledbit" & _
                ",rh.toid, rh.resortid from roomcategory rc, reservationheader rh,resort r, touroperator t, reservationpaxdetails rpx, reservationaccomodationdetails rad" & _
                " where rad.roomcategoryid=rc.roomcategoryid " & _
                " and rad.companyid=rc.companyid and r.resortid=rh.resortid and r.companyid = rh.companyid and t.toid=rh.toid and t.companyid= rh.companyid " & _
                " and rad.reservationid=rh.reservationid and rad.companyid = rh.companyid  and rad.reservationid =rpx.reservationid and rad.companyid= rpx.companyid and " & _
                " rh.companyid=" & GintCompanyID & " and rpx.paxid=1 and rh.cancelledbit<>1 and rh.rejectchk<>1  and rh.Confirmchk=1 and rh.cancelledbit<>1" & _
                " and rh.reservationid  in (select reservationid from reservationaccomodationrates where isnull(adultrate,0)=0 " & _
                " and companyid= " & GintCompanyID & " " & _
                " union select reservationid from reservationaccomodationbillrates  where isnull(adultbillrate,0)=0 " & _
                " and companyid= " & GintCompanyID & ")order by rh.reservationid"
            ' Binding must come first because the caption, width and hidden settings below address
            ' columns by index on the newly bound band.
            Ugreservationdetails.DataSource = objcommres.fnReturnDataTable(strReserdetail)
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(1).Header.Caption = "Res No"
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(2).Header.Caption = "Resort Req"
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(3).Header.Caption = "T/O Req"
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(4).Header.Caption = "Res Date"
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(5).Header.Caption = "Resort Code"
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(6).Header.Caption = "T/O Code"
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(7).Header.Caption = "Pax Name"
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(8).Header.Caption = "Arr Date"
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(9).Header.Caption = "Dep Date"
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(10).Header.Caption = "Room Category Code"
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(1).Width = 60
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(2).Width = 70
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(3).Width = 70
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(4).Width = 110
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(5).Width = 60
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(6).Width = 60
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(7).Width = 150
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(8).Width = 110
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(9).Width = 110
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(10).Width = 115
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(11).Width = 60
            ' Columns 0, 12, 13 and 14 are hidden but stay in the grid, so RateSheetSelacted can
            ' still read the tour operator and resort ids from cells 13 and 14 of the selected
            ' row.
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(0).Hidden = True
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(12).Hidden = True
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(13).Hidden = True
            Ugreservationdetails.DisplayLayout.Bands(0).Columns.Item(14).Hidden = True
            ' Selecting the first row gives RateSheetSelacted a Selected.Rows(0) to read right
            ' after loading; the count check avoids indexing an empty result.
            If Ugreservationdetails.Rows.Count > 0 Then
                Ugreservationdetails.Rows(0).Selected = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, straction, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try

    End Sub
    Public Sub Search_Query()

    End Sub
    Private Sub cmdSearch_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click

    End Sub
    ''' <summary>
    ''' Shared entry point for the button, both toolbar rate items, row double-click and the Enter
    ''' key. The Enabled test is needed because those callers invoke this handler directly, which
    ''' bypasses the button's own disabled state set by SecurityCheck. Nothing happens when filters
    ''' have hidden every row or when the active row is a group-by row.
    ''' </summary>
    Private Sub cmdrate_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdrate.Click
        Try
            If cmdrate.Enabled = False Then Exit Sub
            If Ugreservationdetails.Rows.FilteredInRowCount > 0 Then
                If Ugreservationdetails.ActiveRow.IsGroupByRow = False Then
                    If RateSheetSelacted() <> True Then
                        ' A value of 1 means RateSheetSelacted already showed a message or hit an
                        ' error, so only a genuine no-match result reaches the "not available"
                        ' message.
                        If intselectrow = 1 Then
                            Exit Sub
                        Else
                            CaldanixMessageBox.CaldanixMsgBox.Show("Rate sheet not available", gstrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                            Exit Sub
                        End If
                    End If
                    ' straction is set to "V" before the dialog opens and is also the action value
                    ' passed to later error logs from this form.
                    straction = "V"
                    objfrmrateview.ShowDialog()
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, straction, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try

    End Sub
    Private Sub CmdClose_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Try
            ' Records a navigation activity entry for this form before closing it.
            objcommres.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.NAVIGA, Me, "None", "None")
            Close()
        Catch ex As Exception
            ' Unlike most handlers here, this one logs a single space as the action instead of the
            ' current straction value.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub
    ''' <summary>
    ''' Forwards to the search button's handler so both controls run the same code.
    ''' </summary>
    Private Sub ToolStripBtnsearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripBtnsearch.Click
        Try
            cmdSearch_Click_1(cmdSearch, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, straction, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub
    ''' <summary>
    ''' Forwards to cmdrate_Click_1 with the rate button as sender, so the Enabled and selection
    ''' checks there apply.
    ''' </summary>
    Private Sub ToolStripBtnView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripBtnView.Click
        Try
            cmdrate_Click_1(cmdrate, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, straction, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub
    Private Sub ToolStripBtnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripBtnClose.Click
        Close()
    End Sub
    Private Sub ToolStripSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            cmdSearch_Click_1(cmdSearch, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, straction, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' Second toolbar route to the same rate view logic, which SecurityCheck enables or disables
    ''' together with the rate button.
    ''' </summary>
    Private Sub ToolStripRate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripRate.Click
        Try
            cmdrate_Click_1(cmdrate, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, straction, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Close()
    End Sub
    ''' <summary>
    ''' Double-clicking a row does nothing when rate viewing is disabled; otherwise it runs the same
    ''' checks as the rate button.
    ''' </summary>
    Private Sub Ugreservationdetails_DoubleClickRow1(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles Ugreservationdetails.DoubleClickRow
        Try
            If cmdrate.Enabled = False Then
                Exit Sub
            Else
                cmdrate_Click_1(cmdrate, New System.EventArgs())
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, straction, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub

    Private Sub Ugreservationdetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Ugreservationdetails.KeyDown
        Try
            ' The Left and Right arrows move focus from the grid to the rate button.
            If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then
                cmdrate.Focus()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub

    Private Sub Ugreservationdetails_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Ugreservationdetails.KeyPress
        Try
            ' EnterKeyNavigate sees the key first; then a carriage return (character code 13, from
            ' the Enter key) opens the rate view for the selected row.
            objclscommGen.EnterKeyNavigate(e)
            If Asc(e.KeyChar) = 13 Then
                cmdrate_Click_1(cmdrate, New System.EventArgs())
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, straction, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' Each filter box handler follows the same pattern. It clears every column filter, adds a
    ''' condition for its own box even when that box is empty, then adds one for each other
    ''' non-empty box, so the grid always reflects all boxes together. Like with a trailing "*" is a
    ''' prefix match: typing "12" here gives the pattern "12*", which keeps ResNo values such as 120
    ''' or 1234. An empty box gives the pattern "*". When the grid has no rows, filters are left
    ''' untouched.
    ''' </summary>
    Private Sub txtResvID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResvID.TextChanged
        Try
            If Ugreservationdetails.Rows.Count > 0 Then
                Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResvID.Text & "*")
                If MskResDate.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskResDate.Text & "*")
                End If
                If txtResortName.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResortName.Text & "*")
                End If
                If txtAgentName.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(6).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtAgentName.Text & "*")
                End If
                If txtPAXName.Text <> "" Then
                    If chkPartialMatch.Checked Then
                        ' With partial match checked, the pax name may occur anywhere, so "smi"
                        ' keeps "Goldsmith"; unchecked, the Like pattern "smi*" keeps only names
                        ' that start with it.
                        Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Contains, txtPAXName.Text)
                    Else
                        Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtPAXName.Text & "*")
                    End If
                End If
                If MskArrDate.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(8).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskArrDate.Text & "*")
                End If
                If MskDepDate.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(9).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskDepDate.Text & "*")
                End If
                ' Selecting the first visible non-group-by row keeps the row RateSheetSelacted
                ' reads among the rows still shown after filtering.
                If Ugreservationdetails.Rows.FilteredInRowCount > 0 Then
                    Ugreservationdetails.Rows.GetFilteredInNonGroupByRows()(0).Selected = True

                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' Column 7 (PaxName) handler; it also shows the partial match checkbox only while the box has
    ''' text. Hiding the checkbox keeps its Checked value, but the other handlers read that value
    ''' only when the pax box is non-empty.
    ''' </summary>
    Private Sub txtPAXName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPAXName.TextChanged
        Try
            If Len(txtPAXName.Text) > 0 Then
                chkPartialMatch.Visible = True
            Else
                chkPartialMatch.Visible = False
            End If

            If Ugreservationdetails.Rows.Count > 0 Then
                Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                ' No emptiness test is made here, so clearing the box leaves a pattern of "*" on
                ' column 7.
                If chkPartialMatch.Checked Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Contains, txtPAXName.Text)
                Else
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtPAXName.Text & "*")
                End If
                If txtResvID.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResvID.Text & "*")
                End If
                If MskResDate.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskResDate.Text & "*")
                End If
                If txtResortName.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResortName.Text & "*")
                End If
                If txtAgentName.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(6).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtAgentName.Text & "*")
                End If
                If MskArrDate.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(8).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskArrDate.Text & "*")
                End If
                If MskDepDate.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(9).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskDepDate.Text & "*")
                End If
                If Ugreservationdetails.Rows.FilteredInRowCount > 0 Then
                    Ugreservationdetails.Rows.GetFilteredInNonGroupByRows()(0).Selected = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' Column 5 (Resort) handler; the same rebuild pattern as the reservation number handler, with
    ''' this box's condition added first.
    ''' </summary>
    Private Sub txtResortName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResortName.TextChanged
        Try
            If Ugreservationdetails.Rows.Count > 0 Then
                Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResortName.Text & "*")
                If txtResvID.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResvID.Text & "*")
                End If
                If MskResDate.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskResDate.Text & "*")
                End If
                If txtAgentName.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(6).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtAgentName.Text & "*")
                End If
                If txtPAXName.Text <> "" Then
                    If chkPartialMatch.Checked Then
                        Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Contains, txtPAXName.Text)
                    Else
                        Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtPAXName.Text & "*")
                    End If
                End If
                If MskArrDate.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(8).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskArrDate.Text & "*")
                End If
                If MskDepDate.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(9).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskDepDate.Text & "*")
                End If
                If Ugreservationdetails.Rows.FilteredInRowCount > 0 Then
                    Ugreservationdetails.Rows.GetFilteredInNonGroupByRows()(0).Selected = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' Column 6 (TOCode) handler; all other boxes are re-added, so the agent filter narrows the
    ''' rows left by the others rather than replacing them.
    ''' </summary>
    Private Sub txtAgentName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAgentName.TextChanged
        Try
            If Ugreservationdetails.Rows.Count > 0 Then
                Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(6).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtAgentName.Text & "*")
                If txtResvID.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResvID.Text & "*")
                End If
                If MskResDate.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskResDate.Text & "*")
                End If
                If txtResortName.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResortName.Text & "*")
                End If
                If txtPAXName.Text <> "" Then
                    If chkPartialMatch.Checked Then
                        Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Contains, txtPAXName.Text)
                    Else
                        Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtPAXName.Text & "*")
                    End If
                End If
                If MskArrDate.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(8).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskArrDate.Text & "*")
                End If
                If MskDepDate.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(9).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskDepDate.Text & "*")
                End If
                If Ugreservationdetails.Rows.FilteredInRowCount > 0 Then
                    Ugreservationdetails.Rows.GetFilteredInNonGroupByRows()(0).Selected = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' Clearing each box fires its TextChanged handler, which refilters the old rows, while
    ''' unchecking partial match keeps a later pax filter to a prefix match. The grid is then
    ''' unbound and refilled from the database, so reservations whose rates were entered in the
    ''' meantime drop out of the list. If intSFlag is 1 at this point, the refill runs Search_Query
    ''' instead of the default query.
    ''' </summary>
    Private Sub cmdclea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclea.Click
        Try
            txtResvID.Text = ""
            txtResortName.Text = ""
            txtAgentName.Text = ""
            txtPAXName.Text = ""
            MskArrDate.Text = ""
            MskDepDate.Text = ""
            MskResDate.Text = ""
            chkPartialMatch.Checked = False
            Ugreservationdetails.DataSource = Nothing
            Gridfill_Norate()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub

    Private Sub Ugreservationdetails_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Ugreservationdetails.KeyUp
        Try
            ' Pressing Down while no real row is active (none, or one with index -1) activates and
            ' selects the first row, so keyboard users can enter the list and the rate action has
            ' a selection.
            If e.KeyCode = Keys.Down AndAlso (Ugreservationdetails.ActiveRow Is Nothing OrElse Ugreservationdetails.ActiveRow.Index = -1) Then
                Ugreservationdetails.Rows(0).Activated = True
                Ugreservationdetails.Rows(0).Selected = True
                Exit Sub
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' The date boxes auto-insert slashes. KeyPress fires before the typed character is inserted,
    ''' so the length checks see the text before the key. Typing 1, 2, 3 gives "12" and then, on the
    ''' third key, "12/" before the 3 is added, giving "12/3". The same step at length 5 turns
    ''' "12/34" into "12/34/" before the next digit, for at most 10 characters.
    ''' </summary>
    Private Sub MskResDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MskResDate.KeyPress
        Try
            objclscommGen.IsDataNumeric(e)
            MskResDate.MaxLength = 10
            ' Code 8 is backspace; skipping it lets the user delete back past a slash without one
            ' being re-added at length 2 or 5.
            If Asc(e.KeyChar) <> 8 Then
                If MskResDate.TextLength = 2 Then
                    ' AppendText changes Text, so MskResDate_TextChanged runs and refilters with
                    ' the slash already in the pattern.
                    MskResDate.AppendText("/")
                End If
                If MskResDate.TextLength = 5 Then
                    MskResDate.AppendText("/")
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' Column 4 (ResDate) handler; the typed text, slashes included, is matched as a prefix of the
    ''' column's displayed value.
    ''' </summary>
    Private Sub MskResDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MskResDate.TextChanged
        Try
            If Ugreservationdetails.Rows.Count > 0 Then
                Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskResDate.Text & "*")
                If txtResvID.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResvID.Text & "*")
                End If
                If txtResortName.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResortName.Text & "*")
                End If
                If txtAgentName.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(6).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtAgentName.Text & "*")
                End If
                If txtPAXName.Text <> "" Then
                    If chkPartialMatch.Checked Then
                        Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Contains, txtPAXName.Text)
                    Else
                        Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtPAXName.Text & "*")
                    End If
                End If
                If MskArrDate.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(8).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskArrDate.Text & "*")
                End If
                If MskDepDate.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(9).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskDepDate.Text & "*")
                End If
                If Ugreservationdetails.Rows.FilteredInRowCount > 0 Then
                    Ugreservationdetails.Rows.GetFilteredInNonGroupByRows()(0).Selected = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same slash insertion as the reservation date box, applied to the arrival date filter.
    ''' </summary>
    Private Sub MskArrDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MskArrDate.KeyPress
        Try
            objclscommGen.IsDataNumeric(e)
            MskArrDate.MaxLength = 10
            If Asc(e.KeyChar) <> 8 Then
                If MskArrDate.TextLength = 2 Then
                    MskArrDate.AppendText("/")
                End If
                If MskArrDate.TextLength = 5 Then
                    MskArrDate.AppendText("/")
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' Column 8 (ArrDate) handler; same rebuild pattern, with the arrival date condition added
    ''' first.
    ''' </summary>
    Private Sub MskArrDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MskArrDate.TextChanged
        Try
            If Ugreservationdetails.Rows.Count > 0 Then
                Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(8).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskArrDate.Text & "*")
                If txtResvID.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResvID.Text & "*")
                End If
                If MskResDate.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskResDate.Text & "*")
                End If
                If txtResortName.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResortName.Text & "*")
                End If
                If txtAgentName.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(6).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtAgentName.Text & "*")
                End If
                If txtPAXName.Text <> "" Then
                    If chkPartialMatch.Checked Then
                        Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Contains, txtPAXName.Text)
                    Else
                        Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtPAXName.Text & "*")
                    End If
                End If
                If MskDepDate.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(9).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskDepDate.Text & "*")
                End If
                If Ugreservationdetails.Rows.FilteredInRowCount > 0 Then
                    Ugreservationdetails.Rows.GetFilteredInNonGroupByRows()(0).Selected = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same slash insertion as the reservation date box, applied to the departure date filter.
    ''' </summary>
    Private Sub MskDepDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MskDepDate.KeyPress
        Try
            objclscommGen.IsDataNumeric(e)
            MskDepDate.MaxLength = 10
            If Asc(e.KeyChar) <> 8 Then
                If MskDepDate.TextLength = 2 Then
                    MskDepDate.AppendText("/")
                End If
                If MskDepDate.TextLength = 5 Then
                    MskDepDate.AppendText("/")
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' Column 9 (DepDate) handler; same rebuild pattern, with the departure date condition added
    ''' first.
    ''' </summary>
    Private Sub MskDepDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MskDepDate.TextChanged
        Try
            If Ugreservationdetails.Rows.Count > 0 Then
                Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(9).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskDepDate.Text & "*")
                If txtResvID.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResvID.Text & "*")
                End If
                If MskResDate.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskResDate.Text & "*")
                End If
                If txtResortName.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResortName.Text & "*")
                End If
                If txtAgentName.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(6).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtAgentName.Text & "*")
                End If
                If txtPAXName.Text <> "" Then
                    If chkPartialMatch.Checked Then
                        Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Contains, txtPAXName.Text)
                    Else
                        Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtPAXName.Text & "*")
                    End If
                End If
                If MskArrDate.Text <> "" Then
                    Ugreservationdetails.DisplayLayout.Bands(0).ColumnFilters(8).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskArrDate.Text & "*")
                End If
                If Ugreservationdetails.Rows.FilteredInRowCount > 0 Then
                    Ugreservationdetails.Rows.GetFilteredInNonGroupByRows()(0).Selected = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub
    ''' <summary>
    ''' Enables the rate button and its toolbar item only when the user's function rights text for
    ''' the current company, user and interface contains "E". InStr returns 0 when the text lacks
    ''' "E" or when no rights row set strPass, so both controls are then disabled. It has no handler
    ''' of its own; when called from Load, its errors reach the handler there, which logs them and
    ''' closes the form.
    ''' </summary>
    Public Sub SecurityCheck(ByVal intInterfaceid As Integer)

        Dim rs As SqlDataReader
        Dim stradd, strPass As String

        ' Each reader is closed before the next query reuses the variable.
        rs = objcommres.fnReturnRecordset("Select functionrights from UserRightsDetails where  companyid = " & GintCompanyID & " and userid = " & GintUserID & " and interfaceid= " & GintInterfaceID)
        If rs.HasRows() = True Then stradd = rs.GetValue(0)
        rs.Close()
        rs = objcommres.fnReturnRecordset("Select FunctionRights from userrightsdetails where companyid = " & GintCompanyID & " and  userid = " & GintUserID & " and interfaceid = " & GintInterfaceID)
        If rs.HasRows() = True Then strPass = rs.GetValue(0)
        rs.Close()
        If InStr(1, strPass, "E") Then
            cmdrate.Enabled = True
            ToolStripRate.Enabled = True
        Else
            cmdrate.Enabled = False
            ToolStripRate.Enabled = False
        End If
    End Sub

End Class
