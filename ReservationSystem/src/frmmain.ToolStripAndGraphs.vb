' Handles the main window's toolbar, context-menu and explorer-bar clicks, and runs the find
' panel's multi-transaction search. Most handlers either call a TS_ routine inside a Try block
' that logs and displays errors, or build a separate component, load it with the session's
' company, user, date and project values, and call its show method. Graph and chart items are
' gated by SecurityCheck, which reads the user's rights string for an interface id. The find panel
' calls searchdb once for each checked node of the transaction tree and merges the results into
' one table. Between steps it yields to the message loop so cmdstop can set stopsearch and cut the
' run short; a finished run goes through gridsearchresult into a new FormSearchResult window.
Imports System.Net.Mail
Imports FiesMessageBox
Imports System.Drawing

Partial Public Class frmmain
    Inherits System.Windows.Forms.Form

    Private Sub TSResort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSResort.Click
        Try
            TS_resort()
        Catch ex As Exception
            ' Logs first, then shows the error and resets the cursor. The other TS_ wrappers follow
            ' the same pattern.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub TSTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSTO.Click
        Try
            TS_Touroperator()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Forwards to the menu handler, passing mnuRes as sender, so the toolbar button and the menu
    ''' item share one code path.
    ''' </summary>
    Private Sub TSReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSReservation.Click
        Call mnuRes_Click(mnuRes, New System.EventArgs)
    End Sub

    Private Sub TSView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSView.Click
        Try
            TS_viewbooking()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Each click builds a new chart form as an MDI child and stores it in
    ''' objfrmRommAllocationChart. Earlier instances stay open, and the field keeps only the latest
    ''' one.
    ''' </summary>
    Private Sub TSRoomStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSRoomStatus.Click
        Me.Cursor = Cursors.WaitCursor
        objfrmRommAllocationChart = New frmRoomAllocationChart
        objfrmRommAllocationChart.MdiParent = Me
        objfrmRommAllocationChart.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reuses the report menu handler with MnuReport as sender, the same way TSReservation_Click
    ''' reuses mnuRes_Click.
    ''' </summary>
    Private Sub TSReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSReports.Click
        Call MnuReport_Click(MnuReport, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Bound to both MnuGraph and GraphToolStripMenuItem. It passes dtmProductDateR as the date,
    ''' while the explorer-bar graphs below pass gdtProcessDate.
    ''' </summary>
    Private Sub MnuGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuGraph.Click, GraphToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        Dim objreportgraph As New ReportGraphSelection.ClassDatabase
        With objreportgraph
            .Companyid = intCompanyID
            .messagecaption = GStrMsgBoxCaption
            ' Passes 0 as the interface id, where the search and explorer-bar launches pass
            ' specific ids.
            .intrefaceid = 0
            .packeadate = dtmProductDateR
            .projectkey = strProjectCode
            .userid = intUserID
            .show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Has the same body as CMS_Search_Click. Interface id 1827 is also the id that SecurityCheck
    ''' checks for the "RACT" chart item.
    ''' </summary>
    Private Sub mnuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearch.Click
        Me.Cursor = Cursors.WaitCursor

        Dim objsearch As New search.Clsdatabase()
        With objsearch
            .Companyid = intCompanyID
            .messagecaption = GStrMsgBoxCaption
            .intrefaceid = 1827
            .packeadate = dtmProductDateR
            .projectkey = strProjectCode
            .userid = intUserID
            .show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ResortContractToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResortContractToolStripMenuItem.Click
        Try
            TS_Resortcontract()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub HideMeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideMeToolStripMenuItem.Click

    End Sub
    ''' <summary>
    ''' Carries no Handles clause, so it runs only if attached with AddHandler or called directly.
    ''' The Select matches the item key exactly. The six graph keys each pair with one interface id
    ''' from 1819 to 1824, and that id is used both for the rights check and as intrefaceid, with
    ''' the key itself passed as graphtype. A key outside the listed cases does nothing except reset
    ''' the cursor.
    ''' </summary>
    Private Sub UExpGraph_ItemClick(ByVal sender As System.Object, _
                                ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs)
        Me.Cursor = Cursors.WaitCursor
        ' Built once before the Select and shared by the six graph cases. The two chart cases do
        ' not touch it.
        Dim objgraph As New graphtoprofit.Classdatabase
        Select Case CStr(e.Item.Key)

            ' For example, key "TOPP" calls SecurityCheck with id 1819. If the rights string holds
            ' "P", the graph opens with graphtype "TOPP"; if not, a stop message appears and
            ' nothing opens.
            Case "TOPP"
                If SecurityCheck(intCompanyID, intUserID, 1819) Then
                    With objgraph
                        .Companyid = intCompanyID
                        .messagecaption = GStrMsgBoxCaption
                        .intrefaceid = 1819
                        .packeadate = gdtProcessDate
                        .projectkey = strProjectCode
                        .userid = intUserID
                        .graphtype = "TOPP"
                        .show()
                    End With
                Else
                    FiesMsgBox.Show("You dont have sufficient rights to view this Graph", GStrMsgBoxCaption, FiesMsgBox.CYButtons.CYbOk, FiesMsgBox.CYIcon.CYiStop)
                End If

            Case "TOPRN"
                If SecurityCheck(intCompanyID, intUserID, 1820) Then
                    With objgraph
                        .Companyid = intCompanyID
                        .messagecaption = GStrMsgBoxCaption
                        .intrefaceid = 1820
                        .packeadate = gdtProcessDate
                        .projectkey = strProjectCode
                        .userid = intUserID
                        .graphtype = "TOPRN"
                        .show()
                    End With
                Else
                    FiesMsgBox.Show("You dont have sufficient rights to view this Graph", GStrMsgBoxCaption, FiesMsgBox.CYButtons.CYbOk, FiesMsgBox.CYIcon.CYiStop)
                End If

            Case "TOPI"
                If SecurityCheck(intCompanyID, intUserID, 1821) Then
                    With objgraph
                        .Companyid = intCompanyID
                        .messagecaption = GStrMsgBoxCaption
                        .intrefaceid = 1821
                        .packeadate = gdtProcessDate
                        .projectkey = strProjectCode
                        .userid = intUserID
                        .graphtype = "TOPI"
                        .show()
                    End With
                Else
                    FiesMsgBox.Show("You dont have sufficient rights to view this Graph", GStrMsgBoxCaption, FiesMsgBox.CYButtons.CYbOk, FiesMsgBox.CYIcon.CYiStop)
                End If


            Case "RPP"
                If SecurityCheck(intCompanyID, intUserID, 1822) Then
                    With objgraph
                        .Companyid = intCompanyID
                        .messagecaption = GStrMsgBoxCaption
                        .intrefaceid = 1822
                        .packeadate = gdtProcessDate
                        .projectkey = strProjectCode
                        .userid = intUserID
                        .graphtype = "RPP"
                        .show()
                    End With
                Else
                    FiesMsgBox.Show("You dont have sufficient rights to view this Graph", GStrMsgBoxCaption, FiesMsgBox.CYButtons.CYbOk, FiesMsgBox.CYIcon.CYiStop)
                End If

            Case "RPRN"

                If SecurityCheck(intCompanyID, intUserID, 1823) Then
                    With objgraph
                        .Companyid = intCompanyID
                        .messagecaption = GStrMsgBoxCaption
                        .intrefaceid = 1823
                        .packeadate = gdtProcessDate
                        .projectkey = strProjectCode
                        .userid = intUserID
                        .graphtype = "RPRN"
                        .show()
                    End With
                Else
                    FiesMsgBox.Show("You dont have sufficient rights to view this Graph", GStrMsgBoxCaption, FiesMsgBox.CYButtons.CYbOk, FiesMsgBox.CYIcon.CYiStop)
                End If

            Case "RPI"

                If SecurityCheck(intCompanyID, intUserID, 1824) Then
                    With objgraph
                        .Companyid = intCompanyID
                        .messagecaption = GStrMsgBoxCaption
                        .intrefaceid = 1824
                        .packeadate = gdtProcessDate
                        .projectkey = strProjectCode
                        .userid = intUserID
                        .graphtype = "RPI"
                        .show()
                    End With
                Else
                    FiesMsgBox.Show("You dont have sufficient rights to view this Graph", GStrMsgBoxCaption, FiesMsgBox.CYButtons.CYbOk, FiesMsgBox.CYIcon.CYiStop)
                End If

            ' Starts an external program instead of a graph object. The argument is company, user,
            ' process date and project joined by colons, so company 3, user 12 and project "ABC"
            ' give "3:12:<date>:ABC". The date is joined with & and appears in its default string
            ' form, so any colons in that form add extra separators for the receiving program.
            Case "RACR" '------------Resort Allocation Chart
                If SecurityCheck(intCompanyID, intUserID, 1826) Then
                    ' VB strings have no escape sequences, so this literal really holds two
                    ' backslashes, and it is appended directly to Application.StartupPath.
                    strExe = "\\rommallocationchart.exe"
                    strExeArgs = Convert.ToString(intCompanyID).Trim & ":" & Convert.ToString(intUserID).Trim & ":" & gdtProcessDate & ":" & strProjectCode
                    ' Process.Start raises an exception if the file cannot be started, and this
                    ' method has no Try block of its own.
                    Process.Start(Application.StartupPath + strExe, strExeArgs)
                Else
                    FiesMsgBox.Show("You dont have sufficient rights to view this Graph", GStrMsgBoxCaption, FiesMsgBox.CYButtons.CYbOk, FiesMsgBox.CYIcon.CYiStop)
                End If
            ' Same as "RACR" but with a different executable and interface id 1827.
            Case "RACT" '------------Resort Allocation Chart
                If SecurityCheck(intCompanyID, intUserID, 1827) Then
                    strExe = "\\rommallocationchartto.exe"
                    strExeArgs = Convert.ToString(intCompanyID).Trim & ":" & Convert.ToString(intUserID).Trim & ":" & gdtProcessDate & ":" & strProjectCode
                    Process.Start(Application.StartupPath + strExe, strExeArgs)
                Else
                    FiesMsgBox.Show("You dont have sufficient rights to view this Graph", GStrMsgBoxCaption, MsgBoxStyle.OkOnly, MsgBoxStyle.Information)
                End If

        End Select
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Reads functionrights for the given user, interface and company through
    ''' objclscommRes.fnReturnField and grants access when that text contains an uppercase "P"
    ''' anywhere. The Contains check is case-sensitive, so "VAP" gives True and "vap" gives False.
    ''' If the returned value is Nothing, the Contains call raises an exception instead of returning
    ''' False.
    ''' </summary>
    Private Function SecurityCheck(ByVal CompanyID As Integer, ByVal UserID As Integer, ByVal InterfaceID As Integer) As Boolean
        Dim strSql As String
        strSql = objclscommRes.fnReturnField("select functionrights from UserRightsDetails where userid=" & UserID & " and interfaceid=" & InterfaceID & "and companyid=" & CompanyID & "")
        If strSql.Contains("P") Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Shows the log-off dialog modally and then calls Nikon.Dispose() whatever the dialog's
    ''' result.
    ''' </summary>
    Private Sub TSBtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnExit.Click
        objfrmlogoff.ShowDialog()
        Nikon.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the same log, show-error and reset-cursor wrapper as the other TS_ handlers.
    ''' </summary>
    Private Sub CMS_UpdateBookingRates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_UpdateBookingRates.Click
        Try
            TS_UpdateRates()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Creates a new dialog on every click and blocks the main form until it closes.
    ''' CMS_ToConfirm_Click does the same with frmTOConfirm.
    ''' </summary>
    Private Sub CMS_ResortRequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_ResortRequest.Click
        Dim FormCtrl As New frmResortConfirmRequest
        FormCtrl.ShowDialog()
    End Sub

    Private Sub CMS_ToConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_ToConfirm.Click
        Dim FormCtrl As New frmTOConfirm
        FormCtrl.ShowDialog()
    End Sub

    ''' <summary>
    ''' Passes the server name, the accounting and reservation database names and both sets of
    ''' credentials, together with the session values and interface id 1505, then calls ShowVoucher
    ''' with this form.
    ''' </summary>
    Private Sub CMS_Voucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_Voucher.Click
        Me.Cursor = Cursors.WaitCursor

        Dim objvoucher As New IxdeVia.Class1
        With objvoucher
            .server = server
            .Rdatabase = accdatabase
            .database = resdatabase
            .userid = resuserid
            .password = respassword
            .Auserid = accuserid
            .Apassword = accpassword
            .dtmProductDate = dtmProductDateR
            .intCompanyID = intCompanyID
            .intUserID = intUserID
            .intInterFaceIDs = 1505
            .strMsgCaption = GStrMsgBoxCaption
            .strProjectKey = strProjectCode
            .ShowVoucher(Me)
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Identical to mnuSearch_Click, so a change to the search launch must be made in both places.
    ''' </summary>
    Private Sub CMS_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_Search.Click
        Me.Cursor = Cursors.WaitCursor

        Dim objsearch As New search.Clsdatabase()
        With objsearch
            .Companyid = intCompanyID
            .messagecaption = GStrMsgBoxCaption
            .intrefaceid = 1827
            .packeadate = dtmProductDateR
            .projectkey = strProjectCode
            .userid = intUserID
            .show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Needs the tree root or at least one of its children checked. The root alone is enough to
    ''' pass the check, but only child checks start searches, so a root-only run merges nothing and
    ''' shows an empty result window. The handler reads child nodes by fixed index up to 8, so the
    ''' root needs at least nine children or an exception is raised.
    ''' </summary>
    Private Sub cmdfindNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdfindNow.Click

        Dim counter As Integer
        Dim chk As Boolean = False
        ' When the root is checked, the child loop is skipped. The root check only decides whether
        ' the search may start.
        If treeViewTrans.Nodes(0).Checked = True Then
            chk = True
        Else
            For counter = 0 To treeViewTrans.Nodes(0).Nodes.Count - 1
                If treeViewTrans.Nodes(0).Nodes(counter).Checked = True Then
                    chk = True
                End If
            Next
        End If

        If chk = True Then
            stopsearch = False
            Dim TmpMatch As Integer
            TmpMatch = 0
            ' Match mode: starts-like gives 1, matches-like gives 2, contains gives 4. If none of
            ' the three options is checked, 0 is passed.
            If optStartsLike.Checked = True Then
                TmpMatch = 1
            ElseIf optMatchesLike.Checked = True Then
                TmpMatch = 2
            ElseIf optContains.Checked = True Then
                TmpMatch = 4
            End If
            'clearing of array

            Dim ds As New DataTable
            ' Clears every slot of strFoundInColumns before a new search, because stiretoarraysearchresult only
            ' appends to a slot. strFoundInColumns must already be allocated, since GetUpperBound fails on an
            ' unset array.
            For counter = 0 To strFoundInColumns.GetUpperBound(0)
                strFoundInColumns(counter) = ""
            Next
            ' Node 0 maps to Flight Schedule with id 1506. It is the only step that does not write
            ' a "Searching ..." text to the progress bar.
            If treeViewTrans.Nodes(0).Nodes(0).Checked = True Then

                ds.Merge(searchdb("Flight Schedule", cboSearchText.Text, TmpMatch, 1506, intCompanyID))

                ' Lets pending clicks run, including cmdstop_Click. The stop flag can therefore
                ' only change here, after the current searchdb call has returned.
                System.Windows.Forms.Application.DoEvents()
                If stopsearch = True Then
                    stopsearch = False
                    ' On a stop, the flag is reset so the next search starts clean. The partial
                    ' table goes through gridsearchresult, but no result window is opened.
                    ds = gridsearchresult(ds)
                    Exit Sub
                End If
            End If
            If treeViewTrans.Nodes(0).Nodes(1).Checked = True Then
                ultraProgressBarFimd.Text = "Searching " & treeViewTrans.Nodes(0).Nodes(1).Text
                ds.Merge(searchdb("Rates", cboSearchText.Text, TmpMatch, 1508, intCompanyID))

                System.Windows.Forms.Application.DoEvents()
                If stopsearch = True Then
                    stopsearch = False
                    ds = gridsearchresult(ds)
                    Exit Sub
                End If
            End If
            If treeViewTrans.Nodes(0).Nodes(2).Checked = True Then
                ultraProgressBarFimd.Text = "Searching " & treeViewTrans.Nodes(0).Nodes(2).Text
                ds.Merge(searchdb("Special Offer", cboSearchText.Text, TmpMatch, 1509, intCompanyID))

                System.Windows.Forms.Application.DoEvents()
                If stopsearch = True Then
                    stopsearch = False
                    ds = gridsearchresult(ds)
                    Exit Sub
                End If
            End If
            If treeViewTrans.Nodes(0).Nodes(3).Checked = True Then
                ultraProgressBarFimd.Text = "Searching " & treeViewTrans.Nodes(0).Nodes(3).Text
                ds.Merge(searchdb("Stop Sales", cboSearchText.Text, TmpMatch, 1818, intCompanyID))
                System.Windows.Forms.Application.DoEvents()
                If stopsearch = True Then
                    stopsearch = False
                    ds = gridsearchresult(ds)
                    Exit Sub
                End If
            End If
            ' Nodes are processed in the order 0, 1, 2, 3, 5, 4, 7, 8, 6. Node 5 is To Contracts
            ' (1502), node 4 Resort Contracts (1501), node 7 Client Handling (1507), node 8 Ticket
            ' Handling (1008) and node 6 Reservation (1009).
            If treeViewTrans.Nodes(0).Nodes(5).Checked = True Then
                ultraProgressBarFimd.Text = "Searching " & treeViewTrans.Nodes(0).Nodes(5).Text
                ds.Merge(searchdb("To Contracts", cboSearchText.Text, TmpMatch, 1502, intCompanyID))

                System.Windows.Forms.Application.DoEvents()
                If stopsearch = True Then
                    stopsearch = False
                    ds = gridsearchresult(ds)
                    Exit Sub
                End If
            End If
            If treeViewTrans.Nodes(0).Nodes(4).Checked = True Then
                ultraProgressBarFimd.Text = "Searching " & treeViewTrans.Nodes(0).Nodes(4).Text
                ds.Merge(searchdb("Resort Contracts", cboSearchText.Text, TmpMatch, 1501, intCompanyID))

                System.Windows.Forms.Application.DoEvents()
                If stopsearch = True Then
                    stopsearch = False
                    ds = gridsearchresult(ds)
                    Exit Sub
                End If
            End If

            If treeViewTrans.Nodes(0).Nodes(7).Checked = True Then
                ultraProgressBarFimd.Text = "Searching " & treeViewTrans.Nodes(0).Nodes(7).Text
                ds.Merge(searchdb("Client Handling", cboSearchText.Text, TmpMatch, 1507, intCompanyID))

                System.Windows.Forms.Application.DoEvents()
                If stopsearch = True Then
                    stopsearch = False
                    ds = gridsearchresult(ds)
                    Exit Sub
                End If
            End If
            If treeViewTrans.Nodes(0).Nodes(8).Checked = True Then
                ultraProgressBarFimd.Text = "Searching " & treeViewTrans.Nodes(0).Nodes(8).Text
                ds.Merge(searchdb("Ticket Handling", cboSearchText.Text, TmpMatch, 1008, intCompanyID))

                System.Windows.Forms.Application.DoEvents()
                If stopsearch = True Then
                    stopsearch = False
                    ds = gridsearchresult(ds)
                    Exit Sub
                End If
            End If
            If treeViewTrans.Nodes(0).Nodes(6).Checked = True Then
                ultraProgressBarFimd.Text = "Searching " & treeViewTrans.Nodes(0).Nodes(6).Text
                ds.Merge(searchdb("Reservation", cboSearchText.Text, TmpMatch, 1009, intCompanyID))

                System.Windows.Forms.Application.DoEvents()
                If stopsearch = True Then
                    stopsearch = False
                    ds = gridsearchresult(ds)
                    Exit Sub
                End If
            End If

            ' Reached only when no stop was requested. The merged table of every checked
            ' transaction is passed through gridsearchresult.
            Dim dt As New DataTable
            dt = gridsearchresult(ds)
            ' Each completed search opens a new result window, and objSearchResult holds only the
            ' latest one.
            objSearchResult = New FormSearchResult
            objSearchResult.ds = dt
            objSearchResult.Mmdiparent = Me
            objSearchResult.Show()
        Else
            FiesMsgBox.Show("Please select a Transaction", GStrMsgBoxCaption, FiesMsgBox.CYButtons.CYbOk, FiesMsgBox.CYIcon.CYiStop)
        End If


    End Sub
    ''' <summary>
    ''' Only sets the flag; cmdfindNow_Click reads it after each transaction's query, so a query
    ''' already running is not interrupted.
    ''' </summary>
    Private Sub cmdstop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstop.Click
        stopsearch = True
    End Sub
    ''' <summary>
    ''' Resets the search text and progress bar only. stopsearch and strFoundInColumns keep their
    ''' values until the next Find Now.
    ''' </summary>
    Private Sub cmdNewSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewSearch.Click
        cboSearchText.Text = ""
        ultraProgressBarFimd.Value = 0
        ultraProgressBarFimd.Text = ""
        cboSearchText.Focus()

    End Sub
    ''' <summary>
    ''' Enter behaves exactly like clicking Find Now, with cmdfindNow passed as sender.
    ''' </summary>
    Private Sub cboSearchText_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSearchText.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            cmdfindNow_Click(cmdfindNow, System.EventArgs.Empty)
        End If
    End Sub
    'stre the database result to respective position in array
    Private Sub stiretoarraysearchresult(ByVal result As String, ByVal transaction As String)
        ' Each transaction name has its own strFoundInColumns slot, with entries ending in "-". The duplicate
        ' check matches whole entries: with "123-" already held, "12" is still appended. Names not
        ' listed here are ignored.
        Select Case transaction

            Case "Flight Schedule"
                ' For example, with slot 0 empty, result "101" is not found in "-" and the slot
                ' becomes "101-". A second "101" finds "-101-" inside "-101-" and is skipped.
                If Not ("-" & strFoundInColumns(0)).Contains("-" & result & "-") Then strFoundInColumns(0) = strFoundInColumns(0) & result & "-"
            Case "Rates"
                If Not ("-" & strFoundInColumns(1)).Contains("-" & result & "-") Then strFoundInColumns(1) = strFoundInColumns(1) & result & "-"
            Case "Special Offer"
                If Not ("-" & strFoundInColumns(2)).Contains("-" & result & "-") Then strFoundInColumns(2) = strFoundInColumns(2) & result & "-"
            Case "Stop Sales"
                If Not ("-" & strFoundInColumns(3)).Contains("-" & result & "-") Then strFoundInColumns(3) = strFoundInColumns(3) & result & "-"
            Case "Resort Contracts"
                If Not ("-" & strFoundInColumns(4)).Contains("-" & result & "-") Then strFoundInColumns(4) = strFoundInColumns(4) & result & "-"
            Case "To Contracts"
                If Not ("-" & strFoundInColumns(5)).Contains("-" & result & "-") Then strFoundInColumns(5) = strFoundInColumns(5) & result & "-"
            Case "Reservation"
                If Not ("-" & strFoundInColumns(6)).Contains("-" & result & "-") Then strFoundInColumns(6) = strFoundInColumns(6) & result & "-"
            Case "Client Handling"
                If Not ("-" & strFoundInColumns(7)).Contains("-" & result & "-") Then strFoundInColumns(7) = strFoundInColumns(7) & result & "-"
            Case "Ticket Handling"
                If Not ("-" & strFoundInColumns(8)).Contains("-" & result & "-") Then strFoundInColumns(8) = strFoundInColumns(8) & result & "-"
        End Select
    End Sub
    'send the transaction name and get the image
    Private Function LoadSearchGridRowIamge(ByVal TranType As String) As Image
        ' Resort Contracts uses image 5 and To Contracts image 6, the reverse of their strFoundInColumns slots.
        ' Both Special Offer variants share image 3, and image 0 is not used. Any other name,
        ' including plain "Special Offer", gets Nothing. The image list needs at least ten images.
        Select Case TranType
            Case "Flight Schedule"
                Return imageListSerach.Images(1)
            Case "Rates"
                Return imageListSerach.Images(2)
            Case "Special Offer(Resort)"
                Return imageListSerach.Images(3)
            Case "Special Offer(TO)"
                Return imageListSerach.Images(3)
            Case "Stop Sales"
                Return imageListSerach.Images(4)
            Case "To Contracts"
                Return imageListSerach.Images(6)
            Case "Resort Contracts"
                Return imageListSerach.Images(5)
            Case "Client Handling"
                Return imageListSerach.Images(8)
            Case "Ticket Handling"
                Return imageListSerach.Images(9)
            Case "Reservation"
                Return imageListSerach.Images(7)

        End Select

    End Function

End Class
