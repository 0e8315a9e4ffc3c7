' Builds the criteria panel of the report form and prepares the Crystal report from it. Each
' option button's Click handler shows, hides and moves the date pickers, combos and check boxes
' that apply to the chosen grouping. The handlers branch on the shared strselectedtext and
' strselectedKey values, and ShowSingleCategory is called for some reports. CheckEntries validates
' the inputs and sets flgchk. GetCompanyDetails must run first: it creates and loads objReport,
' which LogonTOServer, SetParameters and arrivalforecastcaption then work on.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CaldanixMessageBox
Partial Public Class frmReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores the default layout, with the date range, tour operator combo and resort combo all
    ''' shown, and the resort row moved back down to y=126. The per-grouping handlers move that row
    ''' up to y=78, so this move undoes theirs.
    ''' </summary>
    Private Sub optAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAll.Click
        optAll.Checked = True
        dtpFrom.Visible = True
        dtpTo.Visible = True
        cboTouroperator.Visible = True
        cboresortname.Visible = True
        cboresortname.Location = New System.Drawing.Point(83, 126)
        lblresName.Location = New System.Drawing.Point(7, 130)
        lblfrom.Visible = True
        lblresName.Visible = True
        lblTo.Visible = True
        lblToName.Visible = True
        fraCriteria.Visible = True
        fraResOccupancy.Visible = True
        cboPayment.Visible = False
        lblPayment.Visible = False
        lblFlt.Visible = False
        cboFlight.Visible = False
        TouroperatorNotShow(strselectedKey)
        ChkTOwithRefNo.Visible = False
        lblRoomcategory.Visible = False
        cboRoomcategory.Visible = False
        chkAllCategory.Visible = False
        lblMp.Visible = False
        cboMp.Visible = False
        ' The scheduled client reports use only one date, so the To picker and its label are
        ' hidden for those keys.
        Select Case strselectedKey

            Case "cClientShdArrival", "CClientShdDeparture"
                dtpTo.Visible = False
                lblTo.Visible = False
        End Select
        If strselectedtext = "Arrival Forecast" Then
            ChkOneResort.Visible = True
            ShowSingleCategory()
        End If

    End Sub
    ''' <summary>
    ''' The Select runs on strselectedtext, not on the strselectedKey argument. For the two forecast
    ''' reports it turns chkAllCategory back into a hidden, disabled and non-tabbable "All" box.
    ''' optResort_Click shows the same box as "Show Tour Operator".
    ''' </summary>
    Private Sub TouroperatorNotShow(ByVal strselectedKey As String)
        Select Case strselectedtext
            ' The departure label has a trailing space, so the selected text must match it
            ' exactly, space included.
            Case "Arrival Forecast", "Departure Forecast "
                chkAllCategory.Text = "All"
                chkAllCategory.Enabled = False
                chkAllCategory.TabStop = False
                chkAllCategory.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' For the unable-to-confirm report, this only fills the resort combo with the current
    ''' company's resorts. Every other report gets the arrival-statistics layout, where the resort
    ''' combo moves to the upper row and fraCondition is shown below it.
    ''' </summary>
    Private Sub optArrResort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optArrResort.Click
        If strselectedKey = "cUnabletoConfirm" Then
            lblresName.Text = "Resort Name"
            cboresortname.Visible = True
            objclsres.PopulateCombo(cboresortname, "Resort", "Name", "Resortid", "Companyid=" & Gintcompanyid & "")
        Else
            fraResOccupancy.Text = "Arrival Statistics By Resort"
            lblToName.Visible = False
            cboTouroperator.Visible = False
            ' Clears any earlier resort choice so the new grouping starts with nothing selected.
            cboresortname.SelectedIndex = -1
            cboresortname.Visible = True
            lblresName.Location = New System.Drawing.Point(7, 81)
            cboresortname.Location = New System.Drawing.Point(82, 78)
            lblresName.Visible = True
            fraCondition.Location = New System.Drawing.Point(111, 155)
            fraCondition.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Resort grouping: shows the resort combo in the upper row and hides the payment, flight, tour
    ''' operator and meal plan inputs. It also clears their selections so stale values are not read
    ''' later.
    ''' </summary>
    Private Sub optResort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optResort.Click
        cboPayment.Visible = False
        lblPayment.Visible = False
        ChkTOwithRefNo.Visible = False
        Select Case strselectedtext
            Case "Arrival Forecast", "Departure Forecast "
                chkAllCategory.Text = "&Show Tour Operator"
                chkAllCategory.Enabled = True
                chkAllCategory.TabStop = True
                chkAllCategory.Visible = True
        End Select
        lblFlt.Visible = False
        cboFlight.Visible = False
        cboFlight.SelectedIndex = -1
        lblresName.Location = New System.Drawing.Point(7, 81)
        cboresortname.Location = New System.Drawing.Point(82, 78)
        lblresName.Visible = True
        cboresortname.Visible = True
        lblToName.Visible = False
        cboTouroperator.Visible = False
        cboTouroperator.SelectedIndex = -1
        cboMp.SelectedIndex = -1
        lblMp.Visible = False
        cboMp.Visible = False

        ' The room category filter is offered only for the two forecast reports. ChkOneResort is
        ' offered for Arrival Forecast and Scheduled Arrival.
        If strselectedtext = "Arrival Forecast" Or strselectedtext = "Departure Forecast " Then
            cboRoomcategory.Visible = True
            lblRoomcategory.Visible = True
        End If
        If strselectedtext = "Arrival Forecast" Or strselectedtext = "Scheduled Arrival " Then
            ChkOneResort.Visible = True
            ShowSingleCategory()
        End If

    End Sub
    ''' <summary>
    ''' Validates the inputs for the current report. flgchk starts as True, a message box is shown
    ''' for the first failed check, focus goes to the offending control where one is set, and the
    ''' method exits. Checks run in order, so for Occpancy Analysis a bad date range is reported
    ''' before a missing resort.
    ''' </summary>
    Private Sub CheckEntries()
        flgchk = True
        ' Report names are matched exactly, including trailing spaces. A report name with no case
        ' here passes with no checks, as does "Resort ", whose case is empty.
        Select Case strselectedtext
            Case "Tour operator Rates"
                If cbotoratesto.SelectedIndex = -1 Then
                    CaldanixMsgBox.Show("Select Tour operator", GstrMsgboxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Warning)
                    cbotoratesto.Focus()
                    Exit Sub
                End If
                If dtptoratefrom.Value > dtptorateto.Value Then
                    CaldanixMsgBox.Show("From Date can not be greater than todate", GstrMsgboxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Warning)
                    dtptorateto.Focus()
                    Exit Sub
                End If
            Case "Operator Confirmation "
                If cboTouroperator.SelectedIndex = -1 Then
                    CaldanixMsgBox.Show("Select Tour Operator", GstrMsgboxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Warning)
                    cboTouroperator.Focus()
                    Exit Sub
                End If
            Case "Resort "
            Case "Tour Operator "
                If cboTouroperator.SelectedIndex = -1 Then
                    CaldanixMsgBox.Show("Select Tour Operator", GstrMsgboxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Warning)
                    ' Sets blntouroprator to True in addition to showing the message.
                    blntouroprator = True
                    cboTouroperator.Focus()
                    Exit Sub
                End If
            Case "Occpancy Analysis"
                If dtpFrom.Value > dtpTo.Value Then
                    CaldanixMsgBox.Show("To date should be greater than from date", GstrMsgboxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Warning)
                    Exit Sub
                End If
                If cboresortname.SelectedIndex = -1 Then
                    CaldanixMsgBox.Show("Select Resort", GstrMsgboxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Warning)
                    cboresortname.Focus()
                    Exit Sub
                End If
            Case "Departure Forecast "
                If dtpFrom.Value > dtpTo.Value Then
                    CaldanixMsgBox.Show("To date should be greater than from date", GstrMsgboxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Warning)
                    ' Only the Departure Forecast date check sets flgchk to False.
                    flgchk = False
                    Exit Sub
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Pulls the accounts credentials from the "conacc" connection string in app settings and
    ''' applies them to the "accounts" database. It then applies the ObjClsReports credentials to
    ''' "reservation". Connection 0 ends with the reservation user and password because that call
    ''' comes last. objReport must already be loaded.
    ''' </summary>
    Public Sub LogonTOServer()
        Dim acc As New SqlConnectionStringBuilder(Configuration.ConfigurationManager.AppSettings("conacc"))
        objReport.SetDatabaseLogon(acc.UserID, acc.Password, ObjClsReports.Server, "accounts")
        objReport.DataSourceConnections.Item(0).SetLogon(acc.UserID, acc.Password)
        objReport.SetDatabaseLogon(ObjClsReports.userid, ObjClsReports.password, ObjClsReports.Server, "reservation")
        objReport.DataSourceConnections.Item(0).SetLogon(ObjClsReports.userid, ObjClsReports.password)
    End Sub
    ''' <summary>
    ''' Wraps one value in a new ParameterDiscreteValue and ParameterValues collection.
    ''' ApplyCurrentValues then replaces the current values of the named report parameter with that
    ''' single value. New objects are created on every call, so earlier parameters keep their own
    ''' collections.
    ''' </summary>
    Public Sub SetParameters(ByVal value As Object, ByVal strField As String)
        paraValue = New ParameterDiscreteValue
        currValue = New ParameterValues
        paraValue.Value = value
        currValue.Add(paraValue)
        objReport.DataDefinition.ParameterFields(strField).ApplyCurrentValues(currValue)
    End Sub
    Public Sub LoadReport()
    End Sub

    ''' <summary>
    ''' Creates a fresh ReportDocument, reads the company header fields and the current user's name,
    ''' then loads strReportName. If a query returns no rows, the matching fields keep their earlier
    ''' values.
    ''' </summary>
    Public Sub GetCompanyDetails()
        Dim objResAddinfo As SqlDataReader
        Try
            objReport = New ReportDocument
            objResAddinfo = objclsres.fnReturnRecordset("select companyname, companyaddress1,companyaddress2,companyaddress3 from company where companyid = " & Gintcompanyid & "")
            If objResAddinfo.HasRows Then
                ' The company name is stored in upper case.
                Me.strCompany = UCase(objResAddinfo.Item("companyname"))
                strAddress1 = objResAddinfo.Item("companyaddress1").ToString
                strAddress2 = objResAddinfo.Item("companyaddress2").ToString
                strAddress3 = objResAddinfo.Item("companyaddress3").ToString
            End If
            objResAddinfo = objclsres.fnReturnRecordset("Select username from userheader where userid = " & GintuserId & "")
            If objResAddinfo.HasRows Then
                strusername = objResAddinfo.Item("username")
            End If
            objReport.Load(strReportName)
            ' Crystal formula text must be a literal, so the upper-cased user name is wrapped in
            ' double quotes. The report must define a formula field named "username".
            objReport.DataDefinition.FormulaFields.Item("username").Text = """" & UCase(strusername) & """"
        Catch ex As Exception
            ' Any exception in the Try block leads here, not only a failed load. The message shows
            ' the part after the last backslash, so "D:\Rpt\Arrival.rpt" shows as "Arrival.rpt".
            ' The exception is then rethrown to the caller.
            Dim strValues() As String = strReportName.Split("\")
            CaldanixMsgBox.Show("Report '" & strValues(strValues.Length - 1) & "' is missing", GstrMsgboxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Warning)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes the report's "Caption" formula as a quoted literal. Arrival or departure wording
    ''' comes from strselectedtext, and the suffix comes from the checked grouping option: Operator
    ''' wise, Resort wise, Flight wise, or none.
    ''' </summary>
    Private Sub arrivalforecastcaption()
        Select Case strselectedtext
            Case "Arrival Forecast", "cClientArrival", "cClientShdArrival"
                If optTO.Checked = True Then
                    ' Uses the single-date form when the two picker values are equal. The
                    ' comparison covers the full DateTime, time of day included. Otherwise the
                    ' from/to form is used, for example " * Arrival forecast  from 01/02/yyyy to
                    ' 03/02/yyyy *-Resort wise".
                    If dtpFrom.Value = dtpTo.Value Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """" & " * Arrival forecast  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *-Operator wise" & """"

                    Else
                        objReport.DataDefinition.FormulaFields("Caption").Text = """" & " * Arrival forecast  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *-Operator wise" & """"

                    End If
                ElseIf optResort.Checked = True Then
                    If dtpFrom.Value = dtpTo.Value Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """" & " * Arrival forecast  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *-Resort wise" & """"

                    Else
                        objReport.DataDefinition.FormulaFields("Caption").Text = """" & " * Arrival forecast  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *-Resort wise" & """"

                    End If
                ElseIf optFlight.Checked = True Then
                    If dtpFrom.Value = dtpTo.Value Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """" & " * Arrival forecast  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *-FlightWise" & """"

                    Else
                        objReport.DataDefinition.FormulaFields("Caption").Text = """" & " * Arrival forecast  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *-Flight Wise" & """"

                    End If
                Else
                    If dtpFrom.Value = dtpTo.Value Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """" & " * Arrival forecast  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *-" & """"
                    Else
                        objReport.DataDefinition.FormulaFields("Caption").Text = """" & " * Arrival forecast  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to  " & Format(dtpTo.Value, "dd/MM/yyyy") & " *-" & """"
                    End If
                End If
            ' Mirrors the arrival branch with departure wording. Dates are always formatted as
            ' dd/MM/yyyy.
            Case "Departure Forecast ", "cDepartureForecast", "CClientDeparture", "CClientShdDeparture"
                If optTO.Checked = True Then
                    If dtpFrom.Value = dtpTo.Value Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """" & " * Departure forecast  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *-Operator wise" & """"
                    Else
                        objReport.DataDefinition.FormulaFields("Caption").Text = """" & " * Departure forecast  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *-Operator wise" & """"
                    End If
                ElseIf optResort.Checked = True Then
                    If dtpFrom.Value = dtpTo.Value Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """" & " * Departure forecast  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *-Resort wise" & """"
                    Else
                        objReport.DataDefinition.FormulaFields("Caption").Text = """" & " * Departure forecast  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *-Resort wise" & """"
                    End If
                ElseIf optFlight.Checked = True Then
                    If dtpFrom.Value = dtpTo.Value Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """" & " * Departure forecast  on " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *-FlightWise" & """"
                    Else
                        objReport.DataDefinition.FormulaFields("Caption").Text = """" & " * Departure forecast  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *-Flight Wise" & """"
                    End If
                Else
                    If dtpFrom.Value = dtpTo.Value Then
                        objReport.DataDefinition.FormulaFields("Caption").Text = """" & " * Departure forecast  on  " & Format(dtpFrom.Value, "dd/MM/yyyy") & " *-" & """"
                    Else
                        objReport.DataDefinition.FormulaFields("Caption").Text = """" & " * DEparture forecast  from " & Format(dtpFrom.Value, "dd/MM/yyyy") & " to " & Format(dtpTo.Value, "dd/MM/yyyy") & " *-" & """"
                    End If
                End If
        End Select
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Payment-mode grouping: fills cboPayment with the company's payment modes sorted by name,
    ''' then hides every other filter input.
    ''' </summary>
    Private Sub optPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPayment.Click
        If optPayment.Checked = True Then
            objclsres.PopulateCombo(cboPayment, "paymentmode", " PaymentMode", "modeid", "companyid = " & Gintcompanyid & " order by paymentMode")

            cboPayment.Visible = True
            lblPayment.Visible = True
            cboresortname.Visible = False
            lblresName.Visible = False
            cboTouroperator.Visible = False
            lblToName.Visible = False
            lblFlt.Visible = False
            cboFlight.Visible = False
            ChkTOwithRefNo.Visible = False
            lblRoomcategory.Visible = False
            cboRoomcategory.Visible = False
            chkAllCategory.Visible = False
            lblMp.Visible = False
            cboMp.Visible = False

        End If
        ' ChkOneResort is both hidden and unchecked, so a hidden tick cannot still affect the
        ' report.
        If strselectedtext = "Arrival Forecast" Then
            ChkOneResort.Visible = False
            ChkOneResort.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' For the scheduled arrival and departure keys, the flight combo lists only flights that run
    ''' on the From date's weekday. With Monday as the first day, Weekday returns 1 to 7 and
    ''' WeekdayName maps it back to the full day name, for example a Wednesday date gives 3 and then
    ''' "Wednesday". That name is compared with ArrFltDay or depFltDay.
    ''' </summary>
    Private Sub optFlight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFlight.Click
        If strselectedKey = "cShdArr" Then
            objclsres.PopulateCombo(cboFlight, "FlightSchedules", "ArrFltNo", "FlightSheduleID", "arrfltno is not null and Companyid=" & Gintcompanyid & " and ArrFltDay='" & Format(WeekdayName(Weekday(dtpFrom.Value, FirstDayOfWeek.Monday), 0, FirstDayOfWeek.Monday), "") & "'")
        ElseIf strselectedKey = "cShdDep" Then
            objclsres.PopulateCombo(cboFlight, "FlightSchedules", "DepFltNo", "FlightSheduleID", "depfltno is not null and Companyid=" & Gintcompanyid & " and depFltDay='" & Format(WeekdayName(Weekday(dtpFrom.Value, FirstDayOfWeek.Monday), 0, FirstDayOfWeek.Monday), "") & "'")
        End If

        cboPayment.Visible = False
        lblPayment.Visible = False
        Call TouroperatorNotShow(strselectedKey)
        lblFlt.Visible = True
        cboFlight.Visible = True
        cboresortname.Visible = False
        lblresName.Visible = False
        cboTouroperator.Visible = False
        lblToName.Visible = False
        ChkTOwithRefNo.Visible = False
        lblRoomcategory.Visible = False
        cboRoomcategory.Visible = False
        chkAllCategory.Visible = False
        lblMp.Visible = False
        cboMp.Visible = False
        ' The client arrival and departure reports show chkAllCategory again after the line above
        ' hid it.
        If strselectedKey = "cClientArrival" Or strselectedKey = "CClientDeparture" Or strselectedKey = "cClientShdArrival" Or strselectedKey = "CClientShdDeparture" Then
            chkAllCategory.Visible = True
        End If
        If strselectedtext = "Arrival Forecast" Or strselectedtext = "Scheduled Arrival " Then
            ChkOneResort.Visible = True
            ShowSingleCategory()
        End If

    End Sub

    ''' <summary>
    ''' Tour operator grouping: shows only the tour operator combo, plus one extra check box that
    ''' depends on the report key. The arrival forecast gets ChkTOwithRefNo, and the client arrival
    ''' and departure keys get chkAllCategory.
    ''' </summary>
    Private Sub optTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTO.Click

        Call TouroperatorNotShow(strselectedKey)
        lblFlt.Visible = False
        cboFlight.Visible = False
        lblresName.Visible = False
        cboresortname.Visible = False
        lblToName.Visible = True
        cboTouroperator.Visible = True
        cboPayment.Visible = False
        lblPayment.Visible = False
        lblRoomcategory.Visible = False
        cboRoomcategory.Visible = False
        chkAllCategory.Visible = False
        lblMp.Visible = False
        cboMp.Visible = False
        Select Case strselectedKey
            Case "cArrivalForecast"
                ChkTOwithRefNo.Visible = True
            Case "cClientArrival"
                chkAllCategory.Visible = True
            Case "CClientDeparture"
                chkAllCategory.Visible = True
            Case "cClientShdArrival"
                chkAllCategory.Visible = True
            Case "CClientShdDeparture"
                chkAllCategory.Visible = True
        End Select
        If strselectedtext = "Arrival Forecast" Then
            ChkOneResort.Visible = True
            ShowSingleCategory()
        End If
        ' Scheduled Arrival does not allow the single-resort option with operator grouping, so it
        ' is hidden and cleared.
        If strselectedtext = "Scheduled Arrival " Then
            ChkOneResort.Visible = False
            ChkOneResort.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Meal plan grouping: fills cboMp with the company's meal plans and puts it in the upper row
    ''' (y=78). The resort combo moves to the lower row (y=126), so both filters are shown together.
    ''' </summary>
    Private Sub optMpwise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMpwise.Click
        cboPayment.Visible = False
        lblPayment.Visible = False
        ChkTOwithRefNo.Visible = False
        Call TouroperatorNotShow(strselectedKey)
        objclsres.PopulateCombo(cboMp, "mealplans", "mealcode", "mealid", "Companyid=" & Gintcompanyid & "")
        lblMp.Visible = True
        cboMp.Visible = True
        lblToName.Visible = False
        cboTouroperator.Visible = False
        cboFlight.Visible = False
        lblFlt.Visible = False
        lblresName.Location = New System.Drawing.Point(7, 130)
        cboresortname.Location = New System.Drawing.Point(83, 126)
        lblresName.Visible = True
        cboresortname.Visible = True
        lblMp.Location = New System.Drawing.Point(7, 81)
        cboMp.Location = New System.Drawing.Point(82, 78)
        lblRoomcategory.Visible = False
        cboRoomcategory.Visible = False
        chkAllCategory.Visible = False
        If strselectedtext = "Arrival Forecast" Or strselectedtext = "Scheduled Arrival " Then
            ChkOneResort.Visible = False
            ChkOneResort.Checked = False
        End If

    End Sub
End Class
