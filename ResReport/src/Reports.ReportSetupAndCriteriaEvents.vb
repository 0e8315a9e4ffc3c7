' Drives a report-criteria form. Option buttons pick a filter mode by showing or hiding label and
' combo pairs and filling combos from the database, and the resort combo's selection change loads
' rate sheets, reservations or room categories according to the report key in strselectedKey. The
' helpers at the top prepare the shared Crystal report object objReport by setting database
' logons, single-value parameters and company header strings, and LoadReport then shows it in the
' viewer form. Logons and parameters must be applied before LoadReport, because ShowDialog blocks
' until the viewer closes. A separate tour-operator panel lists rate sheets whose periods overlap
' a date range and copies the checked ones into a second list.
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms

Partial Public Class Reports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads user names and passwords from the "conacc" and "conres" connection strings in app
    ''' settings, but always takes the server name from objclsres.ConString, so both logons target
    ''' that one server.
    ''' </summary>
    Public Sub LogonTOServer()
        Dim acc As New SqlClient.SqlConnectionStringBuilder(Configuration.ConfigurationManager.AppSettings("conacc"))
        Dim res As New SqlClient.SqlConnectionStringBuilder(Configuration.ConfigurationManager.AppSettings("conres"))
        ' The accounts logon is applied first and the reservation logon second, so the first data
        ' source connection ends up holding the reservation credentials.
        objReport.SetDatabaseLogon(acc.UserID, acc.Password, objclsres.ConString.DataSource, "accounts")
        objReport.DataSourceConnections(0).SetLogon(acc.UserID, acc.Password)
        objReport.SetDatabaseLogon(res.UserID, res.Password, objclsres.ConString.DataSource, "reservation")
        objReport.DataSourceConnections(0).SetLogon(res.UserID, res.Password)
    End Sub

    ''' <summary>
    ''' Wraps one value in a new discrete value and a value collection, then applies it to the named
    ''' report parameter. The form-level paraValue and currValue are replaced on each call, so calls
    ''' for different parameters do not share values. strField must name a parameter that exists in
    ''' objReport's definition.
    ''' </summary>
    Public Sub SetParameters(ByVal value As Object, ByVal strField As String)
        paraValue = New ParameterDiscreteValue
        currValue = New ParameterValues
        paraValue.Value = value
        currValue.Add(paraValue)
        objReport.DataDefinition.ParameterFields(strField).ApplyCurrentValues(currValue)
    End Sub

    ''' <summary>
    ''' Binds the already configured objReport to the viewer form and shows it modally. Control
    ''' returns only after the viewer is closed.
    ''' </summary>
    Public Sub LoadReport()
        objfrmreport.rptViewer.ReportSource = objReport
        objfrmreport.ShowDialog()
    End Sub

    ''' <summary>
    ''' Fills the company header strings and the current user name from the ids held in
    ''' Gintcompanyid and GintuserId. When a query returns no row, the matching strings keep
    ''' whatever they held before.
    ''' </summary>
    Public Sub GetCompanyDetails()
        Dim dr As Data.SqlClient.SqlDataReader

        ' Item is read straight after HasRows, with no Read call in between. This depends on
        ' fnReturnRecordset returning a reader that already sits on the first row, the same
        ' pattern the reservation loops below use.
        dr = objclsres.fnReturnRecordset("select companyname, companyaddress1,companyaddress2,companyaddress3 from company where companyid = " & Gintcompanyid & "")
        If dr.HasRows = True Then
            ' The company name is uppercased for the report header. The address columns go through
            ' ToString, so each address string is always text.
            strCompany = UCase(dr.Item("companyname"))
            strAddress1 = dr.Item("companyaddress1").ToString()
            strAddress2 = dr.Item("companyaddress2").ToString()
            strAddress3 = dr.Item("companyaddress3").ToString()
        End If
        dr.Close()

        ' The user name is assigned straight from the reader without ToString, unlike the address
        ' fields.
        dr = objclsres.fnReturnRecordset("Select username from userheader where userid = " & GintuserId & "")
        If dr.HasRows Then
            strusername = dr.Item("username")
        End If
        dr.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Acts only when the option is checked. It loads the company's payment modes, sorted by name,
    ''' into cboPayment and hides every other criteria control so that only the payment pair
    ''' remains.
    ''' </summary>
    Private Sub optPayment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPayment.Click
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
    End Sub

    ''' <summary>
    ''' Switches to flight filtering. cboFlight is shown here, and the resort handler also reuses it
    ''' to hold rate sheet codes.
    ''' </summary>
    Private Sub optFlight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optFlight.Click
        cboPayment.Visible = False
        lblPayment.Visible = False
        TouroperatorNotShow(strselectedKey)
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
    End Sub
    ''' <summary>
    ''' ChkTOwithRefNo is shown only for the arrival forecast key. For any other key this handler
    ''' leaves its visibility unchanged, and the other option handlers are the ones that hide it.
    ''' </summary>
    Private Sub optTO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optTO.Click
        TouroperatorNotShow(strselectedKey)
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
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Switches to resort filtering and clears any flight, tour operator and meal plan selection,
    ''' so stale values from an earlier mode are not kept.
    ''' </summary>
    Private Sub optResort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optResort.Click
        cboPayment.Visible = False
        lblPayment.Visible = False
        ChkTOwithRefNo.Visible = False
        ' For the arrival and departure forecasts, chkAllCategory is relabelled as a tour-operator
        ' toggle. The ampersand makes S its keyboard mnemonic.
        Select Case strselectedKey
            Case "cArrivalForecast", "cDepartureForecast"
                chkAllCategory.Text = "&Show Tour Operator"
                chkAllCategory.Enabled = True
                chkAllCategory.TabStop = True
                chkAllCategory.Visible = True
        End Select
        lblFlt.Visible = False
        cboFlight.Visible = False
        cboFlight.SelectedIndex = -1
        ' These fixed coordinates are the same ones used by the meal plan and arrival-by-resort
        ' handlers, so the resort pair lands in one place whichever option placed it.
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
        ' The display text is compared literally, trailing space included. When neither literal
        ' matches, the room category pair keeps its current visibility.
        If strselectedtext = "Arrival Forecast" Or strselectedtext = "Departure Forecast " Then
            cboRoomcategory.Visible = True
            lblRoomcategory.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Meal-plan mode loads the company's meal codes into cboMp and shows the resort pair alongside
    ''' them, so the report can be filtered by both.
    ''' </summary>
    Private Sub optMpwise_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMpwise.Click
        cboPayment.Visible = False
        lblPayment.Visible = False
        ChkTOwithRefNo.Visible = False
        TouroperatorNotShow(strselectedKey)
        objclsres.PopulateCombo(cboMp, "mealplans", "mealcode", "mealid", "Companyid=" & Gintcompanyid & "")
        lblMp.Visible = True
        cboMp.Visible = True
        lblToName.Visible = False
        cboTouroperator.Visible = False
        cboFlight.Visible = False
        lblFlt.Visible = False
        lblresName.Visible = True
        cboresortname.Visible = True
        lblresName.Location = New System.Drawing.Point(7, 81)
        cboresortname.Location = New System.Drawing.Point(82, 78)
        lblRoomcategory.Visible = False
        cboRoomcategory.Visible = False
        chkAllCategory.Visible = False
    End Sub
    ''' <summary>
    ''' Reloads the controls that depend on the chosen resort, choosing them by strselectedKey. Each
    ''' rate-sheet key queries ratesheetheader with its own tobit and sprate flags: CrRate uses 0/0,
    ''' CrSprate uses 0/1, CTorate uses 1/0 and cToSpRate uses 1/1. The two tour-operator keys also
    ''' filter by the selected operator.
    ''' </summary>
    Private Sub cboresortname_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboresortname.SelectedIndexChanged
        Dim Restdt As New DataTable
        ' Returning early on -1 ignores the events raised when the handlers above reset the combo
        ' to no selection.
        If cboresortname.SelectedIndex = -1 Then Exit Sub
        Dim strQuery As String
        ' Nothing is loaded while blnfirst is True.
        If blnfirst = False Then
            Select Case strselectedKey
                Case "CrRate"
                    If cboresortname.SelectedIndex > -1 Then
                        objclsres.PopulateComboMultipleTable(cboFlight, " select DISTINCT ratesheetid,RateSheetCode from ratesheetheader where Companyid=" & Gintcompanyid & " and tobit = 0 and sprate=0 and resortid =" & cboresortname.SelectedValue & "")
                    Else
                        ' Binding the empty Restdt table empties cboFlight.
                        cboFlight.DataSource = Restdt
                    End If
                Case "CrSprate"
                    If cboresortname.SelectedIndex > -1 Then
                        objclsres.PopulateComboMultipleTable(cboFlight, " select DISTINCT ratesheetid,RateSheetCode from ratesheetheader where Companyid=" & Gintcompanyid & " and tobit = 0 and sprate=1 and resortid =" & cboresortname.SelectedValue & "")
                    Else
                        cboFlight.DataSource = Restdt
                    End If
                ' Tour-operator rate sheets need an operator first. Without one, cboFlight is
                ' emptied instead of being filled with sheets from every operator.
                Case "CTorate"
                    If cboTouroperator.SelectedIndex > -1 Then
                        If cboresortname.SelectedIndex > -1 Then
                            objclsres.PopulateComboMultipleTable(cboFlight, " select DISTINCT ratesheetid,RateSheetCode from ratesheetheader where Companyid=" & Gintcompanyid & " and tobit = 1 and sprate=0 and resortid =" & cboresortname.SelectedValue & " and toid=" & cboTouroperator.SelectedValue & "")
                        Else
                            objclsres.PopulateComboMultipleTable(cboFlight, " select DISTINCT ratesheetid,RateSheetCode from ratesheetheader where Companyid=" & Gintcompanyid & " and tobit = 1 and sprate=0  and toid=" & cboTouroperator.SelectedValue & "")
                        End If
                    Else
                        cboFlight.DataSource = Restdt
                    End If
                ' Lists non-cancelled reservations for the resort whose accommodation arrival date
                ' falls between dtpFrom and dtpTo. Only pax 1 is joined, so each accommodation
                ' line appears once, and a group booking shows its group name instead of the pax
                ' name.
                Case "cRooming"
                    If cboresortname.SelectedIndex > -1 Then

                        lstRoomcategory.Items.Clear()
                        lstRoomcategory.Visible = True
                        lstRoomcategory.Enabled = True
                        ' Dates are written into the SQL as yyyy/MM/dd literals, a format that
                        ' does not depend on the machine's display date format.
                        Sq = "select case  rh.GroupChk  when  0 then  rpd.PaxName else rh.GroupName end  as paxname ,rad.ArrDate,rh.reservationid, rh.reservationno ,vw.noofrooms,vw.NoOfAdults , vw.NoOfChild, vw.NoOfInfants , t.tocode,t.toname" & _
                            " from reservationheader rh, reservationpaxdetails  rpd, ReservationAccomodationDetails rad , vwNofPax vw,  touroperator t Where rh.companyid =" & Gintcompanyid & " and rh.reservationid=rad.reservationid " & _
                            " and rh.companyid=rad.companyid And rpd.companyid =rad.companyid and  " & _
                            "rpd.ReservationID = rad.ReservationID and rpd.resaccid=rad.resaccid and  " & _
                            " t.companyid=rh.companyid and t.toid=rh.toid and  " & _
                            "Rh.CancelledBit<>1 and vw.companyid = rh.companyid And vw.reservationid = " & _
                            " rh.reservationid and rpd.paxid=1  and  rad.ArrDate " & _
                            " Between '" & Format(dtpFrom.Value, "yyyy/MM/dd") & "' and '" & Format(dtpTo.Value, "yyyy/MM/dd") & "' and " & _
                            "rh.resortid = " & cboresortname.SelectedValue & " Order by rh.ReservationID"
                        dr = objclsres.fnReturnRecordset(Sq)
                        If dr.HasRows Then
                            ' The current row is added before Read is called, so the row the
                            ' reader already sits on is listed first. The loop ends when Read
                            ' returns False after the last row.
                            Do
                                ' The visible text is built as "reservation no - name - dd/MM/yyyy
                                ' arrival - rooms - operator name".
                                lstitem = lstRoomcategory.Items.Add("" & dr.Item("reservationno") & " - " & dr.Item("paxname") & " - " & Format(dr.Item("arrdate"), "dd/MM/yyyy") & " - " & dr.Item("noofrooms") & " - " & dr.Item("toname"))
                                ' The numeric reservation id goes into a subitem, so later code
                                ' can read the id without parsing the text.
                                lstitem.SubItems.Add(Val(dr.Item("reservationid")))
                                If dr.Read = True Then

                                Else
                                    Exit Do
                                End If
                            Loop
                        End If
                        dr.Close()
                    End If
                ' For occupancy, confirmation and room status reports, lstRoomcategory is filled
                ' with the room categories linked to the chosen resort through ResortRoomcategory.
                Case "cResortOccupancyRc", "cResortRoomstatus", "cToOccupancyRc", "cToConfirm", "cToRoomstatus"
                    objclsres.fnInsertListView(lstRoomcategory, "select rc.RoomCategoryDescription,rc.RoomCategoryID from Roomcategory Rc, ResortRoomcategory rrc where rc.companyid = " & Gintcompanyid & " And rrc.resortid = " & cboresortname.SelectedValue & " And rc.companyid = rrc.companyid And rc.roomcategoryid = rrc.roomcategoryid", 2)
                ' Uses the same reservation query as the rooming case, but always takes the pax
                ' name even for groups and shows the operator code instead of the operator name.
                Case "cResortRequest"
                    If cboresortname.SelectedIndex > -1 Then
                        lstRoomcategory.Items.Clear()
                        lstRoomcategory.Visible = True
                        lstRoomcategory.Enabled = True
                        Sq = "  select rpd.PaxName,rad.ArrDate,  rh.reservationid, rh.reservationno ,vw.noofrooms,vw.NoOfAdults , vw.NoOfChild, vw.NoOfInfants , t.tocode,t.toname " & _
                        " from reservationheader rh, reservationpaxdetails  rpd, ReservationAccomodationDetails rad , vwNofPax vw,  touroperator t Where rh.companyid =" & Gintcompanyid & " and rh.reservationid=rad.reservationid " & _
                        " and rh.companyid=rad.companyid And rpd.companyid =rad.companyid and " & _
                        " rpd.ReservationID = rad.ReservationID and rpd.resaccid=rad.resaccid and  " & _
                        " t.companyid=rh.companyid and t.toid=rh.toid and " & _
                        " Rh.CancelledBit<>1 and vw.companyid = rh.companyid And vw.reservationid = " & _
                        " rh.reservationid and rpd.paxid=1  and  rad.ArrDate  " & _
                        "Between '" & Format(dtpFrom.Value, "yyyy/MM/dd") & "' and '" & Format(dtpTo.Value, "yyyy/MM/dd") & "' and rh.resortid = " & cboresortname.SelectedValue & " Order by rh.ReservationID"
                        dr = objclsres.fnReturnRecordset(Sq)
                        If dr.HasRows Then
                            Do
                                lstitem = lstRoomcategory.Items.Add("" & dr.Item("reservationno") & " - " & dr.Item("paxname") & " - " & Format(dr.Item("arrdate"), "dd/MM/yyyy") & " - " & dr.Item("noofrooms") & " - " & dr.Item("tocode"))
                                lstitem.SubItems.Add(Val(dr.Item("reservationid")))
                                If dr.Read = True Then
                                Else
                                    Exit Do
                                End If
                            Loop
                        End If
                        dr.Close()
                    End If
                ' Mirrors CTorate but with sprate=1. When the resort filter is dropped, every
                ' special rate sheet of the operator is listed.
                Case "cToSpRate"
                    If cboTouroperator.SelectedIndex > -1 Then

                        If cboresortname.SelectedIndex > -1 Then
                            objclsres.PopulateComboMultipleTable(cboFlight, " select DISTINCT ratesheetid,RateSheetCode from ratesheetheader where Companyid=" & Gintcompanyid & " and tobit = 1 and sprate=1 and resortid =" & cboresortname.SelectedValue & " and toid=" & cboTouroperator.SelectedValue & "")
                        Else
                            objclsres.PopulateComboMultipleTable(cboFlight, " select DISTINCT ratesheetid,RateSheetCode from ratesheetheader where Companyid=" & Gintcompanyid & " and tobit = 1 and sprate=1  and toid=" & cboTouroperator.SelectedValue & "")
                        End If
                    Else
                        cboFlight.DataSource = Restdt
                    End If
            End Select

            ' Runs after every key. It refills cboRoomcategory with the resort's room categories
            ' only while that combo is visible, which the resort option makes true for the
            ' forecasts.
            If cboresortname.SelectedIndex <> -1 Then
                If cboRoomcategory.Visible = True Then
                    strQuery = "select rs.RoomCategoryID,RoomCategoryDescription from resort inner join ResortRoomCategory rs on resort.resortid=rs.resortid " & _
                         " inner join roomcategory r on rs.roomcategoryid=r.roomcategoryid " & _
                         " where resort.Companyid=" & Gintcompanyid & " and resort.ResortID=" & cboresortname.SelectedValue & ""
                    objclsres.PopulateComboMultipleTable(cboRoomcategory, strQuery)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Arrival-by-resort mode shows the resort pair with no selection and moves the condition frame
    ''' to a fixed position before showing it.
    ''' </summary>
    Private Sub optArrResort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optArrResort.Click
        fraResOccupancy.Text = "Arrival Statistics By Resort"
        lblToName.Visible = False
        cboTouroperator.Visible = False
        cboresortname.SelectedIndex = -1
        cboresortname.Visible = True
        lblresName.Location = New System.Drawing.Point(7, 81)
        cboresortname.Location = New System.Drawing.Point(82, 78)
        lblresName.Visible = True
        fraCondition.Location = New System.Drawing.Point(133, 155)
        fraCondition.Visible = True
    End Sub

    ''' <summary>
    ''' Arrival-by-date mode needs neither a resort nor an operator, so both pairs and the condition
    ''' frame are hidden.
    ''' </summary>
    Private Sub optArrDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optArrDate.Click
        fraResOccupancy.Text = "Arrival Statistics By Date"
        lblToName.Visible = False
        cboTouroperator.Visible = False
        lblresName.Visible = False
        cboresortname.Visible = False
        fraCondition.Visible = False
    End Sub

    ''' <summary>
    ''' Arrival-by-agent mode swaps the resort pair for the operator pair, clears the operator
    ''' selection and shows the condition frame.
    ''' </summary>
    Private Sub optArrTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optArrTo.Click
        fraResOccupancy.Text = "Arrival Statistics By Agent"
        lblresName.Visible = False
        cboresortname.Visible = False
        lblToName.Visible = True
        cboTouroperator.Visible = True
        cboTouroperator.SelectedIndex = -1
        fraCondition.Visible = True
    End Sub

    ''' <summary>
    ''' Called from the from-date TextChanged handler rather than wired to an event. It validates
    ''' that an operator is chosen and that the range runs forward, and only then queries.
    ''' </summary>
    Private Sub dtptorateto_Change()
        If cbotoratesto.SelectedIndex < 0 Then
            MsgBox("Select Tour operator", MsgBoxStyle.Information, GstrMsgboxCaption)
            cbotoratesto.Focus()
            Exit Sub
        End If

        ' A range whose from date equals its to date passes this check and is queried as a one-day
        ' window.
        If dtptoratefrom.Value > dtptorateto.Value Then
            MsgBox("From Date can not be greater than todate", MsgBoxStyle.Information, GstrMsgboxCaption)
            dtptorateto.Focus()
            Exit Sub
        End If

        ' Lists the operator's rate sheets whose period overlaps the range: the start falls inside
        ' it, the end falls inside it, or the sheet spans the whole range. With a range of days
        ' 10–20, a sheet for days 5–25 matches the third test, a sheet for days 15–30 matches the
        ' first, and a sheet for days 1–8 matches none.
        objclsres.fnInsertListView(lstoratesheets, " select rsh.ratesheetdesc, rsh.ratesheetid from ratesheetheader rsh, vwratesheetperiod vw where vw.companyid = rsh.companyid and vw.ratesheetid = rsh.ratesheetid and " & _
                                " rsh.companyid = " & Gintcompanyid & " " & _
                                " and rsh.toid = " & cbotoratesto.SelectedValue & " and " & _
                                "((vw.startdate between '" & Format(dtptoratefrom.Value, "yyyy/MM/dd") & "' and '" & Format(dtptorateto.Value, "yyyy/MM/dd") & "') or  " & _
                                "(vw.enddate between '" & Format(dtptoratefrom.Value, "yyyy/MM/dd") & "' and '" & Format(dtptorateto.Value, "yyyy/MM/dd") & "') or " & _
                                "(vw.startdate<'" & Format(dtptoratefrom.Value, "yyyy/MM/dd") & "' and vw.enddate>'" & Format(dtptorateto.Value, "yyyy/MM/dd") & "')) order by vw.startdate asc", 2)

    End Sub

    Private Sub dtptoratefrom_TextChanged1(ByVal sender As Object, ByVal e As EventArgs) Handles dtptoratefrom.TextChanged
        dtptorateto_Change()
    End Sub


    ''' <summary>
    ''' Keeps lstrates as a copy of the descriptions of the checked rate sheets: checking adds the
    ''' text and unchecking removes it.
    ''' </summary>
    Private Sub lstoratesheets_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lstoratesheets.ItemChecked
        ' An empty sheet list clears lstrates, so copies are not left behind after the sheet list
        ' is emptied.
        If lstoratesheets.Items.Count = 0 Then
            If lstrates.Items.Count > 0 Then
                lstrates.Items.Clear()
            End If
            Exit Sub
        End If
        If e.Item.Checked = True Then
            lstrates.Items.Add(e.Item.Text)
        Else
            lstrates.Items.Remove(e.Item.Text)
        End If
    End Sub

    ''' <summary>
    ''' Ties chkAllCategory to the individual checks: checking any category clears it, and
    ''' unchecking the last checked category sets it again. With items A and B, checking A clears
    ''' chkAllCategory, and then unchecking A with B unchecked sets it.
    ''' </summary>
    Private Sub lstRoomcategory_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lstRoomcategory.ItemChecked
        Dim chkAll As Boolean
        Dim i As Integer
        ' Nothing is done while blnFstlstRoomcat is False.
        If blnFstlstRoomcat = True Then
            ' For cResortRequest the list holds reservations rather than categories, so
            ' chkAllCategory is left alone.
            If strselectedKey = "cResortRequest" Then
                Exit Sub
            End If
            If lstRoomcategory.Items.Count > 0 Then
                If e.Item.Checked = True Then
                    chkAllCategory.Checked = False
                Else
                    ' Assumes nothing is checked, then looks at every item and drops that
                    ' assumption on the first checked one found.
                    chkAll = True
                    For i = 0 To lstRoomcategory.Items.Count - 1
                        If lstRoomcategory.Items.Item(i).Checked = True Then
                            chkAll = False
                        End If
                    Next
                    If chkAll = True Then
                        chkAllCategory.Checked = True
                    End If
                End If
            End If
        End If
    End Sub

End Class
