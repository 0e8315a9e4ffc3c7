' Lists a company's stop sales headers in an Infragistics grid and lets the user create, edit or
' cancel them, with the editing done in a separate modal form reached through objfrmst. Load sets
' the interface ID, fills the grid with Gridfill, fills the search combo and applies user rights,
' and Gridfill runs again after each edit and cancel. Edit and New set the shared
' GStrMasterNewEditFlag to "E" or "N" before showing the modal form. GetStopSalesDetails copies
' the selected header and its room-category lines into that form through the shared MasterID. Grid
' clicks and keys recheck the selected header to enable or disable cancelling.
Imports CommonModule
Imports CaldanixMessageBox.CaldanixMsgBox
Imports System.Data.SqlClient
Friend Class FrmMaster
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Reset to False and then set only by UserRights, when the rights string contains C or is
    ''' ADMIN.
    ''' </summary>
    Public blnConfirmRights As Boolean 'To check whether user has right to confirm a StopSales.
    ''' <summary>
    ''' Filled by objfrmcancelreason while its dialog is open; cmdDelete_Click_1 treats an empty
    ''' value as the user backing out and stops before any update.
    ''' </summary>
    Public strcancelreason As String 'to get the reason of cancelation from frmcancelreason
    Dim intcolcount As Integer
    ''' <summary>
    ''' Enter-key handling is handed to objstogen.EnterKeyNavigate, the same call txtsearch_KeyPress
    ''' makes.
    ''' </summary>
    Private Sub cboSearch_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboSearch.KeyPress
        objstogen.EnterKeyNavigate(eventArgs)
    End Sub

    Private Sub FrmMaster_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub

    Private Sub FrmMaster_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' When the grid has rows and focus, typing an apostrophe (Asc 39) moves focus to the New
    ''' button; ugMasterGrid_KeyDown1 does the same for the Left and Right arrows.
    ''' </summary>
    Private Sub FrmMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If ugMasterGrid.Rows.Count > 0 Then
            If ugMasterGrid.Focused = True Then
                Dim KeyAscii As Short = Asc(e.KeyChar)
                If KeyAscii = 39 Then
                    cmdnew.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub FrmMaster_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            ' Order matters: the interface ID must be set before Gridfill and UserRights, since
            ' the rights query and every error log call pass intInterfaceid.
            directEdit = 0
            intInterfaceid = 1818
            Gridfill()
            ' Search options come from the column metadata of StopSalesHeader, skipping the ID
            ' header and ordered by column ID; txtsearch_TextChanged maps the chosen combo index
            ' to a grid column purely by position.
            obj.PopulateComboMultipleTable(cboSearch, "select tc.columnname,tc.columnheader from tables t, tablecolumns tc where t.tableid = tc.tableid and tablename ='StopSalesHeader' and tc.ColumnHeader<>'ID' order by tc.columnID ")

            'for button enable or disable
            Try
                ' Row 0 is the row Gridfill has just selected, so its Cancelled (cell 6) or
                ' Confirmed (cell 5) text decides the delete button at start; errors here are
                ' swallowed so a layout problem cannot close the form.
                If ugMasterGrid.Rows.Count > 0 Then

                    If ugMasterGrid.Rows(0).Cells(6).Text = "Yes" Or ugMasterGrid.Rows(0).Cells(5).Text = "Yes" Then
                        cmdDelete.Enabled = False
                    End If
                End If
            Catch ex As Exception

            End Try
            UserRights()
            txtsearch.Text = ""
        Catch ex As Exception
            ' Any failure during load is logged with company, user and interface, shown to the
            ' user, and the form closes; nearly every handler below repeats this three-step
            ' pattern.
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from StopSalesHeader for the current company, highest ID first, joining
    ''' resort and tour operator names (empty text when missing) and turning the Confirmed and
    ''' Cancelled bits into Yes/No text. Cells are read by position everywhere: 0 ID (hidden), 1
    ''' number, 2 date, 3 resort, 4 tour operator, 5 Confirmed, 6 Cancelled, so the select list
    ''' order must not change.
    ''' </summary>
    Sub Gridfill()
        Try
            ugMasterGrid.DataSource = obj.fnReturnDataTable("select s.StopSalesID, s.StopSalesNo, s.StopSalesDate, isnull(r.Name,'') Resort,isnull(t.TOName,'') TourOperator, case when s.Confirmed=1 then 'Yes' else 'No' end Confirmed,case when s.Cancelled =1 then 'Yes' else 'No' end Cancelled from StopSalesHeader s left outer join Resort r on s.CompanyID = r.companyID and s.ResortID = r.ResortID Left outer join TourOperator t on s.CompanyID= t.CompanyID and  s.TourOperatorID = t.TOID where s.CompanyID = " & intCompanyID & " order by s.StopSalesID desc")

            'Headers change
            ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Stop Sales No"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Stop Sales Date"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Tour Operator"

            'Width change
            ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
            ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 83
            ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 100
            ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Width = 325
            ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Width = 323
            ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Width = 80
            ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Width = 80
            ' ResizeAllColumns scales the widths set above to fit the grid, so they act as
            ' proportions rather than fixed pixel sizes.
            ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns

            ' Selecting the first row gives the edit and cancel actions a default target after
            ' each reload.
            If ugMasterGrid.Rows.Count > 0 Then
                ugMasterGrid.Rows(0).Selected = True
            End If

            ' After an edit the flag is still "E", so the row at index intgridselect, a value set
            ' outside this class, is selected again.
            If GStrMasterNewEditFlag = "E" Then
                If ugMasterGrid.Rows.Count > 0 Then
                    ugMasterGrid.Rows(intgridselect).Selected = True
                    Try
                        If ugMasterGrid.Rows.Count > 0 Then
                            If ugMasterGrid.Rows(0).Cells(6).Text = "Yes" Or ugMasterGrid.Rows(0).Cells(5).Text = "Yes" Then
                                cmdDelete.Enabled = False
                            Else
                                cmdDelete.Enabled = True
                            End If
                        End If
                    Catch ex As Exception

                    End Try
                End If
            End If

            'to make color changes in grid
            Try
                ' Confirmed rows are drawn green and cancelled rows red; red is applied second, so
                ' a row marked both ways shows red.
                If ugMasterGrid.Rows.Count > 0 Then
                    Dim i As Integer
                    For i = 0 To ugMasterGrid.Rows.Count - 1
                        If ugMasterGrid.Rows(i).Cells(5).Text = "Yes" Then
                            ugMasterGrid.Rows(i).Appearance.ForeColor = Color.Green
                        End If
                        If ugMasterGrid.Rows(i).Cells(6).Text = "Yes" Then
                            ugMasterGrid.Rows(i).Appearance.ForeColor = Color.Red
                        End If
                    Next
                End If
            Catch ex As Exception

            End Try
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    'Gets the details regarding users rights to access the current interface i.e Stop Sales Master Interface.
    Sub UserRights()
        Dim strTempRights As String
        Try
            ' The rights row is looked up by company, user and interface ID and kept in
            ' strUserRights, which fnUserRights reads. Letters used here are N for new, E for
            ' edit, D for delete and C for confirm; the menu and toolbar items are set from the
            ' same letters as the buttons.
            blnConfirmRights = False
            strUserRights = obj.fnReturnField("Select FunctionRights from userrightsdetails where companyid = " & intCompanyID & " and userid = " & intUserID & " and interfaceid = " & intInterfaceid)   'getting rights for current user for current interface
            cmdnew.Enabled = fnUserRights("N")
            cmdEdit.Enabled = fnUserRights("E")
            cmdDelete.Enabled = fnUserRights("D")

            ToolStripBtnNew.Enabled = fnUserRights("N")
            ToolStripBtnEdit.Enabled = fnUserRights("E")
            ToolStripBtndelete.Enabled = fnUserRights("E")

            ToolStripNew.Enabled = fnUserRights("N")
            ToolStripEdit.Enabled = fnUserRights("E")
            ToolStripDelete.Enabled = fnUserRights("D")
            If fnUserRights("C") Then
                blnConfirmRights = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    'Function to determine the users's rights with reference to Stop Sales Master Interface.
    Function fnUserRights(ByRef strRights As String) As Boolean   'the function takes strRights as input parameter and if the functionrights contains the strRights returns true else false.
        Try
            fnUserRights = False
            strRights = Trim(UCase(strRights))
            strUserRights = Trim(UCase(strUserRights))
            ' A rights string of exactly "ADMIN" grants every letter.
            Select Case strUserRights
                Case "ADMIN"
                    fnUserRights = True
                Case Else
                    ' InStr returns the 1-based position of the match or 0, and any non-zero
                    ' position converts to True.
                    If InStr(1, strUserRights, strRights) Then
                        fnUserRights = True
                    End If
            End Select
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Function

    ''' <summary>
    ''' Fills the modal form objfrmst from one StopSalesHeader row and its stopsalesdetails lines,
    ''' and decides which of that form's controls stay editable. The record is identified by the
    ''' shared MasterID.
    ''' </summary>
    Sub GetStopSalesDetails()
        'This Sub is called after activating the frmStopsales(modal form),to display the selected detail in to the textboxes. 
        Dim strResort As String
        Dim rdrHeader As SqlDataReader 'This is used to read the data from table
        Dim strResortName, strTOName As String
        Dim intSelectedResortID As Integer
        Dim intSelectedTourOperatorID As Integer
        Dim strSelectedResort As String
        Dim strSelectedTourOperator As String
        Dim nodX As Infragistics.Win.UltraWinGrid.UltraGridRow
        Try
            ' With Me.Tag set to "NEXTEDITMODE" the grid selection is skipped and whatever
            ' MasterID already holds is reused; otherwise MasterID is reset to 0 and taken from
            ' the hidden ID cell of the last selected row.
            If Me.Tag <> "NEXTEDITMODE" Then
                'Get selected row details
                MasterID = 0
                With ugMasterGrid.Selected
                    For Each nodX In .Rows
                        If Not ugMasterGrid.ActiveRow.IsGroupByRow = True Then
                            MasterID = nodX.Cells(0).Value
                        End If
                    Next
                End With
                ' Exiting when not exactly one row is selected leaves the form's fields untouched;
                ' MasterID keeps what the loop left, 0 when nothing was selected.
                If ugMasterGrid.Selected.Rows.Count <> 1 Then
                    Exit Sub
                End If
            End If
            ' Reader column positions used below: 0 number, 1 date, 2 resort, 3 tour operator, 4
            ' from, 5 to, 6 remarks, 7 type, 8 Confirmed, 9 Cancelled, 10 room category flag.
            rdrHeader = obj.fnReturnRecordset("Select StopSalesNo, StopSalesDate, ResortID, TourOperatorID, FromDate,ToDate,Remarks,Type, Confirmed, Cancelled, Roomcategory RoomCate from StopSalesHeader where companyID = " & intCompanyID & " and StopSalesID = " & MasterID)
            'select from stopsalesheader table based on selected masterid and companyid

            If rdrHeader.HasRows Then
                ' A cancelled header locks the editor here: OK, the main frame, its context menu
                ' and the Confirmed box are disabled, along with this form's cancel buttons.
                If (rdrHeader.GetValue(9) = True) Then  'if stop sales is cancelled
                    CaldanixMessageBox.CaldanixMsgBox.Show("Transaction Cancelled. Can't edit.", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Yes, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                    objfrmst.cmdOK.Enabled = False
                    cmdDelete.Enabled = False
                    ToolStripBtndelete.Enabled = False
                    ToolStripDelete.Enabled = False
                    objfrmst.fraStopSales.Enabled = False
                    objfrmst.ContextMenuStrip1.Enabled = False
                    objfrmst.chkConfirmed.Enabled = False
                Else
                    objfrmst.cmdOK.Enabled = True
                    objfrmst.fraStopSales.Enabled = True
                    objfrmst.ContextMenuStrip1.Enabled = False
                    objfrmst.chkConfirmed.Enabled = True
                End If
                ' For headers that are not cancelled, the Confirmed flag then overrides the
                ' enabling above: unconfirmed leaves everything editable with the box unchecked,
                ' while confirmed checks the box and locks OK, the frame and the menu, leaving
                ' only the checkbox enabled.
                If rdrHeader.GetValue(9) = 0 Then
                    'If stop sale is not cancelled and not confirmed
                    If rdrHeader.GetValue(8) = 0 Then
                        objfrmst.fraStopSales.Enabled = True
                        objfrmst.ContextMenuStrip1.Enabled = True
                        objfrmst.chkConfirmed.CheckState = System.Windows.Forms.CheckState.Unchecked
                        objfrmst.cmdOK.Enabled = True
                    Else
                        'If confirmed 
                        objfrmst.chkConfirmed.CheckState = System.Windows.Forms.CheckState.Checked 'Edited 22sep06
                        objfrmst.cmdOK.Enabled = False
                        objfrmst.fraStopSales.Enabled = False
                        objfrmst.ContextMenuStrip1.Enabled = False
                    End If

                End If
                'Getting the resortid and tour operatorid
                If Not IsDBNull(rdrHeader.GetValue(2)) Then
                    ' The resort ID goes into intResortID, a field outside this sub, so it stays
                    ' set after the sub returns.
                    intResortID = rdrHeader.GetValue(2)
                    strResortName = objsto.fnReturnField("select Name from resort where Resortid= " & intResortID & "")
                    objfrmst.cboResort.Text = strResortName
                End If

                If Not IsDBNull(rdrHeader.GetValue(3)) Then
                    intSelectedTourOperatorID = rdrHeader.GetValue(3)
                    strTOName = objsto.fnReturnField("SELECT TOname from TourOperator where TOID= " & intSelectedTourOperatorID & "")
                    objfrmst.cboTourOperator.Text = strTOName
                End If

                objfrmst.txtStopSalesNo.Text = rdrHeader.GetValue(0)
                objfrmst.txtRemarks.Text = Trim(rdrHeader.GetValue(6))
                objfrmst.dtpStopSalesDate.Value = rdrHeader.GetValue(1)
                objfrmst.dtpFromDate.Value = rdrHeader.GetValue(4)
                objfrmst.dtpToDate.Value = rdrHeader.GetValue(5)

                ' Type code R selects the restrict option and W the warning option; any other code
                ' leaves cboType as it was.
                If rdrHeader.GetValue(7) = "R" Then
                    objfrmst.cboType.Text = "Restrict Reservation"
                ElseIf rdrHeader.GetValue(7) = "W" Then
                    objfrmst.cboType.Text = "Warning message while doing Reservation"
                End If

                ' A room category flag of 0 unchecks chkAll and any other value checks it.
                If rdrHeader.GetValue(10) = 0 Then
                    objfrmst.chkAll.CheckState = System.Windows.Forms.CheckState.Unchecked
                Else
                    objfrmst.chkAll.CheckState = System.Windows.Forms.CheckState.Checked
                End If
            End If
            ' The detail lines are loaded even when no header row was found; the query selects six
            ' columns to match the count of 6 passed to fnInsertListView.
            Dim strRoomCateSql As String
            strRoomCateSql = "Select Ro.Roomcategorycode,ssd.fromdate, ssd.todate,ssd.dremark,ssd.droomcategoryid,ssd.NoOfRooms from stopsalesdetails ssd, roomcategory Ro where ssd.StopSalesHeadId= " & MasterID & " and Ro.companyid=" & intCompanyID & " and ssd.droomcategoryid=Ro.roomcategoryid"
            obj.fnInsertListView(objfrmst.lvwRoomcate, strRoomCateSql, 6)

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Function fnCheckConfirmed() As Boolean
    End Function

    Private Sub txtsearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
        objstogen.EnterKeyNavigate(e)
    End Sub

    ''' <summary>
    ''' Filters the grid by the typed text on the column chosen in cboSearch. Combo index 0 to 5
    ''' maps to grid column 1 to 6, skipping the hidden ID column; with no selection (index -1)
    ''' intOptionSel stays 0 and the filter lands on the ID column. A trailing * makes it a prefix
    ''' match, so "SS1" keeps values starting with SS1 and an empty box keeps every row.
    ''' </summary>
    Private Sub txtsearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsearch.TextChanged
        Dim strsql, strsql1 As String   'Temp strings used in data retrieving
        Dim intOptionSel As Integer     'Integer variable derived from combo box selection
        Dim rdrHeader As SqlDataReader   'To read values from the table
        Try
            If cboSearch.SelectedIndex = 0 Then
                intOptionSel = 1
            End If
            If cboSearch.SelectedIndex = 1 Then
                intOptionSel = 2
            End If
            If cboSearch.SelectedIndex = 2 Then
                intOptionSel = 3
            End If
            If cboSearch.SelectedIndex = 3 Then
                intOptionSel = 4
            End If
            If cboSearch.SelectedIndex = 4 Then
                intOptionSel = 5
            End If
            If cboSearch.SelectedIndex = 5 Then
                intOptionSel = 6
            End If
            ' Filters are cleared first so only the one new condition is active on the band.
            ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
            ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(intOptionSel).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtsearch.Text & "*")
            ' The first visible row after filtering is selected so edit and cancel act on a
            ' matching row.
            If ugMasterGrid.Rows.FilteredInRowCount > 0 Then
                ugMasterGrid.Rows.GetRowAtVisibleIndex(0).Selected = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Cancels rather than deletes: the header stays in the table with Cancelled set to 1, the
    ''' reason, a cancel date and the modifying user recorded.
    ''' </summary>
    Private Sub cmdDelete_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        'Cancels Stop Sales records
        Dim nodX As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim intSelectMasterID As Integer
        Dim strsql1 As String
        Dim CancelDate As String

        Try
            'Log User Activity
            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Canceled, Me, "None", "None")
            'Get selected row details
            If Me.ugMasterGrid.Rows.FilteredInRowCount > 0 Then
                If Not ugMasterGrid.ActiveRow.IsGroupByRow = True Then
                    intSelectMasterID = 0
                    With objfrmmaster.ugMasterGrid.Selected
                        For Each nodX In .Rows
                            If Not ugMasterGrid.ActiveRow.IsGroupByRow = True Then
                                intSelectMasterID = nodX.Cells(0).Value
                            End If
                        Next
                    End With
                    ' The ID comes from the last selected row, and the action stops unless exactly
                    ' one row is selected.
                    If objfrmmaster.ugMasterGrid.Selected.Rows.Count <> 1 Then
                        Exit Sub
                    End If
                    ' The user must answer Yes here before the reason dialog opens.
                    If CaldanixMessageBox.CaldanixMsgBox.Show("Are you sure you want to delete entry " & intSelectMasterID & " ? ", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation) <> Windows.Forms.DialogResult.Yes Then
                        Exit Sub
                    Else
                        If fnCheckConfirmed() Then
                            CaldanixMessageBox.CaldanixMsgBox.Show("Stop Sales confirmed. Can't delete.", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Yes)
                            Exit Sub
                        End If
                        ' The reason dialog is modal; it is expected to place its text in
                        ' strcancelreason before closing.
                        objfrmcancelreason.ShowDialog()
                        If strcancelreason = "" Then
                            Exit Sub
                        End If

                        ' The cancel date is the global processing date gdtProcessDate, not the
                        ' clock, written as yyyy/MM/dd text; single quotes in the reason are
                        ' doubled so they stay inside the SQL string literal.
                        CancelDate = Format(gdtProcessDate, "yyyy/MM/dd")
                        obj.fnUpdateSelectedRecord("update StopSalesHeader set Cancelled =1, CancelledRemarks='" & Replace(strcancelreason, "'", "''") & "', CancelledDate='" & CancelDate & "', LastModUserID =" & intUserID & " where companyid  = " & intCompanyID & " and  StopSalesID = " & intSelectMasterID & "")
                        ' Reloading shows the row as Cancelled and colors it red.
                        Gridfill()
                    End If
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the editor in edit mode; the modal form relies on GStrMasterNewEditFlag being "E" and
    ''' on the grid selection to find the record.
    ''' </summary>
    Private Sub cmdEdit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        'For modifications in Stop sales Master.Calls the StopSales Interface in edit mode

        Dim intRow As Integer
        Dim blnChoice As Boolean

        Try
            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Edited, Me, "None", "None")
            intRow = 0
            blnChoice = False
            ' The flag is set before the empty-grid check, so it stays "E" even when no dialog
            ' opens.
            GStrMasterNewEditFlag = "E"
            If ugMasterGrid.Rows.Count = 0 Then
                CaldanixMessageBox.CaldanixMsgBox.Show("No Items Available for Editing", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Yes, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                Exit Sub
            End If
            ' Rows with an expansion indicator, such as group-by rows, are not records, so nothing
            ' opens for them.
            If Me.ugMasterGrid.DisplayLayout.ActiveRow.HasExpansionIndicator Then
                Exit Sub
            End If
            objfrmst.blnFirstKeyPress = False
            ' The dialog opens at most once: every pass checks the same active row, and the first
            ' pass that finds an index exits right after ShowDialog.
            For intRow = 0 To ugMasterGrid.Rows.Count - 1
                If Me.ugMasterGrid.ActiveRow.Index <> -1 Then
                    blnChoice = True                    'blnChoice becomes true...
                    objfrmst.ShowDialog()          'The form StopSales is loaded in modal form.. ShowDialog means modal form.
                    Exit For
                End If
            Next
            ' Reloading after the dialog closes shows the edits, and with the flag still "E"
            ' Gridfill reselects row intgridselect.
            Gridfill()  'Added on 18th Oct'06 To load list view after closing frmStops.
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the editor for a new record: the flag is set to "N" and the form's blnFirstKeyPress is
    ''' reset, as in edit, before the modal dialog is shown.
    ''' </summary>
    Private Sub cmdnew_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnew.Click

        Dim intSelVessel, intSelLiner As Integer    'Integer variables to hold selected Vessel and Liner ID
        Dim rdrHeader As SqlDataReader               'To read values from the table
        Try
            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Created, Me, "None", "None") 'Log User Activity
            GStrMasterNewEditFlag = "N" 'Setting flag variable for new.
            objfrmst.blnFirstKeyPress = False
            objfrmst.ShowDialog()       'Form StopSales,loaded in modal form using showdialog
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
        'Stop sales form
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click

        'Log User Activity
        objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Closed, Me, "None", "None")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Toolbar and menu items call the button handlers directly, so logging, flags and checks run
    ''' the same way from every entry point.
    ''' </summary>
    Private Sub ToolStripBtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnNew.Click
        Try
            cmdnew_Click_1(cmdnew, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ToolStripBtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnEdit.Click
        Try
            cmdEdit_Click_1(cmdEdit, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ToolStripBtndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtndelete.Click
        Try
            cmdDelete_Click_1(cmdDelete, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub


    Private Sub ToolStripNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripNew.Click
        Try
            cmdnew_Click_1(cmdnew, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try

    End Sub

    Private Sub ToolStripEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripEdit.Click
        Try
            cmdEdit_Click_1(cmdEdit, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ToolStripDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDelete.Click
        Try
            cmdDelete_Click_1(cmdDelete, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try

    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripBtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnClose.Click
        Me.Close()
    End Sub


    Private Sub ugMasterGrid_BeforeDisplayDataErrorTooltip(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeDisplayDataErrorTooltipEventArgs) Handles ugMasterGrid.BeforeDisplayDataErrorTooltip

    End Sub

    ''' <summary>
    ''' Reads the selected header from the database and enables the cancel button and its toolbar
    ''' and menu copies only when it is neither cancelled nor confirmed. The keyboard handlers call
    ''' this too, so the state follows arrow-key moves.
    ''' </summary>
    Private Sub ugMasterGrid_Click1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugMasterGrid.Click
        Dim nodX As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim intMasterID As Integer
        Dim rdrHeader As SqlDataReader
        Try
            ' Group-by rows carry no ID and are skipped; an error reading a row's ID is ignored
            ' and leaves intMasterID at its last value.
            If Not ugMasterGrid.ActiveRow.IsGroupByRow = True Then
                intMasterID = 0
                With ugMasterGrid.Selected
                    For Each nodX In .Rows
                        Try
                            If Not ugMasterGrid.ActiveRow.IsGroupByRow = True Then
                                intMasterID = nodX.Cells(0).Value
                            End If
                        Catch ex As Exception

                        End Try
                    Next
                End With
                ' More or fewer than one selected row leaves the buttons as they were.
                If ugMasterGrid.Selected.Rows.Count <> 1 Then
                    Exit Sub
                End If
                rdrHeader = obj.fnReturnRecordset("Select StopSalesNo, StopSalesDate, ResortID, TourOperatorID,FromDate,ToDate,Remarks,Type, Confirmed, Cancelled, Roomcategory from StopSalesHeader where companyID = " & intCompanyID & " and StopSalesID = " & intMasterID)
                If rdrHeader.HasRows Then

                    If rdrHeader.GetValue(9) Or (rdrHeader.GetValue(8) = True) Then  'if stop sales is cancelled or confirmed
                        cmdDelete.Enabled = False
                        ToolStripBtndelete.Enabled = False
                        ToolStripDelete.Enabled = False
                    Else
                        cmdDelete.Enabled = True
                        ToolStripBtndelete.Enabled = True
                        ToolStripDelete.Enabled = True
                    End If
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Double-click edits only while the Edit button is enabled, so the user's E right also gates
    ''' this path.
    ''' </summary>
    Private Sub ugMasterGrid_DoubleClickRow1(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugMasterGrid.DoubleClickRow
        Try
            If cmdEdit.Enabled = True Then
                cmdEdit_Click_1(cmdEdit, New System.EventArgs())
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the click check on every key so the cancel buttons follow keyboard selection; Left or
    ''' Right then moves focus to the New button.
    ''' </summary>
    Private Sub ugMasterGrid_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugMasterGrid.KeyDown
        Try
            ugMasterGrid_Click1(ugMasterGrid, New System.EventArgs())
            If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then
                cmdnew.Focus()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter (Asc 13) in the grid opens the current record for editing.
    ''' </summary>
    Private Sub ugMasterGrid_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugMasterGrid.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                cmdEdit_Click_1(cmdEdit, New System.EventArgs())
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ugMasterGrid_KeyUp1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugMasterGrid.KeyUp
        Try
            ' When Down is pressed with no active data row, the first row is activated and
            ' selected and the click check is skipped; otherwise the click check runs for the
            ' newly reached row.
            If e.KeyCode = Keys.Down AndAlso (ugMasterGrid.ActiveRow Is Nothing OrElse ugMasterGrid.ActiveRow.Index = -1) Then
                If ugMasterGrid.Rows.Count > 0 Then
                    ugMasterGrid.Rows(0).Activated = True
                    ugMasterGrid.Rows(0).Selected = True
                End If
                Exit Sub
            End If
            ugMasterGrid_Click1(ugMasterGrid, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub


End Class
