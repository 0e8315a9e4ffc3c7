' Lists the current company's tour operator contracts that have a subperiod ending on or after
' dtmProductDateTC, and drives adding, editing, cancelling and previewing from that list. Load
' fills the grid through LoadGridDetails, which also applies GridDetailSettings and reselects the
' row at intIntialindex. UserRights then switches the New, Edit, Delete and Preview controls from
' the user's rights letters. New and Edit open objfrmTOResLst modally and reload the grid
' afterwards, Delete sets the contract's Cancelled flag, and preview hands the contract id to
' objfrmReport through T_masterid. Button, toolbar, menu and keyboard handlers route into these
' few methods, and most methods handle an exception by logging it, showing a message and closing
' the form.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Compatibility
Imports VelraLia.WriteEventLog

''' <summary>
''' The selected row index, rights string, dialog flag and ids this form uses are not fields of this
''' class. intIntialindex, strRights, flagClose, intToconid, intresid and T_masterid are variables
''' outside it, read and written by several methods here.
''' </summary>
Friend Class FrmMaster
    Inherits System.Windows.Forms.Form
    Public GFTDID As Short
    Dim blnFirstTime As Boolean
    ''' <summary>
    ''' Holds the text of the last grid query built by LoadGridDetails.
    ''' </summary>
    Dim strSql As String
    ''' <summary>
    ''' Each Catch block that logs uses this one instance, passing the company, user, interface id
    ''' and objfrmTOResLst.Tag along with the exception.
    ''' </summary>
    Dim objLog As New VelraLia.WriteEventLog

    ''' <summary>
    ''' Runs on every activation, including the return from each modal dialog, so focus goes back to
    ''' the New button after editing, adding or previewing.
    ''' </summary>
    Private Sub FrmMaster_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdnew.Focus()
    End Sub

    Private Sub FrmMaster_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Try
            ' Starting at 0 makes the first load select the top row, which is the highest
            ' toContractId because the query sorts descending.
            intIntialindex = 0
            ' The same number UserRights uses literally in its rights query; every LogActivity and
            ' WriteEventLog call on this form also passes it.
            GintInterfaceID = 1502
            blnFirstTime = True
            ' The grid must be bound before UserRights runs, because later handlers read the
            ' selected row whose buttons UserRights enables.
            LoadGridDetails()
            GridDetailSettings()
            UserRights()

        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Sub LoadGridDetails()
        Try
            ' Unbinding first means that if the query throws, the grid is left empty rather than
            ' showing stale rows.
            Ugmastergrid.DataSource = Nothing
            ' Joins each contract header to its tour operator, to the subperiod view on contract
            ' and company, and to the resort. Because it is a join, a contract appears once for
            ' each matching subperiod row. Hidden columns 9 to 11 build yyyyMMdd strings by
            ' zero-padding month and day, so month 3 becomes "03" and day 5 becomes "05". Only
            ' rows whose view ToDate is on or after dtmProductDateTC are kept.
            strSql = "Select  ch.toContractId,ltrim(ch.ContractNO), t.TOname,r.resortcode Resortname , ch.ContractDate, " & _
                     "vw.fromdate , vw.ToDate ,case ch.Cancelled when 0 then 'No' when 1 then 'Yes' end Cancelled ," & _
                     "Ch.Signedby  , convert(varchar(4),datepart(yyyy,vw.fromdate)) +  replicate('0', 2-len(convert" & _
                     " (varchar(2),datepart(mm,vw.fromdate)))) + convert(varchar(2),datepart(mm,vw.fromdate)) + " & _
                     " replicate('0', 2-len(convert(varchar(2),datepart(dd,vw.fromdate))))+convert(varchar(2), " & _
                     "datepart(dd,vw.fromdate)) hiddenfrom, convert(varchar(4),datepart(yyyy,vw.ToDate))+  " & _
                     "replicate('0', 2-len(convert(varchar(2),datepart(mm,vw.ToDate)))) + convert(varchar(2), datepart(mm,vw.ToDate))+ " & _
                     "replicate('0', 2-len(convert(varchar(2),datepart(dd,vw.ToDate))))+  convert(varchar(2),datepart(dd,vw.ToDate)) hiddento , " & _
                     "convert(varchar(4), datepart(yyyy,ch.ContractDate))+ replicate('0', 2-len(convert(varchar(2),datepart(mm,ch.ContractDate)))) + " & _
                     "convert(varchar(2),datepart(mm,ch.ContractDate))+ replicate('0', 2-len(convert(varchar(2), datepart(dd,ch.ContractDate))))+ " & _
                     "convert(varchar(2),datepart(dd,ch.ContractDate)) hiddenContractDate,ch.toid from tocontractheader ch, TourOperator t ,vwTocontractSubperiod  vw ,resort r " & _
                     "Where ch.tocontractid = vw.tocontractid And  ch.companyID = vw.companyID and ch.toid = t.Toid  and ch.companyid= t.companyid And " & _
                     " r.companyid = vw.companyid And r.resortid = vw.resortid And ch.companyid = " & GintCompanyID & " and vw.ToDate >= '" & Format(dtmProductDateTC, "yyyy/MM/dd") & "' order by ch.toContractId DESC"
            ' GridDetailSettings runs after each bind so that the freshly bound band gets its
            ' hidden columns, widths and captions.
            Ugmastergrid.DataSource = objclsComnRes.fnReturnDataTable((strSql))
            GridDetailSettings()
            If Ugmastergrid.Rows.Count > 0 Then
                ' Clamps the remembered index when the reload returns fewer rows. For example, an
                ' index of 5 with 3 rows becomes 2.
                If intIntialindex >= Ugmastergrid.Rows.Count Then intIntialindex = Ugmastergrid.Rows.Count - 1
                ' Both selecting and activating are needed. Edit and Delete test ActiveRow, while
                ' Delete, Print and Preview read Selected.Rows(0).
                Ugmastergrid.Rows(intIntialindex).Selected = True
                Ugmastergrid.Rows(intIntialindex).Activated = True
                Dim i As Integer
                For i = 0 To Ugmastergrid.Rows.Count - 1
                    ' Column 7 holds the SQL CASE result "Yes" or "No", so every cancelled
                    ' contract stays listed but is drawn in red.
                    If Ugmastergrid.Rows(i).Cells(7).Text = "Yes" Then
                        Ugmastergrid.Rows(i).Appearance.ForeColor = Color.Red
                    End If
                Next i
            End If
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Column indexes follow the SELECT list: 0 contract id, 1 contract number, 2 operator name, 3
    ''' resort code, 4 contract date, 5 from date, 6 to date, 7 cancelled, 8 signed by, 9 to 11
    ''' yyyyMMdd strings, 12 toid. Reordering the query breaks these indexes and the cell reads
    ''' elsewhere.
    ''' </summary>
    Sub GridDetailSettings()
        Try
            With Ugmastergrid.DisplayLayout.Bands(0)
                ' These columns are hidden, not removed, because LoadDetailFromGrid, the click
                ' handlers and the Delete and Print handlers still read cells 0 and 12.
                .Columns(0).Hidden = True
                .Columns(9).Hidden = True
                .Columns(10).Hidden = True
                .Columns(11).Hidden = True
                .Columns(12).Hidden = True

                .Columns(1).Width = 50
                .Columns(2).Width = 225
                .Columns(3).Width = 65
                .Columns(5).Width = 60
                .Columns(6).Width = 60
                .Columns(7).Width = 60

                .Columns(1).Header.Caption = "Contract No"
                .Columns(2).Header.Caption = "T/O Name"
                .Columns(3).Header.Caption = "Resort"
                .Columns(4).Header.Caption = "Contract Date"
                .Columns(5).Header.Caption = "From Date"
                .Columns(6).Header.Caption = "To Date"
                .Columns(7).Header.Caption = "Cancelled"
                .Columns(8).Header.Caption = "Signed By"

            End With

        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Each rights letter controls a matching trio of button, toolbar button and menu item: N for
    ''' New, E for Edit, D for Delete and P for Preview.
    ''' </summary>
    Sub UserRights()
        Try
            ' The result is kept in strRights, which the grid click, double-click and
            ' LoadDetailFromGrid later test with Contains.
            strRights = objclsComnRes.fnReturnField("Select FunctionRights from userrightsdetails where companyid = " & GintCompanyID & " and userid = " & GintUserID & " and interfaceid =" & 1502)
            ' With no rights string, every control keeps its designer state, and later Contains
            ' checks on the empty string return False.
            If strRights = "" Then Exit Sub
            ' InStr returns the letter's position, or 0 when it is absent, and any nonzero value
            ' counts as True. For example, "NEP" enables New, Edit and Preview and disables
            ' Delete.
            If InStr(1, strRights, "N") Then
                cmdnew.Enabled = True
                ToolStripbtnNew.Enabled = True
                MenuNew.Enabled = True
            Else
                cmdnew.Enabled = False
                ToolStripbtnNew.Enabled = False
                MenuNew.Enabled = False
            End If
            If InStr(1, strRights, "E") Then
                cmdedit.Enabled = True
                ToolStripbtnEdit.Enabled = True
                MenuEdit.Enabled = True
            Else
                cmdedit.Enabled = False
                ToolStripbtnEdit.Enabled = False
                MenuEdit.Enabled = False
            End If
            If InStr(1, strRights, "D") Then
                CmdDelete.Enabled = True
                ToolStripbtndelete.Enabled = True
                MenuDelete.Enabled = True
            Else
                CmdDelete.Enabled = False
                ToolStripbtndelete.Enabled = False
                MenuDelete.Enabled = False
            End If
            If InStr(1, strRights, "P") Then
                cmdPrint.Enabled = True
                ToolStripbtnPreview.Enabled = True
                MenuPreView.Enabled = True
            Else
                cmdPrint.Enabled = False
                ToolStripbtnPreview.Enabled = False
                MenuPreView.Enabled = False
            End If
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Try
            ' Activity code 3 is logged before closing. The Exit menu item and the Close toolbar
            ' button both call this handler, so they log the same way.
            objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, 3, Me, "None", "None")
            Me.Close()
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuExit.Click
        Try
            ' Routes through cmdclose_Click so the close activity is logged.
            cmdclose_Click(cmdclose, New System.EventArgs())
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Opens objfrmTOResLst in edit mode for the one selected contract, then reloads the grid
    ''' unless flagClose is True when the dialog returns.
    ''' </summary>
    Sub LoadDetailFromGrid()
        Dim oRow As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim intid As Integer
        Try
            ' Edit rights are checked here as well, because the double-click and key handlers can
            ' reach this method without going through an enabled button.
            If strRights.Contains("E") Then
                intid = 0
                ' When several rows are selected, the last row visited sets intIntialindex, the id
                ' and intToid. Editing still happens only when exactly one row is selected.
                For Each oRow In Ugmastergrid.Selected.Rows
                    ' A row whose cells fail to convert is skipped silently, keeping whatever
                    ' values an earlier row set.
                    Try
                        intIntialindex = oRow.Index
                        intid = CInt(oRow.Cells(0).Value)
                        objfrmTOResLst.intToid = CInt(oRow.Cells(12).Value)
                    Catch ex As Exception
                    End Try
                Next
                If Ugmastergrid.Selected.Rows.Count = 1 Then
                    ' These shared values must be set before ShowDialog, because the dialog can
                    ' only see them while it is open. intresid receives the same column-12 value
                    ' as intToid.
                    objfrmTOContract.strAction = "E"
                    objfrmTOContract.Tag = "edit"
                    intToconid = intid
                    intresid = objfrmTOResLst.intToid
                    objfrmTOResLst.Tag = "edit"
                    objfrmTOResLst.ShowDialog()
                    ' The dialog's boxes are cleared after it closes, and cmdnew_Click clears them
                    ' before it opens, so each opening starts with empty boxes.
                    objfrmTOResLst.txtContractNo.Text = ""
                    objfrmTOResLst.txtSignedBy.Text = ""
                    ' Callers reset flagClose to False before calling this method. If it is True
                    ' once the dialog returns, the reload is skipped and the grid keeps its old
                    ' rows.
                    If flagClose = False Then
                        LoadGridDetails()
                    End If
                End If
            End If
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try

    End Sub

    Private Sub cmdedit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        Try
            ' Activity code 1 is logged on every Edit request, even when no row ends up being
            ' edited.
            objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, 1, Me, "None", "None")
            ' FilteredInRowCount is zero when the search filter hides every row, so Edit then does
            ' nothing.
            If Ugmastergrid.Rows.FilteredInRowCount > 0 Then
                ' A row with children is expanded instead of being edited.
                If Ugmastergrid.ActiveRow.HasExpansionIndicator Then
                    Ugmastergrid.ActiveRow.Expanded = True
                Else
                    flagClose = False
                    LoadDetailFromGrid()
                End If
            End If
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdnew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdnew.Click
        Try
            ' Activity code 0 marks the add request.
            objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, 0, Me, "None", "None")
            ' "A" tells objfrmTOContract to add rather than edit.
            objfrmTOContract.strAction = "A"
            objfrmTOResLst.Tag = "New"
            objfrmTOResLst.txtContractNo.Text = ""
            objfrmTOResLst.txtSignedBy.Text = ""
            flagClose = False
            objfrmTOResLst.ShowDialog()
            ' After an add, index 0 selects the row with the highest toContractId, because the
            ' query sorts descending.
            intIntialindex = 0
            LoadGridDetails()
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripbtnNew.Click
        Try
            ' The New toolbar button behaves exactly like the New button, including logging.
            cmdnew_Click(cmdnew, New System.EventArgs())
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuNew.Click
        Try
            ' The New menu item behaves exactly like the New button.
            cmdnew_Click(cmdnew, New System.EventArgs())
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripbtnEdit.Click
        Try
            ' The Edit toolbar button shares all of cmdedit_Click's checks.
            cmdedit_Click(cmdedit, New System.EventArgs())
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEdit.Click
        Try
            ' The Edit menu item shares all of cmdedit_Click's checks.
            cmdedit_Click(cmdedit, New System.EventArgs())
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deleting sets Cancelled to 1 instead of removing the row. There is no rights test here:
    ''' Delete permission is enforced only through the enabled state set by UserRights and
    ''' Ugmastergrid_Click.
    ''' </summary>
    Private Sub CmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdDelete.Click
        Dim strupdaterecord As String
        Try
            If Ugmastergrid.Rows.FilteredInRowCount > 0 Then
                If Ugmastergrid.ActiveRow.HasExpansionIndicator Then
                    Ugmastergrid.ActiveRow.Expanded = True
                Else
                    If Ugmastergrid.Rows.Count > 0 Then
                        ' The confirmation names the contract by column 1, the contract number, of
                        ' the first selected row.
                        If CaldanixMessageBox.CaldanixMsgBox.Show("Do you want to cancel the contract No:" & Ugmastergrid.Selected.Rows(0).Cells(1).Text & " ?", GMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YESNO, CaldanixMessageBox.CaldanixMsgBox.CYIcon.QUES) = Windows.Forms.DialogResult.Yes Then
                            ' The reason is reset first, so closing objfrmcancel without entering
                            ' one leaves it empty and cancels nothing.
                            strcancelreason = ""
                            objfrmcancel.ShowDialog()
                            If Not strcancelreason = "" Then
                                ' Single quotes in the reason are doubled for SQL, so it's becomes
                                ' it''s. The row is matched by company and by the contract id in
                                ' column 0.
                                strupdaterecord = "update tocontractheader set Cancelled = 1, CancelledRemarks = ' " & Replace(strcancelreason, "'", "''") & " ' where companyid  =  " & GintCompanyID & " And TOContractID = " & Ugmastergrid.Selected.Rows(0).Cells(0).Text & ""
                                objclsComnRes.fnUpdateSelectedRecord(strupdaterecord)
                                ' After the reload, the contract still appears, now with Cancelled
                                ' "Yes" and drawn in red.
                                LoadGridDetails()
                                objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, 2, Me, Ugmastergrid.Selected.Rows(0).Cells(0).Text.ToString, "Deleted Contract No on TransactionNumber")
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDelete.Click
        Try
            ' The Delete menu item runs the same confirmation and cancel-reason steps.
            CmdDelete_Click(CmdDelete, New System.EventArgs())
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ToolStripdelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripbtndelete.Click
        Try
            ' The Delete toolbar button runs the same confirmation and cancel-reason steps.
            CmdDelete_Click(CmdDelete, New System.EventArgs())
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Re-reads Cancelled from the database for the selected contract and turns Edit and Delete off
    ''' for a cancelled one and, as rights allow, on otherwise. This only happens when rights
    ''' contain E or D. Keyboard handlers call this too, so the buttons follow keyboard navigation.
    ''' </summary>
    Private Sub Ugmastergrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ugmastergrid.Click
        Dim oRow As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim intid As Integer
        Dim objDR As SqlDataReader
        Try
            ' Skips parent rows and the case where no row is active.
            If Ugmastergrid.ActiveRow IsNot Nothing AndAlso Not Ugmastergrid.ActiveRow.HasExpansionIndicator Then
                intid = 0
                ' With several rows selected, the last one visited sets the id, but the buttons
                ' change only when exactly one row is selected.
                For Each oRow In Ugmastergrid.Selected.Rows
                    intIntialindex = oRow.Index
                    intid = CInt(oRow.Cells(0).Value)
                Next
                If Ugmastergrid.Selected.Rows.Count = 1 Then
                    If strRights.Contains("E") Or strRights.Contains("D") Then
                        ' Cancelled is read from the database rather than from column 7, so the
                        ' buttons reflect a cancellation made since the last reload.
                        objDR = objclsComnRes.fnReturnRecordset("Select  Cancelled  from tocontractheader where companyID = " & GintCompanyID & " and toContractId = " & intid)
                        Dim blnCancelled As Boolean = (objDR.GetValue(0) = True)
                        objDR.Close()
                        If blnCancelled = True Then
                            cmdedit.Enabled = False
                            ToolStripbtnEdit.Enabled = False
                            MenuEdit.Enabled = False
                            CmdDelete.Enabled = False
                            ToolStripbtndelete.Enabled = False
                            MenuDelete.Enabled = False
                        Else
                            ' For a contract that is not cancelled, each trio follows its own
                            ' rights letter, undoing any earlier disable caused by a cancelled
                            ' row.
                            cmdedit.Enabled = strRights.Contains("E")
                            ToolStripbtnEdit.Enabled = strRights.Contains("E")
                            MenuEdit.Enabled = strRights.Contains("E")
                            CmdDelete.Enabled = strRights.Contains("D")
                            ToolStripbtndelete.Enabled = strRights.Contains("D")
                            MenuDelete.Enabled = strRights.Contains("D")
                        End If

                    End If
                End If
            End If
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' A double-click opens the editor only for a contract that is not cancelled, and only when
    ''' rights contain E. Group-by rows are expanded instead.
    ''' </summary>
    Private Sub Ugmastergrid_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles Ugmastergrid.DoubleClickRow
        Dim objDR As SqlDataReader
        Try
            ' Uses ActiveRow, which a double-click on a row normally sets to that row.
            If Ugmastergrid.ActiveRow.HasExpansionIndicator Then
                Ugmastergrid.ActiveRow.Expanded = True
            Else
                If strRights.Contains("E") Then
                    ' The id comes from the double-clicked row's text, but LoadDetailFromGrid
                    ' edits from Selected.Rows. It opens the editor only when exactly one row is
                    ' selected.
                    objDR = objclsComnRes.fnReturnRecordset("Select  Cancelled  from tocontractheader where companyID = " & GintCompanyID & " and toContractId = " & e.Row.Cells(0).Text)
                    Dim blnCancelled As Boolean = (objDR.GetValue(0) = True)
                    objDR.Close()
                    If blnCancelled = False Then
                        ' Reset so that LoadDetailFromGrid reloads the grid after the dialog,
                        ' unless the dialog sets the flag.
                        flagClose = False
                        LoadDetailFromGrid()
                    Else
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtsearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsearch.KeyDown
        ' Enter leaves the search box for the New button. Up and Down hand focus to the grid, so
        ' the user can browse the filtered rows.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            cmdnew.Focus()
        End If
        If e.KeyCode = Windows.Forms.Keys.Up Or e.KeyCode = Windows.Forms.Keys.Down Then
            Ugmastergrid.Focus()
        End If
    End Sub

    Private Sub txtsearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
        Try
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cboSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSearch.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ' Enter in the search combo acts as Tab and moves focus to the next control.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub cboSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboSearch.KeyPress
        Try
            ' Every key typed in the search combo is passed to objclscommGen.EnterKeyNavigate.
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            ' Does nothing when the search filter hides every row.
            If Ugmastergrid.Rows.FilteredInRowCount > 0 Then
                ' Activity code 5 is logged with the contract id of the first selected row.
                objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, 5, Me, Ugmastergrid.Selected.Rows(0).Cells(0).Text.ToString, "Details on TransactioNumber")
                ' objfrmReport reads the contract id from T_masterid, so it must be set before
                ' ShowDialog.
                T_masterid = Ugmastergrid.Selected.Rows(0).Cells(0).Text
                ' Only this path sets the report window's caption. The toolbar and menu preview
                ' paths keep whatever caption it already has.
                objfrmReport.Text = "Tour Operator Contract Details"
                objfrmReport.ShowDialog()
            End If
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripbtnPreview.Click
        Try
            ' Unlike cmdPrint_Click, this path checks the selected-row count rather than the
            ' filtered count, and it logs no activity.
            If Ugmastergrid.Selected.Rows.Count > 0 Then
                T_masterid = Ugmastergrid.Selected.Rows(0).Cells(0).Text
                objfrmReport.ShowDialog()
            End If
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPreView.Click
        Try
            ' Same as the Preview toolbar button: no activity log, and no caption change.
            If Ugmastergrid.Selected.Rows.Count > 0 Then
                T_masterid = Ugmastergrid.Selected.Rows(0).Cells(0).Text
                objfrmReport.ShowDialog()
            End If
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnClose.Click
        Try
            ' The Close toolbar button logs the close through cmdclose_Click.
            cmdclose_Click(cmdclose, New System.EventArgs())
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtsearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsearch.TextChanged
        Try
            ' With no search column chosen, typing filters nothing.
            If cboSearch.SelectedIndex <> -1 Then
                ' Clearing first keeps only one filter active, so changing the search column drops
                ' the old column's filter.
                Ugmastergrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                ' Combo index n filters grid column n + 1, so the combo's items must follow the
                ' visible column order starting at Contract No. The text plus "*" is a prefix
                ' match: "AB" keeps values that start with AB.
                Ugmastergrid.DisplayLayout.Bands(0).ColumnFilters(cboSearch.SelectedIndex + 1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, txtsearch.Text + "*")
                If Ugmastergrid.Rows.FilteredInRowCount > 0 Then
                    ' Activates and selects the first visible row so Edit, Delete and Preview
                    ' act on a row that passed the filter.
                    Ugmastergrid.Selected.Rows.Clear()
                    Ugmastergrid.Rows.GetRowAtVisibleIndex(0).Selected = True
                    Ugmastergrid.Rows.GetRowAtVisibleIndex(0).Activated = True
                End If
            End If
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub Ugmastergrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Ugmastergrid.KeyDown
        Try
            ' Enter reruns the click logic so the buttons match the active row. Left and Right
            ' move focus to the New button.
            If e.KeyCode = Windows.Forms.Keys.Enter Then Call Ugmastergrid_Click(Ugmastergrid, New System.EventArgs())
            If e.KeyCode = Windows.Forms.Keys.Left Or e.KeyCode = Windows.Forms.Keys.Right Then cmdnew.Focus()
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub Ugmastergrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Ugmastergrid.KeyPress
        Try
            ' KeyPress fires after KeyDown for any character key, Enter included. With exactly one
            ' row selected, typing opens the editor through cmdedit_Click, after KeyDown has
            ' already refreshed the buttons.
            If UGMaStergrid.Rows.Count > 0 Then
                If Ugmastergrid.Selected.Rows.Count = 1 Then
                    cmdedit_Click(cmdedit, New System.EventArgs())
                End If
            End If
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub Ugmastergrid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Ugmastergrid.KeyUp
        Try
            ' Every key release, including arrow keys that move the active row, reruns the click
            ' logic, so Edit and Delete follow the row reached.
            Call Ugmastergrid_Click(Ugmastergrid, New System.EventArgs())
        Catch ex As Exception
            objlog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objlog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' Each menu item copies its button's enabled state just before the menu shows. Preview
        ' follows cmdPrint, which only UserRights changes.
        If cmdnew.Enabled = True Then
            MenuNew.Enabled = True
        Else
            MenuNew.Enabled = False
        End If
        If cmdedit.Enabled = True Then
            MenuEdit.Enabled = True
        Else
            MenuEdit.Enabled = False
        End If
        If CmdDelete.Enabled = True Then
            MenuDelete.Enabled = True
        Else
            MenuDelete.Enabled = False
        End If
        If cmdPrint.Enabled = True Then
            MenuPreView.Enabled = True
        Else
            MenuPreView.Enabled = False
        End If
    End Sub
End Class
