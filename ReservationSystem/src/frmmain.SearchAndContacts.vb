Imports System.Runtime.InteropServices
Imports CrystalDecisions.CrystalReports.Engine
Imports Infragistics.Win.UltraWinGrid
Imports Microsoft.Win32
Imports System.data.SqlClient
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabbedMdi
Imports FiesMessageBox.FiesMsgBox

Partial Public Class frmmain
    Inherits System.Windows.Forms.Form

#Region "Others"
    ''' <summary>
    ''' Runs the main window's global search, turns its rows into a results table, opens a found
    ''' record for editing, and opens the contact master list. searchdb builds one SQL query for the
    ''' chosen transaction kind and widens it with the ids of tour operators and resorts whose names
    ''' match. Its rows always start with the interface id, transaction id and transaction label,
    ''' and gridsearchresult relies on that order when it scans each later column for the search
    ''' text under the checked match option. The double-click handler reads an interface id and a
    ''' transaction id back from cells 0 and 1, checks rights with searchsecurityCheck, and opens
    ''' the matching module in edit mode. The stopsearch flag, shared with the rest of the form,
    ''' lets the formatting loop end early.
    ''' </summary>
    Private Function gridsearchresult(ByRef ds As DataTable) As DataTable
        Dim tempds As New DataTable
        Dim i As Integer
        Dim strMatchingData As String
        Dim strFoundIn As String = "<-->"
        ' Column order matters because the fill code below writes by index: 0 and 1 take the two
        ' ids copied from the source row, 2 takes the image and 3 takes the transaction label.
        tempds.Columns.Add("intreid", GetType(Integer))
        tempds.Columns.Add("trnmid", GetType(Integer))
        tempds.Columns.Add("", GetType(Drawing.Image))

        tempds.Columns.Add("Transaction Name", GetType(String))
        tempds.Columns.Add("Results Found In", GetType(String))
        tempds.Columns.Add("Matching Data", GetType(String))
        ultraProgressBarFimd.Minimum = 0
        ' Maximum is the row count minus one, so the last Value set, i, reaches it exactly. For
        ' example, 5 rows give Maximum 4 and Values 0 to 4, while one row or none gives Maximum 0.
        If ds.Rows.Count - 1 > 0 Then
            ultraProgressBarFimd.Maximum = ds.Rows.Count - 1
        Else
            ultraProgressBarFimd.Maximum = 0
        End If
        ultraProgressBarFimd.Text = "Formating Searched Data"
        For i = 0 To ds.Rows.Count - 1
            ' Both strings are reset for each source row, so they gather only that row's matches,
            ' and the "<-->" start value is replaced before it is ever read.
            strFoundIn = "--"
            strMatchingData = "--"
            ' DoEvents keeps the window responsive and lets a stop click run and set stopsearch.
            ' The flag is checked once per source row. When it is set, it is cleared for the next
            ' search and the rows built so far are returned.
            Application.DoEvents()
            ultraProgressBarFimd.Value = i
            If stopsearch = True Then
                stopsearch = False
                Return tempds
            End If
            Application.DoEvents()
            ' Scanning starts at column 3 because searchdb's queries put the interface id,
            ' transaction id and transaction label in columns 0 to 2.
            For m As Integer = 3 To ds.Columns.Count - 1
                ' Both sides are upper-cased and only the cell is trimmed, so case and cell
                ' padding are ignored but spaces typed around the search text are not. Each of the
                ' three tests is gated by its own option control, and each matching column adds a
                ' result line. For example, a row matching in Remarks and then Pax Name under
                ' Contains adds two lines, and the second shows "--Remarks--Pax Name--".
                If ds.Rows(i)(m).ToString.Trim.ToUpper = (cboSearchText.Text.ToUpper) And optMatchesLike.Checked = True Then

                    ' The helper receives the name of the matching column and the row's
                    ' transaction label from column 2.
                    Call stiretoarraysearchresult(ds.Columns(m).ColumnName, ds.Rows(i)(2).ToString)
                    strFoundIn = strFoundIn & ds.Columns(m).ColumnName & "--"
                    strMatchingData = strMatchingData + ds.Rows(i)(m) + "--"
                    Dim dr As DataRow
                    dr = tempds.NewRow
                    dr(0) = ds.Rows(i)(0)
                    dr(1) = ds.Rows(i)(1)
                    ' The image is chosen from the transaction label in source column 2, and the
                    ' same label is then copied as text into column 3.
                    dr(2) = LoadSearchGridRowIamge(ds.Rows(i)(2))
                    dr(3) = ds.Rows(i)(2)
                    dr(4) = strFoundIn
                    dr(5) = strMatchingData
                    tempds.Rows.Add(dr)

                End If
                ' A prefix match on the trimmed, upper-cased cell, so searching "abc" matches a
                ' cell holding " ABCD".
                If ds.Rows(i)(m).ToString.Trim.ToUpper.StartsWith(cboSearchText.Text.ToUpper) And optStartsLike.Checked = True Then

                    Call stiretoarraysearchresult(ds.Columns(m).ColumnName, ds.Rows(i)(2).ToString)
                    strFoundIn = strFoundIn & ds.Columns(m).ColumnName & "--"
                    strMatchingData = strMatchingData + ds.Rows(i)(m) + "--"

                    Dim dr As DataRow
                    dr = tempds.NewRow
                    dr(0) = ds.Rows(i)(0)
                    dr(1) = ds.Rows(i)(1)
                    dr(2) = LoadSearchGridRowIamge(ds.Rows(i)(2))
                    dr(3) = ds.Rows(i)(2)
                    dr(4) = strFoundIn
                    dr(5) = strMatchingData
                    tempds.Rows.Add(dr)


                End If
                ' A substring match anywhere in the cell, so searching "bc" matches "ABCD".
                If ds.Rows(i)(m).ToString.Trim.ToUpper.Contains(cboSearchText.Text.ToUpper) And optContains.Checked = True Then

                    Call stiretoarraysearchresult(ds.Columns(m).ColumnName, ds.Rows(i)(2).ToString)
                    strFoundIn = strFoundIn & ds.Columns(m).ColumnName & "--"
                    strMatchingData = strMatchingData + ds.Rows(i)(m) + "--"
                    Dim dr As DataRow
                    dr = tempds.NewRow
                    dr(0) = ds.Rows(i)(0)
                    dr(1) = ds.Rows(i)(1)
                    dr(2) = LoadSearchGridRowIamge(ds.Rows(i)(2))
                    dr(3) = ds.Rows(i)(2)
                    dr(4) = strFoundIn
                    dr(5) = strMatchingData
                    tempds.Rows.Add(dr)


                End If
            Next
        Next
        ' The count is of result lines, not distinct transactions, because one source row can add
        ' several. An early stop returns before this text is set.
        ultraProgressBarFimd.Text = tempds.Rows.Count.ToString + " Matching Transactions found"
        Return tempds



    End Function
    ''' <summary>
    ''' Builds and runs one query for searchtran and returns its rows unchanged. The interface id
    ''' passed in is echoed as a constant first column, so each result row carries the screen it
    ''' belongs to.
    ''' </summary>
    Public Function searchdb(ByVal searchtran As String, ByVal searchstring As String, ByVal type As Integer, ByVal searchintrefaceid As Integer, ByVal intCompanyid As Integer) As DataTable
        Dim ssQLReserve, ssql As String, tempdt As New DataTable, i As Integer
        Dim likevar As String = ""
        ' Doubling single quotes keeps the text inside the SQL string literal, so O'Neil becomes
        ' O''Neil.
        If searchstring IsNot Nothing Then searchstring = searchstring.Replace("'", "''")
        ' Type 1 and type 3 both give a prefix pattern, 2 an exact one and 4 a contains one. For
        ' example, "Sun" with type 4 gives '%Sun%'.
        Select Case type
            Case 1
                likevar = "'" & searchstring & "%'"
            Case 2
                likevar = "'" & searchstring & "'"
            Case 3
                likevar = "'" & searchstring & "%'"
            Case 4
                likevar = "'%" & searchstring & "%'"


        End Select
        Dim tempstring As String = ""
        ' These lookups use the same pattern on tour operator and resort names, so a search on a
        ' name also finds transactions linked to the matching ids.
        ssql = "select toid from touroperator where toname like " & likevar & " and companyid=" & intCompanyid & ""
        ssQLReserve = "select resortid from resort where name like" & likevar & " and companyid=" & intCompanyid & ""
        Dim toreseasy As New DataTable, resreseasy As New DataTable
        toreseasy = objclscommRes.fnReturnDataTable(ssql)
        resreseasy = objclscommRes.fnReturnDataTable(ssQLReserve)
        ssql = ""
        ssQLReserve = ""
        ' Ids 3 and 7 build "3,7,", and the Substring cut removes the trailing comma to give
        ' "3,7". With no ids the list becomes "0", so every IN clause below still has a value.
        For i = 0 To toreseasy.Rows.Count - 1
            ssql = ssql + toreseasy.Rows(i)(0).ToString + ","
        Next
        If ssql = "" Then
            ssql = "0"
        Else
            ssql = ssql.Substring(0, ssql.LastIndexOf(","))
        End If
        For i = 0 To resreseasy.Rows.Count - 1
            ssQLReserve = ssQLReserve + resreseasy.Rows(i)(0).ToString + ","
        Next
        If ssQLReserve = "" Then
            ssQLReserve = "0"
        Else
            ssQLReserve = ssQLReserve.Substring(0, ssQLReserve.LastIndexOf(","))
        End If
        ' The rename routes the "Client Handling" label to the "Client Services" query, and that
        ' is the label shown in the Transaction column.
        If searchtran = "Client Handling" Then
            searchtran = "Client Services"
        End If
        Select Case searchtran

            Case "Flight Schedule"
                tempstring = "select " & searchintrefaceid & " as 'Intrefaceid',flightsheduleid as 'Tranid','" & searchtran & "' as 'Transaction', validfrom as 'Valid From',validto as 'Valid To',arrfltno as 'Arrival Flight No',arrfltday as 'Arrival Day',arrfrom as 'Arrival From',depfltno as 'Dep Floght No',depfltday as 'Dep Day',depto AS 'Dep To',aircrafttype as 'Aircraft Type',Remark as 'Remarks' from FlightSchedules where (arrfltno like" & likevar & "or arrfltday like " & likevar & " or arrfrom like " & likevar & " or depfltno like " & likevar & " or depfltday like" & likevar & " or depto like" & likevar & " or aircrafttype like" & likevar & " or route like" & likevar & " or remark like" & likevar & ") and companyid=" & intCompanyid & ""
            Case "Rates"
                ' For Rates, code, description and notes are compared with the escaped text alone,
                ' with no % added, while the id lists still come from likevar. UNION ALL needs
                ' equal column counts, so the resort half supplies '' for the operator name.
                ' Resort rows require sprate=0 and tobit=0, and operator rows require sprate=1 and
                ' tobit=1.
                tempstring = "select " & searchintrefaceid & " as 'Intrefaceid',ratesheetid as 'Tranid','Rate Sheet(Resort)' as 'Transaction',rs.ratesheetcode as 'Rates Sheet Code',rs.ratesheetdesc as 'Description',rs.notes as 'Notes','' as toname ,resort.name as 'Resort Name' from RateSheetHeader rs,resort resort where (rs.ratesheetcode like '" & searchstring & "' or rs.ratesheetdesc like '" & searchstring & "' or rs.notes like '" & searchstring & "' or rs.toid in(" & ssql & ")or rs.resortid in(" & ssQLReserve & ")) and (rs.companyid=" & intCompanyid & " and rs.sprate=0 and rs.resortid=resort.resortid and rs.tobit=0) union all select " & searchintrefaceid & " as 'Intrefaceid',rs.ratesheetid as 'Tranid','Rate Sheet(TO)' as 'Transaction',rs.ratesheetcode as 'Rates Sheet Code',rs.ratesheetdesc as 'Description',rs.notes as 'Notes',toop.toname as 'To Name',resort.name as 'Resort Name'from RateSheetHeader rs,touroperator toop,resort resort where (rs.ratesheetcode like '" & searchstring & "' or rs.ratesheetdesc like '" & searchstring & "' or rs.notes like '" & searchstring & "' or rs.toid in(" & ssql & ")or rs.resortid in(" & ssQLReserve & ")) and (rs.companyid=" & intCompanyid & " and rs.sprate=1 and rs.toid=toop.toid and rs.resortid=resort.resortid and rs.tobit=1)"
            Case "Special Offer"
                ' Both halves require sprate=1. tobit=0 selects resort offers and tobit=1 selects
                ' tour operator offers, and these are labelled separately in the Transaction
                ' column.
                tempstring = "select " & searchintrefaceid & " as 'Intrefaceid',ratesheetid as 'Tranid','Special Offer(Resort)' as 'Transaction',rs.ratesheetcode as 'Rates Sheet Code',rs.ratesheetdesc as 'Description',rs.notes as 'Notes','' as toname ,resort.name as 'Resort Name' from RateSheetHeader rs,resort resort where (rs.ratesheetcode like" & likevar & " or rs.ratesheetdesc like " & likevar & " or rs.notes like " & likevar & " or rs.toid in(" & ssql & ")or rs.resortid in(" & ssQLReserve & ")) and (rs.companyid=" & intCompanyid & " and rs.sprate=1 and rs.resortid=resort.resortid and tobit=0) union all select " & searchintrefaceid & " as 'Intrefaceid',rs.ratesheetid as 'Tranid','Special Offer(TO)' as 'Transaction',rs.ratesheetcode as 'Rates Sheet Code',rs.ratesheetdesc as 'Description',rs.notes as 'Notes',toop.toname as 'To Name',resort.name as 'Resort Name'from RateSheetHeader rs,touroperator toop,resort resort where (rs.ratesheetcode like " & likevar & " or rs.ratesheetdesc like " & likevar & " or rs.notes like " & likevar & "or rs.toid in(" & ssql & ")or rs.resortid in(" & ssQLReserve & ")) and (rs.companyid=" & intCompanyid & " and rs.sprate=1 and rs.toid=toop.toid and rs.resortid=resort.resortid and tobit=1)"
            Case "Stop Sales"
                ' Cancelled stop sales are excluded, and the two contract queries below filter on
                ' cancelled=0 the same way.
                tempstring = "select  " & searchintrefaceid & " as 'Intrefaceid',stopsalesid as 'Tranid','" & searchtran & "' as 'Transaction',ss.stopsalesno as 'Stop Sales No',ss.remarks as 'Remarks' ,toop.toname as 'To Name',resort.name as 'Resort Name'  from StopSalesHeader ss ,touroperator toop,resort resort  where (ss.remarks like " & likevar & " or ss.stopsalesno like " & likevar & "or ss.touroperatorid in(" & ssql & ")or ss.resortid in(" & ssQLReserve & ")) and (ss.cancelled=0 and ss.companyid=" & intCompanyid & "and ss.touroperatorid=toop.toid and ss.resortid=resort.resortid)"
            Case "To Contracts"
                tempstring = "select " & searchintrefaceid & " as 'Intrefaceid',tocontractid as 'Tranid','" & searchtran & "' as 'Transaction',tch.remarks as 'Remarks',tch.contractno as 'To Contract no',tch.signedby as 'Signed by',toop.toname as 'To Name' from TOContractHeader tch ,touroperator toop where (tch.remarks like " & likevar & " or tch.contractno like " & likevar & " or tch.signedby like " & likevar & "or tch.toid in(" & ssql & ")) and tch.cancelled=0 and tch.companyid=" & intCompanyid & "and tch.toid=toop.toid "
            Case "Resort Contracts"
                tempstring = "select " & searchintrefaceid & " as 'Intrefaceid',rch.rescontractid as 'Tranid','" & searchtran & "' as 'Transaction',rch.remarks as 'Remarks',rch.contractno as 'Resort Contract no',rch.signedby as 'Signed by',resort.name as 'Resort Name' from resortContractHeader rch ,resort resort  where (rch.remarks like " & likevar & " or rch.contractno like " & likevar & " or rch.signedby like " & likevar & "or rch.resortid in(" & ssQLReserve & ")) and rch.cancelled=0 and rch.companyid=" & intCompanyid & " and rch.resortid=resort.resortid"
            Case "Client Services"
                ' The join to ClientDetails yields one row for each header and detail pair that
                ' passes the filter, so a single client header can appear several times.
                tempstring = "select " & searchintrefaceid & " as 'Intrefaceid',ch.clientheaderid as 'Tranid','" & searchtran & "' as 'Transaction',ch.remarks as 'Remarks',ch.clienthandlingno as 'client Handling no' ,ch.bookingrefno as 'Booking Ref No',cd.paxname as 'Pax Name',toop.toname as 'To Name',resort.name as 'Resort Name'  from ClientHeader ch,ClientDetails cd,touroperator toop,resort resort  where (remarks like " & likevar & " or ch.clienthandlingno like " & likevar & " or ch.bookingrefno like" & likevar & " or cd.paxname like " & likevar & "or ch.toid in(" & ssql & ") or cd.resortid in(" & ssQLReserve & ")) and ch.cancelled=0 and ch.companyid=" & intCompanyid & " and ch.clientheaderid=cd.clientheaderid and ch.toid=toop.toid and cd.resortid=resort.resortid"
            Case "Ticket Handling"
                tempstring = "select " & searchintrefaceid & " as 'Intrefaceid',rth.reservationid as 'Tranid','" & searchtran & "' as 'Transaction',rth.ticketconfirmno as 'Ticket No',rth.contactperson as 'Pax Name',rth.remarks as 'Remarks',rth.status as 'Status',toop.toname as 'To Name',resort.name as 'Resort Name' from ReservationTicketHandling rth ,ReservationHeader rh,touroperator toop,resort resort  where (rth.ticketconfirmno like " & likevar & " or rth.contactperson like " & likevar & " or rth.remarks like " & likevar & " or rth.status like " & likevar & "or rh.toid in(" & ssql & ") or rh.resortid in(" & ssQLReserve & ")) and rth.companyid=" & intCompanyid & " and rth.reservationid=rh.reservationid and rh.toid=toop.toid and rh.resortid=resort.resortid"
            Case "Reservation"
                ' The company filter is on the pax rows, and each pax row is joined in, so one
                ' reservation can appear once per matching passenger.
                tempstring = "select " & searchintrefaceid & " as 'Intrefaceid',rh.reservationid as 'Tranid','" & searchtran & "' as 'Transaction' ,rh.reservationno as 'Reservation No',rh.resortrequestno as 'Resort Req No',rh.toreqno as 'To Req No' ,rh.resortconfirmrefno as 'Resort Confurm no',rh.resortremarks as 'Remarks',rh.specialrequest as 'Specila Request',rp.paxname as 'Pax Name',toop.toname as 'To Name',resort.name as 'Resort Name' from ReservationHeader rh, ReservationPaxDetails rp,touroperator toop,resort resort where (rh.reservationid like " & likevar & " OR rh.reservationno like " & likevar & " OR rh.resortrequestno like " & likevar & " OR rh.toreqno like " & likevar & "  OR rh.resortconfirmrefno like " & likevar & " OR rh.resortremarks like " & likevar & " OR rh.specialrequest like " & likevar & " OR rp.paxname like " & likevar & "or rh.toid in(" & ssql & ")or rh.resortid in(" & ssQLReserve & ")) and rp.companyid=" & intCompanyid & " and rp.reservationid=rh.reservationid and rh.toid=toop.toid and rh.resortid=resort.resortid"
        End Select
        tempdt = objclscommRes.fnReturnDataTable(tempstring)
        Return tempdt

    End Function
    Private Sub ultraGridSercch_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub ultraGridSercch_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs)


    End Sub
    ''' <summary>
    ''' Returns True only when the user's rights string for this company and interface contains "E".
    ''' A missing row gives False. The reader is closed on every path before returning.
    ''' </summary>
    Function searchsecurityCheck(ByVal interfaceid As Integer, ByVal companyid As Integer, ByVal userid As Integer)
        Dim sQl As String = "Select FunctionRights from userrightsdetails where companyid = " & companyid & " and userid = " & userid & " and interfaceid = " & interfaceid & ""

        Dim drUser As SqlDataReader = objclscommRes.fnReturnRecordset(sQl)

        If drUser.HasRows = True Then

            Dim FunRights As String = drUser.GetString(0)
            If FunRights.Contains("E") = True Then
                drUser.Close()
                Return True
            Else
                drUser.Close()
                Return False
            End If

        Else
            drUser.Close()
            Return False
        End If

    End Function
    ''' <summary>
    ''' Cell 0 holds the interface id and cell 1 the transaction id, both as text. Each ElseIf runs
    ''' searchsecurityCheck again, because And evaluates both sides. A row whose id has no branch,
    ''' or whose check fails, ends at the rights message.
    ''' </summary>
    Private Sub ultraGridSercch_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs)
        If searchsecurityCheck(Convert.ToInt32(e.Row.Cells(0).Text), intCompanyID, intUserID) = True And Convert.ToInt32(e.Row.Cells(0).Text) = 1502 Then

        ElseIf searchsecurityCheck(Convert.ToInt32(e.Row.Cells(0).Text), intCompanyID, intUserID) = True And Convert.ToInt32(e.Row.Cells(0).Text) = 1506 Then

            ' Each module gets its own copy of the connection and session values. CShort throws
            ' OverflowException for company or user ids outside the Short range, and this handler
            ' has no Try.
            Dim objfrmFlightSchedule As New FlightSchedule.clsFlightShedule
            objfrmFlightSchedule.database = resdatabase
            objfrmFlightSchedule.Server = server
            objfrmFlightSchedule.userid = resuserid
            objfrmFlightSchedule.password = respassword
            objfrmFlightSchedule.dtProcessDate = dtmProductDateR
            objfrmFlightSchedule.intCompanyID = CShort(intCompanyID)
            objfrmFlightSchedule.intUserID = CShort(intUserID)
            ' The transaction id from cell 1 selects the record that edit() opens.
            objfrmFlightSchedule.masterIdEdit = Convert.ToInt32(e.Row.Cells(1).Text)
            objfrmFlightSchedule.strMsgBoxCaption = gStrMsgBoxCaption
            objfrmFlightSchedule.strProjectKey = strProjectCode
            Dim intInterfaceid = 1506
            objfrmFlightSchedule.intInterfaceId = intInterfaceid
            objfrmFlightSchedule.edit()

        ElseIf searchsecurityCheck(Convert.ToInt32(e.Row.Cells(0).Text), intCompanyID, intUserID) = True And Convert.ToInt32(e.Row.Cells(0).Text) = 1507 Then

            ' Same pattern for interface id 1507. Here the record id goes to intClientID before
            ' Edit().
            Dim objfrmClient As New ClientHandling.clsClient
            objfrmClient.database = resdatabase
            objfrmClient.Server = server
            objfrmClient.userid = resuserid
            objfrmClient.password = respassword
            objfrmClient.dtProcessDate = dtmProductDateR
            objfrmClient.gintCompanyID = CShort(intCompanyID)
            objfrmClient.gintUserID = CShort(intUserID)
            objfrmClient.intClientID = Convert.ToInt32(e.Row.Cells(1).Text)
            objfrmClient.strMsgboxCaption = gStrMsgBoxCaption
            objfrmClient.strProjectKey = strProjectCode
            objfrmClient.Edit()

        ElseIf searchsecurityCheck(Convert.ToInt32(e.Row.Cells(0).Text), intCompanyID, intUserID) = True And Convert.ToInt32(e.Row.Cells(0).Text) = 1818 Then
            ' For 1818 the same id is passed twice, as intstopsalesid and intMasterEditid, and
            ' intEditMode is set to 1 before edit().
            Dim objfrmStopSales As New StopSales.clsStopSales

            objfrmStopSales.database = resdatabase
            objfrmStopSales.server = server
            objfrmStopSales.Userid = resuserid
            objfrmStopSales.password = respassword
            objfrmStopSales.dtProcessDate = dtmProductDateR
            objfrmStopSales.gintCompanyID = CShort(intCompanyID)
            objfrmStopSales.gintUserID = CShort(intUserID)
            objfrmStopSales.intstopsalesid = Convert.ToInt32(e.Row.Cells(1).Text)
            objfrmStopSales.strMsgboxCaption = gStrMsgBoxCaption
            objfrmStopSales.strProjectKey = strProjectCode
            objfrmStopSales.intMasterEditid = Convert.ToInt32(e.Row.Cells(1).Text)
            objfrmStopSales.intEditMode = 1
            objfrmStopSales.edit()
        ElseIf searchsecurityCheck(Convert.ToInt32(e.Row.Cells(0).Text), intCompanyID, intUserID) = True And Convert.ToInt32(e.Row.Cells(0).Text) = 1509 Then
            ' For 1509 the record id goes to editMaster.
            Dim objfrmSpecialRate As New SpecialRate.clsSpecialRate

            objfrmSpecialRate.database = resdatabase
            objfrmSpecialRate.Server = server
            objfrmSpecialRate.userid = resuserid
            objfrmSpecialRate.password = respassword
            objfrmSpecialRate.dtProcessDate = dtmProductDateR
            objfrmSpecialRate.intCompanyID = CShort(intCompanyID)
            objfrmSpecialRate.intUserID = CShort(intUserID)
            objfrmSpecialRate.editMaster = Convert.ToInt32(e.Row.Cells(1).Text)
            objfrmSpecialRate.strMsgBoxCaption = gStrMsgBoxCaption
            objfrmSpecialRate.strProjectKey = strProjectCode
            objfrmSpecialRate.edit()
        ElseIf searchsecurityCheck(Convert.ToInt32(e.Row.Cells(0).Text), intCompanyID, intUserID) = True And Convert.ToInt32(e.Row.Cells(0).Text) = 1501 Then

            ' For 1501 the process date goes to dtmProductDate and the record id to ResortConID.
            Dim objfrmResortContract As New SolviVik.clsResortContract
            objfrmResortContract.database = resdatabase
            objfrmResortContract.Server = server
            objfrmResortContract.userid = resuserid
            objfrmResortContract.password = respassword
            objfrmResortContract.dtmProductDate = dtmProductDateR
            objfrmResortContract.intCompanyID = CShort(intCompanyID)
            objfrmResortContract.intUserID = CShort(intUserID)
            objfrmResortContract.ResortConID = Convert.ToInt32(e.Row.Cells(1).Text)
            objfrmResortContract.MsgBoxCaption = gStrMsgBoxCaption
            objfrmResortContract.strProjectKey = strProjectCode
            objfrmResortContract.Edit()
        Else
            ' This is reached for any interface id without its own branch, as well as for a failed
            ' rights check.
            FiesMessageBox.FiesMsgBox.Show("You dont have sufficient rights to view this Transaction", gStrMsgBoxCaption, CYButtons.OK, CYIcon.informationicon)

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Keeps a single contact window in the objfrmContact field. It is reused while open and
    ''' recreated when it is Nothing or disposed. The steps after End If run on every path, so the
    ''' caption, search list, icon and security check are reapplied on each click.
    ''' </summary>
    Private Sub mnuContactMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContactMaster.Click
        If Not IsNothing(objfrmContact) Then
            If Not objfrmContact.IsDisposed Then
                ' A live window is restored to Normal and brought forward instead of opening a
                ' second copy.
                objfrmContact.WindowState = System.Windows.Forms.FormWindowState.Normal
                objfrmContact.BringToFront()

            Else
                objfrmContact = New frmMaster
                objfrmContact.Tag = "Contact"

                ' MdiParent is set before Show, so the form opens as a child of this window.
                objfrmContact.MdiParent = Me

                objfrmContact.Show()
            End If
        Else
            objfrmContact = New frmMaster
            objfrmContact.Tag = "Contact"
            objfrmContact.MdiParent = Me

            objfrmContact.Show()
        End If

        objfrmContact.Tag = "Contact"
        objfrmContact.Text = "Contact"
        ' Clearing before adding keeps exactly the two entries "Code" and "Name", however often
        ' the menu is clicked.
        objfrmContact.cboSearch.Items.Clear()
        objfrmContact.cboSearch.Items.Add("Code")
        objfrmContact.cboSearch.Items.Add("Name")
        objfrmContact.Icon = My.Resources.contracts1
        ' SecurityCheck runs on every click, after the search list is filled.
        objfrmContact.SecurityCheck(1830)

    End Sub

    ''' <summary>
    ''' The below subroutine is raised a button is clicked from "frmmian"
    ''' </summary>
    Private Sub TSContacts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSContacts.Click
    End Sub
End Class
