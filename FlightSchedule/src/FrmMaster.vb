' Lists the current company's flight schedules in an Infragistics grid and lets the user add,
' edit, delete or close, with toolbar and menu items that forward to the matching buttons.
' PopulateFlights loads the grid and reselects the row stored in the shared intGridIndex. Grid
' clicks and key events keep that index and the position labels current, so a reload after an edit
' or delete lands on the same row. New and edit open frmFlightShedule modally, marked by its Tag,
' then reload the grid and reapply the prefix filter built from cboSearch and txtsearch. On load,
' buttons are first enabled from the row count, and SecurityCheck then has the final say from the
' user's rights letters.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Compatibility
Friend Class FrmMaster
    Inherits System.Windows.Forms.Form
    Public objflexsetting As Object
    Public objfrmAbout As New frmAbout
    ''' <summary>
    ''' One schedule form instance is kept for every edit, so editGrid resets its Tag, blnFirst and
    ''' id before each ShowDialog. CmdDelete_Click also stores the chosen id in it before the delete
    ''' statements run.
    ''' </summary>
    Dim flightobj As New frmFlightShedule

    Const ColZero As Short = 0
    Private searchText As String
    ''' <summary>
    ''' Column counter used by NameGrid. PopulateFlights declares its own local i, which hides this
    ''' one inside that method.
    ''' </summary>
    Dim i As Integer
    Dim intCol As Integer
    ''' <summary>
    ''' One-based grid position of the row last clicked, set in ugMasterGrid_Click. It is written
    ''' back to the position label after an edit reload.
    ''' </summary>
    Dim intSelIndex As Integer
    ''' <summary>
    ''' Shared reader, reassigned by each in-use check in CmdDelete_Click and by NameGrid.
    ''' </summary>
    Dim dr As SqlDataReader

    Private Sub cboColNames_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor '- change default cursor
    End Sub

    Private Sub cboColNames_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Enter (13) is turned into a Tab keystroke, so pressing Enter moves focus to the next
        ' control instead of doing nothing.
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.SendWait("{tab}")
        End If

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub cboSearch_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboSearch.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Same Enter-to-Tab handling as the other KeyPress handlers, so Enter in the search-column
        ' combo advances focus.
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.SendWait("{tab}")
        End If

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Finds the FlightSheduleID of the selected grid row and opens the schedule form in edit mode
    ''' for it. It stores the row's index in intGridIndex so the caller's PopulateFlights can
    ''' reselect that row. Exactly one row must be selected, otherwise nothing opens. Rows whose
    ''' first cell cannot convert to an integer are skipped.
    ''' </summary>
    Public Sub editGrid()
        Dim flightid As Integer

        Dim activerow As Infragistics.Win.UltraWinGrid.UltraGridRow
        Try
            If Me.ugMasterGrid.Rows.FilteredInRowCount > 0 Then

                flightid = 0

                For Each activerow In Me.ugMasterGrid.Selected.Rows
                    Try
                        ' Cell 0 holds FlightSheduleID, the hidden first column of the query in
                        ' PopulateFlights.
                        flightid = CInt(activerow.Cells(0).Value)
                        intGridIndex = activerow.Index
                    Catch ex As Exception
                        Continue For
                    End Try
                Next

                ' With several rows selected, flightid would hold only the last row's id, so any
                ' count other than one stops the edit.
                If Me.ugMasterGrid.Selected.Rows.Count <> 1 Then
                    Exit Sub
                End If
                flightobj.Tag = "edit" 'flight schedule object
                flightobj.blnFirst = True
                flightobj.id = flightid
                flightobj.ShowDialog()
            End If

        Catch ex As Exception
            FiesMessageBox.FiesMsgBox.Show(ex.Message, GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.MsgbOK, FiesMessageBox.FiesMsgBox.CYIcon.MsgbError)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the single selected schedule after the user confirms. A parent row with child rows
    ''' is expanded instead of deleted. The delete is refused when the flight is still referenced as
    ''' an arrival or departure in ClientDetails or ReservationPaxDetails. Afterwards the grid is
    ''' reloaded and the search filter is reapplied.
    ''' </summary>
    Private Sub CmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDelete.Click
        Dim ActiveRow As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim flightid As Integer

        Try
            ' The delete activity is logged as soon as the handler runs, before any checks, and so
            ' before it is known whether a delete takes place.
            objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceid, CommonModule.ClsCommonDB.Activity.UserDeleted, Me, "None", "None")

            If Me.ugMasterGrid.Rows.FilteredInRowCount > 0 Then
                ' A collapsed parent row is only expanded, so the user can pick a child. A parent
                ' that is already expanded is reported as having no deletable selection.
                If Me.ugMasterGrid.ActiveRow.HasExpansionIndicator Then
                    If Me.ugMasterGrid.ActiveRow.Expanded Then
                        FiesMessageBox.FiesMsgBox.Show("No data selected to delete", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.MsgbOK, FiesMessageBox.FiesMsgBox.CYIcon.MsgbExclamation)
                        Exit Sub
                    Else
                        Me.ugMasterGrid.ActiveRow.Expanded = True
                        Exit Sub
                    End If
                Else
                    If FiesMessageBox.FiesMsgBox.Show("Are you sure you want to delete this record?", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.MsgbYesNo, FiesMessageBox.FiesMsgBox.CYIcon.MsgbExclamation) = System.Windows.Forms.DialogResult.Yes Then
                        flightid = 0

                        For Each ActiveRow In Me.ugMasterGrid.Selected.Rows
                            Try
                                flightid = CInt(ActiveRow.Cells(0).Value)
                            Catch ex As Exception
                                Continue For
                            End Try
                        Next


                        If Me.ugMasterGrid.Selected.Rows.Count <> 1 Then
                            Exit Sub
                        Else
                            flightobj.id = flightid
                        End If

                        ' Both lookups match the id against the arrival and the departure columns,
                        ' because a schedule can be referenced from either side. Any matching row
                        ' blocks the delete.
                        dr = objclsComnRes.fnReturnRecordset("SELECT * FROM ClientDetails WHERE CompanyID = " & GintCompanyID & " AND (ArrivalFlightID = " & flightid & " OR DepflightID= " & flightid & ")")
                        If dr.HasRows Then
                            FiesMessageBox.FiesMsgBox.Show("Data in use cannot delete", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.MsgbOK, FiesMessageBox.FiesMsgBox.CYIcon.MsgbExclamation)
                            Exit Sub
                        End If

                        dr = objclsComnRes.fnReturnRecordset("SELECT * FROM ReservationPaxDetails WHERE CompanyID = " & GintCompanyID & " AND (Arrflightno = " & flightid & " OR Depflightno= " & flightid & ")")
                        If dr.HasRows Then
                            FiesMessageBox.FiesMsgBox.Show("Data in use cannot delete", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.MsgbOK, FiesMessageBox.FiesMsgBox.CYIcon.MsgbExclamation)
                            Exit Sub
                        End If

                        ' The detail rows are removed before the FlightSchedules header row with
                        ' the same id, so no details are left pointing at a missing schedule.
                        objclsComnRes.fnDeleteSelectedRecord("FlightSheduleDetails", "FlightSheduleID = " & flightobj.id & " And CompanyID = " & GintCompanyID)
                        objclsComnRes.fnDeleteSelectedRecord("FlightSchedules", "FlightSheduleID = " & flightobj.id & " And Companyid = " & GintCompanyID)
                        PopulateFlights()
                        If Me.ugMasterGrid.Rows.FilteredInRowCount > 0 Then
                            ' With no search column chosen or no search text, the freshly loaded,
                            ' unfiltered grid stays as it is.
                            If cboSearch.SelectedIndex = -1 Or txtsearch.Text = "" Then
                                Exit Sub
                            End If
                            Me.ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters() 'to avoid InvalidOperation Exception 
                            ' Combo index + 1 maps onto grid columns because column 0 is the
                            ' hidden id. Index 0 filters column 1 (Arrival Day). The trailing "*"
                            ' makes it a prefix match, so text "AB" keeps values that start with
                            ' AB.
                            Me.ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(cboSearch.SelectedIndex + 1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, Me.txtsearch.Text & "*")
                            If Me.ugMasterGrid.Rows.FilteredInRowCount > 0 Then
                                Me.ugMasterGrid.Rows.GetRowAtVisibleIndex(0).Activated = True
                                Me.ugMasterGrid.Rows.GetRowAtVisibleIndex(0).Selected = True
                            End If
                            ' Count2 shows how many rows pass the filter. Count1 shows the
                            ' one-based position of the active row among them.
                            UltraLblCount2.Text = Me.ugMasterGrid.Rows.FilteredInRowCount
                            UltraLblCount1.Text = CStr(Me.ugMasterGrid.ActiveRow.VisibleIndex + 1)
                        End If
                    End If
                End If
            Else
                FiesMessageBox.FiesMsgBox.Show("No data available to delete", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.MsgbOK, FiesMessageBox.FiesMsgBox.CYIcon.MsgbExclamation)
                Me.txtsearch.Focus()
            End If
        Catch ex As Exception
            FiesMessageBox.FiesMsgBox.Show(ex.Message, GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.MsgbOK, FiesMessageBox.FiesMsgBox.CYIcon.MsgbError)
        End Try

    End Sub

    Private Sub CmdEdit_AutoSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdEdit.AutoSizeChanged

    End Sub

    ' Editing the flight schedule
    Private Sub CmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEdit.Click
        Try
            ' The edit activity is logged before it is known whether an edit dialog opens.
            objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceid, CommonModule.ClsCommonDB.Activity.UserEdited, Me, "None", "None")

            ' A parent row with children is expanded rather than edited, the same rule used for
            ' delete and double-click.
            If Me.ugMasterGrid.ActiveRow IsNot Nothing AndAlso Me.ugMasterGrid.ActiveRow.HasExpansionIndicator Then
                Me.ugMasterGrid.ActiveRow.Expanded = True
            Else
                If Me.ugMasterGrid.Rows.FilteredInRowCount > 0 Then
                    ' objFlight is recreated here, but editGrid opens the form held in the
                    ' flightobj field.
                    objFlight = New frmFlightShedule
                    editGrid()
                    ' Reload after the modal dialog closes, so any saved change shows.
                    ' PopulateFlights reselects the row at intGridIndex that editGrid recorded.
                    PopulateFlights()
                    If cboSearch.SelectedIndex = -1 Or txtsearch.Text = "" Then
                        Exit Sub
                    End If
                    Me.ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters() 'to avoid InvalidOperation Exception 
                    Me.ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(cboSearch.SelectedIndex + 1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, Me.txtsearch.Text & "*")
                    UltraLblCount2.Text = Me.ugMasterGrid.Rows.FilteredInRowCount
                    ' Restores the position label from the row last clicked, because
                    ' PopulateFlights rewrote it.
                    UltraLblCount1.Text = CStr(intSelIndex)
                Else
                    txtsearch.Focus()
                End If
            End If
        Catch ex As Exception
            FiesMessageBox.FiesMsgBox.Show(ex.Message, GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.MsgbOK, FiesMessageBox.FiesMsgBox.CYIcon.MsgbError)
        End Try

    End Sub

    ' Checking the user rights for this interface
    Public Sub SecurityCheck(ByRef intInterfaceid As Short)
        strRights = objclsComnRes.fnReturnField("Select FunctionRights from userrightsdetails where companyid = " & GintCompanyID & " and userid = " & GintUserID & " and interfaceid = " & intInterfaceid)
        If strRights = "" Then
            Me.cmdnew.Enabled = False
            Me.ToolStripBtnNew.Enabled = False
            Me.ToolStripNew.Enabled = False
            Me.CmdEdit.Enabled = False
            Me.ToolStripBtnEdit.Enabled = False
            Me.ToolStripEdit.Enabled = False
            Me.CmdDelete.Enabled = False
            Me.ToolStripBtndelete.Enabled = False
            Me.ToolStripDelete.Enabled = False

        Else
            ' InStr is one-based and returns 0 when the letter is absent, so any non-zero result
            ' means the right is granted.
            If InStr(1, strRights, "N") <> 0 Then
                Me.cmdnew.Enabled = True
                Me.ToolStripBtnNew.Enabled = True
                Me.ToolStripNew.Enabled = True
            Else
                Me.cmdnew.Enabled = False
                Me.ToolStripBtnNew.Enabled = False
                Me.ToolStripNew.Enabled = False
            End If

            If InStr(1, strRights, "E") <> 0 Then
                Me.CmdEdit.Enabled = True
                Me.ToolStripBtnEdit.Enabled = True
                Me.ToolStripEdit.Enabled = True
            Else
                Me.CmdEdit.Enabled = False
                Me.ToolStripBtnEdit.Enabled = False
                Me.ToolStripEdit.Enabled = False
            End If
            If InStr(1, strRights, "D") <> 0 Then
                Me.CmdDelete.Enabled = True
                Me.ToolStripBtndelete.Enabled = True
                Me.ToolStripDelete.Enabled = True
            Else
                Me.CmdDelete.Enabled = False
                Me.ToolStripBtndelete.Enabled = False
                Me.ToolStripDelete.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts focus on the New button whenever the form is activated.
    ''' </summary>
    Private Sub FrmMaster_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.cmdnew.Focus()
    End Sub

    Private Sub FrmMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' Reuses the grid click logic after any key press on the form, so the position label,
            ' intSelIndex and intGridIndex follow keyboard navigation.
            ugMasterGrid_Click(Me.ugMasterGrid, New System.EventArgs())
        Catch ex As Exception
            FiesMessageBox.FiesMsgBox.Show(ex.Message, GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.MsgbOK, FiesMessageBox.FiesMsgBox.CYIcon.MsgbError)
        End Try
    End Sub


    Private Sub FrmMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Keys.Escape is 27, the same as the Asc value of the Esc character, so Esc closes the
        ' form.
        If Asc(e.KeyChar) = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub FrmMaster_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Try
            ' Same counter refresh as on KeyDown, run again after the key is released.
            ugMasterGrid_Click(Me.ugMasterGrid, New System.EventArgs())
        Catch ex As Exception
            FiesMessageBox.FiesMsgBox.Show(ex.Message, GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.MsgbOK, FiesMessageBox.FiesMsgBox.CYIcon.MsgbError)

        End Try


    End Sub

    Private Sub FrmMaster_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.txtsearch.Text = ""

        'Call the flight schedule details
        PopulateFlights()
        ' Edit and Delete start enabled only when at least one schedule is loaded.
        If Me.ugMasterGrid.Rows.Count > 0 Then
            Me.CmdEdit.Enabled = True
            Me.ToolStripBtnEdit.Enabled = True
            Me.ToolStripEdit.Enabled = True
        Else
            Me.CmdEdit.Enabled = False
            Me.ToolStripBtnEdit.Enabled = False
            Me.ToolStripEdit.Enabled = False
        End If
        If Me.ugMasterGrid.Rows.Count < 1 Then
            Me.CmdEdit.Enabled = False
            Me.CmdDelete.Enabled = False
            Me.ToolStripBtnEdit.Enabled = False
            Me.ToolStripEdit.Enabled = False
            Me.ToolStripBtndelete.Enabled = False
            Me.ToolStripDelete.Enabled = False
        End If

        ' Rights are applied last and override the row-count settings above. A user with E keeps
        ' Edit enabled even when the grid is empty, while Delete stays off in that case unless D
        ' is present.
        SecurityCheck(GintInterfaceid)

    End Sub

    Private Sub optAscend_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

    Private Sub optAscend_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Enter becomes a Tab keystroke, moving focus to the next control.
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.SendWait("{TAB}")
        End If

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If


    End Sub

    Private Sub optDescend_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

    Private Sub optDescend_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' Enter becomes a Tab keystroke, moving focus to the next control.
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.SendWait("{TAB}")
        End If

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtsearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsearch.KeyDown
        ' Up or Down in the search box hands focus to the grid for row navigation. Enter moves
        ' focus to the New button.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then Me.ugMasterGrid.Focus()
        If e.KeyCode = Keys.Enter Then cmdnew.Focus()
    End Sub

    Private Sub txtsearch_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtsearch.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' The search routine runs only when a search column is chosen and the text is not blank
        ' after trimming. GridSettings runs on every key release.
        If cboSearch.SelectedIndex > -1 And Trim(txtsearch.Text) <> "" Then
            searchtheword()
        End If

        GridSettings()

    End Sub

    Private Sub searchtheword()
    End Sub

    Private Sub GridSettings()

    End Sub

    ''' <summary>
    ''' Turns on the New, Edit and Delete buttons without consulting user rights.
    ''' </summary>
    Private Sub EnableButtons()
        cmdnew.Enabled = True
        CmdEdit.Enabled = True
        CmdDelete.Enabled = True
    End Sub

    ' Populate the flight schedule details into the flight schedule grid
    Public Sub PopulateFlights()
        Dim i As Integer
        Try
            ' CONVERT style 14 gives hh:mi:ss:mmm, and varchar(8) keeps only hh:mi:ss. A schedule
            ' is kept when ValidTo is on or after the process date, or when either validity date
            ' is null. Newest ids come first.
            Me.ugMasterGrid.DataSource = objclsComnRes.fnReturnDataTable("Select FlightSheduleID,ArrFltDay,ArrFltNo,convert(varchar(8),ArrTime,14)tme,DepFltDay,DepFltNo,convert(varchar(8),DepTime,14)tme,ValidFrom,ValidTo,ArrFrom,DepTo,Route from FlightSchedules WHERE Companyid=" & GintCompanyID & "  AND ( ValidTo >= '" & VB6.Format(GdtProcessDate, "yyyy/mm/dd") & "' or ValidFrom is null  or validto is null)  order by flightsheduleID DESC")

            ' NameGrid captions columns from the tablecolumns metadata, but the fixed captions set
            ' below are applied afterwards and are what the user sees.
            Call NameGrid()
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 100
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 150
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Width = 100
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Width = 150
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Width = 150
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Width = 100
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Width = 100
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(8).Width = 100
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(9).Width = 150
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(10).Width = 150
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(11).Width = 150

            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Arrival Day"
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Arrival Flight"
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Arrival Time"
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Departure Day"
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Departure Flight"
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Departure Time"
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Header.Caption = "Valid From"
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(8).Header.Caption = "Valid Till"
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(9).Header.Caption = "Arrival From"
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(10).Header.Caption = "Departure To"
            Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(11).Header.Caption = "Route"

            Me.ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.None
            If Me.ugMasterGrid.Rows.Count > 0 Then
                ' Clamps the stored index into the loaded rows. With 5 rows, an index of 7 becomes
                ' Min(7, 4) = 4, the last row, and -1 becomes 0, so reselecting after a delete
                ' cannot go past the end.
                intGridIndex = Math.Max(0, Math.Min(intGridIndex, Me.ugMasterGrid.Rows.Count - 1))
                Me.ugMasterGrid.Rows(intGridIndex).Activated = True
                Me.ugMasterGrid.Rows(intGridIndex).Selected = True
            End If

            ' Count1 is the one-based position of the selected row, and Count2 is the number of
            ' rows shown.
            UltraLblCount1.Text = CStr(intGridIndex + 1)
            UltraLblCount2.Text = CStr(Me.ugMasterGrid.Rows.FilteredInRowCount)
        Catch ex As Exception
            FiesMessageBox.FiesMsgBox.Show(ex.Message, GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.MsgbOK, FiesMessageBox.FiesMsgBox.CYIcon.MsgbError)
        End Try

    End Sub
    Private Sub NameGrid()
        ' Reads column captions for FlightSchedules from the metadata tables, skipping column id
        ' 1, and writes them to grid columns starting at 1, matching the hidden id in column 0.
        dr = objclsComnRes.fnReturnRecordset("select columnheader from tablecolumns tc inner join tables tb on tc.tableid=tb.tableid where tb.tablename='FlightSchedules'and tc.columnid<>1")
        i = 1
        If dr.HasRows Then
            While True
                Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(i).Header.Caption = dr.GetValue(0)
                If dr.Read() = False Then Exit While
                i = i + 1
            End While
        End If

    End Sub
    ''' <summary>
    ''' Logs the add, opens a fresh schedule form in "new" mode as a modal dialog, disposes it after
    ''' it closes, then reloads the grid so a saved schedule appears.
    ''' </summary>
    Private Sub cmdnew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdnew.Click
        Try
            objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceid, CommonModule.ClsCommonDB.Activity.UserAdded, Me, "None", "None")

            objFlight = New frmFlightShedule
            objFlight.Tag = "new" 'flight schedule object
            objFlight.ShowDialog()
            objFlight.Dispose()
            Call PopulateFlights()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub CmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdClose.Click

        ' The close activity is logged before the form closes.
        objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceid, CommonModule.ClsCommonDB.Activity.UserClosed, Me, "None", "None")

        Me.Close()
    End Sub

    ''' <summary>
    ''' Filters the grid as the user types, keeping rows whose chosen column starts with the typed
    ''' text, then selects the first match and updates the counters. Existing filters are cleared
    ''' first so that only the latest text applies and conditions from earlier keystrokes do not
    ''' pile up. If nothing matches, both labels show 0.
    ''' </summary>
    Private Sub txtsearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsearch.TextChanged
        Try
            If cboSearch.Text <> "" Then
                Me.ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters() 'to avoid InvalidOperation Exception 
                Me.ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(cboSearch.SelectedIndex + 1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtsearch.Text & "*")
                If Me.ugMasterGrid.Rows.FilteredInRowCount > 0 Then
                    Me.ugMasterGrid.Rows.GetRowAtVisibleIndex(0).Activated = True
                    Me.ugMasterGrid.Rows.GetRowAtVisibleIndex(0).Selected = True
                    UltraLblCount2.Text = Me.ugMasterGrid.Rows.FilteredInRowCount
                    UltraLblCount1.Text = CStr(Me.ugMasterGrid.ActiveRow.VisibleIndex + 1)
                Else
                    UltraLblCount2.Text = 0
                    UltraLblCount1.Text = 0
                End If
            End If
        Catch ex As Exception
            FiesMessageBox.FiesMsgBox.Show(ex.Message, GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.MsgbOK, FiesMessageBox.FiesMsgBox.CYIcon.MsgbError)
        End Try

    End Sub

    ''' <summary>
    ''' Records the clicked row's position. If the active row is at visible index 3, the label shows
    ''' "4", intSelIndex becomes 4 and intGridIndex becomes 3. The form's key handlers also call
    ''' this method to stay in sync with keyboard moves.
    ''' </summary>
    Private Sub ugMasterGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugMasterGrid.Click
        Try
            If Me.ugMasterGrid.Rows.FilteredInRowCount > 0 Then
                UltraLblCount1.Text = CStr(Me.ugMasterGrid.ActiveRow.VisibleIndex + 1)
                intSelIndex = UltraLblCount1.Text
                intGridIndex = UltraLblCount1.Text - 1
                If Me.ugMasterGrid.ActiveRow.HasParent Then
                    UltraLblCount1.Text = CStr(Me.ugMasterGrid.ActiveRow.VisibleIndex + 1)
                End If
            End If
        Catch ex As Exception
            FiesMessageBox.FiesMsgBox.Show(ex.Message, GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.MsgbOK, FiesMessageBox.FiesMsgBox.CYIcon.MsgbError)
        End Try
    End Sub

    Private Sub ugMasterGrid_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugMasterGrid.DoubleClickRow
        Try
            ' Double-click edits only when the Edit button is enabled, so it follows the same user
            ' rights as the button.
            If CmdEdit.Enabled Then
                If Me.ugMasterGrid.ActiveRow.HasExpansionIndicator Then
                    Me.ugMasterGrid.ActiveRow.Expanded = True
                Else
                    If Me.ugMasterGrid.Rows.FilteredInRowCount > 0 Then
                        editGrid()
                        PopulateFlights()
                        If cboSearch.SelectedIndex = -1 Or txtsearch.Text = "" Then
                            Exit Sub
                        End If
                        Me.ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters() 'to avoid InvalidOperation Exception 
                        Me.ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(cboSearch.SelectedIndex + 1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, Me.txtsearch.Text & "*")
                        UltraLblCount2.Text = Me.ugMasterGrid.Rows.FilteredInRowCount
                        ' After the reload and the reapplied filter, the label returns to the
                        ' position saved by the last click.
                        UltraLblCount1.Text = CStr(intSelIndex)
                    End If
                End If
            End If
        Catch ex As Exception
            FiesMessageBox.FiesMsgBox.Show(ex.Message, GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.MsgbOK, FiesMessageBox.FiesMsgBox.CYIcon.MsgbError)
        End Try
    End Sub

    ''' <summary>
    ''' Each toolbar and menu item forwards to its button handler, so logging, confirmations and
    ''' checks are the same whichever control is used.
    ''' </summary>
    Private Sub ToolStripBtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnNew.Click
        Call cmdnew_Click(cmdnew, New System.EventArgs())
    End Sub

    Private Sub ToolStripBtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnEdit.Click
        Call CmdEdit_Click(CmdEdit, New System.EventArgs())
    End Sub

    Private Sub ToolStripBtndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtndelete.Click
        Call CmdDelete_Click(CmdDelete, New System.EventArgs())
    End Sub

    Private Sub ToolStripBtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnClose.Click
        Call CmdClose_Click(CmdClose, New System.EventArgs())
    End Sub

    Private Sub ToolStripNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripNew.Click
        Call cmdnew_Click(cmdnew, New System.EventArgs())
    End Sub

    Private Sub ToolStripEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripEdit.Click
        Call CmdEdit_Click(CmdEdit, New System.EventArgs())
    End Sub

    Private Sub ToolStripDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDelete.Click
        Call CmdDelete_Click(CmdDelete, New System.EventArgs())
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Call CmdClose_Click(CmdClose, New System.EventArgs())
    End Sub

    Private Sub ugMasterGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugMasterGrid.KeyDown
        ' Enter edits the selected row only when editing is allowed. It calls editGrid directly,
        ' without the reload and refilter steps that CmdEdit_Click adds.
        If e.KeyCode = Keys.Enter AndAlso CmdEdit.Enabled Then
            editGrid()
        End If
        If e.KeyCode = Keys.Delete AndAlso CmdDelete.Enabled Then
            ' Delete goes through CmdDelete_Click, so the confirmation and in-use checks still
            ' apply.
            CmdDelete_Click(CmdDelete, New System.EventArgs())
        End If
        ' Left or Right moves focus out of the grid to the New button.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then
            cmdnew.Focus()
        End If
    End Sub

End Class
