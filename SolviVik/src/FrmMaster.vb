' Lists a company's resort contracts in an UltraWinGrid and serves as the starting point for
' adding, editing, cancelling and previewing them. On load the grid is filled from a SQL query,
' then its columns are hidden and captioned, then buttons are enabled from the user's rights
' string. That order matters because the column settings index columns that exist only once the
' data table is bound. Add and edit reuse one shared contract dialog, and preview uses a shared
' report dialog. The chosen contract reaches them through shared variables such as resconid and
' T_masterid, and the grid is reloaded after each dialog closes. Most handlers log any exception,
' show a message and close the form.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports VelraLia

''' <summary>
''' Works through shared objects it does not create: objfrmResContract for add and edit,
''' objfrmReport for preview, objfrmcancel for the cancel reason and objclsComnRes for database
''' access and activity logging.
''' </summary>
Friend Class FrmMaster
    Inherits System.Windows.Forms.Form
    Dim blnFirstTime As Boolean
    ''' <summary>
    ''' Holds the grid query built by LoadGridDetails; CmdDelete_Click declares its own local of the
    ''' same name for its update statement.
    ''' </summary>
    Dim strSql As String
    ''' <summary>
    ''' Receives the "Yes" or "No" text from the Cancelled column of the selected row in
    ''' LoadDetailFromGrid, which then turns it into the dialog's blnCancelled flag.
    ''' </summary>
    Dim strCancelled As String
    ''' <summary>
    ''' Shared by every Catch block to record the exception with company, user and interface ids
    ''' before the error message is shown.
    ''' </summary>
    Dim objLog As New WriteEventLog

    Private Sub FrmMaster_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated also fires when a modal dialog opened from this form closes, so focus goes
        ' back to the New button after each add, edit or preview.
        cmdnew.Focus()
    End Sub

    Private Sub FrmMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Asc gives the character code of the typed key, and Keys.Escape has the value 27, so
            ' pressing Escape closes the form.
            If Asc(e.KeyChar) = Keys.Escape Then Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub FrmMaster_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Any key released on the form reruns the grid click logic, so moving through rows with
        ' the keyboard updates intIntialindex and the delete button state just as a mouse click
        ' does.
        ugMasterGrid_Click(ugMasterGrid, New System.EventArgs())
    End Sub

    Private Sub FrmMaster_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            ' Starts at the top row; later grid clicks overwrite this so that reloads after add,
            ' edit or cancel reselect the row the user last clicked.
            intIntialindex = 0
            Me.cmdnew.Focus()
            LoadGridDetails()
            GridDetailSettings()
            UserRights()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Public Sub UserRights()
        Try
            ' Reads the rights string for interface 1501 as one field. Other methods later test
            ' this same shared string for single letters, so its normalisation in fnUserRights
            ' matters.
            strUserRights = objclsComnRes.fnReturnField("Select FunctionRights from userrightsdetails where companyid = " & GintCompanyID & " and userid = " & GintUserID & " and interfaceid =" & 1501)
            ' When the lookup yields an empty string, the buttons keep the enabled state they
            ' already had.
            If strUserRights = "" Then Exit Sub
            ' Each letter controls one action: N for new, E for edit, D for delete and P for
            ' preview. The toolbar buttons below follow the same letters as the form buttons.
            cmdnew.Enabled = fnUserRights("N")
            cmdedit.Enabled = fnUserRights("E")
            CmdDelete.Enabled = fnUserRights("D")
            cmdPreview.Enabled = fnUserRights("P")
            TSNew.Enabled = fnUserRights("N")
            TSEdit.Enabled = fnUserRights("E")
            TSDelete.Enabled = fnUserRights("D")
            TSPreview.Enabled = fnUserRights("P")
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Trims and upper-cases both the requested letter and the shared rights string. It returns
    ''' True for "ADMIN" or when the letter occurs anywhere in the string; otherwise the function
    ''' keeps its default of False. For example, rights "nep" become "NEP", so "D" gives False and
    ''' "E" gives True. Because the parameter is ByRef, a variable passed in would be upper-cased
    ''' too.
    ''' </summary>
    Function fnUserRights(ByRef strRights As String) As Boolean
        ' To Apply User Rights
        Try
            strRights = Trim(UCase(strRights))
            strUserRights = Trim(UCase(strUserRights))
            If strUserRights = "ADMIN" Then Return True
            ' InStr returns the 1-based position of the letter, or 0 when it is absent, so any
            ' non-zero result grants the right.
            If InStr(1, strUserRights, strRights) <> 0 Then fnUserRights = True
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Function

    Sub LoadGridDetails()
        Dim intRow As Integer
        Try
            ' Joins the contract header, resort and subperiod view on matching company ids. It
            ' keeps only subperiods whose ToDate is on or after dtmProductDateRC, so a contract
            ' with several current subperiods gives one row per distinct period. Cancelled is
            ' turned from 0/1 into 'No'/'Yes' text, which later code compares as strings. Each of
            ' the three hidden columns builds a yyyymmdd string, with replicate padding month and
            ' day to two digits. Month 3 gets one leading '0' because 2-len('3') is 1, while month
            ' 11 gets none. Rows come newest contract id first.
            strSql = "Select  distinct ch.resContractId, ch.ContractNO, re.name,ch.ContractDate,cd.Fromdate,cd.ToDate,case ch.Cancelled when 0 then 'No' when 1 then 'Yes' end  Cancelled , Ch.Signedby  , convert(varchar(4),datepart(yyyy,cd.fromdate)) + replicate('0', 2-len(convert (varchar(2),datepart(mm,cd.fromdate)))) + convert(varchar(2), datepart(mm,cd.fromdate)) + replicate('0', 2-len(convert(varchar(2),datepart(dd,cd.fromdate))))+  convert(varchar(2), datepart(dd,cd.fromdate)) hiddenfrom, convert(varchar(4),datepart(yyyy,cd.ToDate)) + replicate('0', 2-len(convert(varchar(2),datepart(mm,cd.ToDate)))) + convert(varchar(2),datepart(mm,cd.ToDate))+ replicate('0', 2-len(convert(varchar(2),datepart(dd,cd.ToDate))))+ convert(varchar(2),datepart(dd,cd.ToDate)) hiddento , convert(varchar(4),datepart(yyyy,ch.ContractDate)) + replicate('0', 2-len(convert(varchar(2),datepart(mm,ch.ContractDate)))) + convert(varchar(2),datepart(mm,ch.ContractDate))+ replicate('0', 2-len(convert(varchar(2),datepart(dd,ch.ContractDate))))+ convert(varchar(2),datepart(dd,ch.ContractDate)) hiddenContractDate from Resortcontractheader ch,Resort Re ,  vwResortcontractSubperiod Cd Where ch.Rescontractid = cd.Rescontractid and ch.companyid = cd.companyid And  ch.resortid = re.resortid and ch.companyid = re.companyid And ch.companyid = " & GintCompanyID & " and cd.ToDate >= '" & Format(dtmProductDateRC, "yyyy/MM/dd") & "'  Order by ch.Rescontractid DESC"
            ugMasterGrid.DataSource = objclsComnRes.fnReturnDataTable(strSql)
            If (ugMasterGrid.Rows.Count > 0) Then
                ' Reselects the row position recorded by the last grid click; the position, not
                ' the contract id, is kept, so the same index can land on another contract after
                ' the data changes.
                ugMasterGrid.Rows(intIntialindex).Selected = True
                ugMasterGrid.Rows(intIntialindex).Activated = True

                For intRow = 0 To ugMasterGrid.Rows.Count - 1
                    ' Cell 6 is the 'Yes'/'No' Cancelled text from the query, so cancelled
                    ' contracts are drawn in red.
                    If CStr(ugMasterGrid.Rows(intRow).Cells(6).Value) = "Yes" Then
                        ugMasterGrid.Rows(intRow).Appearance.ForeColor = System.Drawing.Color.Red
                    End If
                Next intRow
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Sub GridDetailSettings()
        Try
            ' Column indexes follow the SELECT list: 0 is the contract id, and 8 to 10 are the
            ' yyyymmdd strings, all hidden. Reordering the query's columns means changing every
            ' index here, in the search filter and in the cell reads elsewhere.
            ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
            ugMasterGrid.DisplayLayout.Bands(0).Columns(8).Hidden = True
            ugMasterGrid.DisplayLayout.Bands(0).Columns(9).Hidden = True
            ugMasterGrid.DisplayLayout.Bands(0).Columns(10).Hidden = True
            ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 35
            ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 220
            ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Width = 50
            ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Contract No"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Resort"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Contract Date"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "From Date"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Header.Caption = "To Date"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Cancelled"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Header.Caption = "Signed By"
            ' Runs after LoadGridDetails has already selected intIntialindex, so on load both
            ' point at row 0.
            If (ugMasterGrid.Rows.Count > 0) Then
                ugMasterGrid.Rows(0).Selected = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Finds the contract id of the single selected row and records its position. If the user holds
    ''' the D right, it reads the Cancelled flag from the database and disables every delete control
    ''' for an already cancelled contract. The form's KeyUp and the grid's Enter key also call it.
    ''' </summary>
    Private Sub ugMasterGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugMasterGrid.Click
        Dim intContractID As Integer
        Dim ugRow As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim sqlReader As SqlDataReader

        Try
            If (ugMasterGrid.Rows.Count > 0) Then
                ' A row that shows an expansion indicator is not treated as a contract row, so the
                ' delete state is left as it was.
                If (ugMasterGrid.ActiveRow.HasExpansionIndicator = False) Then
                    intContractID = 0
                    With ugMasterGrid.Selected
                        For Each ugRow In .Rows
                            ' The contract id comes from hidden column 0. intIntialindex keeps
                            ' the row position so LoadGridDetails can reselect that row after a
                            ' reload.
                            intContractID = ugRow.Cells(0).Value
                            intIntialindex = ugRow.Index
                        Next

                        ' With zero or several rows selected, the delete controls are left
                        ' unchanged, although intIntialindex has already moved to the last row in
                        ' the loop.
                        If ugMasterGrid.Selected.Rows.Count <> 1 Then
                            Exit Sub
                        End If
                    End With

                    ' Contains is case-sensitive and depends on fnUserRights having upper-cased
                    ' strUserRights during UserRights.
                    If strUserRights.Contains("D") Then
                        ' The value is read at once from column 0, so the reader must already be
                        ' positioned on the contract's row when fnReturnRecordset returns it.
                        sqlReader = objclsComnRes.fnReturnRecordset("Select  Cancelled  from Resortcontractheader where companyID = " & GintCompanyID & " and resContractId = " & intContractID)
                        ' With Option Strict Off, the bit column is compared to True through late
                        ' binding; a cancelled contract disables delete and an active one enables
                        ' it again.
                        If sqlReader.GetValue(0) = True Then
                            CmdDelete.Enabled = False
                            DeleteToolStripMenuItem.Enabled = False
                            TSDelete.Enabled = False
                        Else
                            DeleteToolStripMenuItem.Enabled = True
                            TSDelete.Enabled = True
                            CmdDelete.Enabled = True
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the shared contract dialog in edit mode for the single selected row, but only for
    ''' users whose rights string contains E, and then refreshes the list.
    ''' </summary>
    Sub LoadDetailFromGrid()
        Dim ugRow As Infragistics.Win.UltraWinGrid.UltraGridRow

        Try
            If strUserRights.Contains("E") Then
                MasterID = 0

                With ugMasterGrid.Selected
                    For Each ugRow In .Rows
                        ' The inner Try skips a cell value that cannot be converted, leaving
                        ' MasterID at 0 or at the value from an earlier row.
                        Try
                            MasterID = ugRow.Cells(0).Value
                            strCancelled = ugRow.Cells(6).Value
                        Catch ex As Exception
                        End Try
                    Next
                End With

                ' Nothing is opened unless exactly one row is selected, even though the loop above
                ' has already read values.
                If ugMasterGrid.Selected.Rows.Count <> 1 Then
                    Exit Sub
                End If

                ' "No" (an active contract) gives blnCancelled True, the same value cmdnew_Click
                ' gives a new contract; "Yes" gives False.
                If strCancelled = "No" Then
                    objfrmResContract.blnCancelled = True
                Else : objfrmResContract.blnCancelled = False
                End If

                ' intDirectEdit 0 marks an edit started from this list. resconid carries the
                ' contract id into the dialog, and the Tag value also becomes the context passed
                ' to every error log here.
                intDirectEdit = 0
                objfrmResContract.strAction = "E"
                objfrmResContract.Tag = "edit"
                resconid = MasterID
                objfrmResContract.ShowDialog()
                ' ShowDialog blocks until the dialog closes, so the reload shows the saved changes
                ' and reselects the row through intIntialindex.
                LoadGridDetails()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        Try
            ' The modify activity is logged before any selection check, so it is recorded even
            ' when no dialog opens.
            objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.Modi, Me, "None", "None")
            ' FilteredInRowCount counts only rows that pass the search filter, so when the filter
            ' matches nothing, Edit does nothing.
            If ugMasterGrid.Rows.FilteredInRowCount > 0 Then
                ' An expandable row is opened to show its children instead of being edited.
                If ugMasterGrid.ActiveRow.HasExpansionIndicator = True Then
                    ugMasterGrid.ActiveRow.Expanded = True
                    Exit Sub
                Else
                    LoadDetailFromGrid()
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Try
            ' Logs the exit activity; the Escape key, menu Exit and toolbar close bypass this and
            ' close without logging.
            objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.Exit1, Me, "None", "None")
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnew.Click
        Try
            objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.Add, Me, "None", "None")
            ' The same dialog instance is reused, so fields left over from the last add or edit
            ' are cleared here. The credit limit starts at "0". A direct edit from the search
            ' leaves its flag set, so it is cleared as the list's Edit does.
            intDirectEdit = 0
            With objfrmResContract
                .strAction = "A"
                ' True matches what an edit of an active ("No") contract passes, so a new contract
                ' starts in the same state.
                .blnCancelled = True
                .Tag = "New"
                .txtSignedBy.Text = ""
                .txtRem.Text = ""
                .txtContractNo.Text = ""
                .txtGeneralremarks.Text = ""
                .txtCreditLimit.Text = "0"
                .ShowDialog()
                ' Runs after the modal dialog closes, so a newly saved contract appears in the
                ' list.
                LoadGridDetails()
            End With
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Cancels a contract rather than deleting it. It asks for confirmation, collects a reason in
    ''' objfrmcancel, sets Cancelled to 1 with that reason, and reloads so the row turns red.
    ''' </summary>
    Private Sub CmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdDelete.Click
        Dim strSql As String
        Try
            objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.Delete, Me, "None", "None")
            If ugMasterGrid.Rows.FilteredInRowCount > 0 Then
                If ugMasterGrid.ActiveRow.HasExpansionIndicator = True Then
                    ugMasterGrid.ActiveRow.Expanded = True
                    Exit Sub
                End If
                ' A contract id of 0 in the first selected row stops the cancel before any prompt.
                If ugMasterGrid.Selected.Rows(0).Cells(0).Value = 0 Then Exit Sub
                If FiesMessageBox.FiesMsgBox.Show("Do you want to cancel the contract No:" & ugMasterGrid.Selected.Rows(0).Cells(1).Text & "", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYYesNo, FiesMessageBox.FiesMsgBox.CYIcon.DeleteMessage) = System.Windows.Forms.DialogResult.Yes Then
                    ' The reason is cleared before the cancel dialog opens, so a reason from an
                    ' earlier cancel cannot carry over; if the dialog leaves it empty, nothing is
                    ' updated.
                    strcancelreason = ""
                    objfrmcancel.ShowDialog()

                    If strcancelreason <> "" Then
                        ' Single quotes in the reason are doubled so they stay inside the SQL
                        ' literal, and the stored remark gets one space on each side. The contract
                        ' id comes from the text of hidden cell 0.
                        strSql = "update Resortcontractheader set Cancelled = 1, CancelledRemarks = ' " & Replace(strcancelreason, "'", "''") & " ' where companyid  =  " & GintCompanyID & " And ResContractID = " & ugMasterGrid.Selected.Rows(0).Cells(0).Text & ""
                        objclsComnRes.fnUpdateSelectedRecord(strSql)
                        LoadGridDetails()
                    End If
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Try
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The menu and toolbar items call the button handlers directly, so logging, selection checks
    ''' and dialog setup stay in one place.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        Try
            Call cmdnew_Click(cmdnew, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        Try
            Call cmdedit_Click(cmdedit, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Try
            Call CmdDelete_Click(CmdDelete, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the enabled state of each button onto the matching context menu item every time the
    ''' menu opens. The menu therefore follows both the user rights and the delete state set by the
    ''' last grid click.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        If cmdnew.Enabled = True Then
            Me.NewToolStripMenuItem.Enabled = True
        Else : Me.NewToolStripMenuItem.Enabled = False
        End If
        If cmdedit.Enabled = True Then
            Me.EditToolStripMenuItem.Enabled = True
        Else : Me.EditToolStripMenuItem.Enabled = False
        End If
        If CmdDelete.Enabled = True Then
            Me.DeleteToolStripMenuItem.Enabled = True
        Else : Me.DeleteToolStripMenuItem.Enabled = False
        End If
        If cmdPreview.Enabled = True Then
            Me.PreViewToolStripMenuItem.Enabled = True
        Else
            Me.PreViewToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub cmdPreview_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
        Try
            objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.Preview, Me, "None", "None")

            ' A missing active row or an index of -1 means nothing is selected, which gets a
            ' message instead of a report.
            If ugMasterGrid.ActiveRow IsNot Nothing AndAlso ugMasterGrid.ActiveRow.Index <> -1 Then
                If ugMasterGrid.Rows.FilteredInRowCount > 0 Then
                    If (ugMasterGrid.ActiveRow.HasExpansionIndicator = True) Then
                        ugMasterGrid.ActiveRow.Expanded = True
                        Exit Sub
                    End If
                    ' Passes the id of the first selected row as text through the shared
                    ' T_masterid, then shows the report under a fixed caption.
                    T_masterid = ugMasterGrid.Selected.Rows(0).Cells(0).Text
                    objfrmReport.Text = "Resort Contract Details"
                    objfrmReport.ShowDialog()
                End If
            Else
                FiesMessageBox.FiesMsgBox.Show("Please select any row", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.CYExclam)
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the Preview button, this path logs no activity, skips the active-row and expansion
    ''' checks, and leaves the report caption as it was last set.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreViewToolStripMenuItem.Click
        Try
            T_masterid = ugMasterGrid.Selected.Rows(0).Cells(0).Text
            objfrmReport.ShowDialog()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtsearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsearch.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' SendKeys sends Tab so Enter moves focus to the next control, and the Up or Down
            ' arrow jumps straight into the grid.
            SendKeys.Send("{Tab}")
        End If
        If (e.KeyCode = Keys.Up) Or (e.KeyCode = Keys.Down) Then
            ugMasterGrid.Focus()
        End If
    End Sub

    Private Sub txtsearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsearch.TextChanged
        Try
            ' Filtering applies only after a search column is chosen in cboSearch.
            If cboSearch.SelectedIndex <> -1 Then
                ' Existing filters are cleared first so only one column is filtered at a time.
                ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                ' The column index is the combo index plus one because column 0 is the hidden id.
                ' Combo item 0 therefore filters Contract No, item 1 filters Resort, and so on.
                ' The Like operator with a trailing "*" makes a prefix match, so typing "12" keeps
                ' "123" but not "312".
                ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(cboSearch.SelectedIndex + 1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, Me.txtsearch.Text & "*")
                If ugMasterGrid.Rows.FilteredInRowCount > 0 Then
                    ' The first visible match becomes the active row, so Edit and Preview act on a
                    ' filtered row.
                    ugMasterGrid.Rows.GetRowAtVisibleIndex(0).Activated = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub Toolbtnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolbtnclose.Click
        ' Closes without logging the exit activity that cmdclose_Click records.
        Me.Close()
    End Sub

    Private Sub ugMasterGrid_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugMasterGrid.DoubleClickRow
        Try
            ' Double-clicking an expandable row only expands it and asks the user to pick a child
            ' row to edit.
            If ugMasterGrid.ActiveRow.HasExpansionIndicator = True Then
                ugMasterGrid.ActiveRow.Expanded = True
                FiesMessageBox.FiesMsgBox.Show("Select Row to Edit", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.CYExclam)
                Exit Sub
            Else
                LoadDetailFromGrid()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ugMasterGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugMasterGrid.KeyDown
        ' Enter reruns the click logic for the current row; the Left or Right arrow moves focus to
        ' the New button.
        If (e.KeyCode = Keys.Enter) Then ugMasterGrid_Click(ugMasterGrid, New System.EventArgs())
        If (e.KeyCode = Keys.Left) Or (e.KeyCode = Keys.Right) Then
            cmdnew.Focus()
        End If
    End Sub

    Private Sub ugMasterGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugMasterGrid.KeyPress
        ' Escape is ignored here; Enter with exactly one selected row opens the edit. KeyDown has
        ' already run the click logic for the same keystroke.
        If Not e.KeyChar = ChrW(Keys.Escape) Then
            If ugMasterGrid.Rows.Count > 0 Then
                If ugMasterGrid.Selected.Rows.Count = 1 Then
                    If e.KeyChar = ChrW(Keys.Enter) Then cmdedit_Click(cmdedit, New System.EventArgs())
                End If
            End If
        End If
    End Sub

    Private Sub TSNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSNew.Click
        Try
            Call cmdnew_Click(cmdnew, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub TSEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSEdit.Click
        Try
            Call cmdedit_Click(cmdedit, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub TSDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSDelete.Click
        Try
            Call CmdDelete_Click(CmdDelete, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same path as the context menu Preview: no activity log and no selection check before reading
    ''' the first selected row.
    ''' </summary>
    Private Sub TSPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSPreview.Click
        Try
            T_masterid = ugMasterGrid.Selected.Rows(0).Cells(0).Text
            objfrmReport.ShowDialog()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cboSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSearch.KeyDown
        ' Enter in the column chooser moves focus to the search box, so typing can start filtering
        ' on that column.
        If e.KeyCode = Keys.Enter Then
            txtsearch.Focus()
        End If
    End Sub

    Private Sub ugMasterGrid_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugMasterGrid.InitializeLayout

    End Sub
End Class
