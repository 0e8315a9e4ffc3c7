' Provides a search screen for client handling records of the current company. FormingQuery builds
' a SELECT over vwHandlingClient from the search boxes, gridfill binds the result to
' UgClientHandlingGrid, and the grid's hidden column 0 carries the header id that cmdview_Click
' passes to objfrmview before showing it modally. Typing in any search box narrows the rows
' already loaded by rebuilding band 0's column filters from every box, while the search button
' goes back to the database. Enter, a row double-click and the view menu all lead to
' cmdview_Click. Every handler catches exceptions the same way: it writes the event log, shows the
' message and closes the form.
Option Strict Off
Option Explicit On
Imports System
Imports System.Data
Imports CommonModule
Friend Class frmReservationSearch
    Inherits System.Windows.Forms.Form
    Dim blnKey As Boolean

    Private clsRCommonDB As Object

    ''' <summary>
    ''' Enter handshake between the two KeyPress handlers. The form-level handler sets this to 1
    ''' once it has run cmdview_Click for an Enter, and the grid's handler skips its own view call
    ''' while it is 1, so one Enter does not open the view twice. The form handler resets it to 0 on
    ''' every key, and the grid handler resets it at its end.
    ''' </summary>
    Dim intkey As Integer
    Dim drres As SqlClient.SqlDataReader
    ''' <summary>
    ''' Runs on every activation, not only the first one, including when the modal view dialog
    ''' closes, so focus goes back to the reservation id box each time the form comes forward.
    ''' </summary>
    Private Sub frmReservationSearch_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        Try

            ' Each search box is tagged with a field name. No other method in this class reads
            ' these tags.
            txtResvID.Tag = "ReservationID"
            txtPAXName.Tag = "PAXName"
            txtResortName.Tag = "Name"
            txtAgentName.Tag = "TOName"
            txtResvID.Focus()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
        Exit Sub
    End Sub

    Private Sub frmReservationSearch_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Form-level keys. Escape (27) closes the form. Enter (13) opens the view for the selected
    ''' row, moves focus to the grid and raises intkey so the grid's KeyPress does not repeat the
    ''' view for the same key.
    ''' </summary>
    Private Sub frmReservationSearch_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        intkey = 0
        Try
            ' Escape is not handled exclusively, so the Enter check below still runs afterwards.
            ' It does nothing for key code 27.
            If Asc(e.KeyChar) = 27 Then    'Escape button
                Close()
            End If
            If Asc(e.KeyChar) = 13 Then
                Call cmdview_Click(cmdview, New System.EventArgs())
                UgClientHandlingGrid.Focus()
                ' Must be set after cmdview_Click returns. The grid handler reads it to decide
                ' whether the view has already been shown for this Enter.
                intkey = 1
            End If
            Me.Refresh()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Initial setup: fixes this screen's interface id, loads the user's rights for it and fills
    ''' the grid with every record of the company, because all search boxes are still empty.
    ''' </summary>
    Private Sub frmReservationSearch_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            Dim drres As SqlClient.SqlDataReader

            Dim intYear As Integer
            intYear = Year(dtmProductDateR)

            ' Set before the rights query and before any logging, so both the query and any error
            ' entry written by this form carry this screen's interface id.
            GintInterfaceID = 1503

            UgClientHandlingGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
            ' Looks up the FunctionRights value for the current company, user and interface. The
            ' result is stored in strRights only when at least one row comes back, so with no row
            ' the earlier value is kept.
            drres = objcommres.fnReturnRecordset("Select FunctionRights from userrightsdetails where companyid = " & GintCompanyID & " and userid = " & GintUserID & " and interfaceid = " & GintInterfaceID & "")
            Try
                If drres.HasRows Then
                    strRights = (drres.GetValue(0))
                End If
            Finally
                ' Closed in Finally so the reader is released even when reading the value throws.
                drres.Close()
            End Try
            gridfill()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub MskResDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If UgClientHandlingGrid.Rows.Count > 0 Then
                UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskResDate.Text + "*")
                If txtResvID.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResvID.Text + "*")
                End If
                If txtResortName.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(3).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResortName.Text + "*")
                End If
                If txtAgentName.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtAgentName.Text + "*")
                End If
                If txtPAXName.Text <> "" Then
                    If chkPartialMatch.Checked = True Then
                        UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Contains, txtPAXName.Text)
                    Else
                        UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtPAXName.Text + "*")
                    End If

                End If
                If MskArrDate.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(6).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskArrDate.Text + "*")
                End If
                If MskDepDate.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskDepDate.Text + "*")
                End If
                If UgClientHandlingGrid.Rows.FilteredInRowCount > 0 Then
                    UgClientHandlingGrid.Rows.GetFilteredInNonGroupByRows()(0).Selected = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
   
    ''' <summary>
    ''' The partial-match box only makes sense when a passenger name is typed, so it is shown only
    ''' while this box has text. The grid filters are then rebuilt with the name condition first.
    ''' </summary>
    Private Sub txtPAXName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPAXName.TextChanged
        Try
            If Len(txtPAXName.Text) > 0 Then
                chkPartialMatch.Visible = True
            Else
                chkPartialMatch.Visible = False
            End If
            If UgClientHandlingGrid.Rows.Count > 0 Then
                ' Existing conditions are cleared first and then rebuilt from every box. Without
                ' the clear, conditions from earlier keystrokes would pile up on the same column.
                UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                ' With partial match on, the name filter is a Contains test. Typing "ann" matches
                ' any name holding "ann". With it off, Like "ann*" matches only names that start
                ' with "ann". The database query in FormingQuery treats the same checkbox as a
                ' soundex comparison instead.
                If chkPartialMatch.Checked = True Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Contains, txtPAXName.Text)
                Else
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtPAXName.Text + "*")
                End If

                ' Column indexes follow the SELECT order in FormingQuery: 1 handling number, 2
                ' booking date, 3 resort, 4 tour operator, 5 passenger name, 6 arrival, 7
                ' departure. Column 0 is the hidden header id.
                If txtResvID.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResvID.Text + "*")
                End If

                If MskResDate.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskResDate.Text + "*")
                End If
                If txtResortName.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(3).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResortName.Text + "*")
                End If
                If txtAgentName.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtAgentName.Text + "*")
                End If
                If MskArrDate.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(6).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskArrDate.Text + "*")
                End If
                If MskDepDate.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskDepDate.Text + "*")
                End If
                ' Selects the first row that survives the filters, so cmdview_Click has a row to
                ' open when Enter is pressed next.
                If UgClientHandlingGrid.Rows.FilteredInRowCount > 0 Then
                    UgClientHandlingGrid.Rows.GetFilteredInNonGroupByRows()(0).Selected = True
                End If

            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the SQL for a database search from the current box contents. Each non-empty box adds
    ''' an AND condition, and the query is always limited to the current company and ordered by
    ''' ClientHeaderID. Apostrophes are doubled before being placed inside the string literals, so
    ''' O'Neil becomes 'O''Neil'.
    ''' </summary>
    Function FormingQuery() As String
        Dim sqlQuery As String
        sqlQuery = "select  clientHeaderid,Clienthandlingno,BookingDate,ResortName,ToName,Name,ArrDate,Depdate from vwHandlingClient where  Companyid = " & GintCompanyID & ""
        ' The reservation id is trimmed and matched exactly here, while the grid filter for the
        ' same box is a prefix match.
        If Not Len(Trim(txtResvID.Text)) = 0 Then
            sqlQuery = sqlQuery & " and ClientHandlingNo = '" & Replace(Trim(txtResvID.Text), "'", "''") & "'"
        End If
        ' A date is only used once all 10 characters are present (the KeyPress handlers insert the
        ' slashes) and IsDate accepts it. It is then rewritten as yyyy/MM/dd. A partial or invalid
        ' date adds no condition at all, so the search is not narrowed by it.
        If (MskResDate.Text).Length = 10 Then
            If IsDate(MskResDate.Text) Then

                sqlQuery = sqlQuery & " and BookingDate  = '" & Format(CDate(MskResDate.Text), "yyyy/MM/dd") & "'"

            End If
        End If
        If Not Len(txtResortName.Text) = 0 Then
            ' Resort and tour operator names match anywhere in the value, because of % on both
            ' sides. The grid filters for these boxes only match prefixes.
            sqlQuery = sqlQuery & " and Resortname like '%" & Replace(txtResortName.Text, "'", "''") & "%'"
        End If
        If Len(txtAgentName.Text) > 0 Then
            sqlQuery = sqlQuery & " and toname like '%" & Replace(txtAgentName.Text, "'", "''") & "%'"
        End If
        If Len(txtPAXName.Text) > 0 Then
            ' When partial match is checked, the passenger name is compared by the SQL Server
            ' SOUNDEX code, so names that sound alike match. Otherwise it is a substring match.
            If chkPartialMatch.CheckState = System.Windows.Forms.CheckState.Checked Then
                sqlQuery = sqlQuery & " and soundex(Name)=soundex('" & Replace(txtPAXName.Text, "'", "''") & "')"
            Else
                sqlQuery = sqlQuery & " and Name like '%" & Replace(txtPAXName.Text, "'", "''") & "%'"
            End If

        End If
        If (MskArrDate.Text).Length = 10 Then
            If IsDate(MskArrDate.Text) Then
                sqlQuery = sqlQuery & " and arrdate = '" & Format(CDate(MskArrDate.Text), "yyyy/MM/dd") & "'"
            End If
        End If
        If (MskDepDate.Text).Length = 10 Then
            If IsDate(MskDepDate.Text) Then
                sqlQuery = sqlQuery & " and depdate ='" & Format(CDate(MskDepDate.Text), "yyyy/MM/dd") & "'"
            End If
        End If

        ' Ordering by the header id makes Rows(0) the record with the lowest id after each fill.
        sqlQuery = sqlQuery & " order by ClientHeaderID"

        Return sqlQuery
    End Function

    Private Sub cmdClos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Me.Close()
            cmdClea_Click(cmdclea, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdsear_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdClea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    
    End Sub


    ''' <summary>
    ''' Passes each key in the tour operator box through the shared single-quote key check. The
    ''' resort and reservation id boxes below do the same. The passenger name box has no such
    ''' handler.
    ''' </summary>
    Private Sub txtAgentName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAgentName.KeyPress
        objclsgen.NoSingleQuotesValidation(e, Nothing)
    End Sub

    Private Sub txtResortName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtResortName.KeyPress
        objclsgen.NoSingleQuotesValidation(e, Nothing)
    End Sub

    Private Sub txtResvID_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtResvID.KeyPress
        objclsgen.NoSingleQuotesValidation(e, Nothing)
    End Sub

    ''' <summary>
    ''' Runs the query from FormingQuery and binds the returned table to the grid. It then sets
    ''' captions and widths by column index, which depends on the column order of that SELECT.
    ''' </summary>
    Private Sub gridfill()
        Try

            UgClientHandlingGrid.DataSource = objcommres.fnReturnDataTable(FormingQuery)
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Client Service No"
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Booking Date"
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Resort Name"
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "T/O Name"
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Pax Name"
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Arrival Date"
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(7).Header.Caption = "Departure Date"
            ' Column 0 holds the header id. It is hidden from the user, but cmdview_Click still
            ' reads it from the selected row.
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(1).Width = 100
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(2).Width = 110
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(3).Width = 170
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(4).Width = 170
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(5).Width = 180
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(6).Width = 110
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(7).Width = 110

            ' Preselects the first row so Enter or the view button has a target straight after a
            ' fill. An empty result selects nothing.
            If UgClientHandlingGrid.Rows.Count > 0 Then
                UgClientHandlingGrid.Rows(0).Selected = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A double-click on a row opens the view just like the view button. The row is not passed on;
    ''' cmdview_Click works from the grid's current selection.
    ''' </summary>
    Private Sub UgClientHandlingGrid_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UgClientHandlingGrid.DoubleClickRow
        Try
            Call cmdview_Click(cmdview, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub UgClientHandlingGrid_FilterCellValueChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.FilterCellValueChangedEventArgs) Handles UgClientHandlingGrid.FilterCellValueChanged
      
    End Sub

    ''' <summary>
    ''' Opens the detail view for the selected grid row. It logs a View activity, takes the hidden
    ''' id from column 0 of the selected row and shows objfrmview modally. It does nothing when the
    ''' selection is not exactly one row or when filters hide every row.
    ''' </summary>
    Private Sub cmdview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdview.Click
        Try

            ' The activity is logged before any checks, so a View entry is written even when no
            ' dialog ends up being shown.
            objcommres.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, ClsCommonDB.Activity.View, Me, "None", "None")
            Dim intClientHandlingID As Integer = 0
            Dim row As Infragistics.Win.UltraWinGrid.UltraGridRow
            ' If the grid's active row is a group-by row, the method leaves at once without
            ' showing anything. Otherwise each selected row overwrites the id, so the value kept
            ' comes from the last selected row.
            For Each row In UgClientHandlingGrid.Selected.Rows
                If Not UgClientHandlingGrid.ActiveRow.IsGroupByRow Then
                    intClientHandlingID = row.Cells(0).Value
                Else
                    Exit Sub
                End If
            Next
            ' With zero selected rows the id is still 0, and with several rows the choice is
            ' ambiguous. Both cases end here before the view form is touched.
            If Not UgClientHandlingGrid.Selected.Rows.Count = 1 Then Exit Sub
            objfrmview.GintReservationID = intClientHandlingID
            ' Checks that the current filters leave at least one row before showing the dialog.
            ' ShowDialog blocks until the view closes, and the form's Activated handler runs
            ' afterwards.
            If UgClientHandlingGrid.Rows.FilteredInRowCount > 0 Then
                objfrmview.ShowDialog()

            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Left and Right arrows in the grid move focus to the view button instead of moving inside the
    ''' grid.
    ''' </summary>
    Private Sub UgClientHandlingGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UgClientHandlingGrid.KeyDown
        Try
            If (e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right) Then
                cmdview.Focus()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Handles Enter in the grid. It opens the view unless the form-level handler already did it
    ''' for this key. If there is no active row, it activates and selects the first row instead,
    ''' leaving intkey unchanged.
    ''' </summary>
    Private Sub UgClientHandlingGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles UgClientHandlingGrid.KeyPress
        Try
            ' intkey equal to 1 means the form's KeyPress has already called cmdview_Click for
            ' this Enter.
            If intkey <> 1 Then
                If Asc(e.KeyChar) = 13 Then
                    Call cmdview_Click(cmdview, New System.EventArgs())
                End If
            End If
            ' An active row index of -1 means no real data row is active. Making row 0 active and
            ' selected lets the next Enter open something.
            If Asc(e.KeyChar) = 13 AndAlso (UgClientHandlingGrid.ActiveRow Is Nothing OrElse UgClientHandlingGrid.ActiveRow.Index = -1) Then
                If UgClientHandlingGrid.Rows.Count > 0 Then
                    UgClientHandlingGrid.Rows(0).Activated = True
                    UgClientHandlingGrid.Rows(0).Selected = True
                End If
                Exit Sub
            End If
            ' Clears the handshake so the next Enter that starts in the grid is handled here
            ' again.
            intkey = 0

        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub mnuview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuview.Click
        Try
            Call cmdview_Click(cmdview, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub mnuclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuclose.Click
        Try
            Me.Close()
            cmdClea_Click(cmdclea, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Logs a Search activity and then re-queries the database with the current boxes, replacing
    ''' the grid's data. Client-side filters set by typing stay on band 0 and apply to the new rows.
    ''' </summary>
    Private Sub cmdsear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsear.Click
        Try
            objcommres.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, ClsCommonDB.Activity.Search, Me, "None", "None")
            gridfill()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid filters when the reservation id box changes. Its own condition is added
    ''' even when the box is empty; in that case the pattern is just "*", which Like matches against
    ''' every value.
    ''' </summary>
    Private Sub txtResvID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResvID.TextChanged
        Try
            If UgClientHandlingGrid.Rows.Count > 0 Then
                UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()

                UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResvID.Text + "*")

                If MskResDate.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskResDate.Text + "*")

                End If
                If txtResortName.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(3).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResortName.Text + "*")
                End If
                If txtAgentName.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtAgentName.Text + "*")
                End If
                If txtPAXName.Text <> "" Then
                    If chkPartialMatch.Checked = True Then
                        UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Contains, txtPAXName.Text)
                    Else
                        UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtPAXName.Text + "*")
                    End If

                End If
                If MskArrDate.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(6).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskArrDate.Text + "*")
                End If
                If MskDepDate.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskDepDate.Text + "*")
                End If
                If UgClientHandlingGrid.Rows.FilteredInRowCount > 0 Then
                    UgClientHandlingGrid.Rows.GetFilteredInNonGroupByRows()(0).Selected = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same rebuild as the other boxes, with the resort name condition added first. An empty box
    ''' again gives a pattern of "*".
    ''' </summary>
    Private Sub txtResortName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResortName.TextChanged
        Try
            If UgClientHandlingGrid.Rows.Count > 0 Then
                UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()

                UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(3).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResortName.Text + "*")
                If txtResvID.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResvID.Text + "*")
                End If
                If MskResDate.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskResDate.Text + "*")
                End If
                If txtAgentName.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtAgentName.Text + "*")
                End If
                If txtPAXName.Text <> "" Then
                    If chkPartialMatch.Checked = True Then
                        UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Contains, txtPAXName.Text)
                    Else
                        UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtPAXName.Text + "*")
                    End If

                End If
                If MskArrDate.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(6).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskArrDate.Text + "*")
                End If
                If MskDepDate.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskDepDate.Text + "*")
                End If
                If UgClientHandlingGrid.Rows.FilteredInRowCount > 0 Then
                    UgClientHandlingGrid.Rows.GetFilteredInNonGroupByRows()(0).Selected = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same rebuild with the tour operator condition added first. An empty box again gives a
    ''' pattern of "*".
    ''' </summary>
    Private Sub txtAgentName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAgentName.TextChanged
        Try
            If UgClientHandlingGrid.Rows.Count > 0 Then
                UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()

                UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtAgentName.Text + "*")
                If txtResvID.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResvID.Text + "*")
                End If
                If MskResDate.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskResDate.Text + "*")
                End If
                If txtResortName.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(3).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResortName.Text + "*")
                End If
                If txtPAXName.Text <> "" Then
                    If chkPartialMatch.Checked = True Then
                        UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Contains, txtPAXName.Text)
                    Else
                        UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtPAXName.Text + "*")
                    End If

                End If
                If MskArrDate.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(6).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskArrDate.Text + "*")
                End If
                If MskDepDate.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskDepDate.Text + "*")
                End If
                If UgClientHandlingGrid.Rows.FilteredInRowCount > 0 Then
                    UgClientHandlingGrid.Rows.GetFilteredInNonGroupByRows()(0).Selected = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Resets the search. It empties every box, unchecks partial match and reloads every record of
    ''' the company without any search conditions.
    ''' </summary>
    Private Sub cmdclea_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclea.Click
        Try
            ' Each assignment raises that box's TextChanged handler, which rebuilds the filters on
            ' the data still bound. All of that is replaced by the reload below.
            txtResvID.Text = ""
            txtResortName.Text = ""
            txtAgentName.Text = ""
            txtPAXName.Text = ""
            MskArrDate.Text = ""
            MskDepDate.Text = ""
            MskResDate.Text = ""
            chkPartialMatch.Checked = False
            ' The grid is unbound before the new table is bound, so the fresh result replaces the
            ' old one completely.
            UgClientHandlingGrid.DataSource = Nothing
            Dim sqlQueryfirst As String
            ' The same SELECT and ordering as FormingQuery with only the company condition, which
            ' is what FormingQuery itself produces when every box is empty.
            sqlQueryfirst = "select clientHeaderid,Clienthandlingno,BookingDate,ResortName,ToName,Name,ArrDate,Depdate from vwHandlingClient where  Companyid = " & GintCompanyID & " order by ClientHeaderID"
            UgClientHandlingGrid.DataSource = objcommres.fnReturnDataTable(sqlQueryfirst)
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Client Handling No"
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Booking Date"
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Resort Name"
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "T/O Name"
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Pax Name"
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Arrival Date"
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(7).Header.Caption = "Departure Date"
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(1).Width = 100
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(2).Width = 110
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(3).Width = 170
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(4).Width = 170
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(5).Width = 180
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(6).Width = 110
            UgClientHandlingGrid.DisplayLayout.Bands(0).Columns(7).Width = 110

            ' As in gridfill, the first row is preselected so the view can be opened straight
            ' away.
            If UgClientHandlingGrid.Rows.Count > 0 Then
                UgClientHandlingGrid.Rows(0).Selected = True

            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
            Exit Sub
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
            cmdClea_Click(cmdclea, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Logs a Close activity before closing the form.
    ''' </summary>
    Private Sub cmdclos_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclos.Click
        Try
            objcommres.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, ClsCommonDB.Activity.Close, Me, "None", "None")
            Me.Close()
            cmdClea_Click(cmdclea, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Down with rows visible but no active row activates and selects the first row, so
    ''' keyboard navigation has a starting point. It does nothing while filters hide every row.
    ''' </summary>
    Private Sub UgClientHandlingGrid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UgClientHandlingGrid.KeyUp
        Try
            If UgClientHandlingGrid.Rows.FilteredInRowCount > 0 Then
                If e.KeyCode = Keys.Down AndAlso (UgClientHandlingGrid.ActiveRow Is Nothing OrElse UgClientHandlingGrid.ActiveRow.Index = -1) Then
                    If UgClientHandlingGrid.Rows.Count > 0 Then
                        UgClientHandlingGrid.Rows(0).Activated = True
                        UgClientHandlingGrid.Rows(0).Selected = True
                    End If
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The Clear menu item runs the same reset as the Clear button.
    ''' </summary>
    Private Sub mnuclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuclear.Click
        Try
            Call cmdclea_Click_1(cmdclea, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Masks the booking date as digits with slashes inserted automatically. KeyPress fires before
    ''' the typed character is added, so when two characters exist a "/" is appended first. Typing
    ''' 1, 2, 3 gives "12/3", and a "/" is added again at five characters, giving a 10-character
    ''' pattern.
    ''' </summary>
    Private Sub MskResDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MskResDate.KeyPress
        Try
            ' Passes the key through the shared numeric-key check before the slash logic runs.
            objclsgen.IsDataNumeric(e)
            ' Ten characters is exactly the length FormingQuery requires before it uses the date.
            MskResDate.MaxLength = 10
            ' Backspace (8) does not trigger the slash insertion, so deleting back to two or five
            ' characters does not re-add a slash.
            If Asc(e.KeyChar) <> 8 Then
                If MskResDate.TextLength = 2 Then
                    MskResDate.AppendText("/")
                End If
                If MskResDate.TextLength = 5 Then
                    MskResDate.AppendText("/")
                End If

            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The handler attached to MskResDate.TextChanged. It rebuilds the filters with the booking
    ''' date condition first. Because the pattern is a text prefix, a partly typed date already
    ''' narrows the rows.
    ''' </summary>
    Private Sub MskResDate_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MskResDate.TextChanged
        Try
            If UgClientHandlingGrid.Rows.Count > 0 Then
                UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskResDate.Text + "*")
                If txtResvID.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResvID.Text + "*")
                End If
                If txtResortName.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(3).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResortName.Text + "*")
                End If
                If txtAgentName.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtAgentName.Text + "*")
                End If
                If txtPAXName.Text <> "" Then
                    If chkPartialMatch.Checked = True Then
                        UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Contains, txtPAXName.Text)
                    Else
                        UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtPAXName.Text + "*")
                    End If

                End If
                If MskArrDate.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(6).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskArrDate.Text + "*")
                End If
                If MskDepDate.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskDepDate.Text + "*")
                End If
                If UgClientHandlingGrid.Rows.FilteredInRowCount > 0 Then
                    UgClientHandlingGrid.Rows.GetFilteredInNonGroupByRows()(0).Selected = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same digit-and-slash masking as the booking date, for the arrival date.
    ''' </summary>
    Private Sub MskArrDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MskArrDate.KeyPress
        Try
            objclsgen.IsDataNumeric(e)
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
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid filters with the arrival date condition on column 6 first, followed by
    ''' every other non-empty box.
    ''' </summary>
    Private Sub MskArrDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MskArrDate.TextChanged
        Try
            If UgClientHandlingGrid.Rows.Count > 0 Then
                UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(6).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskArrDate.Text + "*")
                If txtResvID.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResvID.Text + "*")
                End If
                If MskResDate.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskResDate.Text + "*")
                End If
                If txtResortName.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(3).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResortName.Text + "*")
                End If
                If txtAgentName.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtAgentName.Text + "*")
                End If
                If txtPAXName.Text <> "" Then
                    If chkPartialMatch.Checked = True Then
                        UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Contains, txtPAXName.Text)
                    Else
                        UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtPAXName.Text + "*")
                    End If

                End If
                If MskDepDate.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskDepDate.Text + "*")
                End If
                If UgClientHandlingGrid.Rows.FilteredInRowCount > 0 Then
                    UgClientHandlingGrid.Rows.GetFilteredInNonGroupByRows()(0).Selected = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same digit-and-slash masking as the booking date, for the departure date.
    ''' </summary>
    Private Sub MskDepDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MskDepDate.KeyPress
        Try
            objclsgen.IsDataNumeric(e)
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
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid filters with the departure date condition on column 7 first. This is the
    ''' last of the per-box handlers that all keep the same set of conditions.
    ''' </summary>
    Private Sub MskDepDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MskDepDate.TextChanged
        Try
            If UgClientHandlingGrid.Rows.Count > 0 Then
                UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskDepDate.Text + "*")
                If txtResvID.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResvID.Text + "*")
                End If
                If MskResDate.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskResDate.Text + "*")
                End If
                If txtResortName.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(3).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtResortName.Text + "*")
                End If
                If txtAgentName.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtAgentName.Text + "*")
                End If
                If txtPAXName.Text <> "" Then
                    If chkPartialMatch.Checked = True Then
                        UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Contains, txtPAXName.Text)
                    Else
                        UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtPAXName.Text + "*")
                    End If

                End If
                If MskArrDate.Text <> "" Then
                    UgClientHandlingGrid.DisplayLayout.Bands(0).ColumnFilters(6).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, MskArrDate.Text + "*")
                End If

                If UgClientHandlingGrid.Rows.FilteredInRowCount > 0 Then
                    UgClientHandlingGrid.Rows.GetFilteredInNonGroupByRows()(0).Selected = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

End Class
