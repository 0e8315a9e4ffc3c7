' Implements the rate sheet master form's delete and preview commands, two worksheet fill helpers,
' and the routing of toolstrip and menu clicks. Both commands work on the shared MasterID field:
' delete uses whatever MasterID holds when it is clicked, while preview first refreshes it from
' the grid selection through findRateSheetID. Delete removes one sheet's detail rows and header
' inside a single transaction, then reloads the grid and points MasterID at the last reloaded row.
' Preview either opens the report dialog or starts a Reporting Services URL that renders the
' selected sheets as Excel. Each toolstrip and menu item calls the matching button handler.
#Region " Imports "
#End Region
Partial Friend Class frmMaster
    Inherits System.Windows.Forms.Form

#Region " Class / Procedure Level Variable Declarations "

#End Region

    'Updated on 06-11-2006
    Private Sub CmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDelete.Click
        Dim intcount As Integer

        ' Deletes the rate sheet in MasterID after several guards: the grid must have rows, at
        ' least one row must pass the filter, the active row must not be a parent row, and in
        ' resort mode no other sheet may reference it.
        Try
            If ugMasterGrid.Rows.Count = 0 Then
                FiesMessageBox.FiesMsgBox.Show("No row selected for Deleting.", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYOk, FiesMessageBox.FiesMsgBox.CYWarning)
                Exit Sub
            End If
            If (ugMasterGrid.Rows.FilteredInRowCount > 0) Then
                ' A row with an expansion indicator is a parent row rather than a rate sheet to
                ' delete. If it is collapsed, it is expanded so the user can pick a child row and
                ' click again. Either way the method stops here.
                If ugMasterGrid.ActiveRow.HasExpansionIndicator = True Then
                    If ugMasterGrid.ActiveRow.Expanded Then
                        FiesMessageBox.FiesMsgBox.Show("No data selected to delete", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYOk, FiesMessageBox.FiesMsgBox.CYWarning)
                        Exit Sub
                    Else
                        ugMasterGrid.ActiveRow.Expanded = True
                    End If
                    Exit Sub
                End If
                Me.Cursor = Cursors.WaitCursor
                If strSelectedMode = "resort" Then

                    ' In resort mode, any rate sheet header whose refno equals MasterID blocks the
                    ' delete, so the linked tour operator sheets are never orphaned.
                    dr = objclsComnRes.fnReturnRecordset("Select Ratesheetid from ratesheetheader where refno=" & MasterID & " AND companyid=" & GintCompanyID & "")
                    If dr.HasRows Then
                        FiesMessageBox.FiesMsgBox.Show("Cannot delete related data exists for Tour operator", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYOk, FiesMessageBox.FiesMsgBox.CYWarning)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                End If
                ' Nothing is deleted unless the user answers Yes. Answering No restores the cursor
                ' and leaves the grid untouched.
                If (FiesMessageBox.FiesMsgBox.Show("Do you want to delete the rate sheet:" & strRateCode & " ?", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYYesNo, FiesMessageBox.FiesMsgBox.CYQuestion) = Windows.Forms.DialogResult.Yes) Then

                    'Indexchanged
                    If (ugMasterGrid.Selected.Rows(0).Index = 0) Then
                        intGridIndex = 0
                    Else
                        If (ugMasterGrid.Selected.Rows(0).Index = ugMasterGrid.Rows.FilteredInRowCount - 2) Then
                            intGridIndex = intGridIndex - 1
                        End If
                    End If

                    ' The connection is closed first if it is already open, so that Open succeeds
                    ' and the transaction starts on a fresh connection.
                    Res = objclsComnRes.ConString()
                    If Res.State = ConnectionState.Open Then
                        Res.Close()
                    End If

                    Res.Open()
                    Restrans = Res.BeginTransaction

                    ' The detail tables are cleared before RateSheetHeader, so the header row goes
                    ' last. Every statement is scoped by both CompanyID and ratesheetid, and all
                    ' of them share Restrans, so a failure part way through leaves no partial
                    ' delete once the Catch rolls back.
                    sql = "delete from RateSheetAccoDetail  WHERE CompanyID= " & GintCompanyID & " and ratesheetid=" & MasterID & " "
                    objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)

                    sql = "delete from RateSheetSuppDetail  WHERE CompanyID= " & GintCompanyID & " and ratesheetid=" & MasterID & " "
                    objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)

                    sql = "delete from RateSheetTransferDetail  WHERE CompanyID= " & GintCompanyID & " and ratesheetid=" & MasterID & " "
                    objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)

                    sql = "delete from RateSheetFacilityDetail  WHERE CompanyID= " & GintCompanyID & " and ratesheetid=" & MasterID & " "
                    objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)

                    sql = "delete from RateSheetDetail  WHERE CompanyID= " & GintCompanyID & " and ratesheetid=" & MasterID & " "
                    objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)

                    sql = "delete from RateSheetDetail  WHERE CompanyID= " & GintCompanyID & " and ratesheetid=" & MasterID & " "
                    objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)

                    sql = "delete from cancellationpolicytype  WHERE CompanyID= " & GintCompanyID & " and ratesheetid=" & MasterID & " "
                    objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)

                    sql = "delete from RateSheetHeader  WHERE CompanyID= " & GintCompanyID & " and ratesheetid=" & MasterID & " "
                    objclsComnRes.TransactionfnInsertRecord(sql, Restrans, Res)

                    ' The transaction is committed only after every delete has run without
                    ' throwing. Any earlier exception skips this line and goes to the Catch.
                    Restrans.Commit()

                    If strSelectedMode = "resort" Then
                        ' Reloads the resort rate sheets (Tobit=0) for the current special-rate
                        ' flag, keeping only sheets whose latest date is on or after the process
                        ' date. The date is formatted yyyy/MM/dd so the string comparison sorts
                        ' correctly. Sheets with no row in vwstartenddate drop out, because a null
                        ' maxdate fails that comparison.
                        dr = objclsComnRes.fnReturnRecordset("select RH.RateSheetId, " & _
                          "case rh.resortid when null then ' ' else (select r.Name from resort r  (nolock) where r.resortid=rh.resortid " & _
                          "AND companyid=" & GintCompanyID & ") end as name, " & _
                          " case rh.toid when null then ' ' else  (select t.toname from touroperator t  (nolock) where  t.toid=rh.toid " & _
                          "AND companyid=" & GintCompanyID & ") end as toname  ,RateSheetCode,RateSheetDesc,M.Marketname, vse.minDate,vse.maxdate,RH.EditToBit, rh.verified From Market M  (nolock) ,resort R  (nolock), " & _
                          " RateSheetHeader RH  (nolock) left outer join vwstartenddate vse  on RH.RateSheetId = " & _
                          " vse.RateSheetId  AND RH.CompanyID= vse.companyID " & _
                          " WHERE   RH.CompanyID= " & GintCompanyID & _
                          "  AND M.MarketID=RH.MarketID AND  M.CompanyID = RH.CompanyID And R.resortid = RH.resortid AND " & _
                          " R.companyid = RH.companyid AND RH.Tobit=0 AND RH.SpRate=" & intSpRate & _
                          " and  vse.maxdate >= '" & Format(GdtProcessDate, "yyyy/MM/dd") & "'" & _
                          " order by rh.RateSheetcode")
                        intcount = objclsComnRes.fnReturnDataReaderCount(dr)
                    Else
                        ' Same reload for tour operator rate sheets, which are selected with
                        ' Tobit=1 instead of 0.
                        dr = objclsComnRes.fnReturnRecordset("select RH.RateSheetId, " & _
                           "case rh.resortid when null then ' 'else (select r.Name from resort r  (nolock) where r.resortid=rh.resortid " & _
                           "AND companyid=" & GintCompanyID & ") end as name, " & _
                           " case rh.toid when null then ' ' else  (select t.toname from touroperator t  (nolock) where t.toid=rh.toid " & _
                           "AND companyid=" & GintCompanyID & ") end as toname  ,RateSheetCode,RateSheetDesc,M.Marketname, vse.minDate,vse.maxdate,RH.EditToBit, rh.verified  From Market M  (nolock) ,resort R  (nolock), RateSheetHeader RH  (nolock) left outer join vwstartenddate vse  on RH.RateSheetId = vse.RateSheetId " & _
                           " AND RH.CompanyID= vse.companyID  WHERE   RH.CompanyID= " & GintCompanyID & _
                           "  AND M.MarketID=RH.MarketID AND  M.CompanyID = RH.CompanyID And R.resortid = RH.resortid AND " & _
                           "R.companyid = RH.companyid AND RH.Tobit=1 AND RH.SpRate=" & intSpRate & _
                           " and  vse.maxdate >= '" & Format(GdtProcessDate, "yyyy/MM/dd") & "'" & _
                           " order by rh.RateSheetcode")
                        intcount = objclsComnRes.fnReturnDataReaderCount(dr)

                    End If


                    ' The index always lands on the last reloaded row. For example, a count of 5
                    ' gives intGridIndex 4, and MasterID is then read from the first cell of grid
                    ' row 4.
                    intGridIndex = intcount - 1
                    populateGrid()


                    ' This guard prevents indexing into an empty grid when the deleted sheet was
                    ' the last one.
                    If ugMasterGrid.Rows.Count > 0 Then
                        MasterID = CInt(ugMasterGrid.Rows(intGridIndex).Cells(0).Value)

                    End If

                    Me.Cursor = Cursors.Default


                Else
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Else
                FiesMessageBox.FiesMsgBox.Show("No data available to delete", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYOk, FiesMessageBox.FiesMsgBox.CYWarning)
                txtsearch.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            ' Once a SqlTransaction has been committed or rolled back, its Connection becomes
            ' Nothing. This check therefore rolls back only a transaction that is still pending.
            If Restrans IsNot Nothing AndAlso Restrans.Connection IsNot Nothing Then
                Restrans.Rollback()
            End If
            Me.Cursor = Cursors.Default
            FiesMessageBox.FiesMsgBox.Show(ex.Message, GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYOk, FiesMessageBox.FiesMsgBox.CYWarning)
        End Try
    End Sub

    Private Sub cmdPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
        Dim blnConfig As Boolean
        Dim LocalReportDtr As SqlClient.SqlDataReader
        Dim intTOID As Integer
        Dim strMultipleID As String
        Dim strUserName As String
        Dim ReportURL As String

        If ugMasterGrid.Rows.Count = 0 Then
            FiesMessageBox.FiesMsgBox.Show("No row selected for Preview.", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYOk, FiesMessageBox.FiesMsgBox.CYWarning)
            Exit Sub
        End If
        ' Null in the settings column counts as 1, so the report dialog is used unless the setting
        ' is explicitly 0.
        blnConfig = objclsComnRes.fnReturnField("select isnull(PrintRatesheetinCrystal,1) from settings where companyid=" & GintCompanyID)
        If blnConfig = True Then
            Me.Cursor = Cursors.WaitCursor
            ' In dialog mode the selection is copied into MasterID before the report form is shown
            ' modally. The URL path below is skipped.
            findRateSheetID()
            objfrmReport.ShowDialog()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Try
            strMultipleID = Nothing
            findRateSheetID()

            ' A missing or non-numeric toid gives 0 through Val, which means the sheet is
            ' previewed on its own.
            intTOID = Val(objclsComnRes.fnReturnField("select toid from ratesheetheader where companyid= " & GintCompanyID & " and ratesheetid= " & MasterID & ""))
            If intTOID <> 0 Then
                ' For a tour operator sheet, this collects every sheet of the same operator and
                ' company that shares its refno, ordered by id.
                LocalReportDtr = objclsComnRes.fnReturnRecordset("select RateSheetId,CompanyId,ToId,refno from RateSheetHeader where RefNo " & " in(select refno from ratesheetheader where RateSheetId=" & MasterID & " and ToId=" & intTOID & " and companyid= " & GintCompanyID & ") and ToId=" & intTOID & " and CompanyId=" & GintCompanyID & " order by RateSheetId")
                If LocalReportDtr.HasRows Then

                    ' The ids are joined with "&RatesheetId=" so that the report receives a
                    ' repeated parameter. For example, ids 12 and 15 give "12&RatesheetId=15",
                    ' which becomes "&RatesheetId=12&RatesheetId=15" in the URL.
                    Do

                        strMultipleID = strMultipleID & LocalReportDtr.Item("ratesheetid")

                        If LocalReportDtr.Read Then
                            strMultipleID = strMultipleID & "&RatesheetId="
                        Else
                            Exit Do
                        End If
                    Loop
                End If
                LocalReportDtr.Close()
            Else
                ' Without a tour operator, the single selected sheet id is passed to the report.
                strMultipleID = MasterID
            End If

            strUserName = Nothing

            strUserName = objclsComnRes.fnReturnField("select username from userheader where userid = " & GintUserID & " and companyid=" & GintCompanyID & "")
            If (ugMasterGrid.Rows.FilteredInRowCount > 0) Then
                ' The base URL is the trimmed server URL from SSRSConfig followed by the report
                ' path, looked up for this company and interface.
                ReportURL = objclsComnRes.fnReturnField("select rtrim(ltrim(reportURL))+ltrim(reportPath ) from SSRSConfig where companyid = " & GintCompanyID & " and interfaceid=" & GintInterfaceid & "")
                ' rs:Command=Render and rs:Format=Excel ask Reporting Services URL access to
                ' render the report straight to an Excel download. The company and user name are
                ' passed along as report parameters.
                ReportURL = RTrim(ReportURL) + "&rs:Command=Render"
                ReportURL = RTrim(ReportURL) + "&RatesheetId=" & strMultipleID
                ReportURL = RTrim(ReportURL) + "&CompanyId=" & GintCompanyID
                ReportURL = RTrim(ReportURL) + "&User=" & strUserName
                ReportURL = RTrim(ReportURL) + "&rs:Format=Excel"
            Else
                FiesMessageBox.FiesMsgBox.Show("No data available to preview", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYOk, FiesMessageBox.FiesMsgBox.CYWarning)
                txtsearch.Focus()
                Exit Sub
            End If
            ' Process.Start hands the URL to the shell, which opens it with the default browser.
            System.Diagnostics.Process.Start(ReportURL)

            Exit Sub
        Catch ex As Exception
            ' Any failure while building or starting the URL shows a single generic message. No
            ' exception details are shown.
            FiesMessageBox.FiesMsgBox.Show("Please contact Brightline support for getting new SSRS Preview", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYOk, FiesMessageBox.FiesMsgBox.CYWarning)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Finds the first cell in the given block whose row matches the period and the two codes, and
    ''' whose column header matches strrtcode. The row values are read from the three columns just
    ''' left of intstartcol, and the headers from the row above lngstartrow. For example,
    ''' intstartcol 5 reads the period from column 2 and the codes from columns 3 and 4.
    ''' </summary>
    Private Sub putvalue(ByVal objexl As Microsoft.Office.Interop.Excel.Worksheet, ByVal lngstartrow As Long, ByVal lngendrow As Long, ByVal intstartcol As Integer, ByVal intendcol As Integer, ByVal strperiod As String, ByVal strrccode As String, ByVal strmpcode As String, ByVal strrtcode As String, ByVal dblvalue As Double, ByVal dblchildrate As Double, ByVal dblinfantrate As Double)
        Dim intcounter As Integer
        Dim intcounter1 As Long

        For intcounter1 = lngstartrow To lngendrow
            For intcounter = intstartcol To intendcol
                If objexl.Cells(intcounter1, intstartcol - 3).value = strperiod And objexl.Cells(intcounter1, intstartcol - 2).value = strrccode And objexl.Cells(intcounter1, intstartcol - 1).value = strmpcode And objexl.Cells(lngstartrow - 1, intcounter).value = strrtcode Then
                    ' "#.00" always gives two decimals with no leading zero, so 12.5 becomes
                    ' "12.50" and 0.5 becomes ".50". The child and infant rates go into the two
                    ' columns right after intendcol, and the search stops at the first match.
                    objexl.Cells(intcounter1, intcounter) = Format(dblvalue, "#.00")
                    objexl.Cells(intcounter1, intendcol + 1) = Format(dblchildrate, "#.00")
                    objexl.Cells(intcounter1, intendcol + 2) = Format(dblinfantrate, "#.00")
                    Exit Sub
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' This is a late-bound variant for transfers. The period column is passed in explicitly, and
    ''' only one code is matched against the header row above lngstartrow.
    ''' </summary>
    Private Sub puttransfervalue(ByVal objexl As Object, ByVal lngstartrow As Long, ByVal lngendrow As Long, ByVal intstartcol As Integer, ByVal intendcol As Integer, ByVal intperiodcol As Integer, ByVal strperiod As String, ByVal strtrcode As String, ByVal dblvalue As Double)
        Dim intcounter As Integer
        Dim intcounter1 As Long

        For intcounter1 = lngstartrow To lngendrow
            For intcounter = intstartcol To intendcol
                If objexl.Cells(intcounter1, intperiodcol).value = strperiod And objexl.Cells(lngstartrow - 1, intcounter).value = strtrcode Then
                    ' The stored value is doubled before formatting, so 35 is written as "70.00".
                    objexl.Cells(intcounter1, intcounter).value = Format(dblvalue * 2, "#.00")
                    Exit Sub
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Copies the first cell of the selected grid row into MasterID. MasterID is reset to 0 first,
    ''' so it stays 0 when nothing is selected. When several rows are selected, the last one
    ''' enumerated wins.
    ''' </summary>
    Sub findRateSheetID()
        Dim item As Infragistics.Win.UltraWinGrid.UltraGridRow
        'Description=Collection was modified; enumeration operation may not execute.
        'Reason =Method was changed to avoid error.
        Try
            MasterID = 0
            For Each item In ugMasterGrid.Selected.Rows
                Try
                    ' A row whose first cell cannot be converted is skipped silently, and the
                    ' previous value is kept.
                    MasterID = item.Cells(0).Value
                Catch ex As Exception

                End Try

            Next
            If ugMasterGrid.Selected.Rows.Count <> 1 Then
                Exit Sub
            End If
        Catch ex As Exception
            'Reason: Error handling condition was added.
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceid), " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try

    End Sub
    Private Sub fillExcelGrid()
    End Sub



#Region "ToolStrip and MenuStrip Events "

    ''' <summary>
    ''' Each toolstrip button and menu item passes its matching form button as sender and a new
    ''' EventArgs, so every entry point runs the same handler logic and the same guards.
    ''' </summary>
    Private Sub ToolStripNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripNew.Click
        Call cmdnew_Click(Me.cmdnew, New System.EventArgs)
    End Sub


    Private Sub ToolStripEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripEdit.Click
        Call CmdEdit_Click(Me.CmdEdit, New System.EventArgs)
    End Sub


    Private Sub ToolStripDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDelete.Click
        Call CmdDelete_Click(Me.CmdDelete, New System.EventArgs)
    End Sub

    Private Sub DuplicateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuplicateToolStripMenuItem.Click
        Call cmdDuplicate_Click(Me.cmdDuplicate, New System.EventArgs)
    End Sub

    Private Sub PreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewToolStripMenuItem.Click
        Call cmdPreview_Click(Me.cmdPreview, New System.EventArgs)
    End Sub


    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Call CmdClose_Click(Me.cmdPreview, New System.EventArgs)
    End Sub

    Private Sub ToolStripBtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnNew.Click
        Call cmdnew_Click(Me.cmdnew, New System.EventArgs)
    End Sub
    Private Sub ToolStripBtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnEdit.Click
        Call CmdEdit_Click(Me.CmdEdit, New System.EventArgs)
    End Sub
    Private Sub ToolStripBtndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtndelete.Click
        Call CmdDelete_Click(Me.CmdDelete, New System.EventArgs)
    End Sub
    Private Sub ToolStripBtnDuplicate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnDuplicate.Click
        Call cmdDuplicate_Click(Me.cmdDuplicate, New System.EventArgs)
    End Sub

    Private Sub ToolStripBtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnPreview.Click
        Call cmdPreview_Click(Me.cmdPreview, New System.EventArgs)
    End Sub
#End Region
End Class
