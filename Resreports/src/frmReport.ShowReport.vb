#Region " Importing Namespaces "
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports CommonModule
Imports FiesMessageBox
Imports FiesMessageBox.FiesMsgBox
#End Region

Partial Public Class frmReport
    Inherits System.Windows.Forms.Form

#Region "Showreport"

    Sub Showreport(ByVal Objrpt As CrystalDecisions.Windows.Forms.CrystalReportViewer)
        'Open Subreport
        subrep = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' strMessage stays empty for the whole method. It is only used as the search text given to
        ' Replace when message formulas are built, and VB's Replace returns the text unchanged
        ' when the search string is empty.
        Dim strMessage As String = ""
        Dim strFromToDates As String
        Dim intCount As Integer
        Dim intCount1 As Integer
        Dim strcondition As String
        Dim strType As String

        ' The user name is fetched before any validation because two cases need it: the Occupancy
        ' Report passes it as strusername, and the Vouchers case writes it into the Username
        ' formula. The user and company ids are concatenated straight into the SQL text.
        Dim rstUsername As String = objclsRes.fnReturnField("Select username from userheader where userid = " & _
                          GintuserId & " and companyid=" & Gintcompanyid & "")

        ' CheckEntries reports problems by clearing the form-level flgchk, so the flag must be set
        ' to True first. Otherwise a False left over from an earlier run would block every later
        ' report.
        flgchk = True
        CheckEntries()
        If flgchk = False Then Exit Sub
        ' GetCompanyDetails runs before any report branch. If it throws, the method ends quietly
        ' with no message and no report, so nothing below runs on partly loaded company data.
        Try
            GetCompanyDetails()
        Catch ex As Exception
            Exit Sub
        End Try
        ' strcondition is the Crystal record selection formula being built. Cases append " and
        ' ..." clauses to it. An empty string also serves two other roles: the "nothing selected"
        ' test in list-driven cases, and the empty @whereCond parameter.
        strcondition = ""
        ' This is a validation pass ahead of the main dispatch. These three selections cannot run
        ' without a resort, so the tab already opened for the report is removed and no empty tab
        ' stays in UtabReportViewer.
        Select Case strselectedtext
            Case "cResortRequest", "cRooming", "Room Category Status Resort wise "
                If cboresortname.SelectedIndex = -1 Then
                    FiesMsgBox.Show("Select Resort", GstrMsgboxCaption, CYButtons.OK, CYIcon.Information)
                    UtabReportViewer.Tabs.Remove(UtabReportViewer.SelectedTab)
                    cboresortname.Focus()
                    Exit Sub
                End If
        End Select
        ' Main dispatch. Case labels must match strselectedtext exactly, including the trailing
        ' space many of them carry (for example "Occupancy Report " and "Bookings "). A label
        ' without that space is never reached.
        Select Case strselectedtext
            ' Audit Reports read the separate dtpFromdate and dtpTodate pickers. At least one of
            ' user or interface must be chosen. The one left empty is passed as a "no filter"
            ' value: 0 for pUser and an empty string for pTransaction.
            Case "Audit Reports"
                If cboSalesPerson.SelectedIndex = -1 And cboInterface.SelectedIndex = -1 Then
                    FiesMsgBox.Show("Enter UserName or Interface Name", GstrMsgboxCaption, CYButtons.OK, CYIcon.Information)
                    cboSalesPerson.Focus()
                    Exit Sub
                End If
                ' Audit parameters receive the dates as dd/MM/yyyy text, not as Date values.
                SetParameters(Format(dtpFromdate.Value, "dd/MM/yyyy"), "pStartDate")
                SetParameters(Format(dtpTodate.Value, "dd/MM/yyyy"), "pEndDate")
                If cboSalesPerson.SelectedIndex > -1 Then
                    SetParameters(cboSalesPerson.SelectedValue, "pUser")
                    ' The tooltip text is written in sequence: user, then interface, then the
                    ' combined text when both are chosen. The last matching assignment is the one
                    ' the tab shows.
                    UtabReportViewer.Tabs(strselectedKey).ToolTipText = "Audit Reports for the User  " & cboSalesPerson.Text & " from " & Format(dtpFromdate.Value, "dd/MM/yyyy") & " to " & Format(dtpTodate.Value, "dd/MM/yyyy") & " on all Transctions"
                Else
                    SetParameters(0, "pUser")
                End If
                If cboInterface.SelectedIndex > -1 Then
                    SetParameters(cboInterface.Text, "pTransaction")
                    UtabReportViewer.Tabs(strselectedKey).ToolTipText = "Audit Reports for the Interface  " & cboInterface.Text & " from " & Format(dtpFromdate.Value, "dd/MM/yyyy") & " to " & Format(dtpTodate.Value, "dd/MM/yyyy") & " by all Users"
                Else
                    SetParameters("", "pTransaction")
                End If
                If cboSalesPerson.SelectedIndex > -1 And cboInterface.SelectedIndex > -1 Then
                    UtabReportViewer.Tabs(strselectedKey).ToolTipText = "Audit Reports for the User  " & cboSalesPerson.Text & " from " & Format(dtpFromdate.Value, "dd/MM/yyyy") & " to " & Format(dtpTodate.Value, "dd/MM/yyyy") & " on " & cboInterface.Text & "  Transaction"
                End If
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' Three arrival reports share this branch. Parameters take dd/MM/yyyy strings, while
            ' formula dates use Format "yyyy,MM,dd" so the three numbers become the arguments of
            ' Crystal's date(year, month, day) function.
            Case "Arrival Forecast", "Client Arrival Forecast", "Client Scheduled Arrival"
                SetParameters(Gintcompanyid, "intCompanyId")
                SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromdate")
                ' When blclientArrival is set, both dtfromdate and dttodate get the From date, so
                ' the report covers a single day. The same flag later also stops strcondition from
                ' being applied as the main selection formula.
                If blclientArrival = True Then
                    SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dttodate")
                Else
                    SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "dttodate")
                End If
                ' VB's And binds tighter than Or, so this reads as (Client Arrival Forecast and
                ' flight option) or (Client Scheduled Arrival and flight option). strFlight gets a
                ' single space here, which the flight-wise block below may overwrite.
                If strselectedtext = "Client Arrival Forecast" And optFlight.Checked = True Or strselectedtext = "Client Scheduled Arrival" And optFlight.Checked = True Then
                    SetParameters(" ", "strFlight")
                End If
                ' Meal-plan mode. The view vwbookingsMpwise is filtered only for "Arrival
                ' Forecast". For the two client reports, strcondition is still empty when it is
                ' handed to the rptMeal subreport below.
                If optMpwise.Checked = True Then
                    If strselectedtext = "Arrival Forecast" Then
                        ' The filter keeps rows whose arrival date lies inside From..To inclusive
                        ' and that are not cancelled and are confirmed. With From and To on the
                        ' same day, only that day's confirmed, uncancelled arrivals are selected.
                        strcondition = " {vwbookingsMpwise.Companyid} = " & Gintcompanyid & " and {vwbookingsMpwise.arrdate} >=date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and {vwbookingsMpwise.arrdate} <=date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookingsMpwise.cancelledbit} = False and {vwbookingsMpwise.confirmchk} = True"
                        If cboMp.SelectedIndex > -1 Then
                            ' The meal code is compared as a text literal, so it is wrapped in
                            ' Chr(34) double quotes and any double quote inside it is doubled by
                            ' EscapeFormulaQuote. A code A"B becomes "A""B" in the formula.
                            strcondition += " and {vwbookingsMpwise.mealcode} = " & Chr(34) & EscapeFormulaQuote(cboMp.Text, Chr(34)) & Chr(34)
                        End If
                        If cboresortname.SelectedIndex > -1 Then
                            SetParameters(cboresortname.SelectedValue, "intresortid")
                            strcondition = strcondition & " and {vwbookingsMpwise.Resortid} = " & cboresortname.SelectedValue
                        Else
                            SetParameters(0, "intresortid")
                        End If
                        ' MealCode is always set from the trimmed combo text, which is empty when
                        ' no meal plan is picked.
                        SetParameters(Trim(cboMp.Text), "MealCode")
                        ' Captions are formula fields, so the text is a Crystal string literal,
                        ' here in single quotes. A same-day range prints "on <date>", otherwise
                        ' "on <from> to <to>". The comparison uses the full picker values, time of
                        ' day included.
                        If dtpFrom.Value = dtpTo.Value Then
                            objReport.DataDefinition.FormulaFields("Caption").Text = "'* Arrival Forecast on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *-Mealplan wise'"
                            UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                        Else
                            objReport.DataDefinition.FormulaFields("Caption").Text = "'* Arrival Forecast on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *-Mealplan wise'"
                            UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                        End If
                    End If
                    ' In meal-plan mode the selection is applied only to the rptMeal subreport.
                    ' The main report's RecordSelectionFormula is not touched on this path before
                    ' loading.
                    subrep = objReport.OpenSubreport("rptMeal")
                    subrep.RecordSelectionFormula = strcondition
                    LogonTOServer()
                    LoadReportTest(Objrpt)
                Else
                    ' Non-meal-plan path. Client Arrival Forecast sets its own parameters with
                    ' differently cased names (intCompanyID, dtfromDate, dttoDate) on top of those
                    ' set above, and renames the window through objfrmreport.Text.
                    If strselectedtext = "Client Arrival Forecast" Then
                        SetParameters(Gintcompanyid, "intCompanyID")
                        SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromDate")
                        SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "dttoDate")
                        objfrmreport.Text = "Handling Client Arrivals"
                        If dtpFrom.Value = dtpTo.Value Then
                            ' The doubled quotes in the VB literal produce a double-quoted Crystal
                            ' string, for example "* Handling Client arrivals   on <date> *".
                            objReport.DataDefinition.FormulaFields("Caption").Text = """* Handling Client arrivals   on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *"""
                            UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                        Else
                            objReport.DataDefinition.FormulaFields("Caption").Text = """* Handling Client arrivals   from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                            UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                        End If
                    ElseIf strselectedtext = "Client Scheduled Arrival" Then
                        ' Client Scheduled Arrival is a single-day report on vwClientHandling. It
                        ' keeps only rows whose ArrivalDate equals the From date and that are not
                        ' cancelled.
                        strcondition = " {vwClientHandling.Companyid}=" & Gintcompanyid & " and {vwClientHandling.ArrivalDate} = date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ")  and {vwClientHandling.Cancelled}=False"
                        objfrmreport.Text = "Handling Client Scheduled Arrivals"
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Client Scheduled Arrivals " & cboresortname.Text & "  " & cboTouroperator.Text & " on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *"""
                        UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                    Else
                        ' Plain Arrival Forecast works on vwToReplay with an inclusive
                        ' arrival-date range and leaves out cancelled rows. Room category and
                        ' payment filters are added only when their option is on.
                        strcondition = "{vwToReplay.Companyid}=" & Gintcompanyid & " and {vwToReplay.arrdate}  >=date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ")  And  {vwToReplay.arrdate} <=   date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ")  and {vwToReplay.cancelledbit}=False"
                        ' A chosen room category adds both the parameter and a formula clause.
                        ' With the resort option on but no category chosen, RoomCategory gets 0
                        ' and no clause is added.
                        If optResort.Checked = True And cboRoomcategory.SelectedIndex <> -1 Then
                            SetParameters(cboRoomcategory.SelectedValue, "RoomCategory")
                            strcondition = strcondition & " and {vwToReplay.roomcategoryid}=" & cboRoomcategory.SelectedValue
                        ElseIf optResort.Checked = True Then
                            SetParameters(0, "RoomCategory")
                        End If
                        ' The payment mode id is compared as a number, so SelectedValue is
                        ' appended without quotes.
                        If optPayment.Checked = True And cboPayment.SelectedIndex <> -1 Then
                            strcondition = strcondition & " and {vwToReplay.modeofPayments}=" & cboPayment.SelectedValue
                            SetParameters(cboPayment.SelectedValue, "intPayment")
                        ElseIf optPayment.Checked = True Then
                            SetParameters(0, "intPayment")
                        End If
                        If dtpFrom.Value = dtpTo.Value Then
                            objReport.DataDefinition.FormulaFields("Caption").Text = "'* Arrival Forecast on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *'"
                            UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                        Else
                            objReport.DataDefinition.FormulaFields("Caption").Text = "'* Arrival Forecast from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *'"
                            UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                        End If
                    End If
                    ' Grouping-option block. The client reports filter on vwClientHandling and
                    ' Arrival Forecast on vwToReplay, so the same resort or operator choice is
                    ' appended against a different view depending on strselectedtext.
                    If optResort.Checked = True Then
                        If strselectedtext = "Client Arrival Forecast" Or strselectedtext = "Client Scheduled Arrival" Then
                            ' In resort-wise mode intTOID is forced to 0, so an operator left
                            ' selected from an earlier run does not narrow the report.
                            If cboresortname.SelectedIndex > -1 Then
                                SetParameters(cboresortname.SelectedValue, "intresortID")
                                SetParameters(0, "intTOID")
                                strcondition = strcondition & " AND {vwClientHandling.resortid} = " & cboresortname.SelectedValue
                            Else
                                SetParameters(0, "intresortID")
                                SetParameters(0, "intTOID")
                            End If
                            If strselectedtext = "Client Arrival Forecast" Then
                                If dtpFrom.Value = dtpTo.Value Then
                                    objReport.DataDefinition.FormulaFields("Caption").Text = """* Handling Client arrivals   on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " - Resort wise *"""
                                    UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                                Else
                                    objReport.DataDefinition.FormulaFields("Caption").Text = """* Handling Client arrivals   from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Resort wise *"""
                                    UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                                End If
                            Else
                                objReport.DataDefinition.FormulaFields("Caption").Text = """* Client Scheduled Arrivals " & cboresortname.Text & "  " & cboTouroperator.Text & " on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " - Resort wise *"""
                                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                            End If
                        Else
                            If cboresortname.SelectedIndex > -1 Then
                                strcondition = strcondition & " and {vwToReplay.Resortid}= " & cboresortname.SelectedValue
                                SetParameters(cboresortname.SelectedValue, "intresortID")
                                SetParameters(0, "intTOID")
                            Else
                                SetParameters(0, "intresortID")
                                SetParameters(0, "intTOID")
                            End If
                            ' ShowTO passes the checked state of chkAllCategory to the report as a
                            ' Boolean parameter.
                            If chkAllCategory.Checked = True Then
                                SetParameters(True, "ShowTO")
                            Else
                                SetParameters(False, "ShowTO")
                            End If
                            ' arrivalforecastcaption sets the Caption formula for the plain
                            ' Arrival Forecast. It is called after the caption set earlier in this
                            ' branch, so whatever it writes takes the place of that text.
                            Call arrivalforecastcaption()
                        End If
                    ElseIf optTO.Checked = True Then
                        If strselectedtext = "Client Arrival Forecast" Or strselectedKey = "Client Scheduled Arrival" Then
                            If cboTouroperator.SelectedIndex > -1 Then
                                SetParameters(cboTouroperator.SelectedValue, "intTOID")
                                strcondition = strcondition & " AND {vwClientHandling.TOID} = " & cboTouroperator.SelectedValue
                            Else
                                SetParameters(0, "intTOID")
                            End If
                            If strselectedKey = "Client Arrival Forecast" Then
                                If dtpFrom.Value = dtpTo.Value Then
                                    objReport.DataDefinition.FormulaFields("Caption").Text = """* Handling Client arrivals   on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " - Operator wise *"""
                                Else
                                    objReport.DataDefinition.FormulaFields("Caption").Text = """* Handling Client arrivals   from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Operator wise *"""
                                End If
                            Else
                                objReport.DataDefinition.FormulaFields("Caption").Text = """* Client Scheduled Arrivals " & cboresortname.Text & "  " & cboTouroperator.Text & " on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " - Operator wise *"""
                            End If
                        Else
                            If cboTouroperator.SelectedIndex > -1 Then
                                SetParameters(cboTouroperator.SelectedValue, "intTOID")
                                strcondition = strcondition & " and {vwToReplay.toid}= " & cboTouroperator.SelectedValue
                            Else
                                SetParameters(0, "intTOID")
                            End If
                            Call arrivalforecastcaption()
                            UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                        End If
                    ElseIf optFlight.Checked = True Then
                        If strselectedtext = "Client Arrival Forecast" Or strselectedtext = "Client Scheduled Arrival" Then
                            If cboFlight.Text <> "" Then
                                SetParameters(Trim(cboFlight.Text), "strflight")
                                strcondition = strcondition & " AND {vwClientHandling.ArrFltNo} = " & Chr(34) & EscapeFormulaQuote(Trim(cboFlight.Text), Chr(34)) & Chr(34)
                            End If
                        Else
                            If cboFlight.Text <> "" Then
                                SetParameters(Trim(cboFlight.Text), "strflight")
                                strcondition = strcondition & " AND {vwToReplay.ArrFlightno}  = " & Chr(34) & EscapeFormulaQuote(Trim(cboFlight.Text), Chr(34)) & Chr(34)
                            Else
                                SetParameters("", "strflight")
                            End If
                            Call arrivalforecastcaption()
                        End If
                    ElseIf optPayment.Checked = True Then
                        If strselectedtext = "Arrival Forecast" Then
                            Call arrivalforecastcaption()
                            UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                        End If
                        If strselectedtext = "Client Arrival Forecast" Then
                            If dtpFrom.Value = dtpTo.Value Then
                                objReport.DataDefinition.FormulaFields("Caption").Text = """* Handling Client arrivals   on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " - Flight wise *"""
                            Else
                                objReport.DataDefinition.FormulaFields("Caption").Text = """* Handling Client arrivals   from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Operator wise *"""
                            End If
                        ElseIf strselectedtext = "Client Scheduled Arrival" Then
                            objReport.DataDefinition.FormulaFields("Caption").Text = """* Client Scheduled Arrivals " & cboresortname.Text & cboTouroperator.Text & " on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " - Flight wise *"""
                        End If
                    Else
                        If cboTouroperator.SelectedIndex > -1 Then
                            SetParameters(cboTouroperator.SelectedValue, "intTOID")
                            If strselectedtext = "Arrival Forecast" Then
                                strcondition = strcondition & " and {vwToReplay.toid}= " & cboTouroperator.SelectedValue
                            Else
                                strcondition = strcondition & " AND {vwClientHandling.toid} = " & cboTouroperator.SelectedValue
                            End If
                        Else
                            SetParameters(0, "intTOID")
                        End If
                        If cboresortname.SelectedIndex > -1 Then
                            SetParameters(cboresortname.SelectedValue, "intresortid")
                            If strselectedtext = "Arrival Forecast" Then
                                strcondition = strcondition & " and {vwToReplay.Resortid}= " & cboresortname.SelectedValue
                            Else
                                strcondition = strcondition & " AND {vwClientHandling.resortid} = " & cboresortname.SelectedValue
                            End If
                        Else
                            SetParameters(0, "intresortid")
                        End If
                    End If
                    ' Setting PaxBit sits in its own Try. If it throws, a support message is shown
                    ' and the method ends before logon or load, so no report appears.
                    Try
                        If strselectedtext = "Arrival Forecast" Then
                            If ChkOneResort.Checked = True Then
                                SetParameters(True, "PaxBit")
                            End If
                        End If
                    Catch ex As Exception
                        FiesMsgBox.Show("Please contact Example Support", GstrMsgboxCaption, CYButtons.OK, CYIcon.Information)
                        Exit Sub
                    End Try
                    If strselectedtext = "Client Scheduled Arrival" Then
                        ' The message text is trimmed, its double quotes are doubled, and it is
                        ' wrapped as a double-quoted literal for the Message formula. Because
                        ' strMessage is empty, Replace leaves the escaped text as it is.
                        objReport.DataDefinition.FormulaFields("Message").Text = """" & Replace(EscapeFormulaQuote(Trim(txtMessage.Text), """"), strMessage, """ + Chr(13) + """) & """"
                    End If
                    ' For blclientArrival the main report keeps whatever selection formula it
                    ' already had. Otherwise strcondition, with every filter added above, becomes
                    ' the main filter.
                    If blclientArrival = False Then
                        objReport.RecordSelectionFormula = strcondition
                    End If
                    If strselectedtext = "Arrival Forecast" Then
                        ' The rptTosum subreport gets the same filter. With ChkOneResort on, it
                        ' also keeps only rows where PaxBit is true and ResAccID equals 1.
                        subrep = objReport.OpenSubreport("rptTosum")
                        If blclientArrival = False Then
                            If ChkOneResort.Checked = True Then
                                subrep.RecordSelectionFormula = strcondition & " AND {vwtoreplay.PaxBit} = True and {vwToReplay.ResAccID}=1"
                            Else
                                subrep.RecordSelectionFormula = strcondition
                            End If
                        End If
                    End If
                    LogonTOServer()
                    LoadReportTest(Objrpt)
                End If
            ' Arrival Statistics has three modes: by date, by operator and by resort. Summary
            ' modes only pass parameters, with yyyy/MM/dd date strings, and leave strcondition
            ' empty. Detailed modes build a vwbookings formula.
            Case "Arrival Statistics"
                If optArrDate.Checked = True Then
                    SetParameters(Gintcompanyid, "@intCompanyId")
                    SetParameters(Format(dtpFrom.Value, "yyyy/MM/dd"), "@strArrivaldt")
                    SetParameters(Format(dtpTo.Value, "yyyy/MM/dd"), "@strDepDate")
                    If cboTouroperator.SelectedIndex = -1 Then
                        SetParameters(0, "@intCountryid")
                        ' These captions append dtpFrom.Value directly. The date therefore prints
                        ' through VB's default Date-to-String conversion for the current culture,
                        ' not the dd/MM/yyyy format used elsewhere.
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Arrival summary by date from " & dtpFrom.Value & " to " & dtpTo.Value & " *"""
                    Else
                        ' cboTouroperator's value is passed under the parameter name @intCountryid
                        ' here.
                        SetParameters(cboTouroperator.SelectedValue, "@intCountryid")
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Arrival summary by date from " & dtpFrom.Value & " to " & dtpTo.Value & " - " & cboTouroperator.Text & " *"""
                    End If
                ElseIf optArrTo.Checked = True Then
                    ' Reloading from strReportName resets the report document, so it must come
                    ' before any SetParameters call or formula change in this mode. Anything set
                    ' on objReport before this line would be lost.
                    objReport.Load(strReportName)
                    If optSummary.Checked = True Then
                        SetParameters(Gintcompanyid, "@intCompanyId")
                        SetParameters(Format(dtpFrom.Value, "yyyy/MM/dd"), "@strArrivaldt")
                        SetParameters(Format(dtpTo.Value, "yyyy/MM/dd"), "@strDepDate")
                        ' In operator summary with no operator chosen, no Caption is set in this
                        ' branch, so the tooltip below shows whatever Caption the report already
                        ' holds.
                        If cboTouroperator.SelectedIndex = -1 Then
                            SetParameters(0, "@intCountryid")
                        Else
                            SetParameters(cboTouroperator.SelectedValue, "@intCountryid")
                            objReport.DataDefinition.FormulaFields("Caption").Text = """* Arrival summary of " & cboTouroperator.Text & " from " & dtpFrom.Value & " to " & dtpTo.Value & " *"""
                        End If
                    Else
                        SetParameters(Gintcompanyid, "intCompanyId")
                        ' Detailed operator mode selects confirmed, uncancelled bookings arriving
                        ' within From..To inclusive.
                        strcondition = " {vwbookings.Companyid}= " & Gintcompanyid & " and {vwbookings.arrdate} >=date(  " & Format(dtpFrom.Value, "yyyy,MM,dd") & " ) and {vwbookings.arrdate} <= date(  " & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookings.cancelledbit}=False and {vwbookings.confirmchk} =True"
                        If cboTouroperator.SelectedIndex = -1 Then
                            SetParameters(0, "intToid")
                            objReport.DataDefinition.FormulaFields("Caption").Text = """* Arrival statistics  from " & dtpFrom.Value & " to " & dtpTo.Value & " - by agent*"""
                        Else
                            strcondition = strcondition & " AND  {vwbookings.toid}= " & cboTouroperator.SelectedValue
                            SetParameters(cboTouroperator.SelectedValue, "intToid")
                            objReport.DataDefinition.FormulaFields("Caption").Text = """* Arrival statistics of " & cboTouroperator.Text & " from " & dtpFrom.Value & " to " & dtpTo.Value & " *"""
                        End If
                        objReport.RecordSelectionFormula = strcondition
                    End If
                ElseIf optArrResort.Checked = True Then
                    If optSummary.Checked = True Then
                        SetParameters(Gintcompanyid, "@intCompanyId")
                        SetParameters(Format(dtpFrom.Value, "yyyy/MM/dd"), "@strArrivaldt")
                        SetParameters(Format(dtpTo.Value, "yyyy/MM/dd"), "@strDepDate")
                        If cboresortname.SelectedIndex = -1 Then
                            SetParameters(0, "@intCountryid")
                            objReport.DataDefinition.FormulaFields("Caption").Text = """* Arrival summary by  resort from " & dtpFrom.Value & " to " & dtpTo.Value & " *"""
                        Else
                            SetParameters(cboresortname.SelectedValue, "@intCountryid")
                            objReport.DataDefinition.FormulaFields("Caption").Text = """* Arrival summary of " & cboresortname.Text & " from " & dtpFrom.Value & " to " & dtpTo.Value & " *"""
                        End If
                    Else
                        SetParameters(Gintcompanyid, "intCompanyId")
                        ' The sepPaxEntry setting decides whether cancelled and unconfirmed
                        ' bookings are included: when it is True, the cancelledbit and confirmchk
                        ' clauses are left out. The returned field is converted to Boolean on
                        ' assignment.
                        Dim blnSeparateEntry As Boolean = objclsRes.fnReturnField("select sepPaxEntry from settings where companyid=" & Gintcompanyid)
                        If blnSeparateEntry = True Then
                            strcondition = " {vwbookings.Companyid}= " & Gintcompanyid & " and {vwbookings.arrdate} >=date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & " ) and {vwbookings.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") "
                        Else
                            strcondition = " {vwbookings.Companyid}= " & Gintcompanyid & " and {vwbookings.arrdate} >=date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & " ) and {vwbookings.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookings.cancelledbit}=False and {vwbookings.confirmchk} =True"
                        End If
                        If cboresortname.SelectedIndex = -1 Then
                            SetParameters(0, "intResortid")
                            objReport.DataDefinition.FormulaFields("Caption").Text = """* Arrival statistics by resort  from " & dtpFrom.Value & " to " & dtpTo.Value & " *"""
                        Else
                            SetParameters(cboresortname.SelectedValue, "intResortid")
                            strcondition = strcondition & " AND  {vwbookings.Resortid}= " & cboresortname.SelectedValue
                            objReport.DataDefinition.FormulaFields("Caption").Text = """* Arrival statistics of " & cboresortname.Text & " from " & dtpFrom.Value & " to " & dtpTo.Value & " *"""
                        End If
                    End If
                End If
                ' These lines run for every mode. The tooltip reads the Caption formula, and
                ' strcondition is assigned again, so the summary and by-date modes end with an
                ' empty main selection formula.
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                objReport.RecordSelectionFormula = strcondition
                objfrmreport.Text = "Arrival Statistics"
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' Occupancy Report passes all filters as parameters. intTOID and intResortid are
            ' always 0, and the date range is also passed as ready-made text in strFromToDates.
            Case "Occupancy Report "
                SetParameters(Gintcompanyid, "intCompanyId")
                SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "strFromDate")
                SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "strToDate")
                SetParameters(0, "intTOID")
                SetParameters(0, "intResortid")
                strFromToDates = "From " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & ""
                SetParameters(strFromToDates, "strFromToDates")
                SetParameters(rstUsername, "strusername")
                objReport.DataDefinition.FormulaFields("Caption").Text = """* Occupancy Report  *"""
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' Scheduled Arrival covers one day. Its formulas compare arrdate with the From date
            ' only, even though dttodate carries the To date.
            Case "Scheduled Arrival "
                SetParameters(Gintcompanyid, "intCompanyId")
                SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromdate")
                SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "dttodate")
                If optMpwise.Checked = True Then
                    ' Meal-plan mode filters the rptMeal subreport only. intresortid is passed as
                    ' 0 here whatever the resort combo shows.
                    strcondition = " {vwbookingsMpwise.Companyid} = " & Gintcompanyid & " and {vwbookingsMpwise.arrdate} =date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and {vwbookingsMpwise.cancelledbit} = False and {vwbookingsMpwise.confirmchk} = True"
                    If cboMp.SelectedIndex > -1 Then
                        strcondition += "  and {vwbookingsMpwise.mealcode} = " & Chr(34) & EscapeFormulaQuote(cboMp.Text, Chr(34)) & Chr(34)
                    End If
                    SetParameters(0, "intresortid")
                    SetParameters(Trim(cboMp.Text), "MealCode")
                    objReport.DataDefinition.FormulaFields("Caption").Text = """* Scheduled Arrivals  Mealplan wise on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *"""
                    subrep = objReport.OpenSubreport("rptMeal")
                    subrep.RecordSelectionFormula = strcondition
                Else
                    ' Non-meal-plan mode starts with the message and a single-day vwToReplay
                    ' filter. The resort, operator and flight options are tested in separate If
                    ' blocks, so each checked one extends strcondition and reopens rptTosum with
                    ' the value it has at that point.
                    objReport.DataDefinition.FormulaFields("message").Text = """" & Replace(EscapeFormulaQuote(Trim(txtMessage.Text), """"), strMessage, """ + Chr(13) + """) & """"
                    strcondition = "{vwToReplay.Companyid}=" & Gintcompanyid & " and {vwToReplay.arrdate}  =date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and {vwToReplay.cancelledbit}=False"
                    If optResort.Checked Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Scheduled Arrivals  Resort wise on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *"""
                        If cboresortname.SelectedIndex > -1 Then
                            SetParameters(cboresortname.SelectedValue, "intresortID")
                            strcondition = strcondition & " and {vwToReplay.Resortid}= " & cboresortname.SelectedValue
                        Else
                            SetParameters(0, "intresortID")
                        End If
                        ' ChkOneResort narrows the rptTosum subreport further, to PaxBit true and
                        ' ResAccID = 1, without changing the main filter.
                        subrep = objReport.OpenSubreport("rptTosum")
                        If ChkOneResort.Checked = True Then
                            subrep.RecordSelectionFormula = strcondition & " AND {vwtoreplay.PaxBit} = True and {vwToReplay.ResAccID}=1"
                        Else
                            subrep.RecordSelectionFormula = strcondition
                        End If
                    End If
                    If optTO.Checked = True Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Scheduled Arrivals  T/O wise on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *"""
                        If cboTouroperator.SelectedIndex > -1 Then
                            SetParameters(cboTouroperator.SelectedValue, "intTOID")
                            strcondition = strcondition & " and {vwToReplay.toid}= " & cboTouroperator.SelectedValue
                        Else
                            SetParameters(0, "intTOID")
                        End If
                        ' In operator mode the main report receives the filter, including the toid
                        ' clause, before the subreport is opened.
                        objReport.RecordSelectionFormula = strcondition
                        subrep = objReport.OpenSubreport("rptTosum")
                        If ChkOneResort.Checked = True Then
                            subrep.RecordSelectionFormula = strcondition & " AND {vwtoreplay.PaxBit} = True and {vwToReplay.ResAccID}=1"
                        Else
                            subrep.RecordSelectionFormula = strcondition
                        End If
                    End If
                    If optFlight.Checked = True Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Scheduled Arrivals  Flight wise on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *"""
                        ' strFlight is passed as the untrimmed combo text. The formula clause uses
                        ' the trimmed, escaped value and is added only when that value is
                        ' non-blank.
                        SetParameters(cboFlight.Text, "strFlight")
                        If Trim(cboFlight.Text) <> "" Then
                            strcondition = strcondition & " and {vwToReplay.ArrFlightno}= " & Chr(34) & EscapeFormulaQuote(Trim(cboFlight.Text), Chr(34)) & Chr(34)
                        End If
                        objReport.RecordSelectionFormula = strcondition
                        subrep = objReport.OpenSubreport("rptTosum")
                        If ChkOneResort.Checked = True Then
                            subrep.RecordSelectionFormula = strcondition & " AND {vwtoreplay.PaxBit} = True and {vwToReplay.ResAccID}=1"
                        Else
                            subrep.RecordSelectionFormula = strcondition
                        End If
                    End If
                    ' As in Arrival Forecast, a failure while setting PaxBit shows the support
                    ' message and ends the method before the report loads.
                    Try
                        If ChkOneResort.Checked = True Then
                            SetParameters(True, "PaxBit")
                        End If
                    Catch ex As Exception
                        FiesMsgBox.Show("Please contact Example Support", GstrMsgboxCaption, CYButtons.OK, CYIcon.Information)
                        Exit Sub
                    End Try
                End If
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' The nationality reports reuse cboFlight as the country list. Its SelectedValue is
            ' compared with countryid.
            Case "Nationality Wise Arrival "
                If optDetailed.Checked = True Then
                    SetParameters(Gintcompanyid, "@intCompanyID")
                    strcondition = " {vwArrivalForecastNationalityWise.Companyid}= " & Gintcompanyid & " and {vwArrivalForecastNationalityWise.arrdate} >=date(  " & Format(dtpFrom.Value, "yyyy,MM,dd") & " ) and {vwArrivalForecastNationalityWise.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") "
                    If cboFlight.SelectedIndex < 0 Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """ * Arrival summary of " & EscapeFormulaQuote(cboFlight.Text, """") & " from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & """"
                    Else
                        strcondition = strcondition & " AND  {vwArrivalForecastNationalityWise.countryid}= " & cboFlight.SelectedValue
                        objReport.DataDefinition.FormulaFields("Caption").Text = """ * Nationality wise Arrival  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & """"
                    End If
                    If cboresortname.SelectedIndex > -1 Then
                        strcondition = strcondition & " AND  {vwArrivalForecastNationalityWise.Resortid}= " & cboresortname.SelectedValue
                        ' The resort name is appended inside the caption literal. The last
                        ' character (the closing double quote) is removed, then "-<resort>" and a
                        ' new closing quote are added. For example, "... to <date>" becomes "...
                        ' to <date>-<resort>".
                        objReport.DataDefinition.FormulaFields("Caption").Text = objReport.DataDefinition.FormulaFields("Caption").Text.Remove(objReport.DataDefinition.FormulaFields("Caption").Text.Length - 1, 1) & "-" & cboresortname.Text & """"
                    End If
                    objReport.RecordSelectionFormula = strcondition
                ElseIf optSummary.Checked = True Then
                    SetParameters(Gintcompanyid, "@intCompanyId")
                    SetParameters(Format(dtpFrom.Value, "yyyy/MM/dd"), "@strArrivaldt")
                    SetParameters(Format(dtpTo.Value, "yyyy/MM/dd"), "@strDepDate")
                    If cboFlight.SelectedIndex < 0 Then
                        SetParameters(0, "@intCountryid")
                        objReport.DataDefinition.FormulaFields("Caption").Text = """ * Nationality wise Arrival  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & """"
                    Else
                        SetParameters(cboFlight.SelectedValue, "@intCountryid")
                        objReport.DataDefinition.FormulaFields("Caption").Text = """ * Arrival summary of " & EscapeFormulaQuote(cboFlight.Text, """") & " from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & """"
                    End If
                    If cboresortname.SelectedIndex > -1 Then
                        SetParameters(cboresortname.SelectedValue, "@intresortid")
                        objReport.DataDefinition.FormulaFields("Caption").Text = objReport.DataDefinition.FormulaFields("Caption").Text.Remove(objReport.DataDefinition.FormulaFields("Caption").Text.Length - 1, 1) & "-" & cboresortname.Text & """"
                    Else
                        SetParameters(0, "@intresortid")
                    End If
                End If
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' The departure reports mirror the arrival ones but filter on depdate or DepDate, and
            ' pass dtfromdate and dttodate as yyyy/MM/dd strings. The label "Departure Forecast "
            ' carries a trailing space, and the inner tests match it with that space.
            Case "Departure Forecast ", "Client Departure Forecast", "Client Scheduled Departure"
                SetParameters(Gintcompanyid, "intCompanyId")
                SetParameters(Format(dtpFrom.Value, "yyyy/MM/dd"), "dtfromdate")
                SetParameters(Format(dtpTo.Value, "yyyy/MM/dd"), "dttodate")
                If optMpwise.Checked = True Then
                    If strselectedtext = "Departure Forecast " Then
                        ' Meal-plan departure filter: confirmed, uncancelled rows with depdate
                        ' inside From..To inclusive. The same formula is set on both the main
                        ' report and the rptMeal subreport.
                        strcondition = " {vwbookingsMpwise.Companyid} = " & Gintcompanyid & " and {vwbookingsMpwise.depdate} >=date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and {vwbookingsMpwise.depdate} <=date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookingsMpwise.cancelledbit} = False and {vwbookingsMpwise.confirmchk} = True"
                        If cboMp.SelectedIndex > -1 Then
                            strcondition += " and {vwbookingsMpwise.mealcode} = " & Chr(34) & EscapeFormulaQuote(cboMp.Text, Chr(34)) & Chr(34)
                        End If
                        If cboresortname.SelectedIndex > -1 Then
                            SetParameters(cboresortname.SelectedValue, "intresortid")
                        Else
                            SetParameters(0, "intresortid")
                        End If
                        SetParameters(Trim(cboMp.Text), "MealCode")
                        If dtpFrom.Value = dtpTo.Value Then
                            objReport.DataDefinition.FormulaFields("Caption").Text = """* Departure Forecast  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " - Mealplan wise*"""
                        Else
                            objReport.DataDefinition.FormulaFields("Caption").Text = """* Departure Forecast   from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Mealplan wise*"""
                        End If
                        objReport.RecordSelectionFormula = strcondition
                        subrep = objReport.OpenSubreport("rptMeal")
                        subrep.RecordSelectionFormula = strcondition
                    End If
                Else
                    If strselectedtext = "Client Departure Forecast" Then
                        ' Client Departure Forecast uses a date range, while Client Scheduled
                        ' Departure uses only the From date. Plain Departure Forecast on
                        ' vwToReplay has no cancelledbit clause here.
                        strcondition = " {vwClientHandling.Companyid}=" & Gintcompanyid & " and {vwClientHandling.DepDate} >=date(  " & Format(dtpFrom.Value, "yyyy,MM,dd") & ")  and {vwClientHandling.DepDate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwClientHandling.Cancelled}=False"
                        objfrmreport.Text = "Handling Client Departure"
                    ElseIf strselectedtext = "Client Scheduled Departure" Then
                        strcondition = " {vwClientHandling.Companyid}=" & Gintcompanyid & " and {vwClientHandling.DepDate} = date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and {vwClientHandling.Cancelled}=False"
                        objfrmreport.Text = "Handling Client Departure"
                    Else
                        strcondition = "{vwToReplay.Companyid}=" & Gintcompanyid & " and {vwToReplay.depdate}  >=date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ")  And  {vwToReplay.depdate} <=   date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ")"
                        objfrmreport.Text = "Departure List"
                        If optResort.Checked = True And cboRoomcategory.SelectedIndex <> -1 Then
                            strcondition = strcondition & " and {vwToReplay.roomcategoryid}=" & cboRoomcategory.SelectedValue
                        End If
                    End If
                    ' This is the starting caption for the report. The grouping-option blocks
                    ' below replace it with the resort, operator or flight wording.
                    If strselectedtext = "Client Departure Forecast" Then
                        If dtpFrom.Value = dtpTo.Value Then
                            objReport.DataDefinition.FormulaFields("Caption").Text = """* Handling Client Departure  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *"""
                        Else
                            objReport.DataDefinition.FormulaFields("Caption").Text = """* Handling Client Departure  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                        End If
                    ElseIf strselectedtext = "CClientShdDeparture" Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Client Scheduled Departure  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *"""
                    ElseIf strselectedtext = "Client Scheduled Departure" Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Client Scheduled Departure  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *"""
                    Else
                        If dtpFrom.Value = dtpTo.Value Then
                            objReport.DataDefinition.FormulaFields("Caption").Text = """ * Departure forecast  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *"""
                        Else
                            objReport.DataDefinition.FormulaFields("Caption").Text = """ * Departure forecast  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                        End If
                    End If
                    ' Grouping-option block for departures, following the same pattern as
                    ' arrivals. Resort mode forces intTOID to 0. For the plain report it also sets
                    ' ShowTO and filters rptTosum with the filter built so far.
                    If optResort.Checked = True Then
                        If strselectedtext = "Client Departure Forecast" Or strselectedtext = "Client Scheduled Departure" Then
                            If cboresortname.SelectedIndex > -1 Then
                                SetParameters(cboresortname.SelectedValue, "intresortID")
                                SetParameters(0, "intTOID")
                                strcondition = strcondition & " AND {vwClientHandling.resortid} = " & cboresortname.SelectedValue
                            Else
                                SetParameters(0, "intresortID")
                                SetParameters(0, "intTOID")
                            End If
                        Else
                            If cboresortname.SelectedIndex > -1 Then
                                strcondition = strcondition & " and {vwToReplay.Resortid}= " & cboresortname.SelectedValue
                                SetParameters(cboresortname.SelectedValue, "intresortID")
                                SetParameters(0, "intTOID")
                            Else
                                SetParameters(0, "intresortID")
                                SetParameters(0, "intTOID")
                            End If
                            If chkAllCategory.Checked = True Then
                                SetParameters(True, "ShowTO")
                            Else
                                SetParameters(False, "ShowTO")
                            End If
                            subrep = objReport.OpenSubreport("rptTosum")
                            subrep.RecordSelectionFormula = strcondition
                        End If
                        If strselectedtext = "Client Departure Forecast" Then
                            If dtpFrom.Value = dtpTo.Value Then
                                objReport.DataDefinition.FormulaFields("Caption").Text = """* Handling Client Departure  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " - Resort Wise *"""
                            Else
                                objReport.DataDefinition.FormulaFields("Caption").Text = """* Handling Client Departure  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Resort wise *"""
                            End If
                        ElseIf strselectedtext = "CClientShdDeparture" Then
                            objReport.DataDefinition.FormulaFields("Caption").Text = """* Client Scheduled Departure  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " - Resort wise *"""
                        Else
                            If dtpFrom.Value = dtpTo.Value Then
                                objReport.DataDefinition.FormulaFields("Caption").Text = """ * Departure forecast  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " - Resort wise *"""
                            Else
                                objReport.DataDefinition.FormulaFields("Caption").Text = """ * Departure forecast  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Resort wise *"""
                            End If
                        End If
                        '-------------------------------------for TOWISE----------------------------------------------
                    ElseIf optTO.Checked = True Then
                        If strselectedtext = "Client Departure Forecast" Or strselectedtext = "Client Scheduled Departure" Then
                            If cboTouroperator.SelectedIndex > -1 Then
                                SetParameters(cboTouroperator.SelectedValue, "intTOID")
                                strcondition = strcondition & " AND {vwClientHandling.TOID} = " & cboTouroperator.SelectedValue
                            Else
                                SetParameters(0, "intTOID")
                            End If
                        Else
                            If cboTouroperator.SelectedIndex > -1 Then
                                SetParameters(cboTouroperator.SelectedValue, "intTOID")
                                strcondition = strcondition & " and {vwToReplay.toid}= " & cboTouroperator.SelectedValue
                            Else
                                SetParameters(0, "intTOID")
                            End If
                        End If
                        ' intTOID is set from the operator combo once more after the branch above,
                        ' with 0 when none is chosen.
                        If cboTouroperator.SelectedIndex > -1 Then
                            SetParameters(cboTouroperator.SelectedValue, "intTOID")
                        Else
                            SetParameters(0, "intTOID")
                        End If
                        If strselectedtext = "Client Departure Forecast" Then
                            If dtpFrom.Value = dtpTo.Value Then
                                objReport.DataDefinition.FormulaFields("Caption").Text = """* Handling Client Departure  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " - Operator Wise *"""
                            Else
                                objReport.DataDefinition.FormulaFields("Caption").Text = """* Handling Client Departure  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Resort wise *"""
                            End If
                        ElseIf strselectedtext = "Client Scheduled Departure" Then
                            objReport.DataDefinition.FormulaFields("Caption").Text = """* Client Scheduled Departure  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " - Operator wise *"""
                        Else
                            If dtpFrom.Value = dtpTo.Value Then
                                objReport.DataDefinition.FormulaFields("Caption").Text = """ * Departure forecast  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " - Operator wise *"""
                            Else
                                objReport.DataDefinition.FormulaFields("Caption").Text = """ * Departure forecast  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Operator wise *"""
                            End If
                        End If
                        '--------------------------------------------------for Flight Wise-------------------------------------------
                    ElseIf optFlight.Checked = True Then
                        ' Flight-number clauses compare DepFltno or DepFlightno with a quoted,
                        ' escaped, trimmed value. strFlight is set to the trimmed text even when
                        ' that text is empty.
                        If strselectedtext = "Client Departure Forecast" Or strselectedtext = "Client Scheduled Departure" Then
                            If cboFlight.Text <> "" Then
                                strcondition = strcondition & " AND {vwClientHandling.DepFltno} = " & Chr(34) & EscapeFormulaQuote(Trim(cboFlight.Text), Chr(34)) & Chr(34)
                            End If
                        Else
                            If cboFlight.Text <> "" Then
                                strcondition = strcondition & " AND {vwToReplay.DepFlightno}  = " & Chr(34) & EscapeFormulaQuote(Trim(cboFlight.Text), Chr(34)) & Chr(34)
                            End If
                        End If
                        SetParameters(Trim(cboFlight.Text), "strFlight")
                        If strselectedtext = "Client Departure Forecast" Then
                            If dtpFrom.Value = dtpTo.Value Then
                                objReport.DataDefinition.FormulaFields("Caption").Text = """* Handling Client Departure  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " - Flight Wise *"""
                            Else
                                objReport.DataDefinition.FormulaFields("Caption").Text = """* Handling Client Departure  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Flight wise *"""
                            End If
                        ElseIf strselectedtext = "Client Scheduled Departure" Then
                            objReport.DataDefinition.FormulaFields("Caption").Text = """* Client Scheduled Departure  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " - Flight wise *"""
                        Else
                            If dtpFrom.Value = dtpTo.Value Then
                                objReport.DataDefinition.FormulaFields("Caption").Text = """ * Departure forecast  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " - Flight wise *"""
                            Else
                                objReport.DataDefinition.FormulaFields("Caption").Text = """ * Departure forecast  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Flight wise *"""
                            End If
                        End If
                    Else
                        ' With no grouping option, the resort and operator filters combine. They
                        ' are appended to vwToReplay for "Departure Forecast " and to
                        ' vwClientHandling for the client reports.
                        If cboresortname.SelectedIndex > -1 Then
                            SetParameters(cboresortname.SelectedValue, "intresortid")
                            If strselectedtext = "Departure Forecast " Then
                                strcondition = strcondition & " and {vwToReplay.Resortid}= " & cboresortname.SelectedValue
                            Else
                                strcondition = strcondition & " AND {vwClientHandling.resortid} = " & cboresortname.SelectedValue
                            End If
                        Else
                            SetParameters(0, "intresortid")
                        End If
                        If cboTouroperator.SelectedIndex > -1 Then
                            SetParameters(cboTouroperator.SelectedValue, "intTOID")
                            If strselectedtext = "Departure Forecast " Then
                                strcondition = strcondition & " and {vwToReplay.toid}= " & cboTouroperator.SelectedValue
                            Else
                                strcondition = strcondition & " AND {vwClientHandling.toid} = " & cboTouroperator.SelectedValue
                            End If
                        Else
                            SetParameters(0, "intTOID")
                        End If
                    End If
                    If strselectedtext = "Client Scheduled Departure" Then
                        objReport.DataDefinition.FormulaFields("Message").Text = """" & Replace(EscapeFormulaQuote(Trim(txtMessage.Text), """"), strMessage, """ +  Chr(13) + "" ") & """"
                    End If
                    ' The main filter is applied for every non-meal-plan departure. Only the plain
                    ' forecast also passes it to rptTosum, after all clauses are in place.
                    objReport.RecordSelectionFormula = strcondition
                    If strselectedtext = "Departure Forecast " Then
                        subrep = objReport.OpenSubreport("rptTosum")
                        subrep.RecordSelectionFormula = strcondition
                    End If
                End If
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' Scheduled Departure is a single-day report: both dtfromdate and dttodate get the
            ' From date. The Message formula is set before the mode is chosen.
            Case "Scheduled Departure "
                objReport.DataDefinition.FormulaFields("Message").Text = """" & Replace(EscapeFormulaQuote(Trim(txtMessage.Text), """"), strMessage, """ + Chr(13) + """) & """"
                If optMpwise.Checked = True Then
                    ' Meal-plan mode reloads the report from strReportName, which resets the
                    ' report document, before setting its parameters.
                    objReport.Load(strReportName)
                    SetParameters(Gintcompanyid, "intCompanyId")
                    SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromdate")
                    SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dttodate")
                    strcondition = " {vwbookingsMpwise.Companyid} = " & Gintcompanyid & " and {vwbookingsMpwise.depdate} =date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and {vwbookingsMpwise.cancelledbit} = False and {vwbookingsMpwise.confirmchk} = True"
                    If cboMp.SelectedIndex > -1 Then
                        strcondition += " and {vwbookingsMpwise.mealcode} = " & Chr(34) & EscapeFormulaQuote(cboMp.Text, Chr(34)) & Chr(34)
                    End If
                    objReport.DataDefinition.FormulaFields("Caption").Text = """* Scheduled Departure   on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " - Mealplan wise*"""
                    SetParameters(Trim(cboMp.Text), "MealCode")
                    If cboresortname.SelectedIndex > -1 Then
                        ' The resort id is compared as a number; the trailing empty string adds
                        ' nothing.
                        strcondition = strcondition & " and {vwbookingsMpwise.ResortID} = " & cboresortname.SelectedValue & ""
                        SetParameters(cboresortname.SelectedValue, "intresortid")
                    Else
                        SetParameters(0, "intresortid")
                    End If
                    objReport.RecordSelectionFormula = strcondition
                    subrep = objReport.OpenSubreport("rptMeal")
                    subrep.RecordSelectionFormula = strcondition
                Else
                    SetParameters(Gintcompanyid, "intCompanyId")
                    SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromdate")
                    SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dttodate")
                    ' Non-meal-plan mode starts from vwToReplay departures on the From date that
                    ' are not cancelled. Each checked option extends this filter.
                    strcondition = "{vwToReplay.Companyid}=" & Gintcompanyid & " and {vwToReplay.depdate}  =date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ")  And {vwToReplay.cancelledbit}=False"
                    If optResort.Checked = True Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Scheduled Departure  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " - Resort wise*"""
                        If cboresortname.SelectedIndex > -1 Then
                            SetParameters(cboresortname.SelectedValue, "intresortid")
                            strcondition = strcondition & " and {vwToReplay.Resortid}= " & cboresortname.SelectedValue
                        Else
                            SetParameters(0, "intresortID")
                        End If
                        objReport.RecordSelectionFormula = strcondition
                        subrep = objReport.OpenSubreport("rptTosum")
                        subrep.RecordSelectionFormula = strcondition
                    End If
                    If optTO.Checked = True Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Scheduled Departure  T/O wise on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *"""
                        If cboTouroperator.SelectedIndex > -1 Then
                            SetParameters(cboTouroperator.SelectedValue, "intTOID")
                            strcondition = strcondition & " and {vwToReplay.toid}= " & cboTouroperator.SelectedValue
                        Else
                            SetParameters(0, "intTOID")
                        End If
                        subrep = objReport.OpenSubreport("rptTosum")
                        subrep.RecordSelectionFormula = strcondition
                    End If
                    If optFlight.Checked = True Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Scheduled Departure  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " - Flight wise*"""
                        If Trim(cboFlight.Text) <> "" Then
                            strcondition = strcondition & " and {vwToReplay.DepFlightno}= " & Chr(34) & EscapeFormulaQuote(Trim(cboFlight.Text), Chr(34)) & Chr(34)
                            SetParameters(Trim(cboFlight.Text), "strFlight")
                        Else
                            SetParameters("", "strFlight")
                        End If
                    End If
                    ' After the option blocks, rptTosum is opened once more and given the final
                    ' strcondition, so clauses added in the flight block also reach the subreport.
                    subrep = objReport.OpenSubreport("rptTosum")
                    subrep.RecordSelectionFormula = strcondition
                End If
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' Bookings: summary mode filters on arrival date and detailed mode on ReservationDate.
            ' Both keep only confirmed, uncancelled rows.
            Case "Bookings "
                SetParameters(Gintcompanyid, "intCompanyId")
                If optSummary.Checked = True Then
                    strcondition = " {vwbookings.Companyid}= " & Gintcompanyid & " and {vwbookings.arrdate} >=date(  " & Format(dtpFrom.Value, "yyyy,MM,dd") & " ) and {vwbookings.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookings.cancelledbit}=False and {vwbookings.confirmchk} =True"
                Else
                    strcondition = " {vwbookings.Companyid}= " & Gintcompanyid & " and {vwbookings.ReservationDate} >=date(  " & Format(dtpFrom.Value, "yyyy,MM,dd") & " ) and {vwbookings.ReservationDate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookings.cancelledbit}=False and {vwbookings.confirmchk} =True"
                End If
                ' Caption precedence comes from the order of assignments. The resort caption is
                ' written first, the operator caption overwrites it, and the "neither" and "both"
                ' blocks below overwrite again. With both chosen, the caption names resort and
                ' operator together.
                If cboresortname.SelectedIndex > -1 Then
                    If optSummary.Checked = True Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Bookings Arrival  - " & cboresortname.Text & " from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Datewise*"""
                    Else
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Bookings Reservation  - " & cboresortname.Text & " from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Datewise*"""
                    End If
                    SetParameters(cboresortname.SelectedValue, "intresortID")
                    strcondition = strcondition & " AND  {vwbookings.Resortid}= " & cboresortname.SelectedValue
                Else
                    SetParameters(0, "intresortID")
                End If
                SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromdate")
                SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "dttodate")
                If cboTouroperator.SelectedIndex > -1 Then
                    If optSummary.Checked = True Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Bookings Arrival  - " & cboTouroperator.Text & " from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Datewise *"""
                    Else
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Bookings Reservation   - " & cboTouroperator.Text & " from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Datewise *"""
                    End If
                    SetParameters(cboTouroperator.SelectedValue, "intTOID")
                    strcondition = strcondition & " AND  {vwbookings.toid}= " & cboTouroperator.SelectedValue
                Else
                    SetParameters(0, "intTOID")
                End If
                If cboTouroperator.SelectedIndex = -1 And cboresortname.SelectedIndex = -1 Then
                    If optSummary.Checked = True Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Bookings Arrival   from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Datewise  *"""
                    Else
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Bookings Reservation from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Datewise  *"""
                    End If
                End If
                If cboTouroperator.SelectedIndex > -1 And cboresortname.SelectedIndex > -1 Then
                    If optSummary.Checked = True Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Bookings Arrival  - " & cboresortname.Text & "-" & cboTouroperator.Text & "  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Datewise  *"""
                    Else
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Bookings Reservation datewise  - " & cboresortname.Text & "-" & cboTouroperator.Text & "  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Datewise  *"""
                    End If
                End If
                objReport.RecordSelectionFormula = strcondition
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' Confirmed uses vwToReplay with an arrival range and cancelledbit False. Resort and
            ' operator filters and captions follow the same overwrite order as Bookings. The
            ' formula field is looked up as "caption" in some lines and "Caption" in others.
            Case "Confirmed "
                SetParameters(Gintcompanyid, "intCompanyId")
                SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromdate")
                SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "dttodate")
                strcondition = " {vwToReplay.Companyid}=" & Gintcompanyid & " and {vwToReplay.arrdate} >= date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and {vwToReplay.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & " )  and {vwToReplay.cancelledbit}=False"
                If cboresortname.SelectedIndex > -1 Then
                    objReport.DataDefinition.FormulaFields("caption").Text = """* Confirmed Booking -" & cboresortname.Text & " from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                    SetParameters(cboresortname.SelectedValue, "intresortID")
                    strcondition += " AND {vwToReplay.Resortid}= " & cboresortname.SelectedValue
                Else
                    SetParameters(0, "intresortID")
                End If
                If cboTouroperator.SelectedIndex > -1 Then
                    objReport.DataDefinition.FormulaFields("Caption").Text = """* Confirmed Booking -" & cboTouroperator.Text & " from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                    SetParameters(cboTouroperator.SelectedValue, "intTOID")
                    strcondition = strcondition & " AND {vwToReplay.toid}= " & cboTouroperator.SelectedValue
                Else
                    SetParameters(0, "intTOID")
                End If
                If cboTouroperator.SelectedIndex = -1 And cboresortname.SelectedIndex = -1 Then
                    objReport.DataDefinition.FormulaFields("caption").Text = """* Confirmed Booking from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                End If
                If cboTouroperator.SelectedIndex > -1 And cboresortname.SelectedIndex > -1 Then
                    objReport.DataDefinition.FormulaFields("caption").Text = """* Confirmed Booking- " & cboresortname.Text & "-" & cboTouroperator.Text & "  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                End If
                objReport.RecordSelectionFormula = strcondition
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' Cancelled: summary mode filters by arrival date and detailed mode by
            ' CancellationDate. Both require cancelledbit True.
            Case "Cancelled "
                SetParameters(Gintcompanyid, "intCompanyId")
                SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromdate")
                SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "dttodate")
                If optSummary.Checked = True Then
                    strcondition = " {vwbookings.Companyid}= " & Gintcompanyid & " and {vwbookings.arrdate} >=date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & " ) and {vwbookings.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookings.cancelledbit}= True"
                Else
                    strcondition = " {vwbookings.Companyid}= " & Gintcompanyid & " and {vwbookings.CancellationDate} >=date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & " ) and {vwbookings.CancellationDate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookings.cancelledbit}= True"
                End If
                If cboresortname.SelectedIndex > -1 Then
                    If optSummary.Checked = True Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = "'* Arrival  cancellation report  - " & cboresortname.Text & "-" & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Datewise*'"
                    Else
                        objReport.DataDefinition.FormulaFields("Caption").Text = "'* Cancellation report - " & cboresortname.Text & "-" & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *'"
                    End If
                    SetParameters(cboresortname.SelectedValue, "intresortID")
                    strcondition = strcondition & " AND  {vwbookings.Resortid}= " & cboresortname.SelectedValue
                Else
                    SetParameters(0, "intresortID")
                End If
                If cboTouroperator.SelectedIndex > -1 Then
                    If optSummary.Checked = True Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = "'* Arrival  cancellation report  - " & cboTouroperator.Text & "-" & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Datewise*'"
                    Else
                        objReport.DataDefinition.FormulaFields("Caption").Text = "'* Cancellation report - " & cboTouroperator.Text & "-" & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *'"
                    End If
                    SetParameters(cboTouroperator.SelectedValue, "intTOID")
                    strcondition = strcondition & " AND  {vwbookings.toid}= " & cboTouroperator.SelectedValue
                Else
                    SetParameters(0, "intTOID")
                End If
                If cboTouroperator.SelectedIndex = -1 And cboresortname.SelectedIndex = -1 Then
                    If optSummary.Checked = True Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = "'* Arrival  cancellation report  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Datewise*'"
                    Else
                        objReport.DataDefinition.FormulaFields("Caption").Text = "'* Cancellation report  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *'"
                    End If
                End If
                If cboTouroperator.SelectedIndex > -1 And cboresortname.SelectedIndex > -1 Then
                    If optSummary.Checked = True Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Arrival cancellation report - " & cboresortname.Text & "-" & cboTouroperator.Text & "  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " - Datewise*"""
                    Else
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Cancellation report - " & cboresortname.Text & "-" & cboTouroperator.Text & "  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                    End If
                End If
                objReport.RecordSelectionFormula = strcondition
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' No-show rows are cancelled bookings whose CancellationDate equals their arrdate,
            ' with arrivals inside From..To.
            Case "NoShow "
                SetParameters(Gintcompanyid, "intCompanyId")
                SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromdate")
                SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "dttodate")
                strcondition = " {vwbookings.Companyid}= " & Gintcompanyid & " and {vwbookings.arrdate} >=date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & " ) and {vwbookings.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookings.cancelledbit}= True and {vwbookings.CancellationDate}={vwbookings.arrdate}"
                If cboresortname.SelectedIndex > -1 Then
                    objReport.DataDefinition.FormulaFields("Caption").Text = "'* No Show Report - " & cboresortname.Text & "-" & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *'"
                    SetParameters(cboresortname.SelectedValue, "intresortID")
                    strcondition = strcondition & " AND  {vwbookings.Resortid}= " & cboresortname.SelectedValue
                Else
                    SetParameters(0, "intresortID")
                End If
                If cboTouroperator.SelectedIndex > -1 Then
                    objReport.DataDefinition.FormulaFields("Caption").Text = "'* No Show Report - " & cboTouroperator.Text & "-" & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *'"
                    SetParameters(cboTouroperator.SelectedValue, "intTOID")
                    strcondition = strcondition & " AND  {vwbookings.toid}= " & cboTouroperator.SelectedValue
                Else
                    SetParameters(0, "intTOID")
                End If
                If cboTouroperator.SelectedIndex = -1 And cboresortname.SelectedIndex = -1 Then
                    objReport.DataDefinition.FormulaFields("Caption").Text = "'*  No Show Report from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *'"
                End If
                If cboTouroperator.SelectedIndex > -1 And cboresortname.SelectedIndex > -1 Then
                    objReport.DataDefinition.FormulaFields("Caption").Text = """*  No Show Report - " & cboresortname.Text & "-" & cboTouroperator.Text & "  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                End If
                objReport.RecordSelectionFormula = strcondition
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' Unable to Confirm selects uncancelled bookings whose ReservationStatus text is
            ' 'Unable to Confirm'. When IntFlagUnable equals 2, the resort-side filter switches to
            ' ResortAgentID, using the operator combo's value under intAgentID.
            Case "Unable to Confirm"
                SetParameters(Gintcompanyid, "intCompanyId")
                SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromdate")
                SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "dttodate")
                strcondition = " {vwbookings.Companyid}= " & Gintcompanyid & " and {vwbookings.arrdate} >=date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & " ) and {vwbookings.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookings.cancelledbit}<> true and {vwbookings.ReservationStatus}='Unable to Confirm'"
                If cboresortname.SelectedIndex > -1 Then
                    If IntFlagUnable <> 2 Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Unable to Confirm Bookings -" & cboresortname.Text & " from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                        SetParameters(cboresortname.SelectedValue, "intresortID")
                        strcondition = strcondition & " AND  {vwbookings.Resortid}= " & cboresortname.SelectedValue
                    End If
                    If IntFlagUnable = 2 Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Unable to Confirm Bookings -" & cboresortname.Text & " from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                        SetParameters(cboTouroperator.SelectedValue, "intAgentID")
                        strcondition += " AND  {vwbookings.ResortAgentID}= " & cboTouroperator.SelectedValue
                    End If
                ElseIf cboTouroperator.SelectedIndex > -1 Then
                    If IntFlagUnable = 2 Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Unable to Confirm Bookings -" & cboresortname.Text & " from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                        SetParameters(cboTouroperator.SelectedValue, "intAgentID")
                        strcondition += " AND  {vwbookings.ResortAgentID}= " & cboTouroperator.SelectedValue
                    End If
                ElseIf optArrResort.Checked = True Then
                    SetParameters(0, "intresortID")
                ElseIf optArrTo.Checked = True Then
                    SetParameters(0, "intAgentID")
                End If
                ' Regardless of the flag, a chosen operator also adds a toid clause and sets
                ' intTOID, so both clauses can end up in the formula together.
                If cboTouroperator.SelectedIndex > -1 Then
                    objReport.DataDefinition.FormulaFields("Caption").Text = """* Unable to Confirm Bookings -" & cboTouroperator.Text & " from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                    SetParameters(cboTouroperator.SelectedValue, "intTOID")
                    strcondition += " AND  {vwbookings.toid}= " & cboTouroperator.SelectedValue
                Else
                    SetParameters(0, "intTOID")
                End If
                If cboTouroperator.SelectedIndex = -1 And cboresortname.SelectedIndex = -1 Then
                    objReport.DataDefinition.FormulaFields("Caption").Text = """* Unable to Confirm Bookings from " & dtpFrom.Value & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                End If
                If cboTouroperator.SelectedIndex > -1 And cboresortname.SelectedIndex > -1 Then
                    objReport.DataDefinition.FormulaFields("Caption").Text = """* Unable to Confirm Bookings- " & cboresortname.Text & "-" & cboTouroperator.Text & "  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                End If
                objReport.RecordSelectionFormula = strcondition
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' UnConfirmed selects bookings that are neither cancelled nor confirmed, written with
            ' <> True.
            Case "UnConfirmed "
                SetParameters(Gintcompanyid, "intCompanyId")
                SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromdate")
                SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "dttodate")
                strcondition = " {vwbookings.Companyid}= " & Gintcompanyid & " and {vwbookings.arrdate} >=date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & " ) and {vwbookings.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookings.cancelledbit}<> True and {vwbookings.confirmchk} <>True"
                If cboresortname.SelectedIndex > -1 Then
                    objReport.DataDefinition.FormulaFields("Caption").Text = """* Unconfirmed Booking -" & cboresortname.Text & " from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                    SetParameters(cboresortname.SelectedValue, "intresortID")
                    strcondition = strcondition & " AND  {vwbookings.Resortid}= " & cboresortname.SelectedValue
                Else
                    SetParameters(0, "intresortID")
                End If
                If cboTouroperator.SelectedIndex > -1 Then
                    objReport.DataDefinition.FormulaFields("Caption").Text = """* Unconfirmed Booking -" & cboTouroperator.Text & " from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                    SetParameters(cboTouroperator.SelectedValue, "intTOID")
                    strcondition = strcondition & " AND  {vwbookings.toid}= " & cboTouroperator.SelectedValue
                Else
                    SetParameters(0, "intTOID")
                End If
                If cboTouroperator.SelectedIndex = -1 And cboresortname.SelectedIndex = -1 Then
                    objReport.DataDefinition.FormulaFields("Caption").Text = """* Unconfirmed Booking from " & dtpFrom.Value & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                End If
                If cboTouroperator.SelectedIndex > -1 And cboresortname.SelectedIndex > -1 Then
                    objReport.DataDefinition.FormulaFields("Caption").Text = """* Unconfirmed Booking- " & cboresortname.Text & "-" & cboTouroperator.Text & "  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                End If
                objReport.RecordSelectionFormula = strcondition
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' Rooming List: each checked row contributes "{vwArrivals.ReservationID} = <id> or ".
            ' The id comes from the row's SubItems(1) and is placed in the formula without quotes.
            Case "Rooming List "
                For intCount = 0 To lstRoomcategory.Items.Count - 1
                    If lstRoomcategory.Items(intCount).Checked = True Then
                        strcondition = strcondition & "{vwArrivals.ReservationID} = " & lstRoomcategory.Items(intCount).SubItems(1).Text & " or "
                    End If
                Next

                ' The resort is checked by its text. When the text is empty, the viewer is hidden
                ' and every tab is cleared, not just the current one.
                If (cboresortname.Text = "") Then
                    FiesMsgBox.Show(" Select the resort....", GstrMsgboxCaption, CYButtons.OK, CYIcon.Information)
                    UtabReportViewer.Visible = False
                    UtabReportViewer.Tabs.Clear()
                    cboresortname.Focus()
                    Exit Sub
                End If

                If strcondition = "" Then
                    FiesMsgBox.Show("Select Reservations ", GstrMsgboxCaption, CYButtons.OK, CYIcon.Information)
                    lstRoomcategory.Focus()
                    Exit Sub
                End If

                ' Removing 3 characters at Len-4 drops the final " or" and keeps one trailing
                ' space. For example, "{..} = 5 or {..} = 7 or " becomes "{..} = 5 or {..} = 7 ".
                strcondition = strcondition.Remove(Len(strcondition) - 4, 3)
                ' The parentheses group the or-chain, so the company and resort clauses apply to
                ' every selected reservation, not only the last one.
                strcondition = "(" & strcondition & " ) and {vwArrivals.Companyid} =" & Gintcompanyid
                strcondition = strcondition & " and {vwArrivals.Resortid} = " & cboresortname.SelectedValue
                objReport.DataDefinition.FormulaFields("Caption").Text = "'* Rooming list *'"
                objReport.RecordSelectionFormula = strcondition
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' Same or-chain pattern as Rooming List, on vwresAccountsRemarks, filtered by company
            ' only.
            Case "Accounts & Airport Remarks"
                For intCount = 0 To lstRoomcategory.Items.Count - 1
                    If lstRoomcategory.Items(intCount).Checked = True Then
                        strcondition = strcondition & "{vwresAccountsRemarks.ReservationID} = " & lstRoomcategory.Items(intCount).SubItems(1).Text & " or "
                    End If
                Next
                ' An empty strcondition means no row is checked. The method then ends before the
                ' selection formula is changed or the report is loaded.
                If strcondition = "" Then
                    FiesMsgBox.Show("Select Reservations ", GstrMsgboxCaption, CYButtons.OK, CYIcon.Information)
                    lstRoomcategory.Focus()
                    Exit Sub
                End If
                strcondition = strcondition.Remove(Len(strcondition) - 4, 3)
                strcondition = "(" & strcondition & " ) and {vwresAccountsRemarks.CompanyID} =" & Gintcompanyid
                objReport.RecordSelectionFormula = strcondition
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' Resort Request: ShowTO follows chkAllCategory. The message is set only when the text
            ' is not blank after CR/LF pairs are turned into spaces; it is escaped for, and
            ' wrapped in, single quotes.
            Case "Resort Request "
                If chkAllCategory.Checked Then
                    SetParameters(True, "ShowTO")
                Else
                    SetParameters(False, "ShowTO")
                End If
                strType = "2"
                If strType = "1" Then
                    SetParameters(Gintcompanyid, "IntCompanyID")
                    SetParameters("S", "@chrType")
                ElseIf strType = "2" Then
                End If

                If Trim(Replace(txtMessage.Text, Chr(13) & Chr(10), " ")) <> "" Then
                    objReport.DataDefinition.FormulaFields("Message").Text = "'" & Replace(EscapeFormulaQuote(Trim(txtMessage.Text), "'"), strMessage, """ +  Chr(13) + """) & " '"
                End If
                ' Selected ids are collected as "id," and turned into a Crystal array for an "in [
                ' ... ]" test. For example, ids 3 and 5 give "3,5,", which becomes "3,5" once the
                ' last comma is removed.
                For intCount = 0 To lstRoomcategory.Items.Count - 1
                    If lstRoomcategory.Items(intCount).Checked = True Then
                        strcondition = strcondition & lstRoomcategory.Items(intCount).SubItems(1).Text & ","
                    End If
                Next
                If strcondition = "" Then
                    FiesMsgBox.Show("Select reservations ", GstrMsgboxCaption, CYButtons.OK, CYIcon.Information)
                    lstRoomcategory.Focus()
                    Exit Sub
                End If
                strcondition = strcondition.Remove(Len(strcondition) - 1, 1)
                strcondition = "{vwResortReq.ReservationID} in [ " & strcondition & " ] and {vwResortReq.CompanyID} =" & Gintcompanyid
                strcondition = strcondition & " and {vwResortReq.Resortid} = " & cboresortname.SelectedValue
                ' optReq is checked in code right before its test, so the heading and details
                ' formulas are always set for this report.
                optReq.Checked = True
                If optReq.Checked = True Then
                    objReport.DataDefinition.FormulaFields("ReportHeading").Text = "'* Booking Request  *'"
                    objReport.DataDefinition.FormulaFields("Details").Text = "'Please book the following reservation(s). Kindly confirm urgently.'"
                End If
                objReport.RecordSelectionFormula = strcondition
                ' The tooltip comes from ReportHeading, because this case sets no Caption formula.
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("ReportHeading").Text
                LogonTOServer()
                LoadReportTest(Objrpt)
            Case "Operator Confirmation "
                If Trim(Replace(txtMessage.Text, Chr(13) & Chr(10), " ")) <> "" Then
                    ' Every CR/LF pair in the message becomes " + Chr(13) + " inside the
                    ' double-quoted literal. This splits the string so that Crystal inserts a line
                    ' break: the text A<CRLF>B becomes "A" + Chr(13) + "B".
                    objReport.DataDefinition.FormulaFields("comment").Text = """" & Replace(EscapeFormulaQuote(txtMessage.Text, """"), Chr(13) & Chr(10), """ + Chr(13) + """) & """"
                End If
                optReq.Checked = True
                If optReq.Checked = True Then
                    objReport.DataDefinition.FormulaFields("ReportHeading").Text = "'* Confirmed Booking *'"
                End If
                For intCount = 0 To lstRoomcategory.Items.Count - 1
                    If lstRoomcategory.Items(intCount).Checked = True Then
                        strcondition = strcondition & lstRoomcategory.Items(intCount).SubItems(1).Text & ","
                    End If
                Next
                If strcondition = "" Then
                    MsgBox("Select reservations ", MsgBoxStyle.Information, GstrMsgboxCaption)
                    lstRoomcategory.Focus()
                    Exit Sub
                End If
                strcondition = strcondition.Remove(Len(strcondition) - 1, 1)
                strcondition = "{vwTOReplay.ReservationID} in [ " & strcondition & " ] and {vwTOReplay.CompanyID} =" & Gintcompanyid
                ' The operator filter is optional and added only when an operator is selected.
                If cboTouroperator.SelectedIndex > -1 Then strcondition = strcondition & " and {vwTOReplay.TOId} = " & cboTouroperator.SelectedValue
                objReport.RecordSelectionFormula = strcondition
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("ReportHeading").Text
                LogonTOServer()
                LoadReportTest(Objrpt)
            Case "Resort "
                ' The tab text is renamed before the report loads.
                UtabReportViewer.Tabs(strselectedKey).Text = "Resort Contract"
                ' A contract is kept when its period overlaps the chosen range: fromdate on or
                ' before To, and todate after From. Using day numbers, a contract from day 1 to
                ' day 10 is excluded for a range starting on day 10, because todate must be
                ' strictly greater.
                strcondition = "{vwResortcontract.CompanyID} =" & Gintcompanyid & " and  {vwResortContract.fromdate}  <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwResortContract.todate} > date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") "
                If cboresortname.SelectedIndex > -1 Then
                    strcondition = strcondition & " and {vwResortContract.REsortId} = " & cboresortname.SelectedValue & ""
                    objReport.DataDefinition.FormulaFields("Caption").Text = "'* Contract  - " & cboresortname.Text & " - Resort wise*'"
                Else
                    objReport.DataDefinition.FormulaFields("Caption").Text = "'* Contract Resort wise - Report *'"
                End If
                objReport.RecordSelectionFormula = strcondition
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                LogonTOServer()
                LoadReportTest(Objrpt)
            Case "Tour Operator Check list "
                ' The checklist has no filters, so @whereCond receives an empty string.
                strcondition = ""
                objReport.DataDefinition.FormulaFields("Caption").Text = "'* Tour Operator Checklist *'"
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                SetParameters(Gintcompanyid, "@intCompanyid")
                SetParameters(strcondition, "@whereCond")
                LogonTOServer()
                LoadReportTest(Objrpt)
            Case "Tour Operator "
                UtabReportViewer.Tabs(strselectedKey).Text = "T/O Contract"
                ' With no operator chosen and blntouroprator set, the tab is removed and the
                ' method ends. With the flag clear and no operator chosen, this case sets nothing
                ' and loads no report.
                If cboTouroperator.SelectedIndex = -1 Then
                    If blntouroprator Then
                        UtabReportViewer.Tabs.Remove(UtabReportViewer.SelectedTab)
                        cboTouroperator.Focus()
                        Exit Sub
                    End If
                Else
                    strcondition = " {vwTocontract.CompanyID} =" & Gintcompanyid
                    strcondition = strcondition & " and {vwToContract.fromdate} <=date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwToContract.todate} > date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ")"
                    If cboTouroperator.SelectedIndex > -1 Then
                        strcondition = strcondition & " and  {VWTOCONTRACT.TOID} = " & cboTouroperator.SelectedValue
                    End If
                    If cboresortname.SelectedIndex > -1 Then
                        strcondition = strcondition & " and {VWTOCONTRACT.resortid} = " & cboresortname.SelectedValue
                    End If
                    objReport.RecordSelectionFormula = strcondition
                    objReport.DataDefinition.FormulaFields("Caption").Text = "'* Contract Operator wise - Report *'"

                    UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                    LogonTOServer()
                    LoadReportTest(Objrpt)
                End If
            Case "Occupancy Status "
                SetParameters(Gintcompanyid, "intCompanyId")
                SetParameters(Format(dtpFrom.Value, "dd/MM/yyyy"), "dtfromdate")
                SetParameters(Format(dtpTo.Value, "dd/MM/yyyy"), "dttodate")
                ' A booking counts for the range when it arrives on or before To and departs after
                ' From. Using day numbers, a stay arriving on day 3 and departing on day 5 falls
                ' outside a range starting on day 5, because the departure day itself does not
                ' count.
                strcondition = " {vwToReplay.Companyid}=" & Gintcompanyid & "  and  ( {vwToReplay.arrdate}<= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ")  And   {vwToReplay.depdate} > date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ")  )  and {vwToReplay.cancelledbit}=False and {vwToReplay.confirmchk} =True"
                If cboresortname.SelectedIndex > -1 Then
                    SetParameters(cboresortname.SelectedValue, "intresortID")
                    strcondition = strcondition & " and {vwToReplay.Resortid} = " & cboresortname.SelectedValue
                Else
                    SetParameters(0, "intresortID")
                End If
                ' The operator filter is optional. Its parameter is named inttoid here, and 0 is
                ' passed when none is chosen.
                If cboTouroperator.SelectedIndex > -1 Then
                    SetParameters(cboTouroperator.SelectedValue, "inttoid")
                    strcondition = strcondition & " and {vwToReplay.toid} = " & cboTouroperator.SelectedValue
                Else
                    SetParameters(0, "inttoid")
                End If
                If dtpFrom.Value = dtpTo.Value Then
                    objReport.DataDefinition.FormulaFields("Caption").Text = """* Occupany report on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *"""
                Else
                    objReport.DataDefinition.FormulaFields("Caption").Text = """* Occupany report for  " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                End If
                objReport.RecordSelectionFormula = strcondition
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' Nationality occupancy is driven purely by parameters. cboFlight again supplies the
            ' country id, with 0 when none is chosen.
            Case "Nationality Wise Occupancy "
                SetParameters(Gintcompanyid, "@intCompanyid")
                SetParameters(Format(dtpFrom.Value, "yyyy/MM/dd"), "@strFromdt")
                SetParameters(Format(dtpTo.Value, "yyyy/MM/dd"), "@strTodt")
                If cboFlight.SelectedIndex > -1 Then
                    SetParameters(cboFlight.SelectedValue, "@intCountryid")
                Else
                    SetParameters(0, "@intCountryid")
                End If
                If cboresortname.SelectedIndex > -1 Then
                    SetParameters(cboresortname.SelectedValue, "@intresortid")
                Else
                    SetParameters(0, "@intresortid")
                End If
                LogonTOServer()
                LoadReportTest(Objrpt)
            Case "Room Category Status Resort wise "
                ' Before the report is loaded, fnInsertRecord runs the spResortRoomcategoryStatus
                ' call with MM/dd/yyyy dates, the resort id converted by Val, and the company id.
                ' The resort is required by the validation pass near the top.
                objclsRes.fnInsertRecord("spResortRoomcategoryStatus '" & Format(dtpFrom.Value, "MM/dd/yyyy") & "','" & Format(dtpTo.Value, "MM/dd/yyyy") & "'," & Val(cboresortname.SelectedValue) & ", " & Gintcompanyid & "")
                ' The first subreport, whatever its name, is opened and limited to the current
                ' company.
                subrep = objReport.OpenSubreport(objReport.Subreports(0).Name)
                subrep.RecordSelectionFormula = " {vwresHeader.Companyid}=" & Gintcompanyid & ""
                LogonTOServer()
                LoadReportTest(Objrpt)
            Case "Occupancy Analysis "
                ' Occupancy Analysis needs a resort; the tab is removed if none is chosen. Summary
                ' mode passes @Type 1, otherwise 2.
                If cboresortname.SelectedIndex = -1 Then
                    FiesMsgBox.Show("Select Resort", GstrMsgboxCaption, CYButtons.OK, CYIcon.Information)
                    UtabReportViewer.Tabs.Remove(UtabReportViewer.SelectedTab)
                    cboresortname.Focus()
                    Exit Sub
                End If
                SetParameters(Format(dtpFrom.Value, "yyyy/MM/dd"), "@strfromdate")
                SetParameters(Format(dtpTo.Value, "yyyy/MM/dd"), "@strtodate")
                SetParameters(cboresortname.SelectedValue, "@strResortid")
                SetParameters(Gintcompanyid, "@strCompanyid")
                subrep = objReport.OpenSubreport(objReport.Subreports(0).Name)
                subrep.RecordSelectionFormula = " {vwresHeader.Companyid}=" & Gintcompanyid & ""
                If optSummary.Checked = True Then
                    SetParameters(1, "@Type")
                    ' The caption uses Crystal's chr(13) between concatenated literals to break it
                    ' into lines. Month names come from Format "MMM" and years from Year.
                    objReport.DataDefinition.FormulaFields("Caption").Text = """ OCCUPANCY FORECAST FOR ALLOTMENT OPERATORS "" + chr(13) + ""from " & Format(dtpFrom.Value, "MMM") & " " & Year(dtpFrom.Value) & " to " & Format(dtpTo.Value, "MMM") & " " & Year(dtpTo.Value) & """ & chr(13) & """ & cboresortname.Text & """"
                    UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                    LogonTOServer()
                    LoadReportTest(Objrpt)
                Else
                    SetParameters(2, "@Type")
                    objReport.DataDefinition.FormulaFields("Caption").Text = """ OCCUPANCY FORECAST FOR ALLOTMENT OPERATORS "" + chr(13) + ""from " & Format(dtpFrom.Value, "MMM") & " " & Year(dtpFrom.Value) & " to " & Format(dtpTo.Value, "MMM") & " " & Year(dtpTo.Value) & """ + chr(13) + """ & cboresortname.Text & """"
                    UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                    LogonTOServer()
                    LoadReportTest(Objrpt)
                End If

            ' Rate and offer reports filter RateSheetHeader by company and by the rate sheet
            ' picked in cboFlight, which is required. If no rate sheet is chosen, the tab is
            ' removed and the method ends.
            Case "Resort Rates", "T/O Rates", "Special Offer from Resort", "Special Offer to Operator"
                strcondition = "{RateSheetHeader.CompanyID} =" & Gintcompanyid
                If strselectedtext = "T/O Rates" Then
                    ' For T/O Rates the operator combo cbotoratesto is required only while it is
                    ' visible. The resort filter is optional.
                    If cbotoratesto.Visible = True Then
                        If cbotoratesto.SelectedIndex = -1 Then
                            FiesMsgBox.Show("Select T/O", GstrMsgboxCaption, CYButtons.OK, CYIcon.Information)
                            UtabReportViewer.Tabs.Remove(UtabReportViewer.SelectedTab)
                            cbotoratesto.Focus()
                            Exit Sub
                        End If
                    End If
                    If cboFlight.SelectedIndex = -1 Then
                        FiesMsgBox.Show("Select Rate Sheet", GstrMsgboxCaption, CYButtons.OK, CYIcon.Information)
                        UtabReportViewer.Tabs.Remove(UtabReportViewer.SelectedTab)
                        cboFlight.Focus()
                        Exit Sub
                    Else
                        strcondition = strcondition & "  and {RateSheetHeader.RateSheetId}= " & cboFlight.SelectedValue
                    End If
                    If cboresortname.SelectedIndex <> -1 Then
                        strcondition = strcondition & "  and {RateSheetHeader.ResortID}= " & cboresortname.SelectedValue
                    End If
                Else
                    If cboFlight.SelectedIndex = -1 Then
                        FiesMsgBox.Show("Select Rate Sheet", GstrMsgboxCaption, CYButtons.OK, CYIcon.Information)
                        UtabReportViewer.Tabs.Remove(UtabReportViewer.SelectedTab)
                        cboFlight.Focus()
                        Exit Sub
                    Else
                        If cboFlight.SelectedIndex > -1 Then
                            strcondition = strcondition & " and {RateSheetHeader.Ratesheetid}=" & cboFlight.SelectedValue
                        End If
                    End If
                End If
                ' Rate sheets and special offers share the same filter but get different Caption
                ' literals.
                If strselectedtext = "Resort Rates" Or strselectedtext = "T/O Rates" Then
                    objReport.DataDefinition.FormulaFields("Caption").Text = """* Rate sheet *"""
                ElseIf strselectedtext = "Special Offer from Resort" Or strselectedtext = "Special Offer to Operator" Then
                    objReport.DataDefinition.FormulaFields("Caption").Text = """Special Offer"""
                End If
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                objReport.RecordSelectionFormula = strcondition
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' Profile reports pass their filter through @whereCond: empty when chkAllCategory is
            ' checked, otherwise the checked ids as "(3,5)". With the box unchecked and nothing
            ' checked, the method ends.
            Case "Resort Profile ", "Tour Operator Profile "
                If chkAllCategory.Checked = True Then
                    strcondition = ""
                Else
                    For intCount = 0 To lstRoomcategory.Items.Count - 1
                        If lstRoomcategory.Items(intCount).Checked = True Then
                            strcondition = strcondition & lstRoomcategory.Items(intCount).SubItems(1).Text & ","
                        End If
                    Next
                    If strcondition = "" Then
                        MsgBox("Select reservations ", MsgBoxStyle.Information, GstrMsgboxCaption)
                        lstRoomcategory.Focus()
                        Exit Sub
                    End If
                    strcondition = strcondition.Remove(Len(strcondition) - 1, 1)
                    strcondition = "(" & strcondition & ")"
                End If
                If strselectedtext = "Resort Profile " Then
                    objReport.DataDefinition.FormulaFields("Caption").Text = "'* Resort Profile *'"
                Else
                    objReport.DataDefinition.FormulaFields("Caption").Text = "'* Tour Operator Profile *'"
                End If
                SetParameters(Gintcompanyid, "@intCompanyid")
                SetParameters(strcondition, "@whereCond")
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' Ticket Handling Departure List filters on TicketConfirmDate within From..To
            ' inclusive. The Message formula starts with fixed text and embeds the escaped message
            ' inside a single-quoted literal.
            Case "Ticket Handling Departure List "
                SetParameters(Gintcompanyid, "intCompanyID")
                If dtpFrom.Value = dtpTo.Value Then
                    objReport.DataDefinition.FormulaFields("Caption").Text = "'* Ticket Handling Departure list on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *'"
                Else
                    objReport.DataDefinition.FormulaFields("Caption").Text = "'* Ticket Handling Departure list from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *'"
                End If
                objReport.DataDefinition.FormulaFields("Message").Text = "'* Ticket Handling Departure list from " & Replace(EscapeFormulaQuote(Trim(txtMessage.Text), "'"), strMessage, """ +  Chr(13) + """) & " *'"
                ' With blnTicketing set, the grouping options decide which filters apply: resort
                ' and operator for the all option, otherwise resort, operator or flight alone.
                ' Without blnTicketing, only the flight filter is considered.
                If blnTicketing Then
                    strcondition = " {vwTicketHandling.companyid} = " & Gintcompanyid & " and {vwTicketHandling.TicketConfirmDate} >= date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and {vwTicketHandling.TicketConfirmDate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ")"
                    If optAll.Checked Then
                        If cboresortname.SelectedIndex > -1 Then
                            strcondition = strcondition & " and  {vwTicketHandling.resortid} = " & cboresortname.SelectedValue
                        End If
                        If cboTouroperator.SelectedIndex > -1 Then
                            strcondition = strcondition & " and  {vwTicketHandling.toid} = " & cboTouroperator.SelectedValue
                        End If
                    ElseIf optResort.Checked Then
                        If cboresortname.SelectedIndex > -1 Then
                            strcondition = strcondition & " and  {vwTicketHandling.resortid} = " & cboresortname.SelectedValue
                        End If
                    ElseIf optTO.Checked Then
                        If cboTouroperator.SelectedIndex > -1 Then
                            strcondition = strcondition & " and  {vwTicketHandling.toid} = " & cboTouroperator.SelectedValue
                        End If
                    ElseIf optFlight.Checked Then
                        ' The flight filter applies only when an item is selected in the list, not
                        ' when text is merely typed. Single quotes in the flight number are
                        ' doubled.
                        If cboFlight.SelectedIndex <> -1 Then
                            strcondition = strcondition & " and {vwTicketHandling.DepFltNo}= '" & EscapeFormulaQuote(Trim(cboFlight.Text), "'") & "'"
                        End If
                    End If
                Else
                    strcondition = " {vwTicketHandling.companyid} = " & Gintcompanyid & " and {vwTicketHandling.TicketConfirmDate} >= date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and {vwTicketHandling.TicketConfirmDate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ")"
                    If cboFlight.SelectedIndex <> -1 Then
                        strcondition = strcondition & " and {vwTicketHandling.DepFltNo}= '" & EscapeFormulaQuote(Trim(cboFlight.Text), "'") & "'"
                    End If
                End If
                objReport.RecordSelectionFormula = strcondition
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                LogonTOServer()
                LoadReportTest(Objrpt)

            ' Both reports share these parameters. strReportName and strFromToDates are passed as
            ' empty strings, and the dates as yyyy/MM/dd.
            Case "Reservations not Billed ", "Reservations not Invoiced "
                SetParameters(Gintcompanyid, "intCompanyID")
                SetParameters(GintuserId, "intUserID")
                SetParameters("", "strReportName")
                SetParameters("", "strFromToDates")
                SetParameters(Format(dtpFrom.Value, "yyyy/MM/dd"), "dtfromDate")
                SetParameters(Format(dtpTo.Value, "yyyy/MM/dd"), "dttoDate")
                If strselectedtext = "Reservations not Invoiced " Then
                    If cboTouroperator.SelectedIndex > -1 And cboresortname.SelectedIndex > -1 Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Pending Bookings To Invoice- " & cboresortname.Text & "-" & cboTouroperator.Text & "  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                        ' The invoiced variant links vwbookings to vwbookingnotinvoiced inside the
                        ' formula itself. It compares the company against {?intCompanyID}, so the
                        ' intCompanyID parameter set above also drives this filter.
                        strcondition = "{vwbookings.ReservationID} = {vwbookingnotinvoiced.reservationid} and  {vwbookingnotinvoiced.companyid} = {vwbookings.Companyid} and  {vwbookings.Companyid}={?intCompanyID} and {vwbookings.arrdate} >= date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and  {vwbookings.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ")  and {vwbookings.cancelledbit}=False "
                        strcondition = strcondition & " AND  {vwbookings.toid}= " & cboTouroperator.SelectedValue
                        strcondition = strcondition & " AND  {vwbookings.Resortid}= " & cboresortname.SelectedValue
                    ElseIf cboresortname.SelectedIndex > -1 And cboTouroperator.SelectedIndex = -1 Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Pending Bookings To Invoice -" & cboresortname.Text & " from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                        strcondition = "{vwbookings.ReservationID} = {vwbookingnotinvoiced.reservationid} and  {vwbookingnotinvoiced.companyid} = {vwbookings.Companyid} and  {vwbookings.Companyid}={?intCompanyID} and {vwbookings.arrdate} >= date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ")  and " & " {vwbookings.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ")  and {vwbookings.cancelledbit}=False and {vwbookings.Resortid}= " & cboresortname.SelectedValue
                    ElseIf cboresortname.SelectedIndex = -1 And cboTouroperator.SelectedIndex > -1 Then
                        strcondition = "{vwbookings.ReservationID} = {vwbookingnotinvoiced.reservationid} and  {vwbookingnotinvoiced.companyid} = {vwbookings.Companyid} and  {vwbookings.Companyid}={?intCompanyID} and {vwbookings.arrdate} >= date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and " & " {vwbookings.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ")  and {vwbookings.cancelledbit}=False and {vwbookings.Toid}= " & cboTouroperator.SelectedValue
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Pending Bookings To Invoice -" & cboTouroperator.Text & " from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                    Else
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Pending Bookings To Invoice - from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                        strcondition = "{vwbookings.ReservationID} = {vwbookingnotinvoiced.reservationid} and  {vwbookingnotinvoiced.companyid} = {vwbookings.Companyid} and  {vwbookings.Companyid}={?intCompanyID} and {vwbookings.arrdate} >= date(" & Format(dtpFrom.Value, "yyyy,MM,dd") & ") and  {vwbookings.arrdate} <= date(" & Format(dtpTo.Value, "yyyy,MM,dd") & ")  and {vwbookings.cancelledbit}=False "
                    End If
                    ' Summary keeps confirmed bookings and detailed keeps unconfirmed ones. With
                    ' neither option checked, no confirmation clause is added.
                    If optSummary.Checked Then
                        strcondition = strcondition & " And {vwbookings.confirmchk} = True"
                    ElseIf optDetailed.Checked Then
                        strcondition = strcondition & " And {vwbookings.confirmchk} = False"
                    End If
                Else
                    ' The billed variant selects uncancelled bookings in the arrival range with
                    ' BillChk False, then adds operator and resort clauses as chosen.
                    strcondition = " {vwbookings.Companyid}= " & Gintcompanyid & " and {vwbookings.arrdate} >=date(  " & Format(dtpFrom.Value, "yyyy,MM,dd") & " ) and {vwbookings.arrdate} <= date(  " & Format(dtpTo.Value, "yyyy,MM,dd") & ") and {vwbookings.cancelledbit}= False and {vwbookings.BillChk}=False "
                    If cboTouroperator.SelectedIndex > -1 And cboresortname.SelectedIndex > -1 Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """* Pending Bookings To Bill- " & cboresortname.Text & "-" & cboTouroperator.Text & "  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *"""
                        strcondition = strcondition & " AND  {vwbookings.toid}= " & cboTouroperator.SelectedValue
                        strcondition = strcondition & " AND  {vwbookings.Resortid}= " & cboresortname.SelectedValue
                    ElseIf cboresortname.SelectedIndex > -1 And cboTouroperator.SelectedIndex = -1 Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = "'* Pending Bookings To Bill -" & cboresortname.Text & " from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *'"
                        strcondition = strcondition & " AND  {vwbookings.Resortid}= " & cboresortname.SelectedValue
                    ElseIf cboresortname.SelectedIndex = -1 And cboTouroperator.SelectedIndex > -1 Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = "'* Pending Bookings To Bill -" & cboTouroperator.Text & " from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *'"
                        strcondition = strcondition & " AND  {vwbookings.toid}= " & cboTouroperator.SelectedValue
                    Else
                        objReport.DataDefinition.FormulaFields("Caption").Text = "'* Pending Bookings To Bill - from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *'"
                    End If
                End If
                objReport.RecordSelectionFormula = strcondition
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = objReport.DataDefinition.FormulaFields("Caption").Text
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' Stop Sales passes its dates as compact yyyyMMdd strings, with 0 meaning no resort or
            ' operator filter.
            Case "Stop Sales Report "
                SetParameters(Gintcompanyid, "@intcompanyID")
                SetParameters(Format(dtpFrom.Value, "yyyyMMdd"), "@strFromdate")
                SetParameters(Format(dtpTo.Value, "yyyyMMdd"), "@strTodate")
                If cboresortname.SelectedIndex > -1 Then
                    SetParameters(cboresortname.SelectedValue, "@intResortID")
                Else
                    SetParameters(0, "@intResortID")
                End If
                If cboTouroperator.SelectedIndex > -1 Then
                    SetParameters(cboTouroperator.SelectedValue, "@intTOID")
                Else
                    SetParameters(0, "@intTOID")
                End If
                LogonTOServer()
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = "Stop Sales Report"
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' Age analysis and the parameter-only reports that follow read the dtpFromdate and
            ' dtpTodate pickers, not dtpFrom and dtpTo, and pass dates as yyyy/MM/dd. Parameter
            ' names differ in case between the two age reports.
            Case "Tour Operator Age Analysis ", "Resort Age Analysis "
                If strselectedtext = "Tour Operator Age Analysis " Then
                    SetParameters(Gintcompanyid, "@Companyid")
                    SetParameters(Format(dtpFromdate.Value, "yyyy/MM/dd"), "@fromdt")
                    SetParameters(Format(dtpTodate.Value, "yyyy/MM/dd"), "@todt")
                    UtabReportViewer.Tabs(strselectedKey).ToolTipText = "Tour Operator Age Analysis "
                    LogonTOServer()
                    LoadReportTest(Objrpt)
                ElseIf strselectedtext = "Resort Age Analysis " Then
                    SetParameters(Gintcompanyid, "@companyid")
                    SetParameters(Format(dtpFromdate.Value, "yyyy/MM/dd"), "@fromdt")
                    SetParameters(Format(dtpTodate.Value, "yyyy/MM/dd"), "@todt")
                    LogonTOServer()
                    UtabReportViewer.Tabs(strselectedKey).ToolTipText = "Resort Age Analysis "
                    LogonTOServer()
                    LoadReportTest(Objrpt)
                End If
            ' Reservation Status takes only the company and the dtpFromdate..dtpTodate range.
            Case "Reservation Status"
                SetParameters(Gintcompanyid, "@companyid")
                SetParameters(Format(dtpFromdate.Value, "yyyy/MM/dd"), "@fromdt")
                SetParameters(Format(dtpTodate.Value, "yyyy/MM/dd"), "@todt")
                LogonTOServer()
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = "Reservation Status"
                LogonTOServer()
                LoadReportTest(Objrpt)
            Case "SalesPerson Sales Amount "
                SetParameters(Gintcompanyid, "@companyid")
                SetParameters(Format(dtpFromdate.Value, "yyyy/MM/dd"), "@fromdt")
                SetParameters(Format(dtpTodate.Value, "yyyy/MM/dd"), "@todate")
                ' Sales Amount needs a sales person; without one the tab is removed and nothing is
                ' loaded. The reservation count report below passes 0 instead.
                If cboSalesPerson.SelectedIndex > -1 Then
                    SetParameters(cboSalesPerson.SelectedValue, "@salespersonid")
                Else
                    FiesMsgBox.Show("Select SalesPerson", GstrMsgboxCaption, CYButtons.OK, CYIcon.Information)
                    UtabReportViewer.Tabs.Remove(UtabReportViewer.SelectedTab)
                    Exit Sub
                End If
                LogonTOServer()
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = "SalesPerson Sales Amount "
                LogonTOServer()
                LoadReportTest(Objrpt)
            Case "SalesPerson Reservation Count "
                SetParameters(Gintcompanyid, "@companyid")
                SetParameters(Format(dtpFromdate.Value, "yyyy/MM/dd"), "@fromdt")
                SetParameters(Format(dtpTodate.Value, "yyyy/MM/dd"), "@todate")
                If cboSalesPerson.SelectedIndex > -1 Then
                    SetParameters(cboSalesPerson.SelectedValue, "@salespersonid")
                Else
                    SetParameters(0, "@salespersonid")
                End If
                LogonTOServer()
                UtabReportViewer.Tabs(strselectedKey).ToolTipText = "SalesPerson Reservation Count "
                LogonTOServer()
                LoadReportTest(Objrpt)
            ' Vouchers: database updates run while the checked rows are visited, before any report
            ' is loaded. Every run therefore increments voucherchkbit once per checked reservation
            ' and stores that reservation's voucher number.
            Case "Vouchers "
                Dim strSup As String
                Dim strFsDetails As String
                intCount1 = 0
                For i As Integer = 0 To lvwVoucher.Items.Count - 1
                    If lvwVoucher.Items(i).Checked = True Then
                        ' A blank voucher number is filled from Generatevoucherno and written back
                        ' into the list row, so the UPDATE below stores the new number.
                        If lvwVoucher.Items(i).SubItems(cVoucherNo).Text = "" Then
                            lvwVoucher.Items(i).SubItems(cVoucherNo).Text = Generatevoucherno()
                        End If
                        ' Single quotes in the voucher number are doubled for SQL. The reservation
                        ' id goes through Val, which reads the leading number and gives 0 for text
                        ' without one.
                        objclsRes.fnInsertRecord("Update REservationHeader set voucherchkbit = voucherchkbit + 1 , VoucherNo='" & lvwVoucher.Items(i).SubItems(cVoucherNo).Text.Replace("'", "''") & "' where companyid=" & Gintcompanyid & " and REservationid=" & Val(lvwVoucher.Items(i).SubItems(cReservationid).Text))
                        ' The ids are gathered as "id , ". The same list serves first as a SQL IN
                        ' list and later as a Crystal array.
                        strcondition = strcondition & Val(lvwVoucher.Items(i).SubItems(cReservationid).Text) & " , "
                        intCount1 = intCount1 + 1
                    End If
                Next
                ' If nothing is checked, strcondition stays empty: a message is shown, and no
                ' update or report follows.
                If strcondition = "" Then
                    FiesMsgBox.Show("Select reservations", GstrMsgboxCaption, CYButtons.OK, CYIcon.Information)
                    Exit Sub
                Else
                    ' Dropping the last two characters removes the final ", " except its leading
                    ' space. For example, "3 , 5 , " becomes "3 , 5 ".
                    strcondition = Mid(strcondition, 1, Len(strcondition) - 2)
                    strSup = ""
                    ' The supplement descriptions of all selected reservations are joined with ",
                    ' ". The final separator is cut off, and an empty result becomes four spaces.
                    dr = objclsRes.fnReturnRecordset("select SupplementDetails from  supplements s, reservationsupdetails rsd where s.SupplementID = rsd.SupplementID And s.companyid = rsd.companyid And rsd.reservationID in (" & strcondition & " )  And rsd.companyid = " & Gintcompanyid)
                    If dr.HasRows Then
                        Do
                            strSup = strSup & dr("SupplementDetails") & ", "
                        Loop While dr.Read
                    End If
                    If strSup <> "" Then
                        strSup = Mid(strSup, 1, Len(strSup) - 2)
                    Else
                        strSup = "    "
                    End If

                    strFsDetails = ""
                    ' Facility descriptions for the selected reservations are read through the
                    ' same reader pattern as supplements and joined with ", ". An empty result
                    ' becomes four spaces.
                    dr = objclsRes.fnReturnRecordset("select FsDescription from facilities f, reservationfacdetails rfd where f.FsID = rfd.FacilityID And f.companyid = rfd.companyid And rfd.reservationid in ( " & strcondition & " ) And rfd.companyid = " & Gintcompanyid)
                    If dr.HasRows Then
                        Do
                            strFsDetails = strFsDetails & dr("FsDescription") & ", "
                        Loop While dr.Read
                    End If
                    If strFsDetails <> "" Then
                        strFsDetails = Mid(strSup, 1, Len(strFsDetails))
                    Else
                        strFsDetails = "    "
                    End If

                    If intCount1 = 0 Then
                        FiesMsgBox.Show(" Select Reservations for which Vouchers to be generated....", GstrMsgboxCaption, CYButtons.OK, CYIcon.Information)
                        strcondition = " "
                        lvwVoucher.Enabled = True
                        lvwVoucher.Focus()
                        Exit Sub
                    Else
                        ' The same id list becomes a Crystal "in [ ... ]" array for vwVoucher,
                        ' limited to the current company.
                        strcondition = " {vwVoucher.ReservationID} in [ " & strcondition & " ] and {vwVoucher.CompanyID} =" & Gintcompanyid
                        objReport.RecordSelectionFormula = strcondition
                        ' Company details and the user name go into single-quoted formula literals
                        ' with single quotes doubled. The process date is converted with ToString.
                        objReport.DataDefinition.FormulaFields("Address1").Text = "'" & strAddress1.Replace("'", "''") & "'"
                        objReport.DataDefinition.FormulaFields("Address2").Text = "'" & Replace(strAddress2, "'", "''") & "'"
                        objReport.DataDefinition.FormulaFields("Company").Text = "'" & Replace(strCompany, "'", "''") & "'"
                        objReport.DataDefinition.FormulaFields("Username").Text = "'" & Replace(rstUsername.ToString, "'", "''") & "'"
                        objReport.DataDefinition.FormulaFields("Date").Text = "'" & GdtProcessdate.ToString & "'"
                        LogonTOServer()
                        LoadReportTest(Objrpt)
                    End If
                    Exit Sub
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Prepares text for a quoted literal by doubling every occurrence of the given quote
    ''' character, which is how a Crystal formula string holds that quote. Nothing returns an empty
    ''' string. For example, ("it's", "'") returns "it''s", and a double quote in the text becomes
    ''' two double quotes when Chr(34) is passed.
    ''' </summary>
    Private Shared Function EscapeFormulaQuote(ByVal strValue As String, ByVal strQuote As String) As String
        If strValue Is Nothing Then Return ""
        Return strValue.Replace(strQuote, strQuote & strQuote)
    End Function

#End Region
End Class
