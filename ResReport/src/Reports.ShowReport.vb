Imports System.Windows.Forms
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


#Region "reportendclass"
Partial Public Class Reports
    Inherits System.Windows.Forms.Form

#Region " Report"
    ''TO SHOW THE REPORT 
    ''Input Values: None
    Private Sub showReport()

        ' Shared loop counter for the ListView passes in the profile, rooming, request and
        ' confirmation branches. Each loop starts it at 0, so no branch depends on a value left by
        ' another.
        Dim i As Integer
        Dim strUserName As String
        Dim objReportDocument As New ReportDocument
        Dim strwhcond As String
        Const strMailingID As String = "2"
        ' Looks up the current user's name by building a SELECT with GintuserId concatenated into
        ' the text and reading one field back through fnReturnField. The lookup runs before any
        ' validation, so the query is issued even when a later check exits without loading a
        ' report.
        strUserName = objclsres.fnReturnField("Select username from userheader where userid = " & GintuserId & "")

        ' CheckEntries and GetCompanyDetails run for every report key, before the resort check and
        ' before any template is loaded. Whatever they do therefore happens even when the method
        ' then exits early.
        CheckEntries()
        GetCompanyDetails()

        ' strwhcond must start empty. Several branches build it only by appending inside loops and
        ' then test for "" to detect that nothing was ticked. Branches that never build a formula
        ' still assign this empty value as their record selection formula.
        strwhcond = ""

        ' These three reports insert cboresortname.SelectedValue straight into their formula or
        ' procedure call, so a resort must be chosen before anything is loaded.
        Select Case strselectedKey
            ' All three keys appear again in the second Select Case. Exiting here keeps their
            ' branches from concatenating an empty SelectedValue into a formula or a procedure
            ' call.
            Case "cResortRequest", "cRooming", "cResortRoomCatstatus"
                ' SelectedIndex is -1 when the combo box has no selected item. The same test, or
                ' its > -1 counterpart, decides every optional resort, tour operator, flight and
                ' meal-plan filter further down.
                If cboresortname.SelectedIndex = -1 Then
                    MsgBox("Select Resort", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, GstrMsgboxCaption)
                    cboresortname.Focus()
                    Exit Sub
                End If
        End Select

        ' Every branch follows the same order: Load the template named by strReportName, set its
        ' parameters and RecordSelectionFormula, then call LogonTOServer, LoadReport and Refresh.
        ' Loading replaces the report definition, so anything set before Load would not reach the
        ' report that is shown.
        Select Case strselectedKey
            ' Occupancy analysis runs only on stored-procedure parameters. No record selection
            ' formula is assigned in this branch, so whatever formula the loaded template carries
            ' stays in place.
            Case "cOccpancyAnalysis"
                ' This report also needs a resort, but here the code only moves focus back to the
                ' box and shows no message.
                If cboresortname.SelectedIndex = -1 Then
                    cboresortname.Focus()
                    Exit Sub
                End If
                objReport.Load(strReportName)
                ' Stored-procedure parameters in this branch take year-first text with slashes.
                ' For example, month 3, day 5 is sent as yyyy/03/05.
                SetParameters(Format(dtpFrom.Value, "yyyy/MM/dd"), "@strfromdate")
                SetParameters(Format(dtpTo.Value, "yyyy/MM/dd"), "@strtodate")
                ' SelectedValue is the combo box's value member for the chosen resort, passed as
                ' an object. The resort was required just above, so it never comes from an empty
                ' selection here.
                SetParameters(cboresortname.SelectedValue, "@strResortid")
                SetParameters(Gintcompanyid, "@strCompanyid")
                ' @Type is 1 for the summary layout and 2 for the detailed one. Only that value
                ' differs between the two arms.
                If optSummary.Checked = True Then
                    SetParameters(1, "@Type")
                    LogonTOServer()
                    LoadReport()
                    objReport.Refresh()
                Else
                    SetParameters(2, "@Type")
                    LogonTOServer()
                    LoadReport()
                    objReport.Refresh()
                End If

            Case "cResortRoomCatstatus"
                ' The template is loaded before the procedure runs. The procedure call and the
                ' report refresh are separate trips to the database, so the refresh starts only
                ' after fnInsertRecord has returned.
                objReport.Load(strReportName)

                ' The procedure runs before the report is refreshed. Its dates are sent as
                ' MM/dd/yyyy, unlike the year-first parameters used by the other branches.
                objclsres.fnInsertRecord("spResortRoomcategoryStatus '" & Format(dtpFrom.Value, "MM/dd/yyyy") & "','" & Format(dtpTo.Value, "MM/dd/yyyy") & "'," & cboresortname.SelectedValue & ", " & Gintcompanyid & "")

                ' Logon happens after the procedure call. That call goes through objclsres, not
                ' through the report's own connection.
                LogonTOServer()
                LoadReport()
                objReport.Refresh()

            Case "ctolist"
                objReport.Load(strReportName)

                ' @whereCond is passed as an empty string, so no extra condition text reaches this
                ' report.
                strwhcond = ""

                ' objfrmreport.Text is the caption of the form that shows the report. Each branch
                ' sets its own title before LoadReport.
                objfrmreport.Text = "Tour Operator Checklist"

                ' The company parameter name differs from branch to branch: @intCompanyid here,
                ' and intCompanyId, @intCompanyId or @companyid elsewhere. The exact string handed
                ' to SetParameters is what selects the parameter.
                SetParameters(Gintcompanyid, "@intCompanyid")
                SetParameters(strwhcond, "@whereCond")
                LogonTOServer()
                LoadReport()
                objReport.Refresh()

            ' The ticket departure list filters only through RecordSelectionFormula on
            ' vwTicketHandling. It sets no report parameters.
            Case "CTicketDepList"
                objReport.Load(strReportName)
                If dtpFrom.Value = dtpTo.Value Then

                Else

                End If
                ' blnTicketing decides how much of the filter panel is honoured. When True, the
                ' option buttons pick a resort, tour operator or flight filter. When False, only a
                ' flight selection is considered.
                If blnTicketing = True Then
                    ' Format "yyyy,MM,dd" turns each picker value into the arguments of Crystal's
                    ' date(year, month, day) function. For example, month 3, day 5 gives
                    ' date(yyyy,03,05). Both ends of the range are inclusive.
                    strwhcond = " {vwTicketHandling.companyid} = " & Gintcompanyid & " and {vwTicketHandling.TicketConfirmDate} >= date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ")" & " and {vwTicketHandling.TicketConfirmDate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ")"

                    ' With optAll checked, both a resort and a tour operator filter can apply.
                    ' Each of the other options adds only its own filter.
                    If optAll.Checked = True Then
                        If cboresortname.SelectedIndex > -1 Then
                            ' SelectedValue is appended without quotes, so resortid is compared to
                            ' the value as a number. Example: with company 7 and resort 3, the
                            ' date test is extended by " and  {vwTicketHandling.resortid} = 3".
                            strwhcond = strwhcond & " and  {vwTicketHandling.resortid} = " & cboresortname.SelectedValue
                        End If
                        If cboTouroperator.SelectedIndex > -1 Then
                            strwhcond = strwhcond & " and  {vwTicketHandling.toid} = " & cboTouroperator.SelectedValue
                        End If
                    ElseIf optResort.Checked = True Then
                        If cboresortname.SelectedIndex > -1 Then
                            strwhcond = strwhcond & " and  {vwTicketHandling.resortid} = " & cboresortname.SelectedValue
                        End If
                    ElseIf optTO.Checked = True Then
                        If cboTouroperator.SelectedIndex > -1 Then
                            strwhcond = strwhcond & " and  {vwTicketHandling.toid} = " & cboTouroperator.SelectedValue
                        End If
                    ElseIf optFlight.Checked = True Then
                        ' The flight filter needs a selected list item, not just typed text. With
                        ' SelectedIndex -1, anything typed in the box is ignored.
                        If cboFlight.SelectedIndex <> -1 Then
                            ' The flight number is quoted through FormulaText, so it is compared
                            ' as text.
                            strwhcond = strwhcond & " and {vwTicketHandling.DepFltNo}= " & FormulaText(Trim(cboFlight.Text))
                        End If
                    End If
                Else

                    ' Without ticketing, the only filter that can be added to the company and date
                    ' range is the departure flight.
                    strwhcond = " {vwTicketHandling.companyid} = " & Gintcompanyid & " and {vwTicketHandling.TicketConfirmDate} >= date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ")" & " and {vwTicketHandling.TicketConfirmDate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ")"

                    If cboFlight.SelectedIndex <> -1 Then
                        strwhcond = strwhcond & " and {vwTicketHandling.DepFltNo}= " & FormulaText(Trim(cboFlight.Text))
                    End If

                End If
                ' The formula is assigned once, after Load and after every optional clause has
                ' been appended, so the report shown uses the complete string.
                objReport.RecordSelectionFormula = strwhcond
                objfrmreport.Text = "Ticket Handling Departure List"

                LogonTOServer()
                LoadReport()
                objReport.Refresh()

            Case "cToProfile", "cResortProfile"
                ' Both profile reports share one loading path. They send the ticked ids as the
                ' text parameter @whereCond rather than as a record selection formula.
                objReport.Load(strReportName)

                ' With all categories checked, @whereCond is sent empty. Otherwise it becomes a
                ' parenthesised comma list of the ticked rows' second-column values.
                If chkAllCategory.Checked = True Then
                    strwhcond = ""
                Else
                    ' Rows are scanned from index 0. Each ticked row contributes the text of
                    ' SubItems(1), the second column, followed by a comma.
                    For i = 0 To lstRoomcategory.Items.Count - 1
                        If lstRoomcategory.Items(i).Checked = True Then
                            strwhcond = strwhcond & lstRoomcategory.Items(i).SubItems(1).Text & ","
                        End If
                    Next

                    ' If no row is ticked, the list would be empty, so the user is told to select
                    ' reservations and the report is not loaded.
                    If strwhcond = "" Then
                        MsgBox("Select reservations ", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, GstrMsgboxCaption)
                        lstRoomcategory.Focus()
                        ' The template is already loaded at this point. Exit Sub skips logon,
                        ' LoadReport and Refresh, so nothing new is displayed.
                        Exit Sub
                    End If
                    ' Drops the trailing comma the loop leaves. Example: ticked rows 12 and 15
                    ' give "12,15,", then "12,15", then "(12,15)" after the next line.
                    strwhcond = strwhcond.Remove(Len(strwhcond) - 1, 1)

                    strwhcond = "(" & strwhcond & ")"
                End If

                ' The two keys differ only in their caption text. The parameters sent are the
                ' same.
                If strselectedKey = "cResortProfile" Then
                    objfrmreport.Text = "Resort Profile"
                Else
                    objfrmreport.Text = "Operator Profile"
                End If

                ' Example: company 7 with rows 12 and 15 ticked sends @intCompanyid 7 and
                ' @whereCond "(12,15)". With all categories checked, @whereCond is "".
                SetParameters(Gintcompanyid, "@intCompanyid")
                SetParameters(strwhcond, "@whereCond")
                LogonTOServer()
                LoadReport()
                objReport.Refresh()

            Case "cRooming"
                ' The rooming list takes reservation ids from the same ticked rows, but it builds
                ' an OR chain in the record selection formula instead of using a parameter.
                objReport.Load(strReportName)

                ' Each ticked row adds one "ReservationID = id or" term built from its
                ' second-column text.
                For i = 0 To lstRoomcategory.Items.Count - 1
                    If lstRoomcategory.Items(i).Checked = True Then
                        ' Example: ticked ids 12 and 15 build "{vwArrivals.ReservationID} = 12 or
                        ' {vwArrivals.ReservationID} = 15 or ", which the trim below shortens.
                        strwhcond = strwhcond & "{vwArrivals.ReservationID} = " & lstRoomcategory.Items(i).SubItems(1).Text & " or "
                    End If
                Next

                If strwhcond = "" Then
                    MsgBox("Select reservations ", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, GstrMsgboxCaption)
                    lstRoomcategory.Focus()
                    Exit Sub
                End If
                ' The loop leaves " or " (four characters) at the end. Removing three characters
                ' from four before the end cuts " or" and keeps one space, so "... = 15 or "
                ' becomes "... = 15 ", which the closing " )" below absorbs.
                strwhcond = strwhcond.Remove(Len(strwhcond) - 4, 3)
                ' The OR chain is wrapped in parentheses so the company and resort conditions
                ' apply to every reservation in the list, not just to the last OR term.
                strwhcond = "(" & strwhcond & " ) and {vwArrivals.Companyid} =" & Gintcompanyid

                ' The resort clause needs no SelectedIndex test, because the first Select Case
                ' already exits for cRooming when no resort is chosen. For company 7 and resort 3
                ' the formula ends "... = 15  ) and {vwArrivals.Companyid} =7 and
                ' {vwArrivals.Resortid} = 3".
                strwhcond = strwhcond & " and {vwArrivals.Resortid} = " & cboresortname.SelectedValue
                objReport.RecordSelectionFormula = strwhcond
                objfrmreport.Text = "Rooming List"


                LogonTOServer()
                LoadReport()
                objReport.Refresh()

            Case "cResortRequest"
                ' ShowTO is a boolean report parameter taken straight from chkAllCategory. This
                ' branch sets it before the ticked list is checked.
                objReport.Load(strReportName)

                If chkAllCategory.Checked = True Then
                    SetParameters(True, "ShowTO")
                Else
                    SetParameters(False, "ShowTO")
                End If


                ' strMailingID is the constant declared at the top of this method, so the Select
                ' Case always takes the same branch.
                Select Case strMailingID
                    Case "1"

                        SetParameters(Gintcompanyid, "IntCompanyID")
                        SetParameters("S", "@chrType")
                    Case "2"

                End Select

                If Trim(Replace(txtMessage.Text, vbCrLf, " ")) <> "" Then
                End If

                ' The reservation list is gathered after the parameters are set. If nothing is
                ' ticked, the exit below drops both the loaded template and those parameters
                ' without showing anything.
                For i = 0 To lstRoomcategory.Items.Count - 1
                    If lstRoomcategory.Items(i).Checked = True Then
                        strwhcond = strwhcond & lstRoomcategory.Items(i).SubItems(1).Text & ","
                    End If
                Next
                If strwhcond = "" Then
                    MsgBox("Select reservations ", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, GstrMsgboxCaption)
                    lstRoomcategory.Focus()
                    Exit Sub
                End If
                ' Same trailing-comma trim. The ids go into a Crystal array literal, so rows 12
                ' and 15 produce "{vwResortReq.ReservationID} in [ 12,15 ]".
                strwhcond = strwhcond.Remove(Len(strwhcond) - 1, 1)
                ' The company and resort conditions are ANDed onto the id list. The resort is
                ' known to be selected because of the check at the start of this method.
                strwhcond = "{vwResortReq.ReservationID} in [ " & strwhcond & " ] and {vwResortReq.CompanyID} =" & Gintcompanyid
                strwhcond = strwhcond & " and {vwResortReq.Resortid} = " & cboresortname.SelectedValue
                objfrmreport.Text = "Resort Request"
                objReport.RecordSelectionFormula = strwhcond
                objfrmreport.Text = "Resort Request"

                LogonTOServer()
                LoadReport()
                objReport.Refresh()


            Case "cResortContract"
                ' Contracts are filtered by company, by an overlapping period and optionally by
                ' resort. No tour operator filter is applied in this branch.
                objReport.Load(strReportName)
                ' A contract is kept when its period overlaps the chosen range: it starts on or
                ' before the To date and ends after the From date. A contract whose todate equals
                ' the From date is excluded because the comparison is strict.
                strwhcond = "{vwResortcontract.CompanyID} =" & Gintcompanyid & " and  {vwResortContract.fromdate}  <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwResortContract.todate} > date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") "
                ' With no resort selected, the else arm adds nothing, so contracts for every
                ' resort of the company are listed.
                If cboresortname.SelectedIndex > -1 Then
                    strwhcond = strwhcond & " and {vwResortContract.REsortId} = " & cboresortname.SelectedValue & ""
                Else

                End If
                objReport.RecordSelectionFormula = strwhcond
                objfrmreport.Text = "Resort Contracts"

                LogonTOServer()
                LoadReport()
                objReport.Refresh()


            Case "cToContract"
                ' This report refuses to run without a tour operator. The resort filter stays
                ' optional.
                If cboTouroperator.SelectedIndex = -1 Then
                    MsgBox("Select Tour Operator", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, GstrMsgboxCaption)
                    cboTouroperator.Focus()
                    Exit Sub
                End If
                ' The template is loaded only after the tour operator check passes, unlike
                ' branches that load first and validate later.
                objReport.Load(strReportName)
                strwhcond = " {vwTocontract.CompanyID} =" & Gintcompanyid & " and {vwToContract.fromdate} <=date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwToContract.todate} > date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ")"


                ' After the check above, SelectedIndex is greater than -1 here, so the tour
                ' operator clause is appended on every run that reaches this line.
                If cboTouroperator.SelectedIndex > -1 Then
                    strwhcond = strwhcond & " and  {VWTOCONTRACT.TOID} = " & cboTouroperator.SelectedValue
                End If
                If cboresortname.SelectedIndex > -1 Then
                    strwhcond = strwhcond & " and {VWTOCONTRACT.resortid} = " & cboresortname.SelectedValue
                End If

                objReport.RecordSelectionFormula = strwhcond
                objfrmreport.Text = "Operator contracts"

                LogonTOServer()
                LoadReport()

                objReport.Refresh()


            Case "cCancel"
                objReport.Load(strReportName)
                ' The parameters of this template have no @ prefix: intCompanyId, dtfromdate,
                ' dttodate, intresortID and intTOID.
                SetParameters(Gintcompanyid, "intCompanyId")
                ' The date parameters are day-first text, while the record formula below builds
                ' its own date() values from the same pickers.
                SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromdate")
                SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "dttodate")

                ' Summary selects cancellations by arrival date, while detailed selects them by
                ' cancellation date. Both keep only rows where cancelledbit is True.
                If optSummary.Checked Then
                    ' Example: with Summary checked and company 7, the formula starts "
                    ' {vwbookings.Companyid}= 7 and {vwbookings.arrdate} >=date(yyyy,MM,dd )". The
                    ' From and To pickers supply the two date() calls.
                    strwhcond = " {vwbookings.Companyid}= " & Gintcompanyid & " and {vwbookings.arrdate} >=date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & " ) and {vwbookings.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookings.cancelledbit}= True"
                Else
                    strwhcond = " {vwbookings.Companyid}= " & Gintcompanyid & " and {vwbookings.CancellationDate} >=date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & " ) and {vwbookings.CancellationDate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookings.cancelledbit}= True"
                End If

                ' The parameter is always set. It receives 0 when no resort is chosen, while the
                ' formula gets a resort clause only when a resort is selected.
                If cboresortname.SelectedIndex > -1 Then
                    If optSummary.Checked = True Then
                    Else
                    End If
                    ' The same SelectedValue feeds both the intresortID parameter and the Resortid
                    ' clause appended on the next line.
                    SetParameters(cboresortname.SelectedValue, "intresortID")
                    strwhcond = strwhcond & " AND  {vwbookings.Resortid}= " & cboresortname.SelectedValue
                Else
                    SetParameters(0, "intresortID")
                End If

                If cboTouroperator.SelectedIndex > -1 Then
                    If optSummary.Checked = True Then
                    Else
                    End If
                    ' Tour operator handling mirrors the resort block. When a value is selected,
                    ' it sets the parameter and appends a clause. Otherwise it sends 0 and appends
                    ' nothing. Selecting both boxes ANDs both clauses into the formula.
                    SetParameters(cboTouroperator.SelectedValue, "intTOID")
                    strwhcond = strwhcond & " AND  {vwbookings.toid}= " & cboTouroperator.SelectedValue

                Else
                    SetParameters(0, "intTOID")
                End If

                If cboTouroperator.SelectedIndex = -1 And cboresortname.SelectedIndex = -1 Then
                    If optSummary.Checked = True Then
                    Else

                    End If
                End If
                If cboTouroperator.SelectedIndex > -1 And cboresortname.SelectedIndex > -1 Then
                    If optSummary.Checked = True Then
                    Else

                    End If
                End If

                objReport.RecordSelectionFormula = strwhcond
                objfrmreport.Text = "Cancled Bookings"
                LogonTOServer()
                LoadReport()

                objReport.Refresh()

            ' Unconfirmed bookings use the same parameters and the same optional resort and tour
            ' operator handling as cCancel. The only difference is a fixed arrival-date filter in
            ' place of the Summary or Detailed choice.
            Case "cUnconfirm"
                objReport.Load(strReportName)
                SetParameters(Gintcompanyid, "intCompanyId")
                SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromdate")
                SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "dttodate")

                ' Unconfirmed means not cancelled and not confirmed, within the arrival date
                ' range.
                strwhcond = " {vwbookings.Companyid}= " & Gintcompanyid & " and {vwbookings.arrdate} >=date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & " ) and {vwbookings.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookings.cancelledbit}<> True and {vwbookings.confirmchk} <>True"

                ' As in cCancel, the resort goes both to intresortID and to the formula. Without a
                ' selection, the parameter is 0 and the formula keeps every resort.
                If cboresortname.SelectedIndex > -1 Then

                    SetParameters(cboresortname.SelectedValue, "intresortID")
                    strwhcond = strwhcond & " AND  {vwbookings.Resortid}= " & cboresortname.SelectedValue
                Else
                    SetParameters(0, "intresortID")
                End If

                If cboTouroperator.SelectedIndex > -1 Then
                    SetParameters(cboTouroperator.SelectedValue, "intTOID")
                    strwhcond = strwhcond & " AND  {vwbookings.toid}= " & cboTouroperator.SelectedValue

                Else
                    SetParameters(0, "intTOID")
                End If

                If cboTouroperator.SelectedIndex = -1 And cboresortname.SelectedIndex = -1 Then

                End If
                If cboTouroperator.SelectedIndex > -1 And cboresortname.SelectedIndex > -1 Then

                End If

                ' The combined formula goes to the report after both optional clauses have been
                ' appended.
                objReport.RecordSelectionFormula = strwhcond
                objfrmreport.Text = "Unconfirmed Bookings"
                LogonTOServer()
                LoadReport()

                objReport.Refresh()

            Case "cResortRequest"
                objReport.Load(strReportName)

                If chkAllCategory.Checked = True Then
                    SetParameters(True, "ShowTO")
                Else
                    SetParameters(False, "ShowTO")
                End If


                Select Case strMailingID
                    Case "1"

                        SetParameters(Gintcompanyid, "IntCompanyID")
                        SetParameters("S", "@chrType")
                    Case "2"
                        SetParameters(Gintcompanyid, "IntCompanyID")
                End Select

                If Trim(Replace(txtMessage.Text, vbCrLf, " ")) <> "" Then
                End If

                For i = 0 To lstRoomcategory.Items.Count - 1
                    If lstRoomcategory.Items(i).Checked = True Then
                        strwhcond = strwhcond & lstRoomcategory.Items(i).SubItems(1).Text & ","
                    End If
                Next

                If strwhcond = "" Then
                    MsgBox("Select reservations ", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, GstrMsgboxCaption)
                    lstRoomcategory.Focus()
                    Exit Sub
                End If
                strwhcond = strwhcond.Remove(Len(strwhcond) - 1, 1)
                strwhcond = "{vwResortReq.ReservationID} in [ " & strwhcond & " ] and {vwResortReq.CompanyID} =" & Gintcompanyid
                objReport.RecordSelectionFormula = strwhcond & " and {vwResortReq.Resortid} = " & cboresortname.SelectedValue

                objfrmreport.Text = "Resort Request"
                LogonTOServer()
                LoadReport()
                objReport.Refresh()

            Case "cToConfirm"
                ' Operator confirmations are selected only by ticked reservation ids, the company
                ' and an optional tour operator. No date range is used in this branch.
                objReport.Load(strReportName)

                If Trim(Replace(txtMessage.Text, vbCrLf, " ")) <> "" Then
                End If

                For i = 0 To lstRoomcategory.Items.Count - 1
                    If lstRoomcategory.Items(i).Checked = True Then
                        strwhcond = strwhcond & lstRoomcategory.Items(i).SubItems(1).Text & ","
                    End If
                Next

                ' The check also protects the Remove below. On an empty string its start index
                ' would be -1, which String.Remove rejects with an exception.
                If strwhcond = "" Then
                    MsgBox("Select reservations ", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, GstrMsgboxCaption)
                    lstRoomcategory.Focus()
                    Exit Sub
                End If
                strwhcond = strwhcond.Remove(Len(strwhcond) - 1, 1)

                ' Example: company 7 with ids 12 and 15 ticked gives "{vwTOReplay.ReservationID}
                ' in [ 12,15 ] and {vwTOReplay.CompanyID} =7". A TOId clause is added when a tour
                ' operator is selected.
                strwhcond = "{vwTOReplay.ReservationID} in [ " & strwhcond & " ] and {vwTOReplay.CompanyID} =" & Gintcompanyid
                If cboTouroperator.SelectedIndex > -1 Then strwhcond = strwhcond & " and {vwTOReplay.TOId} = " & cboTouroperator.SelectedValue
                objReport.RecordSelectionFormula = strwhcond
                objfrmreport.Text = "Operator Confirmation "

                LogonTOServer()
                LoadReport()

                objReport.Refresh()

            Case "cConfirm"
                objReport.Load(strReportName)

                ' The parameters use the same un-prefixed names as the cancellation and
                ' unconfirmed reports.
                SetParameters(Gintcompanyid, "intCompanyId")
                SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromdate")
                SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "dttodate")

                ' This report filters vwToReplay by arrival date and non-cancelled bookings only.
                ' The resort and tour operator clauses below are optional.
                strwhcond = " {vwToReplay.Companyid}=" & Gintcompanyid & " and {vwToReplay.arrdate} >= date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and {vwToReplay.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & " )  and {vwToReplay.cancelledbit}=False"

                ' Without a resort, intresortID is 0 and no clause is added. The same applies to
                ' the tour operator block below with intTOID.
                If cboresortname.SelectedIndex > -1 Then
                    SetParameters(cboresortname.SelectedValue, "intresortID")
                    strwhcond = strwhcond & " AND {vwToReplay.Resortid}= " & cboresortname.SelectedValue

                Else
                    SetParameters(0, "intresortID")
                End If

                If cboTouroperator.SelectedIndex > -1 Then
                    SetParameters(cboTouroperator.SelectedValue, "intTOID")
                    strwhcond = strwhcond & " AND {vwToReplay.toid}= " & cboTouroperator.SelectedValue

                Else
                    SetParameters(0, "intTOID")
                End If

                If cboTouroperator.SelectedIndex = -1 And cboresortname.SelectedIndex = -1 Then

                End If
                If cboTouroperator.SelectedIndex > -1 And cboresortname.SelectedIndex > -1 Then

                End If

                ' The formula assigned here is the base arrival filter plus whichever of the two
                ' optional clauses were appended.
                objReport.RecordSelectionFormula = strwhcond
                objfrmreport.Text = "Confirmed Bookings"
                LogonTOServer()
                LoadReport()

                objReport.Refresh()

            ' Scheduled arrivals cover a single day. Both layouts compare arrdate to dtpFrom only,
            ' although dttodate is still sent from dtpTo.
            Case "cShdArr"
                objReport.Load(strReportName)

                SetParameters(Gintcompanyid, "intCompanyId")
                SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromdate")
                SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "dttodate")

                ' The meal-plan layout reads vwbookingsMpwise and matches a single arrival day,
                ' dtpFrom. It keeps only confirmed bookings that are not cancelled.
                If optMpwise.Checked = True Then
                    strwhcond = " {vwbookingsMpwise.Companyid} = " & Gintcompanyid & " and {vwbookingsMpwise.arrdate} =date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and {vwbookingsMpwise.cancelledbit} = False and {vwbookingsMpwise.confirmchk} = True"
                    If cboMp.SelectedIndex > -1 Then
                        strwhcond = strwhcond & " and {vwbookingsMpwise.mealcode} = " & FormulaText(cboMp.Text) & ""
                    End If
                    ' MealCode is set even when no meal plan is picked, in which case it receives
                    ' the trimmed box text.
                    SetParameters(Trim(cboMp.Text), "MealCode")
                    ' In the meal-plan layout the resort parameter is fixed at 0 and no resort
                    ' clause is added, whatever the resort box holds.
                    SetParameters(0, "intresortid")
                    objReport.RecordSelectionFormula = strwhcond
                Else
                    ' Each of the resort, tour operator and flight filters is applied only when
                    ' its own option button is checked. Selections in the other boxes are ignored.
                    strwhcond = "{vwToReplay.Companyid}=" & Gintcompanyid & " and {vwToReplay.arrdate}  =date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and {vwToReplay.cancelledbit}=False"
                    ' The resort and tour operator parameters are set only when their own option
                    ' button is checked. With a different option checked, this branch sets no
                    ' value for them at all.
                    If optResort.Checked = True Then
                        If cboresortname.SelectedIndex > -1 Then
                            SetParameters(cboresortname.SelectedValue, "intresortID")
                            strwhcond = strwhcond & " and {vwToReplay.Resortid}= " & cboresortname.SelectedValue
                        Else
                            SetParameters(0, "intresortID")
                        End If
                    End If
                    If optTO.Checked = True Then
                        If cboTouroperator.SelectedIndex > -1 Then
                            SetParameters(cboTouroperator.SelectedValue, "intTOID")
                            strwhcond = strwhcond & " and {vwToReplay.toid}= " & cboTouroperator.SelectedValue
                        Else
                            SetParameters(0, "intTOID")
                        End If
                    End If
                    If optFlight.Checked = True Then
                        ' strFlight receives the untrimmed box text. The formula clause uses the
                        ' trimmed text and is added only when that trimmed text is not empty.
                        SetParameters(cboFlight.Text, "strFlight")
                        If Trim(cboFlight.Text) <> "" Then
                            strwhcond = strwhcond & " and {vwToReplay.ArrFlightno}= " & FormulaText(Trim(cboFlight.Text))
                        End If
                    End If
                    objReport.RecordSelectionFormula = strwhcond
                End If

                objfrmreport.Text = "Scheduled Arrivals "
                LogonTOServer()
                LoadReport()

                objReport.Refresh()

            ' Scheduled departures mirror the arrivals branch, but on depdate. They load the
            ' template separately in each arm and send dtpFrom as both date parameters.
            Case "cShdDep"
                If optMpwise.Checked = True Then
                    objReport.Load(strReportName)
                    SetParameters(Gintcompanyid, "intCompanyId")
                    SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromdate")
                    ' Both date parameters receive dtpFrom, and the formula below matches that one
                    ' departure day.
                    SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dttodate")

                    strwhcond = " {vwbookingsMpwise.Companyid} = " & Gintcompanyid & " and {vwbookingsMpwise.depdate} =date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and {vwbookingsMpwise.cancelledbit} = False and {vwbookingsMpwise.confirmchk} = True"
                    If cboMp.SelectedIndex > -1 Then
                        strwhcond = strwhcond & " and {vwbookingsMpwise.mealcode} = " & FormulaText(cboMp.Text) & ""
                    End If
                    ' As for arrivals, MealCode gets the trimmed box text even when nothing is
                    ' picked, and intresortid is fixed at 0 in the meal-plan layout.
                    SetParameters(Trim(cboMp.Text), "MealCode")
                    SetParameters(0, "intresortid")
                    objReport.RecordSelectionFormula = strwhcond
                Else
                    ' The second arm reads vwToReplay and, unlike the meal-plan arm, does not
                    ' require confirmchk to be True.
                    objReport.Load(strReportName)
                    SetParameters(Gintcompanyid, "intCompanyId")
                    SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromdate")
                    SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dttodate")

                    strwhcond = "{vwToReplay.Companyid}=" & Gintcompanyid & " and {vwToReplay.depdate}  =date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ")  And {vwToReplay.cancelledbit}=False"
                    ' Only the filter of the checked option is applied. For example, with optTO
                    ' checked, a resort chosen in the box is neither sent as a parameter nor added
                    ' to the formula.
                    If optResort.Checked = True Then
                        If cboresortname.SelectedIndex > -1 Then

                            SetParameters(cboresortname.SelectedValue, "intresortid")
                            strwhcond = strwhcond & " and {vwToReplay.Resortid}= " & cboresortname.SelectedValue
                        Else
                            SetParameters(0, "intresortID")
                        End If
                    End If
                    If optTO.Checked = True Then
                        If cboTouroperator.SelectedIndex > -1 Then
                            SetParameters(cboTouroperator.SelectedValue, "intTOID")
                            strwhcond = strwhcond & " and {vwToReplay.toid}= " & cboTouroperator.SelectedValue
                        Else
                            SetParameters(0, "intTOID")
                        End If
                    End If
                    ' Here strFlight is sent trimmed, or as an empty string when the box is blank.
                    ' The flight clause compares DepFlightno.
                    If optFlight.Checked = True Then
                        If Trim(cboFlight.Text) <> "" Then
                            strwhcond = strwhcond & " and {vwToReplay.DepFlightno}= " & FormulaText(Trim(cboFlight.Text))
                            SetParameters(Trim(cboFlight.Text), "strFlight")
                        Else
                            SetParameters("", "strFlight")
                        End If

                    End If
                    objReport.RecordSelectionFormula = strwhcond
                End If

                objfrmreport.Text = "Scheduled Departures"
                LogonTOServer()
                LoadReport()

                objReport.Refresh()

            Case "cBookings"
                objReport.Load(strReportName)

                ' Only the company parameter is set before the formula. The resort, date and tour
                ' operator parameters follow, interleaved with the formula clauses.
                SetParameters(Gintcompanyid, "intCompanyId")
                ' Bookings are selected by reservation date, not arrival date, and only confirmed,
                ' non-cancelled ones are kept.
                strwhcond = " {vwbookings.Companyid}= " & Gintcompanyid & " and {vwbookings.ReservationDate} >=date(  " & Format(dtpFrom.Value, "yyyy,MM,dd") & " ) and {vwbookings.ReservationDate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookings.cancelledbit}=False and {vwbookings.confirmchk} =True"


                If cboresortname.SelectedIndex > -1 Then

                    If optSummary.Checked = True Then
                    Else
                    End If
                    SetParameters(cboresortname.SelectedValue, "intresortID")
                    strwhcond = strwhcond & " AND  {vwbookings.Resortid}= " & cboresortname.SelectedValue
                Else
                    SetParameters(0, "intresortID")
                End If


                ' The date parameters are day-first text, while the formula compares
                ' ReservationDate through date(yyyy,MM,dd). Both come from the same two pickers.
                SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromdate")
                SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "dttodate")

                ' An unselected tour operator sends intTOID 0 and leaves the formula covering
                ' every operator.
                If cboTouroperator.SelectedIndex > -1 Then
                    If optSummary.Checked = True Then
                    Else
                    End If
                    SetParameters(cboTouroperator.SelectedValue, "intTOID")
                    strwhcond = strwhcond & " AND  {vwbookings.toid}= " & cboTouroperator.SelectedValue

                Else
                    SetParameters(0, "intTOID")
                End If

                If cboTouroperator.SelectedIndex = -1 And cboresortname.SelectedIndex = -1 Then
                    If optSummary.Checked = True Then
                    Else

                    End If
                End If
                If cboTouroperator.SelectedIndex > -1 And cboresortname.SelectedIndex > -1 Then
                    If optSummary.Checked = True Then
                    Else

                    End If
                End If

                ' Example: company 7 with resort 3 and tour operator 5 gives the reservation-date
                ' filter followed by " AND  {vwbookings.Resortid}= 3" and " AND
                ' {vwbookings.toid}= 5".
                objReport.RecordSelectionFormula = strwhcond
                objfrmreport.Text = "Bookings"
                LogonTOServer()
                LoadReport()

                objReport.Refresh()

            ' Three keys share this branch. The arrival forecast reads vwToReplay or
            ' vwbookingsMpwise, and the two client keys read vwClientHandling. strselectedKey
            ' decides the field family at each filter step.
            Case "cArrivalForecast", "cClientArrival", "cClientShdArrival"
                objReport.Load(strReportName)

                SetParameters(Gintcompanyid, "intCompanyId")


                SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromdate")

                SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "dttodate")

                ' For the meal-plan layout, the formula is built only for the arrival forecast
                ' key.
                If optMpwise.Checked = True Then
                    If strselectedKey = "cArrivalForecast" Then
                        strwhcond = " {vwbookingsMpwise.Companyid} = " & Gintcompanyid & " and {vwbookingsMpwise.arrdate} >=date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and {vwbookingsMpwise.arrdate} <=date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookingsMpwise.cancelledbit} = False and {vwbookingsMpwise.confirmchk} = True"
                        If cboMp.SelectedIndex > -1 Then
                            strwhcond = strwhcond & " and {vwbookingsMpwise.mealcode} = " & FormulaText(cboMp.Text) & ""
                        End If
                        ' The resort is sent both as a parameter and as a formula clause. With no
                        ' resort selected, intresortid is 0 and no clause is added.
                        If cboresortname.SelectedIndex > -1 Then
                            SetParameters(cboresortname.SelectedValue, "intresortid")
                            strwhcond = strwhcond & " and {vwbookingsMpwise.Resortid} = " & cboresortname.SelectedValue
                        Else
                            SetParameters(0, "intresortid")
                        End If
                        ' MealCode is trimmed for the parameter, while the formula clause above
                        ' quotes cboMp.Text untrimmed through FormulaText.
                        SetParameters(Trim(cboMp.Text), "MealCode")

                        If dtpFrom.Value = dtpTo.Value Then

                        Else

                        End If
                        objfrmreport.Text = "Arrival List"
                    End If
                    ' The meal-plan arm assigns its formula, logs on and refreshes by itself. The
                    ' option-button chain below belongs only to the other arm.
                    objReport.RecordSelectionFormula = strwhcond
                    LogonTOServer()
                    LoadReport()

                    objReport.Refresh()
                Else
                    If strselectedKey = "cClientArrival" Then
                        ' Client arrivals use ArrivalDate and the Cancelled field of
                        ' vwClientHandling rather than arrdate and cancelledbit. The range is
                        ' inclusive at both ends.
                        strwhcond = " {vwClientHandling.Companyid}=" & Gintcompanyid & " and {vwClientHandling.ArrivalDate} >=date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ")  and {vwClientHandling.ArrivalDate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwClientHandling.Cancelled}=False"
                        objfrmreport.Text = "Handling Client Arrivals"
                        If dtpFrom.Value = dtpTo.Value Then

                        Else

                        End If
                    ElseIf strselectedKey = "cClientShdArrival" Then
                        ' The scheduled client list matches the single day in dtpFrom. dtpTo
                        ' affects only the dttodate parameter.
                        strwhcond = " {vwClientHandling.Companyid}=" & Gintcompanyid & " and {vwClientHandling.ArrivalDate} = date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ")  and {vwClientHandling.Cancelled}=False"

                        objfrmreport.Text = "Handling Client Scheduled Arrivals"
                    Else
                        ' Example: company 7 gives "{vwToReplay.Companyid}=7 and
                        ' {vwToReplay.arrdate}  >=date(yyyy,MM,dd)  And  {vwToReplay.arrdate} <=
                        ' date(yyyy,MM,dd)  and {vwToReplay.cancelledbit}=False" before any option
                        ' clause is appended.
                        strwhcond = "{vwToReplay.Companyid}=" & Gintcompanyid & " and {vwToReplay.arrdate}  >=date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ")  And  {vwToReplay.arrdate} <=   date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ")  and {vwToReplay.cancelledbit}=False"
                        ' The room category and payment filters apply only to the vwToReplay
                        ' forecast. Each one requires its option button to be checked and a value
                        ' to be selected.
                        If optResort.Checked = True And cboRoomcategory.SelectedIndex <> -1 Then
                            strwhcond = strwhcond & " and {vwToReplay.roomcategoryid}=" & cboRoomcategory.SelectedValue
                        End If
                        ' With optPayment checked and a payment mode selected, modeofPayments is
                        ' compared to the selected value. The later optPayment arm adds no further
                        ' clause.
                        If optPayment.Checked = True And cboPayment.SelectedIndex <> -1 Then strwhcond = strwhcond & " and {vwToReplay.modeofPayments}=" & cboPayment.SelectedValue

                        If dtpFrom.Value = dtpTo.Value Then

                        Else

                        End If
                        objfrmreport.Text = "Arrival List"
                    End If

                    ' Client keys filter vwClientHandling fields, while the forecast filters
                    ' vwToReplay fields. The same field family must be used throughout, or the
                    ' formula refers to a view the report does not read.
                    If optResort.Checked = True Then
                        If strselectedKey = "cClientArrival" Or strselectedKey = "cClientShdArrival" Then
                            If cboresortname.SelectedIndex > -1 Then
                                ' For client keys, the resort option also sends intTOID as 0, so a
                                ' tour operator chosen in the other box is not passed on this
                                ' path.
                                SetParameters(cboresortname.SelectedValue, "intresortID")
                                SetParameters(0, "intTOID")
                                strwhcond = strwhcond & " AND {vwClientHandling.resortid} = " & cboresortname.SelectedValue
                            Else
                                SetParameters(0, "intresortID")
                                SetParameters(0, "intTOID")
                            End If
                            If strselectedKey = "cClientArrival" Then
                                If dtpFrom.Value = dtpTo.Value Then

                                Else

                                End If
                            Else


                            End If
                        Else
                            If cboresortname.SelectedIndex > -1 Then
                                strwhcond = strwhcond & " and {vwToReplay.Resortid}= " & cboresortname.SelectedValue
                                SetParameters(cboresortname.SelectedValue, "intresortID")
                                SetParameters(0, "intTOID")
                            Else
                                SetParameters(0, "intresortID")
                                SetParameters(0, "intTOID")
                            End If
                            ' ShowTO is set only for the forecast key under the resort option. It
                            ' is taken from chkAllCategory, as in the resort request branch.
                            If chkAllCategory.Checked = True Then
                                SetParameters(True, "ShowTO")
                            Else
                                SetParameters(False, "ShowTO")
                            End If
                            Call arrivalforecastcaption()
                            ' The forecast's formula is assigned here and then again, unchanged,
                            ' after the option chain. Both assignments carry the same text.
                            objReport.RecordSelectionFormula = strwhcond
                        End If
                    ElseIf optTO.Checked = True Then
                        If strselectedKey = "cClientArrival" Or strselectedKey = "cClientShdArrival" Then

                            If cboTouroperator.SelectedIndex > -1 Then
                                SetParameters(cboTouroperator.SelectedValue, "intTOID")
                                strwhcond = strwhcond & " AND {vwClientHandling.TOID} = " & cboTouroperator.SelectedValue
                            Else
                                SetParameters(0, "intTOID")

                            End If

                            If strselectedKey = "cClientArrival" Then
                                If dtpFrom.Value = dtpTo.Value Then

                                Else

                                End If
                            Else

                            End If
                        Else
                            If cboTouroperator.SelectedIndex > -1 Then
                                SetParameters(cboTouroperator.SelectedValue, "intTOID")
                                strwhcond = strwhcond & " and {vwToReplay.toid}= " & cboTouroperator.SelectedValue
                            Else
                                SetParameters(0, "intTOID")
                            End If
                            Call arrivalforecastcaption()
                            objReport.RecordSelectionFormula = strwhcond
                        End If
                    ElseIf optFlight.Checked = True Then
                        ' The emptiness test uses the untrimmed text. A box holding only spaces
                        ' passes it and adds a clause that compares the flight number with an
                        ' empty string literal.
                        If strselectedKey = "cClientArrival" Or strselectedKey = "cClientShdArrival" Then
                            If cboFlight.Text <> "" Then
                                strwhcond = strwhcond & " AND {vwClientHandling.ArrFltNo} = " & FormulaText(Trim(cboFlight.Text))
                            End If
                        Else
                            If cboFlight.Text <> "" Then
                                strwhcond = strwhcond & " AND {vwToReplay.ArrFlightno}  = " & FormulaText(Trim(cboFlight.Text))
                            End If
                            Call arrivalforecastcaption()
                        End If
                    ElseIf optPayment.Checked = True Then
                        If strselectedKey = "cArrivalForecast" Then
                            Call arrivalforecastcaption()
                        End If
                        ' Under the payment option, strFlight is still sent, from cboFlight's
                        ' trimmed text, while the payment clause itself was appended earlier and
                        ' only for the forecast key.
                        SetParameters(Trim(cboFlight.Text), "strFlight")
                        If strselectedKey = "cClientArrival" Then
                            If dtpFrom.Value = dtpTo.Value Then

                            Else

                            End If
                        ElseIf strselectedKey = "cClientShdArrival" Then

                        End If
                    Else

                        ' With no filter option checked, both the resort and tour operator
                        ' selections apply, if made. The field family is chosen by the report key.
                        If cboresortname.SelectedIndex > -1 Then
                            ' Example: the forecast key with resort 3, tour operator 5 and no
                            ' option checked appends " and {vwToReplay.Resortid}= 3" and " and
                            ' {vwToReplay.toid}= 5", and sends intresortid 3 and intTOID 5.
                            SetParameters(cboresortname.SelectedValue, "intresortid")
                            If strselectedKey = "cArrivalForecast" Then
                                strwhcond = strwhcond & " and {vwToReplay.Resortid}= " & cboresortname.SelectedValue
                            Else
                                strwhcond = strwhcond & " AND {vwClientHandling.resortid} = " & cboresortname.SelectedValue
                            End If
                        Else
                            SetParameters(0, "intresortid")
                        End If
                        If cboTouroperator.SelectedIndex > -1 Then
                            SetParameters(cboTouroperator.SelectedValue, "intTOID")
                            If strselectedKey = "cArrivalForecast" Then
                                strwhcond = strwhcond & " and {vwToReplay.toid}= " & cboTouroperator.SelectedValue
                            Else
                                strwhcond = strwhcond & " AND {vwClientHandling.toid} = " & cboTouroperator.SelectedValue
                            End If
                        Else
                            SetParameters(0, "intTOID")
                        End If


                    End If
                    If strselectedKey = "cClientShdArrival" Then
                    End If
                    ' The final formula is assigned only after every clause has been appended.
                    objReport.RecordSelectionFormula = strwhcond

                    If strselectedKey = "cArrivalForecast" Then

                    End If

                    ' These calls run only in the non meal-plan arm. The meal-plan arm above has
                    ' its own logon, load and refresh.
                    LogonTOServer()
                    LoadReport()


                    objReport.Refresh()
                End If
            ' Departures follow the arrivals pattern on depdate or DepDate. The forecast reads
            ' vwToReplay or vwbookingsMpwise, and the two client keys read vwClientHandling.
            Case "cDepartureForecast", "CClientDeparture", "CClientShdDeparture"

                objReport.Load(strReportName)

                SetParameters(Gintcompanyid, "intCompanyId")
                ' Departure parameters are sent year-first (yyyy/MM/dd), while the arrival branch
                ' above sends day-first text.
                SetParameters(Format(dtpFrom.Value, "yyyy/MM/dd"), "dtfromdate")

                SetParameters(Format(dtpTo.Value, "yyyy/MM/dd"), "dttodate")

                ' In the meal-plan layout only cDepartureForecast builds and assigns a formula.
                ' The shared logon and refresh at the end of this branch run for every key.
                If optMpwise.Checked = True Then
                    If strselectedKey = "cDepartureForecast" Then

                        ' Only confirmed, non-cancelled meal-plan rows whose departure date falls
                        ' in the inclusive range are kept.
                        strwhcond = " {vwbookingsMpwise.Companyid} = " & Gintcompanyid & " and {vwbookingsMpwise.depdate} >=date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and {vwbookingsMpwise.depdate} <=date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookingsMpwise.cancelledbit} = False and {vwbookingsMpwise.confirmchk} = True"


                        If cboMp.SelectedIndex > -1 Then
                            strwhcond = strwhcond & " and {vwbookingsMpwise.mealcode} = " & FormulaText(cboMp.Text) & ""

                        End If
                        If cboresortname.SelectedIndex > -1 Then
                            SetParameters(cboresortname.SelectedValue, "intresortid")
                            strwhcond = strwhcond & " and {vwbookingsMpwise.Resortid} = " & cboresortname.SelectedValue
                        Else
                            SetParameters(0, "intresortid")
                        End If
                        ' MealCode gets the trimmed box text even when no meal plan is selected.
                        ' The formula clause above is added only for a selected item.
                        SetParameters(Trim(cboMp.Text), "MealCode")

                        If dtpFrom.Value = dtpTo.Value Then

                        Else

                        End If
                        objfrmreport.Text = "Departure List"


                        objReport.RecordSelectionFormula = strwhcond
                    End If

                Else
                    If strselectedKey = "CClientDeparture" Then
                        ' Client departures compare DepDate over the inclusive range. The
                        ' scheduled client key below matches the From day only, and both keys
                        ' share one caption.
                        strwhcond = " {vwClientHandling.Companyid}=" & Gintcompanyid & " and {vwClientHandling.DepDate} >=date(  " & Format(dtpFrom.Value, "yyyy,MM,dd") & ")  and {vwClientHandling.DepDate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwClientHandling.Cancelled}=False"
                        objfrmreport.Text = "Handling Client Departure"
                    ElseIf strselectedKey = "CClientShdDeparture" Then
                        strwhcond = " {vwClientHandling.Companyid}=" & Gintcompanyid & " and {vwClientHandling.DepDate} = date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and {vwClientHandling.Cancelled}=False"
                        objfrmreport.Text = "Handling Client Departure"
                    Else
                        ' The forecast keeps non-cancelled vwToReplay rows departing within the
                        ' inclusive range. Optional clauses are appended after this.
                        strwhcond = "{vwToReplay.Companyid}=" & Gintcompanyid & " and {vwToReplay.depdate}  >=date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ")  And  {vwToReplay.depdate} <=   date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ")  and {vwToReplay.cancelledbit}=False"
                        objfrmreport.Text = "Departure List"

                    End If

                    ' The room category clause uses a vwToReplay field, so it is limited to the
                    ' forecast key even when the resort option is checked for a client report.
                    If optResort.Checked = True And cboRoomcategory.SelectedIndex <> -1 And strselectedKey = "cDepartureForecast" Then strwhcond = strwhcond & " and {vwToReplay.roomcategoryid}=" & cboRoomcategory.SelectedValue

                    If strselectedKey = "CClientDeparture" Then
                        If dtpFrom.Value = dtpTo.Value Then

                        Else

                        End If
                    Else
                        If strselectedKey = "CClientShdDeparture" Then

                        Else
                            If dtpFrom.Value = dtpTo.Value Then

                            Else

                            End If
                        End If
                    End If

                    If optResort.Checked = True Then
                        If strselectedKey = "CClientDeparture" Or strselectedKey = "CClientShdDeparture" Then
                            ' For client keys the resort option sends intTOID as 0, and appends
                            ' the resortid clause only when a resort is selected.
                            If cboresortname.SelectedIndex > -1 Then
                                SetParameters(cboresortname.SelectedValue, "intresortID")
                                SetParameters(0, "intTOID")
                                strwhcond = strwhcond & " AND {vwClientHandling.resortid} = " & cboresortname.SelectedValue
                            Else
                                SetParameters(0, "intresortID")
                                SetParameters(0, "intTOID")
                            End If
                        Else
                            ' For the forecast, the resort clause and intresortID are set
                            ' together, and intTOID is sent as 0 either way.
                            If cboresortname.SelectedIndex > -1 Then
                                strwhcond = strwhcond & " and {vwToReplay.Resortid}= " & cboresortname.SelectedValue
                                SetParameters(cboresortname.SelectedValue, "intresortID")
                                SetParameters(0, "intTOID")
                            Else
                                SetParameters(0, "intresortID")
                                SetParameters(0, "intTOID")
                            End If

                            ' ShowTO follows chkAllCategory, but it is set only on the forecast
                            ' path of the resort option.
                            If chkAllCategory.Checked = True Then
                                SetParameters(True, "ShowTO")
                            Else
                                SetParameters(False, "ShowTO")
                            End If


                        End If

                        If strselectedKey = "CClientDeparture" Then
                            If dtpFrom.Value = dtpTo.Value Then

                            Else

                            End If
                        Else
                            If strselectedKey = "CClientShdDeparture" Then

                            Else
                                If dtpFrom.Value = dtpTo.Value Then

                                Else

                                End If
                            End If
                        End If
                    ElseIf optTO.Checked = True Then
                        ' Under the tour operator option, the field family depends on the key:
                        ' TOID on vwClientHandling for client reports, toid on vwToReplay for the
                        ' forecast.
                        If strselectedKey = "CClientDeparture" Or strselectedKey = "CClientShdDeparture" Then
                            If cboTouroperator.SelectedIndex > -1 Then
                                SetParameters(cboTouroperator.SelectedValue, "intTOID")
                                strwhcond = strwhcond & " AND {vwClientHandling.TOID} = " & cboTouroperator.SelectedValue
                            Else
                                SetParameters(0, "intTOID")
                            End If
                        Else
                            If cboTouroperator.SelectedIndex > -1 Then
                                SetParameters(cboTouroperator.SelectedValue, "intTOID")
                                strwhcond = strwhcond & " and {vwToReplay.toid}= " & cboTouroperator.SelectedValue
                            Else
                                SetParameters(0, "intTOID")
                            End If

                        End If

                        If cboTouroperator.SelectedIndex > -1 Then SetParameters(cboTouroperator.SelectedValue, "intTOID") Else SetParameters(0, "intTOID")


                        If strselectedKey = "CClientDeparture" Then
                            If dtpFrom.Value = dtpTo.Value Then

                            Else

                            End If
                        Else
                            If strselectedKey = "CClientShdDeparture" Then

                            Else
                                If dtpFrom.Value = dtpTo.Value Then

                                Else

                                End If
                            End If
                        End If
                    ElseIf optFlight.Checked = True Then
                        If strselectedKey = "CClientDeparture" Or strselectedKey = "CClientShdDeparture" Then
                            If cboFlight.Text <> "" Then
                                strwhcond = strwhcond & " AND {vwClientHandling.ArrFltNo} = " & FormulaText(Trim(cboFlight.Text))
                            End If
                        Else
                            If cboFlight.Text <> "" Then
                                strwhcond = strwhcond & " AND {vwToReplay.DepFlightno}  = " & FormulaText(Trim(cboFlight.Text))
                            End If
                        End If
                        ' strFlight is sent from cboFlight's trimmed text for every key under the
                        ' flight option, even when the box is empty.
                        SetParameters(Trim(cboFlight.Text), "strFlight")

                        If strselectedKey = "CClientDeparture" Then
                            If dtpFrom.Value = dtpTo.Value Then

                            Else

                            End If
                        Else
                            If strselectedKey = "CClientShdDeparture" Then

                            Else
                                If dtpFrom.Value = dtpTo.Value Then

                                Else

                                End If
                            End If
                        End If
                    Else
                        ' Same pattern as the arrivals branch: both selections apply, using
                        ' vwToReplay fields for the forecast and vwClientHandling fields for
                        ' client reports.
                        If cboresortname.SelectedIndex > -1 Then
                            SetParameters(cboresortname.SelectedValue, "intresortid")
                            If strselectedKey = "cDepartureForecast" Then
                                strwhcond = strwhcond & " and {vwToReplay.Resortid}= " & cboresortname.SelectedValue
                            Else
                                strwhcond = strwhcond & " AND {vwClientHandling.resortid} = " & cboresortname.SelectedValue
                            End If
                        Else
                            SetParameters(0, "intresortid")
                        End If
                        If cboTouroperator.SelectedIndex > -1 Then
                            SetParameters(cboTouroperator.SelectedValue, "intTOID")
                            If strselectedKey = "cDepartureForecast" Then
                                strwhcond = strwhcond & " and {vwToReplay.toid}= " & cboTouroperator.SelectedValue
                            Else
                                strwhcond = strwhcond & " AND {vwClientHandling.toid} = " & cboTouroperator.SelectedValue
                            End If
                        Else
                            SetParameters(0, "intTOID")
                        End If

                    End If
                    If strselectedKey = "CClientShdDeparture" Then
                    End If
                    ' The formula is assigned once, after the option chain. In the meal-plan arm
                    ' it was assigned inside that arm instead.
                    objReport.RecordSelectionFormula = strwhcond
                End If
                ' Logon, LoadReport and Refresh sit outside the If, so they run for both layouts
                ' and all three keys.
                LogonTOServer()
                LoadReport()

                objReport.Refresh()


            Case "carrStat"
                ' Three layouts are available. Arrival-date and summary views run on @-prefixed
                ' procedure parameters, while detailed views filter vwbookings through the record
                ' formula instead.
                If optArrDate.Checked = True Then
                    ' The arrival-date layout passes no resort value. The dates are day-first text
                    ' in @strArrivaldt and @strDepDate.
                    objReport.Load(strReportName)

                    SetParameters(Gintcompanyid, "@intCompanyId")
                    ' Dates are sent day-first (dd/MM/yyyy) to these @ parameters.
                    SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "@strArrivaldt")
                    SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "@strDepDate")
                    If cboTouroperator.SelectedIndex = -1 Then
                        ' @intCountryid receives the selected tour operator value, or 0 when none
                        ' is chosen.
                        SetParameters(0, "@intCountryid")
                    Else
                        SetParameters(cboTouroperator.SelectedValue, "@intCountryid")
                    End If

                ElseIf optArrTo.Checked = True Then
                    ' By tour operator, Summary uses the same @ parameters as the arrival-date
                    ' layout, while Detailed switches to un-prefixed names and a record formula.
                    objReport.Load(strReportName)
                    If optSummary.Checked = True Then
                        SetParameters(Gintcompanyid, "@intCompanyId")
                        SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "@strArrivaldt")
                        SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "@strDepDate")
                        If cboTouroperator.SelectedIndex = -1 Then
                            SetParameters(0, "@intCountryid")
                        Else
                            SetParameters(cboTouroperator.SelectedValue, "@intCountryid")
                        End If
                    Else
                        SetParameters(Gintcompanyid, "intCompanyId")
                        ' In the detailed view, only confirmed, non-cancelled arrivals in the
                        ' range are kept. The tour operator clause is added only when one is
                        ' chosen.
                        strwhcond = " {vwbookings.Companyid}= " & Gintcompanyid & " and {vwbookings.arrdate} >=date(  " & Format(dtpFrom.Value, "yyyy,MM,dd") & " ) and {vwbookings.arrdate} <= date(  " & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookings.cancelledbit}=False and {vwbookings.confirmchk} =True"
                        ' intToid is 0 when no tour operator is chosen. In that case no toid
                        ' clause is added, so confirmed arrivals for all operators appear.
                        If cboTouroperator.SelectedIndex = -1 Then
                            SetParameters(0, "intToid")
                        Else
                            strwhcond = strwhcond & " AND  {vwbookings.toid}= " & cboTouroperator.SelectedValue
                            SetParameters(cboTouroperator.SelectedValue, "intToid")

                        End If
                        objReport.RecordSelectionFormula = strwhcond

                    End If
                ElseIf optArrResort.Checked = True Then
                    ' By resort, the layouts split the same way as by tour operator, with the
                    ' resort box taking the place of the tour operator box.
                    objReport.Load(strReportName)
                    If optSummary.Checked = True Then
                        SetParameters(Gintcompanyid, "@intCompanyId")
                        SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "@strArrivaldt")
                        SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "@strDepDate")
                        If cboresortname.SelectedIndex = -1 Then
                            ' In the resort summary, the resort value goes into @intCountryid, or
                            ' 0 when no resort is chosen.
                            SetParameters(0, "@intCountryid")
                        Else
                            SetParameters(cboresortname.SelectedValue, "@intCountryid")
                        End If
                    Else
                        SetParameters(Gintcompanyid, "intCompanyId")
                        strwhcond = " {vwbookings.Companyid}= " & Gintcompanyid & " and {vwbookings.arrdate} >=date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & " ) and {vwbookings.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookings.cancelledbit}=False and {vwbookings.confirmchk} =True"
                        ' Mirrors the tour operator detail: without a resort, intResortid is 0 and
                        ' no clause is added. Otherwise both the parameter and the clause carry
                        ' the selected value.
                        If cboresortname.SelectedIndex = -1 Then
                            SetParameters(0, "intResortid")
                        Else
                            SetParameters(cboresortname.SelectedValue, "intResortid")
                            strwhcond = strwhcond & " AND  {vwbookings.Resortid}= " & cboresortname.SelectedValue
                        End If
                    End If

                End If

                ' On the parameter-driven paths (arrival date, or summary by tour operator or
                ' resort), strwhcond is still "" here, so those reports get an empty record
                ' selection formula.
                objReport.RecordSelectionFormula = strwhcond
                ' A single caption is used for every arrival-statistics layout.
                objfrmreport.Text = "Arrival Statistics"
                LogonTOServer()
                LoadReport()

                objReport.Refresh()


            Case "cArrNation"
                ' Arrivals by nationality run on @ parameters with year-first dates. Only the
                ' caption shows the dates day-first.
                objReport.Load(strReportName)
                SetParameters(Gintcompanyid, "@intCompanyId")
                SetParameters(Format(dtpFrom.Value, "yyyy/MM/dd"), "@strArrivaldt")
                SetParameters(Format(dtpTo.Value, "yyyy/MM/dd"), "@strDepDate")

                ' The selected value of cboFlight is sent as @intCountryid, and 0 is sent when
                ' nothing is selected.
                If cboFlight.SelectedIndex = -1 Then
                    SetParameters(0, "@intCountryid")

                    ' Captions start with an asterisk and show the chosen range day-first, for
                    ' example "* Nationality wise Arrival from dd/MM/yyyy to dd/MM/yyyy".
                    objfrmreport.Text = "* Nationality wise Arrival from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy")
                Else
                    SetParameters(cboFlight.SelectedValue, "@intCountryid")
                    objfrmreport.Text = "* Arrival summary of " & cboFlight.Text & " from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy")
                End If

                If cboresortname.SelectedIndex > -1 Then
                    SetParameters(cboresortname.SelectedValue, "@intresortid")
                    ' When a resort is chosen, its display text is appended after " - " to
                    ' whichever caption was built above.
                    objfrmreport.Text = objfrmreport.Text & " - " & cboresortname.Text
                Else
                    SetParameters(0, "@intresortid")
                End If

                ' strwhcond is still "" in this branch, so the formula is empty and filtering is
                ' left to the parameters.
                objReport.RecordSelectionFormula = strwhcond
                LogonTOServer()
                LoadReport()

                objReport.Refresh()


            ' Both unbilled reports share these parameters. The two keys differ only in the record
            ' formula built below.
            Case "CResNotBilled", "CResNotinvoiced"
                objReport.Load(strReportName)
                ' Company and user id parameters are set for both keys. intUserID comes from
                ' GintuserId, the same value used for the user name lookup.
                SetParameters(Gintcompanyid, "intCompanyID")
                SetParameters(GintuserId, "intUserID")
                ' The report name and date-range text parameters are sent empty.
                SetParameters("", "strReportName")
                SetParameters("", "strFromToDates")
                ' The date parameters are year-first text, while the formulas below build their
                ' own date() values from the same pickers.
                SetParameters(Format(dtpFrom.Value, "yyyy/MM/dd"), "dtfromDate")
                SetParameters(Format(dtpTo.Value, "yyyy/MM/dd"), "dttoDate")

                If strselectedKey = "CResNotinvoiced" Then
                    objfrmreport.Text = "Reservations Not Invoiced"

                    ' Each combination of resort and tour operator selection gets its own complete
                    ' string, repeating the join, company, date and cancellation terms. Example
                    ' with both selected: the base terms plus " AND  {vwbookings.toid}= 5" and "
                    ' AND  {vwbookings.Resortid}= 3".
                    If cboTouroperator.SelectedIndex > -1 And cboresortname.SelectedIndex > -1 Then
                        ' {?intCompanyID} is a reference to the report parameter, not a literal,
                        ' so this formula depends on intCompanyID being set above before the
                        ' report is refreshed. The first two terms join vwbookings to
                        ' vwbookingnotinvoiced on reservation and company inside the formula
                        ' itself.
                        strwhcond = "{vwbookings.ReservationID} = {vwbookingnotinvoiced.reservationid} and " & " {vwbookingnotinvoiced.companyid} = {vwbookings.Companyid} and " & " {vwbookings.Companyid}={?intCompanyID} and {vwbookings.arrdate} >= date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and " & " {vwbookings.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ")  and {vwbookings.cancelledbit}=False "
                        strwhcond = strwhcond & " AND  {vwbookings.toid}= " & cboTouroperator.SelectedValue
                        strwhcond = strwhcond & " AND  {vwbookings.Resortid}= " & cboresortname.SelectedValue
                    Else
                        If cboresortname.SelectedIndex > -1 And cboTouroperator.SelectedIndex = -1 Then
                            strwhcond = "{vwbookings.ReservationID} = {vwbookingnotinvoiced.reservationid} and " & " {vwbookingnotinvoiced.companyid} = {vwbookings.Companyid} and " & " {vwbookings.Companyid}={?intCompanyID} and {vwbookings.arrdate} >= date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ")  and " & " {vwbookings.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ")  and {vwbookings.cancelledbit}=False and {vwbookings.Resortid}= " & cboresortname.SelectedValue
                        ElseIf cboresortname.SelectedIndex = -1 And cboTouroperator.SelectedIndex > -1 Then
                            strwhcond = "{vwbookings.ReservationID} = {vwbookingnotinvoiced.reservationid} and " & " {vwbookingnotinvoiced.companyid} = {vwbookings.Companyid} and " & " {vwbookings.Companyid}={?intCompanyID} and {vwbookings.arrdate} >= date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and " & " {vwbookings.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ")  and {vwbookings.cancelledbit}=False and {vwbookings.Toid}= " & cboTouroperator.SelectedValue
                        Else
                            ' With neither box selected, only the join, company, date-range and
                            ' non-cancelled terms remain.
                            strwhcond = "{vwbookings.ReservationID} = {vwbookingnotinvoiced.reservationid} and " & " {vwbookingnotinvoiced.companyid} = {vwbookings.Companyid} and " & " {vwbookings.Companyid}={?intCompanyID} and {vwbookings.arrdate} >= date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and " & " {vwbookings.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ")  and {vwbookings.cancelledbit}=False "
                        End If
                    End If
                    ' Summary keeps only confirmed reservations and Detailed keeps only
                    ' unconfirmed ones. If neither option is checked, no confirmation condition is
                    ' added.
                    If optSummary.Checked = True Then
                        strwhcond = strwhcond & " And {vwbookings.confirmchk} = True"
                    ElseIf optDetailed.Checked = True Then
                        strwhcond = strwhcond & " And {vwbookings.confirmchk} = False"
                    End If

                Else
                    ' Unlike the not-invoiced formula, this one compares Companyid to
                    ' Gintcompanyid directly instead of to the {?intCompanyID} parameter.
                    objfrmreport.Text = "Reservation Not Billed"
                    ' Not billed means arrival in range, not cancelled and BillChk False. Resort
                    ' and tour operator clauses are added only when those boxes have a selection.
                    strwhcond = " {vwbookings.Companyid}= " & Gintcompanyid & " and {vwbookings.arrdate} >=date(  " & Format(dtpFrom.Value, "yyyy,MM,dd") & " ) and {vwbookings.arrdate} <= date(  " & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookings.cancelledbit}= False and {vwbookings.BillChk}=False "
                    ' The nested checks cover all four selection states. Three of them only append
                    ' clauses, and the fourth rewrites the Caption formula field instead.
                    If cboTouroperator.SelectedIndex > -1 And cboresortname.SelectedIndex > -1 Then
                        strwhcond = strwhcond & " AND  {vwbookings.toid}= " & cboTouroperator.SelectedValue
                        strwhcond = strwhcond & " AND  {vwbookings.Resortid}= " & cboresortname.SelectedValue
                    Else
                        If cboresortname.SelectedIndex > -1 And cboTouroperator.SelectedIndex = -1 Then
                            strwhcond = strwhcond & " AND  {vwbookings.Resortid}= " & cboresortname.SelectedValue
                        Else
                            If cboresortname.SelectedIndex = -1 And cboTouroperator.SelectedIndex > -1 Then
                                strwhcond = strwhcond & " AND  {vwbookings.toid}= " & cboTouroperator.SelectedValue
                            Else
                                ' Only when neither a resort nor a tour operator is chosen is the
                                ' report's Caption formula field overwritten. The report must
                                ' define a formula field with that name. The text is wrapped in
                                ' single quotes so that it evaluates as a Crystal string.
                                Dim formfield As FormulaFieldDefinition
                                ' FormulaFields is looked up by name on the loaded report, so this
                                ' lookup must come after Load. It happens only on the path with no
                                ' resort and no tour operator.
                                formfield = objReport.DataDefinition.FormulaFields("Caption")
                                formfield.Text = "'* Pending Bookings To Bill - from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *'"
                            End If
                        End If
                    End If

                End If
                ' One assignment covers both keys, after either the not-invoiced or the not-billed
                ' formula is complete.
                objReport.RecordSelectionFormula = strwhcond
                LogonTOServer()
                LoadReport()
                objReport.Refresh()

            Case "cOccpNation"
                ' Occupancy by nationality sets no record selection formula, so only the
                ' parameters filter it. Its caption is built as in the arrivals-by-nationality
                ' branch, but no resort name is appended.
                objReport.Load(strReportName)
                SetParameters(Gintcompanyid, "@intCompanyid")
                SetParameters(Format(dtpFrom.Value, "yyyy/MM/dd"), "@strFromdt")
                SetParameters(Format(dtpTo.Value, "yyyy/MM/dd"), "@strTodt")

                ' The country parameter comes from cboFlight here as well, with 0 when nothing is
                ' selected.
                If cboFlight.SelectedIndex = -1 Then
                    SetParameters(0, "@intCountryid")
                    objfrmreport.Text = "* Nationality wise Occupancy from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy")
                Else
                    SetParameters(cboFlight.SelectedValue, "@intCountryid")
                    objfrmreport.Text = "* Ocupancy summary of " & cboFlight.Text & " from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy")
                End If

                If cboresortname.SelectedIndex > -1 Then
                    SetParameters(cboresortname.SelectedValue, "@intresortid")

                Else
                    SetParameters(0, "@intresortid")
                End If
                LogonTOServer()
                LoadReport()

                objReport.Refresh()


            Case "COccpStat"
                objReport.Load(strReportName)
                ' Occupancy status uses day-first parameters and a vwToReplay formula. It keeps
                ' only confirmed, non-cancelled stays.
                SetParameters(Gintcompanyid, "intCompanyId")
                SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromdate")
                SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "dttodate")

                ' Overlap test for stays: a booking counts if it arrives on or before the To date
                ' and departs after the From date. Example: for a range of day 5 to day 7, a stay
                ' from day 3 to day 5 is excluded because its departure is not after day 5, while
                ' a stay from day 3 to day 6 is included.
                strwhcond = " {vwToReplay.Companyid}=" & Gintcompanyid & "  and  ( {vwToReplay.arrdate}<= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ")  And   {vwToReplay.depdate} > date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ")  )  and {vwToReplay.cancelledbit}=False and {vwToReplay.confirmchk} =True"


                If cboresortname.SelectedIndex > -1 Then
                    SetParameters(cboresortname.SelectedValue, "intresortID")
                    strwhcond = strwhcond & " and {vwToReplay.Resortid} = " & cboresortname.SelectedValue

                Else
                    SetParameters(0, "intresortID")
                End If

                ' The tour operator parameter is named inttoid here. Each optional filter sends 0
                ' when nothing is chosen and then adds no formula clause.
                If cboTouroperator.SelectedIndex > -1 Then
                    SetParameters(cboTouroperator.SelectedValue, "inttoid")
                    strwhcond = strwhcond & " and {vwToReplay.toid} = " & cboTouroperator.SelectedValue
                Else
                    SetParameters(0, "inttoid")
                End If
                If dtpFrom.Value = dtpTo.Value Then

                Else

                End If

                ' Example: company 7, resort 3 and no tour operator give the overlap formula plus
                ' " and {vwToReplay.Resortid} = 3", with intresortID 3 and inttoid 0.
                objReport.RecordSelectionFormula = strwhcond
                objfrmreport.Text = "Occupancy Status"
                LogonTOServer()
                LoadReport()

                objReport.Refresh()
            Case "CToPerformance", "CResortPerformance"
                ' The performance and status reports read dtpFromdate and dtpTodate, not the
                ' dtpFrom and dtpTo pickers used by the other reports.
                If strselectedKey = "CToPerformance" Then
                    ' Each performance key loads its own template and sends only a company id and
                    ' a year-first date range. No formula and no caption are set.
                    objReport.Load(strReportName)

                    SetParameters(Gintcompanyid, "@intCompanyid")
                    SetParameters(Format(dtpFromdate.Value, "yyyy/MM/dd"), "@fromdt")
                    SetParameters(Format(dtpTodate.Value, "yyyy/MM/dd"), "@todt")
                    LogonTOServer()
                    LoadReport()

                    objReport.Refresh()
                ElseIf strselectedKey = "CResortPerformance" Then
                    objReport.Load(strReportName)

                    ' This report's company parameter is named @companyid. Parameter names must
                    ' match each report's own names exactly.
                    SetParameters(Gintcompanyid, "@companyid")
                    SetParameters(Format(dtpFromdate.Value, "yyyy/MM/dd"), "@fromdt")
                    SetParameters(Format(dtpTodate.Value, "yyyy/MM/dd"), "@todt")


                    LogonTOServer()
                    LoadReport()
                    objReport.Refresh()
                End If


            Case "CViewStatus"
                objReport.Load(strReportName)
                ' The status view uses the same @companyid, @fromdt and @todt names, and the same
                ' pickers, as the resort performance report.
                SetParameters(Gintcompanyid, "@companyid")
                SetParameters(Format(dtpFromdate.Value, "yyyy/MM/dd"), "@fromdt")
                SetParameters(Format(dtpTodate.Value, "yyyy/MM/dd"), "@todt")
                LogonTOServer()
                LoadReport()
                objReport.Refresh()
        End Select

        ' Control reaches here after whichever branch ran. It also comes straight here when
        ' strselectedKey matches no Case, in which case no template is loaded and nothing is
        ' refreshed.
        Exit Sub
    End Sub

    ''Returns the text as a double-quoted Crystal formula string literal
    Private Function FormulaText(ByVal value As String) As String
        ' A null value is treated as empty, so the result is the two-character literal "".
        If value Is Nothing Then value = ""
        ' Embedded double quotes are doubled so the text stays a single Crystal string literal.
        ' For example, AB"1 becomes "AB""1". Every flight and meal code put into a formula passes
        ' through here.
        Return Chr(34) & value.Replace(Chr(34), Chr(34) & Chr(34)) & Chr(34)
    End Function

#End Region


End Class
#End Region '#End of Report class  
