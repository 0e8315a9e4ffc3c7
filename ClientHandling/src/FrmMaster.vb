' Lists the current company's client-handling records in a grid and drives new, edit, cancel and
' reinstate actions on them. Loading runs in a fixed order: fetch the rows, set up the columns by
' position, read the user's function rights, then colour cancelled rows. New and edit both open
' one shared detail dialog, told apart by its Tag, and reload the grid when it closes. Deleting
' only flags a record as cancelled, and reinstating clears that flag. The rights string, interface
' id, selected id and initial row index are shared variables that several handlers read and write.
' Apart from one per-row catch that swallows errors, each catch block logs the error, shows a
' message and closes the form.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Friend Class FrmMaster
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Form-level reader. The grid click handler declares its own local reader with the same name,
    ''' so that handler never uses this field.
    ''' </summary>
    Private dr As SqlDataReader
    Public strsql As String
    ''' <summary>
    ''' Logger used by the catch blocks. It records the exception against the company, the user, the
    ''' interface id and the detail dialog's current Tag before a message is shown.
    ''' </summary>
    Private objLog As New VelraLia.WriteEventLog
    Sub UserRights()
        ' Fixed interface id for this screen. It scopes the rights lookup below and is passed to
        ' the log and activity calls, so those calls carry this value only after this line has
        ' run.
        intInterfaceid = 1507

        Try
            ' Reads the FunctionRights string for this company, user and screen. fnUserRights
            ' checks it for the letters N, E and D, or for the word ADMIN.
            strUserRights = objClient.fnReturnField("Select FunctionRights from userrightsdetails where companyid = " & intCompanyID & " and userid = " & intUserID & " and interfaceid =" & intInterfaceid)
            ' With no rights row the method returns before touching any button. The buttons then
            ' keep their designer state, and strUserRights stays empty, so the later Contains
            ' checks fail.
            If strUserRights = "" Then
                Exit Sub
            End If
            ' Each command button and its toolbar twin are driven by the same letter: N for new, E
            ' for edit, D for delete.
            cmdnew.Enabled = fnUserRights("N")
            CmdEdit.Enabled = fnUserRights("E")
            CmdDelete.Enabled = fnUserRights("D")
            TSNew.Enabled = fnUserRights("N")
            TSEdit.Enabled = fnUserRights("E")
            TSDelete.Enabled = fnUserRights("D")
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the stored rights are ADMIN or contain the requested letter, and otherwise
    ''' falls through to the default False. The parameter is ByRef and strUserRights is written
    ''' back, so both end up trimmed and upper-cased. The later case-sensitive Contains checks rely
    ''' on this.
    ''' </summary>
    Function fnUserRights(ByRef strRights As String) As Boolean
        Try
            strRights = Trim(UCase(strRights))
            strUserRights = Trim(UCase(strUserRights))
            If strUserRights = "ADMIN" Then
                Return True
            End If
            ' InStr gives a 1-based position or 0, and any non-zero position converts to True. For
            ' example, rights "NE" with letter "E" give 2 and the result is True; letter "D" gives
            ' 0 and the result is False.
            If InStr(1, strUserRights, strRights) Then
                Return True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Function
    ''' <summary>
    ''' Rebinds the grid from the database, then selects the row at intIntialindex.
    ''' LoadDetailFromGrid sets that index to the row last opened for editing, so the same position
    ''' is reselected after the dialog closes.
    ''' </summary>
    Sub LoadGridDetails()
        Dim gtProcessdate As Date
        Dim intNoofdaysbefore As Integer
        Dim i As Integer
        Dim strqry As String

        Try
            gtProcessdate = gdtProcessDate

            intNoofdaysbefore = CType(objClient.fnReturnField("select -NoOfPreviousDays from settings where companyid=" & intCompanyID), Integer)
            ' The hidden date columns zero-pad month and day so the text sorts in date order. For
            ' example, month 3 becomes replicate('0', 2-1) + '3' = '03', giving yyyymmdd text.
            strqry = "select Distinct ch.clientheaderid,ch.ClientHandlingNo, ch.BookingRefNo,  " & _
            " cd.ArrivalDate  ,cd.DepDate,cd.PaxNAME ,(case ch.Cancelled when  0 then 'No' else  'Yes' end) as  Cancelled, convert(varchar(4),datepart(yyyy,cd.ArrivalDate)) + replicate('0', 2-len(convert(varchar(2),datepart(mm,cd.ArrivalDate)))) + convert(varchar(2),datepart(mm,cd.ArrivalDate))+  replicate('0', 2-len(convert(varchar(2),datepart(dd,cd.ArrivalDate))))+  convert(varchar(2),datepart(dd,cd.ArrivalDate)) hiddenarr, " & _
            " convert(varchar(4),datepart(yyyy,cd.DepDate)) + replicate('0', 2-len(convert(varchar(2),datepart(mm,cd.DepDate)))) + convert(varchar(2),datepart(mm,cd.DepDate))+  replicate('0', 2-len(convert(varchar(2),datepart(dd,cd.DepDate))))+  convert(varchar(2),datepart(dd,cd.DepDate)) hiddendep " & _
            " from clientheader ch,ClientDetails cd ,  touroperator t " & _
            " where ch.toid = t.toid  and  ch.companyid = " & intCompanyID & _
            "  And t.companyid = " & intCompanyID & _
            " And ch.clientheaderid = cd.clientheaderid  " & _
            " and cd.ClientDetailId=1 and  cd.companyid =  " & intCompanyID & " order by ch.clientheaderid DESC"
            ' Returns one row per client header: only the detail with ClientDetailId 1 is joined,
            ' all three tables are limited to the current company, and the newest id comes first.
            ' Other code relies on the column positions: 0 id, 1 handling number, 2 booking ref, 3
            ' arrival, 4 departure, 5 pax name, 6 Cancelled as Yes/No, 7 and 8 yyyymmdd dates, 9
            ' invoiced status.
            ugMasterGrid.DataSource = objClient.fnReturnDataTable("select Distinct ch.clientheaderid,ch.ClientHandlingNo, ch.BookingRefNo,  " & _
              " cd.ArrivalDate  ,cd.DepDate,cd.PaxNAME ,(case ch.Cancelled when  0 then 'No' else  'Yes' end) as  Cancelled, convert(varchar(4),datepart(yyyy,cd.ArrivalDate)) + replicate('0', 2-len(convert(varchar(2),datepart(mm,cd.ArrivalDate)))) + convert(varchar(2),datepart(mm,cd.ArrivalDate))+  replicate('0', 2-len(convert(varchar(2),datepart(dd,cd.ArrivalDate))))+  convert(varchar(2),datepart(dd,cd.ArrivalDate)) hiddenarr, " & _
              " convert(varchar(4),datepart(yyyy,cd.DepDate)) + replicate('0', 2-len(convert(varchar(2),datepart(mm,cd.DepDate)))) + convert(varchar(2),datepart(mm,cd.DepDate))+  replicate('0', 2-len(convert(varchar(2),datepart(dd,cd.DepDate))))+  convert(varchar(2),datepart(dd,cd.DepDate)) hiddendep " & _
                " ,(case ch.InvoiceChk When 0 then 'Not Invoiced' else 'Invoiced' end) as InvoicedStatus" & _
              " from clientheader ch,ClientDetails cd ,  touroperator t " & _
              " where ch.toid = t.toid  and  ch.companyid = " & intCompanyID & _
              "  And t.companyid = " & intCompanyID & _
              " And ch.clientheaderid = cd.clientheaderid  " & _
              " and cd.ClientDetailId=1 and  cd.companyid =  " & intCompanyID & " order by ch.clientheaderid DESC")
            If ugMasterGrid.Rows.Count > 0 Then
                ' The row is both selected and activated because the click and edit handlers read
                ' Selected rows and ActiveRow respectively.
                ugMasterGrid.Rows(intIntialindex).Selected = True
                ugMasterGrid.Rows(intIntialindex).Activated = True
                For i = 0 To ugMasterGrid.Rows.Count - 1
                    ' Only paints cancelled rows red and never resets other rows to black;
                    ' SetRowColor handles that.
                    If ugMasterGrid.Rows(i).Cells(6).Text = "Yes" Then
                        ugMasterGrid.Rows(i).Appearance.ForeColor = Color.Red
                    End If
                Next
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Recolours every row from column 6: red for "Yes" and black otherwise, so a reinstated row
    ''' turns back to black. Delete and reinstate call this after changing the cell locally instead
    ''' of reloading the grid.
    ''' </summary>
    Sub SetRowColor()
        Dim i As Integer
        Try
            If ugMasterGrid.Rows.Count > 0 Then
                For i = 0 To ugMasterGrid.Rows.Count - 1
                    If ugMasterGrid.Rows(i).Cells(6).Text = "Yes" Then
                        ugMasterGrid.Rows(i).Appearance.ForeColor = Color.Red
                    Else
                        ugMasterGrid.Rows(i).Appearance.ForeColor = Color.Black
                    End If
                Next
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub FrmMaster_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Focus returns to New each time the form becomes active, including after the detail
        ' dialog closes.
        cmdnew.Focus()
    End Sub
    Private Sub FrmMaster_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
    End Sub
    Private Sub FrmMaster_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' Escape closes the form. Any other key re-runs the grid click logic so the Delete and
            ' Re-Instate buttons follow the current selection.
            If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
                Me.Close()
            Else
                Call ugMasterGrid_Click(ugMasterGrid, New System.EventArgs())
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub FrmMaster_KeyUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Try
            ' Repeats the refresh on key release, which picks up a selection that arrow keys have
            ' just moved.
            Call ugMasterGrid_Click(ugMasterGrid, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub FrmMaster_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            ' The index is reset to 0 so the first row is selected. The grid must be bound before
            ' GridDetailSettings addresses columns 0 to 9 by position, and UserRights runs after
            ' both, so the button states it sets are final.
            intIntialindex = 0
            Me.LoadGridDetails()
            Call GridDetailSettings()

            Call UserRights()
            Call SetRowColor()
            cmdnew.Focus()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Column indexes follow the select list in LoadGridDetails, so reordering that query would
    ''' hide, size and caption the wrong columns. Columns 0, 7 and 8 (the id and the yyyymmdd texts)
    ''' are hidden.
    ''' </summary>
    Sub GridDetailSettings()
        Try
            ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
            ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Hidden = True
            ugMasterGrid.DisplayLayout.Bands(0).Columns(8).Hidden = True
            ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 70
            ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 70
            ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Width = 70
            ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Width = 70
            ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Width = 70
            ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Width = 250
            ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Client Service No"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Booking Ref No"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Arrival Date"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Departure Date"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Header.Caption = "PaxName"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Cancelled"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(9).Header.Caption = "Invoiced Status"
            If ugMasterGrid.Rows.Count > 0 Then
                ugMasterGrid.Rows(0).Selected = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps Delete and Re-Instate mutually exclusive for the selected record. For a user with the
    ''' delete right, a cancelled record enables only Re-Instate and an active one only Delete.
    ''' Parent rows and empty filtered views are ignored.
    ''' </summary>
    Private Sub ugMasterGrid_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ugMasterGrid.Click
        Dim intMasterid As Integer
        Dim dr As SqlDataReader

        Try
            If ugMasterGrid.Rows.FilteredInRowCount > 0 Then
                If ugMasterGrid.ActiveRow.HasExpansionIndicator = False Then
                    intMasterid = 0
                    Dim selRow As Infragistics.Win.UltraWinGrid.UltraGridRow
                    ' With several rows selected, the loop leaves the id of the last one, but the
                    ' count check below then exits. Only a single selection reaches the query.
                    For Each selRow In ugMasterGrid.Selected.Rows
                        intMasterid = selRow.Cells(0).Value
                    Next
                    If ugMasterGrid.Selected.Rows.Count <> 1 Then
                        Exit Sub
                    End If
                    ' Users without D in their rights skip the lookup, so both buttons keep their
                    ' previous state.
                    If strUserRights.Contains("D") Then
                        dr = objClient.fnReturnRecordset("Select  Cancelled  from ClientHeader where companyID = " & intCompanyID & " and ClientHeaderID = " & intMasterid)
                        ' Reads Cancelled fresh from ClientHeader rather than from grid column 6,
                        ' and compares it as a Boolean.
                        If dr.GetValue(0) = True Then
                            CmdDelete.Enabled = False
                            CmdReInstate.Enabled = True
                        Else
                            CmdDelete.Enabled = True
                            CmdReInstate.Enabled = False
                        End If
                        dr.Close()
                    End If
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Double-clicking a parent row expands it. Double-clicking a leaf row opens the editor, but
    ''' only when the rights contain E.
    ''' </summary>
    Private Sub ugMasterGrid_DoubleClickRow(ByVal eventSender As Object, ByVal eventArgs As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugMasterGrid.DoubleClickRow
        Try
            If ugMasterGrid.ActiveRow.HasExpansionIndicator Then
                ugMasterGrid.ActiveRow.Expanded = True
            Else

                If strUserRights.Contains("E") Then
                    Call LoadDetailFromGrid()
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Opens the shared detail dialog in edit mode for the single selected row, then rebinds the
    ''' grid when the dialog closes.
    ''' </summary>
    Sub LoadDetailFromGrid()
        Dim intid As Integer
        Try
            If strUserRights.Contains("E") Then

                intid = 0
                Dim selRow As Infragistics.Win.UltraWinGrid.UltraGridRow
                For Each selRow In ugMasterGrid.Selected.Rows
                    ' Errors while reading a row are swallowed, which leaves intid and
                    ' intIntialindex at their previous values.
                    Try
                        intIntialindex = selRow.Index
                        intid = selRow.Cells(0).Value
                    Catch ex As Exception
                    End Try
                Next
                ' Zero or several selected rows stop here, before the dialog opens.
                If ugMasterGrid.Selected.Rows.Count <> 1 Then
                    Exit Sub
                End If
                ' The Tag and the shared id are set before ShowDialog, which blocks until the
                ' dialog closes. The reload afterwards reselects the row at intIntialindex.
                objfrmclinthan.Tag = "edit"
                id = intid
                objfrmclinthan.ShowDialog()
                Call LoadGridDetails()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub txtsearch_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtsearch.KeyDown
        ' Enter moves to the next control by sending a Tab keystroke. Up and Down hand focus to
        ' the grid so the user can move through the filtered rows.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Return Then
            System.Windows.Forms.SendKeys.Send("{Tab}")

        End If
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Up Or eventArgs.KeyCode = System.Windows.Forms.Keys.Down Then
            ugMasterGrid.Focus()
        End If
    End Sub

    Private Sub txtsearch_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(eventArgs)

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Filters one column, chosen by cboSearch, by prefix. Earlier filters are cleared first, so
    ''' only one filter is ever active.
    ''' </summary>
    Private Sub txtsearch_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtsearch.TextChanged
        Try
            If cboSearch.SelectedIndex <> -1 Then
                ' Entry 6 maps to column 9, the invoiced status, skipping the hidden yyyymmdd
                ' columns 7 and 8.
                If cboSearch.SelectedIndex = 6 Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    Me.ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(9).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtsearch.Text & "*")
                Else
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ' Other entries map to the column one place to the right, skipping the hidden
                    ' id. For example, entry 1 with text "AB" filters column 2, the booking ref,
                    ' using Like "AB*".
                    Me.ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(cboSearch.SelectedIndex + 1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtsearch.Text & "*")
                End If
                ' After filtering, the first visible row becomes active, so the edit and delete
                ' handlers have a current row.
                If ugMasterGrid.Rows.FilteredInRowCount > 0 Then
                    ugMasterGrid.Rows.GetRowAtVisibleIndex(0).Activated = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' New reuses the same dialog instance as edit, so its number, remarks and tour-operator fields
    ''' are cleared and its Tag set to "new" before it opens. The grid is reloaded afterwards;
    ''' intIntialindex keeps its last value.
    ''' </summary>
    Private Sub cmdnew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdnew.Click

        Try
            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Create, Me, "None", "None")
            objfrmclinthan.Tag = "new"
            objfrmclinthan.txtNo.Text = ""
            objfrmclinthan.txtRemarks.Text = ""
            objfrmclinthan.cmbTOName1.SelectedIndex = -1
            objfrmclinthan.ShowDialog()
            Call LoadGridDetails()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub CmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEdit.Click
        Try
            ' Logged as a modify activity before any check, so the activity is recorded even when
            ' no dialog opens.
            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Modify, Me, "None", "None")
            If ugMasterGrid.Rows.FilteredInRowCount > 0 Then
                ' Parent rows cannot be edited. Leaf rows go to LoadDetailFromGrid, which checks
                ' the E right itself.
                If ugMasterGrid.ActiveRow.HasExpansionIndicator = True Then
                    Exit Sub
                End If
                Call LoadDetailFromGrid()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A soft delete: the header is flagged Cancelled = 1 rather than removed, and Re-Instate can
    ''' undo it.
    ''' </summary>
    Private Sub CmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDelete.Click
        Try
            If ugMasterGrid.ActiveRow.Index <> -1 Then

                If ugMasterGrid.Rows.Count <= 0 Then
                    Exit Sub
                End If
                objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Delete, Me, "None", "None")
                If ugMasterGrid.ActiveRow.HasExpansionIndicator = True Then
                    ugMasterGrid.ActiveRow.Expanded = True
                    Exit Sub
                End If
                ' The confirmation message names the record by column 1, the client service
                ' number.
                If CaldanixMessageBox.CaldanixMsgBox.Show("Are you sure you want to delete entry " & ugMasterGrid.Selected.Rows(0).Cells(1).Text & " ? ", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.QuestionMark) = System.Windows.Forms.DialogResult.Yes Then

                    objClient.fnUpdateSelectedRecord("update clientheader set " & _
                    " Cancelled =1  " & _
                    " where companyid  = " & intCompanyID & " and clientheaderid = " & ugMasterGrid.Selected.Rows(0).Cells(0).Text & "")
                    ' The cell is updated in place instead of reloading, which keeps the current
                    ' row and selection; SetRowColor then paints the row red.
                    ugMasterGrid.Selected.Rows(0).Cells(6).Value = "Yes"
                    SetRowColor()
                    If ugMasterGrid.Selected.Rows(0).Cells(0).Text = "" Then
                        ' A row with no id disables both Edit and Delete; otherwise both are set
                        ' again from the rights string.
                        CmdEdit.Enabled = False
                        CmdDelete.Enabled = False

                    Else

                        CmdEdit.Enabled = fnUserRights("E")
                        CmdDelete.Enabled = fnUserRights("D")
                    End If
                    ' Re-running the click logic re-reads Cancelled, which now disables Delete and
                    ' enables Re-Instate.
                    Call ugMasterGrid_Click(ugMasterGrid, New System.EventArgs())
                End If

            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub CmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdClose.Click

        Try

            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Close, Me, "None", "None")
            ' Logs a close activity before closing, unlike TSClose, which closes without logging.
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub ugMasterGrid_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ugMasterGrid.KeyDown
        ' Left and Right move focus from the grid to New.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Left Or eventArgs.KeyCode = System.Windows.Forms.Keys.Right Then

            cmdnew.Focus()
        End If
        ' The Delete key acts only while the Delete button is enabled, so it obeys the same rights
        ' and cancelled state.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Delete AndAlso CmdDelete.Enabled Then

            Call CmdDelete_Click(CmdDelete, New System.EventArgs())
        End If

    End Sub

    Private Sub ugMasterGrid_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles ugMasterGrid.KeyPress
        Try
            ' Enter (character 13) on the grid opens the selected row for editing.
            If eventArgs.KeyChar = Chr(13) Then
                Call LoadDetailFromGrid()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Context menu items call the button handlers, so the menu shares their activity logging and
    ''' checks.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NewToolStripMenuItem.Click
        Try
            Call cmdnew_Click(cmdnew, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditToolStripMenuItem.Click
        Try
            Call CmdEdit_Click(CmdEdit, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Try
            Call CmdDelete_Click(CmdDelete, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Try
            Call CmdClose_Click(CmdClose, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdGenerate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGenerate.Click
        Try
            ' Logs a generate activity, then opens a new reservation search form modally each
            ' time. The grid is not reloaded afterwards.
            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Generate, Me, "None", "None")
            Dim frmSearch As New frmReservationSearch
            frmSearch.ShowDialog()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cboSearch_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboSearch.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(eventArgs)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Toolbar buttons also call the button handlers. Their enabled state was set alongside the
    ''' buttons in UserRights.
    ''' </summary>
    Private Sub TSNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TSNew.Click
        Try
            Call cmdnew_Click(cmdnew, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub TSEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TSEdit.Click
        Try
            Call CmdEdit_Click(CmdEdit, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub TSDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TSDelete.Click
        Try
            Call CmdDelete_Click(CmdDelete, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Closes directly, without the close activity that CmdClose logs.
    ''' </summary>
    Private Sub TSClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TSClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the Enabled state of New, Edit and Delete onto the matching menu items each time the
    ''' menu opens. The menu therefore reflects the rights and the selected record's cancelled state
    ''' at that moment.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        If cmdnew.Enabled = True Then
            NewToolStripMenuItem.Enabled = True
        Else
            NewToolStripMenuItem.Enabled = False
        End If

        If CmdEdit.Enabled = True Then
            EditToolStripMenuItem.Enabled = True
        Else
            EditToolStripMenuItem.Enabled = False
        End If

        If CmdDelete.Enabled = True Then
            DeleteToolStripMenuItem.Enabled = True
        Else
            DeleteToolStripMenuItem.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Reverses a delete: Cancelled is set back to 0 and column 6 becomes "No". SetRowColor then
    ''' returns the row to black.
    ''' </summary>
    Private Sub CmdReInstate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdReInstate.Click
        Try
            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.ClosedReinstate, Me, "None", "None")
            If ugMasterGrid.ActiveRow.HasExpansionIndicator = True Then
                ugMasterGrid.ActiveRow.Expanded = True
                Exit Sub
            End If
            If CaldanixMessageBox.CaldanixMsgBox.Show("Are you sure you want to Re-Instate entry " & ugMasterGrid.Selected.Rows(0).Cells(1).Text & " ? ", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.QuestionMark) = System.Windows.Forms.DialogResult.Yes Then
                objClient.fnUpdateSelectedRecord("update clientheader set " & _
                " Cancelled =0  " & _
                " where companyid  = " & intCompanyID & " and clientheaderid = " & ugMasterGrid.Selected.Rows(0).Cells(0).Text & "")
                ugMasterGrid.Selected.Rows(0).Cells(6).Value = "No"
                SetRowColor()
                If ugMasterGrid.Selected.Rows(0).Cells(0).Text = "" Then
                    CmdEdit.Enabled = False
                    CmdDelete.Enabled = False
                Else
                    CmdEdit.Enabled = fnUserRights("E")
                    CmdDelete.Enabled = fnUserRights("D")
                End If
                ' Re-running the click logic reads Cancelled as false, which enables Delete and
                ' disables Re-Instate.
                Call ugMasterGrid_Click(ugMasterGrid, New System.EventArgs())
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cboSearch_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSearch.SelectedIndexChanged
    End Sub
End Class
