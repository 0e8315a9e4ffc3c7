Imports Xunit

''' <summary>The hub's screens that show a booking: room status, alerts, the search pane and the tray menu's letters.</summary>
Public Class BookingScreenTests

    Private Shared Function Pick(ByVal f As Form, ByVal combo As String, ByVal text As String) As Boolean
        Dim cbo As ComboBox = CType(Ctl(f, combo), ComboBox)
        Dim i As Integer = cbo.FindStringExact(text)
        If i < 0 Then Return False
        cbo.SelectedIndex = i
        Return True
    End Function

    ''' <summary>
    ''' Tray menu, resort request: the steps on frmResortConfirmRequest, then its first booking line
    ''' ticked with the comment "Late check-out please" and previewed; returns the letter shown.
    ''' </summary>
    Private Shared Function RequestLetter(ByVal ParamArray steps() As Func(Of Boolean)) As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim letter As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
        Dim all As New List(Of Func(Of Boolean))(steps)
        all.Add(Function()
                    Dim f As Form = VisibleForm("frmResortConfirmRequest")
                    CType(Ctl(f, "lvwresDetails"), ListView).Items(0).Checked = True
                    Ctl(f, "txtComment").Text = "Late check-out please"
                    Return Click(Ctl(f, "cmdPreview"))
                End Function)
        all.Add(Function()
                    Dim v As Form = VisibleForm("frmReportVoucher")
                    If v Is Nothing Then Return False
                    letter = CType(CType(Ctl(v, "CrystalReportViewer1"), CrystalDecisions.Windows.Forms.CrystalReportViewer).ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
                    v.Close()
                    Return True
                End Function)
        all.Add(Function() VisibleForm("frmReportVoucher") Is Nothing AndAlso Click(Ctl(VisibleForm("frmResortConfirmRequest"), "cmdClose")))
        all.Add(Function() VisibleForm("frmResortConfirmRequest") Is Nothing)
        Run(Sub() StartHub())
        Run(Sub() MainForm.CMS_ResortRequest.PerformClick(), all.ToArray())
        Return letter
    End Function

    ''' <summary>Room Status: the resort's chart for the process date shows the booked room against the allotment.</summary>
    <Fact>
    Public Sub RoomStatusChartCountsTheBookedRoomAgainstTheAllotment()
        Booking.Seed()
        Try
            Dim grid As Object = Nothing
            OpenTool("Room Status",
                Function()
                    Dim f As Form = VisibleForm("frmRoomAllocationChart")
                    If f Is Nothing Then Return False
                    Assert.True(Pick(f, "cboResort", "Zeta Bay Resort"))
                    Dim lst As ListView = CType(Ctl(f, "lstRoomcategory"), ListView)
                    Assert.Equal(1, lst.Items.Count)
                    Assert.Equal("Zeta Bay Villa", lst.Items(0).Text)
                    Return Click(Ctl(f, "cmdOK"))
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmRoomAllocationChart")
                    grid = Ctl(f, "ugResortStatus")
                    If grid.Rows.Count = 0 Then Return False
                    Dim dump As String = ""
                    For Each row As Object In grid.Rows
                        For Each c As Object In row.Cells
                            dump &= CStr(c.Text) & ";"
                        Next
                        dump &= " / "
                    Next
                    Assert.True(CInt(grid.Rows.Count) = 2, dump)
                    Assert.Equal("TOTAL", CStr(grid.Rows(1).Cells(0).Value))
                    Dim r As Object = grid.Rows(0)
                    Assert.Equal("14/12/2026", CStr(r.Cells(0).Value))
                    Assert.Equal(4, CInt(r.Cells(1).Value))
                    Assert.Equal(1, CInt(r.Cells(2).Value))
                    Assert.Equal(3, CInt(r.Cells(3).Value))
                    Assert.Equal("25.00", CStr(r.Cells(4).Value))
                    Return Click(Ctl(f, "cmdCancel"))
                End Function,
                Function() VisibleForm("frmRoomAllocationChart") Is Nothing)
        Finally
            Booking.Remove()
        End Try
    End Sub

    ''' <summary>The column headers of a room chart grid, joined with "|".</summary>
    Private Shared Function Heads(ByVal grid As Object) As String
        Dim names As New List(Of String)
        For Each c As Object In grid.DisplayLayout.Bands(0).Columns
            names.Add(CStr(c.Header.Caption))
        Next
        Return String.Join("|", names)
    End Function

    ''' <summary>
    ''' Room Status, not category-wise, for a resort whose room categories are not set yet, with its
    ''' tour operator: the chart opens on the T/O tab with the Date and total columns and no rows.
    ''' </summary>
    <Fact>
    Public Sub RoomStatusOpensTheOperatorChartOfAResortWithoutRoomCategories()
        Booking.Seed()
        Exec("delete from resortroomcategory where companyid = 1 and resortid = @p0", Booking.Id)
        Try
            Dim tab As Control = Nothing
            Dim grid As Object = Nothing
            OpenTool("Room Status",
                Function()
                    Dim f As Form = VisibleForm("frmRoomAllocationChart")
                    If f Is Nothing Then Return False
                    Assert.True(Pick(f, "cboResort", "Zeta Bay Resort"))
                    Assert.Equal(0, CType(Ctl(f, "lstRoomcategory"), ListView).Items.Count)
                    Assert.True(Pick(f, "cboTouroperator", "Zeta Bay Tours"))
                    CType(Ctl(f, "ChkRC"), CheckBox).Checked = False
                    tab = Ctl(f, "ugStatusTab")
                    grid = Ctl(f, "ugTourOperator")
                    Return Click(Ctl(f, "cmdOK"))
                End Function,
                Function()
                    If AnswerBox("OK") Then Return False
                    If Not tab.Visible Then Return False
                    Assert.Equal("Date|Total Pax|Altd|Occ|Avl|Occ%", Heads(grid))
                    Assert.Equal(0, CInt(grid.Rows.Count))
                    Return Click(Ctl(VisibleForm("frmRoomAllocationChart"), "cmdCancel"))
                End Function,
                Function() VisibleForm("frmRoomAllocationChart") Is Nothing)
            Assert.Empty(Messages)
        Finally
            Booking.Remove()
        End Try
    End Sub

    ''' <summary>
    ''' Room Status with only the tour operator chosen, not category-wise, shown twice: the second
    ''' chart has the booked category's column as the first, though its code was the last one seen.
    ''' </summary>
    <Fact>
    Public Sub RoomStatusOfAnOperatorShownTwiceKeepsItsCategoryColumn()
        Booking.Seed()
        Try
            Dim shown As New List(Of String)
            OpenTool("Room Status",
                Function()
                    Dim f As Form = VisibleForm("frmRoomAllocationChart")
                    If f Is Nothing Then Return False
                    Assert.True(Pick(f, "cboTouroperator", "Zeta Bay Tours"))
                    CType(Ctl(f, "ChkRC"), CheckBox).Checked = False
                    For n As Integer = 1 To 2
                        CType(Ctl(f, "cmdOK"), Button).PerformClick()
                        shown.Add(Heads(Ctl(f, "ugTourOperator")))
                    Next
                    Return Click(Ctl(f, "cmdCancel"))
                End Function,
                Function() VisibleForm("frmRoomAllocationChart") Is Nothing)
            Assert.Equal("Date|ZBV|Total Pax|Altd|Occ|Avl|Occ%", shown(0))
            Assert.Equal(shown(0), shown(1))
        Finally
            Booking.Remove()
        End Try
    End Sub

    ''' <summary>Room Status lists the company's tour operators only, not another company's one without a stop-sales flag.</summary>
    <Fact>
    Public Sub RoomStatusListsOnlyTheCompanysTourOperators()
        Booking.Seed()
        Exec("insert into touroperator (companyid, toid, tocode, toname, stopsales) values (2, @p0, 'ZFT', 'Zeta Foreign Tours', null)", Booking.Id + 1)
        Try
            OpenTool("Room Status",
                Function()
                    Dim f As Form = VisibleForm("frmRoomAllocationChart")
                    If f Is Nothing Then Return False
                    Dim cbo As ComboBox = CType(Ctl(f, "cboTouroperator"), ComboBox)
                    Assert.True(cbo.FindStringExact("Zeta Bay Tours") >= 0)
                    Assert.Equal(-1, cbo.FindStringExact("Zeta Foreign Tours"))
                    Return Click(Ctl(f, "cmdCancel"))
                End Function,
                Function() VisibleForm("frmRoomAllocationChart") Is Nothing)
        Finally
            Exec("delete from touroperator where companyid = 2 and toid = @p0", Booking.Id + 1)
            Booking.Remove()
        End Try
    End Sub

    ''' <summary>Alerts: today's arrivals and tomorrow's departures list the tour operator's pax.</summary>
    <Fact>
    Public Sub AlertListsTodaysArrivalsAndTomorrowsDepartures()
        Booking.Seed()
        Try
            OpenTool("Alert",
                Function()
                    Dim f As Form = VisibleForm("frmAlert")
                    If f Is Nothing Then Return False
                    Dim arr As Object = Ctl(f, "ugResArrToday")
                    Dim found As Boolean = False
                    For Each r As Object In arr.Rows
                        If CStr(r.Cells(0).Value) = "Zeta Bay Tours" Then
                            Assert.Equal(2, CInt(r.Cells(1).Value))
                            found = True
                        End If
                    Next
                    Assert.True(found, "no arrival row for Zeta Bay Tours")
                    found = False
                    For Each r As Object In CObj(Ctl(f, "ugResDepTommorow")).Rows
                        If CStr(r.Cells(0).Value) = "Zeta Bay Tours" Then found = True
                    Next
                    Assert.True(found, "no departure row for Zeta Bay Tours")
                    For Each r As Object In CObj(Ctl(f, "ugResDepToday")).Rows
                        Assert.NotEqual("Zeta Bay Tours", CStr(r.Cells(0).Value))
                    Next
                    Assert.True(CInt(Ctl(f, "LblStatusvalue").Text) >= 1)
                    f.Close()
                    Return True
                End Function,
                Function() VisibleForm("frmAlert") Is Nothing)
        Finally
            Booking.Remove()
        End Try
    End Sub

    ''' <summary>Alerts: the booking's two room lines (2 and 3 adults) arriving today give the tour operator one row of 5.</summary>
    <Fact>
    Public Sub AlertListsAnOperatorOnceWithAllItsArrivingAdults()
        Booking.Seed()
        Exec("insert into reservationaccomodationdetails (companyid, reservationid, resaccid, roomcategoryid, noofrooms, noofadults, noofchild, noofinfants, arrdate, depdate) " &
             "values (1, @p0, 2, @p0, 1, 3, 0, 0, '2026-12-14', '2026-12-15')", Booking.Id)
        Try
            Dim shown As New List(Of Integer)
            OpenTool("Alert",
                Function()
                    Dim f As Form = VisibleForm("frmAlert")
                    If f Is Nothing Then Return False
                    For Each r As Object In CObj(Ctl(f, "ugResArrToday")).Rows
                        If CStr(r.Cells(0).Value) = "Zeta Bay Tours" Then shown.Add(CInt(r.Cells(1).Value))
                    Next
                    f.Close()
                    Return True
                End Function,
                Function() VisibleForm("frmAlert") Is Nothing)
            Assert.Equal(New Integer() {5}, shown.ToArray())
        Finally
            Booking.Remove()
        End Try
    End Sub

    ''' <summary>
    ''' Slides out the search pane (unless a previous test left it out) and searches reservations
    ''' whose pax name contains the text; the steps then work on the results.
    ''' </summary>
    Private Shared Sub SearchReservations(ByVal text As String, ByVal ParamArray steps() As Func(Of Boolean))
        Run(Sub() StartHub(),
            Function() Ctl(MainForm, "cmdfindNow").Visible OrElse OpenPane("Search"))
        Run(Sub()
                Dim tree As TreeView = CType(Ctl(MainForm, "treeViewTrans"), TreeView)
                For Each n As TreeNode In tree.Nodes(0).Nodes
                    n.Checked = (n.Index = 6)
                Next
                CType(Ctl(MainForm, "optContains"), RadioButton).Checked = True
                Ctl(MainForm, "cboSearchText").Text = text
                Click(Ctl(MainForm, "cmdfindNow"))
            End Sub, steps)
    End Sub

    ''' <summary>The search pane: a search of reservations for the pax name lists the booking.</summary>
    <Fact>
    Public Sub SearchPaneFindsTheBookingByPaxName()
        Booking.Seed()
        Try
            SearchReservations("Zora",
                Function()
                    Dim f As Form = VisibleForm("FormSearchResult")
                    If f Is Nothing Then Return False
                    Dim grid As Object = Ctl(f, "ultraGridSercch")
                    Assert.Equal(1, CInt(grid.Rows.Count))
                    Assert.Equal(Booking.Id, CInt(grid.Rows(0).Cells(1).Value))
                    Assert.Equal("Reservation", CStr(grid.Rows(0).Cells(3).Value))
                    Assert.Equal("--Pax Name--", CStr(grid.Rows(0).Cells(4).Value))
                    Assert.Equal("--Zora Quill--", CStr(grid.Rows(0).Cells(5).Value))
                    f.Close()
                    Return True
                End Function,
                Function() VisibleForm("FormSearchResult") Is Nothing)
        Finally
            Booking.Remove()
        End Try
    End Sub

    ''' <summary>
    ''' A double-click on a reservation found by the search pane opens the booking editor, whose
    ''' accounts helpers log in as the accounts user of conacc (here one whose password differs),
    ''' and which loads without an error, its operator (stopped sales since) listed and chosen.
    ''' </summary>
    <Fact>
    Public Sub SearchResultBookingOpensWithTheAccountsUser()
        Booking.Seed()
        Exec("update touroperator set stopsales = 1 where companyid = 1 and toid = @p0", Booking.Id)
        Exec("update reservationaccomodationdetails set samepaxbit = 0, dayuseid = 0, offdays = 0, noofchildsupplement = 0 where companyid = 1 and reservationid = @p0", Booking.Id)
        Dim oldPassword As String = ReservationSystem.Module1.accpassword
        Dim login As String = Nothing
        Dim toName As String = Nothing
        Try
            SearchReservations("Zora",
                Function()
                    Dim f As Form = VisibleForm("FormSearchResult")
                    If f Is Nothing Then Return False
                    ReservationSystem.Module1.accpassword = "accpw"
                    Dim grid As Control = Ctl(f, "ultraGridSercch")
                    Return DoubleClickRow(grid, CObj(grid).Rows(0))
                End Function,
                Function()
                    ' the editor has loaded (its user name is in the status bar), or its load told of a failure
                    If AnswerBox("OK") Then Return True
                    Dim f As Form = VisibleForm("frmReservationDetails")
                    Return f IsNot Nothing AndAlso CStr(CObj(Ctl(f, "StatusBar1")).Panels(0).Text) <> ""
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmReservationDetails")
                    Dim acc As Object = GetType(IxdeVia.Class1).Assembly.GetType("IxdeVia.Module2").GetField("objclscommAcc").GetValue(Nothing)
                    login = acc.ConString().ConnectionString
                    toName = Ctl(f, "cmbTOName").Text
                    Return Click(Ctl(f, "cmdClose"))
                End Function,
                Function() VisibleForm("frmReservationDetails") Is Nothing AndAlso Later(Sub() VisibleForm("FormSearchResult").Close()),
                Function() VisibleForm("FormSearchResult") Is Nothing)
            Assert.Contains(";uid=" & ReservationSystem.Module1.accuserid & ";", login)
            Assert.Empty(Messages)
            Assert.Equal("Zeta Bay Tours", toName)
        Finally
            ReservationSystem.Module1.accpassword = oldPassword
            Booking.Remove()
        End Try
    End Sub

    ''' <summary>
    ''' Tray menu, resort request: an amendment request for the booking found by its number is
    ''' stored with its comment and previewed as the resort request letter for that booking.
    ''' </summary>
    <Fact>
    Public Sub TrayResortRequestStoresTheAmendmentAndPreviewsTheLetter()
        Booking.Seed()
        Exec("delete from reservationamendments where companyid = 1 and reservationid = @p0", Booking.Id)
        Try
            Dim letter As CrystalDecisions.CrystalReports.Engine.ReportDocument = RequestLetter(
                Function()
                    Dim f As Form = VisibleForm("frmResortConfirmRequest")
                    If f Is Nothing Then Return False
                    CType(Ctl(f, "OptAmend"), RadioButton).Checked = True
                    Ctl(f, "txtResNo").Text = Booking.ReservationNo
                    Return Press(Ctl(f, "txtResNo"), Keys.Enter)
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmResortConfirmRequest")
                    Dim lst As ListView = CType(Ctl(f, "lvwresDetails"), ListView)
                    If lst.Items.Count = 0 Then Return False
                    Assert.Equal(1, lst.Items.Count)
                    Assert.Equal("14-12-2026", lst.Items(0).SubItems(1).Text)
                    Assert.Equal("Zora Quill---1", lst.Items(0).SubItems(6).Text)
                    Return True
                End Function)
            Assert.Equal("{vwResortReq.ReservationID} in [ 9701  ] and {vwResortReq.CompanyID} =1", letter.RecordSelectionFormula)
            Assert.Equal(" '* Booking  Amendments * '", letter.DataDefinition.FormulaFields("ReportHeading").Text)
            Assert.Contains("Log-on: user sa, server reservation", letter.Describe())
            Assert.Equal("sa", letter.DataSourceConnections(0).UserID)
            Assert.Equal("Late check-out please", Scalar("select resortamendmentdetail from reservationamendments where companyid = 1 and reservationid = @p0 and resortstatus = 'Request'", Booking.Id))
        Finally
            Exec("delete from reservationamendments where companyid = 1 and reservationid = @p0", Booking.Id)
            Booking.Remove()
        End Try
    End Sub

    ''' <summary>
    ''' Tray menu, resort request by arrival dates: with the resort chosen and a range typed, the
    ''' amendment letter lists the resort's booking arriving in it; its amendment is stored with
    ''' the process date as request date and the letter's message is the quoted comment.
    ''' </summary>
    <Fact>
    Public Sub TrayResortRequestListsTheResortsBookingsByArrivalDates()
        Booking.Seed()
        Exec("delete from reservationamendments where companyid = 1 and reservationid = @p0", Booking.Id)
        Try
            Dim letter As CrystalDecisions.CrystalReports.Engine.ReportDocument = RequestLetter(
                Function()
                    Dim f As Form = VisibleForm("frmResortConfirmRequest")
                    If f Is Nothing Then Return False
                    Assert.True(Pick(f, "cmbResortName", "Zeta Bay Resort"))
                    CType(Ctl(f, "optArrival"), RadioButton).Checked = True
                    Ctl(f, "meArrival").Text = "14/12/2026"
                    Ctl(f, "meDeparture").Text = "14/12/2026"
                    CType(Ctl(f, "OptAmend"), RadioButton).Checked = True
                    Dim lst As ListView = CType(Ctl(f, "lvwresDetails"), ListView)
                    Assert.Equal(1, lst.Items.Count)
                    Assert.Equal(CStr(Booking.Id), lst.Items(0).SubItems(7).Text)
                    Return True
                End Function)
            Assert.Equal("'Amendment: Late check-out please'", letter.DataDefinition.FormulaFields("Message").Text)
            Assert.Equal("2026-12-14|Late check-out please", RowText("select requestdate, resortamendmentdetail from reservationamendments where companyid = 1 and reservationid = @p0", Booking.Id))
        Finally
            Exec("delete from reservationamendments where companyid = 1 and reservationid = @p0", Booking.Id)
            Booking.Remove()
        End Try
    End Sub

    ''' <summary>
    ''' On the room chart form given: Zeta Bay Resort and Zeta Bay Tours picked, Show pressed under
    ''' en-US (a month-first culture), the resort and T/O grids added to charts (each row's cell
    ''' texts joined with "|", the rows with " / "), and the form closed.
    ''' </summary>
    Private Shared Function ChartStepsUnderEnUs(ByVal form As String, ByVal charts As List(Of String)) As Func(Of Boolean)()
        Dim dump As Func(Of Object, String) =
            Function(grid)
                Dim rows As New List(Of String)
                For Each row As Object In grid.Rows
                    Dim cells As New List(Of String)
                    For Each c As Object In row.Cells
                        cells.Add(CStr(c.Text))
                    Next
                    rows.Add(String.Join("|", cells))
                Next
                Return String.Join(" / ", rows)
            End Function
        Return {Function()
                    Dim f As Form = VisibleForm(form)
                    If f Is Nothing Then Return False
                    Assert.True(Pick(f, "cboResort", "Zeta Bay Resort"))
                    Assert.True(Pick(f, "cboTouroperator", "Zeta Bay Tours"))
                    Dim saved As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                    Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
                    Try
                        CType(Ctl(f, "cmdOK"), Button).PerformClick()
                    Finally
                        Threading.Thread.CurrentThread.CurrentCulture = saved
                    End Try
                    Return True
                End Function,
                Function()
                    Dim f As Form = VisibleForm(form)
                    If Not Ctl(f, "ugStatusTab").Visible Then Return False
                    charts.Add(dump(Ctl(f, "ugResortStatus")))
                    charts.Add(dump(Ctl(f, "ugTourOperator")))
                    Return Click(Ctl(f, "cmdCancel"))
                End Function,
                Function() VisibleForm(form) Is Nothing}
    End Function

    ''' <summary>Room Status on a machine set to a month-first culture: the resort and T/O charts get the 14th's row as under en-GB.</summary>
    <Fact>
    Public Sub RoomStatusChartFillsUnderAMonthFirstCulture()
        Booking.Seed()
        Try
            Dim charts As New List(Of String)
            OpenTool("Room Status", ChartStepsUnderEnUs("frmRoomAllocationChart", charts))
            Assert.Equal("14/12/2026|4|1|3|25.00|2|4|1|3|25.00 / TOTAL|4|1|3|25.00|2|4|1|3|25.00", charts(0))
            Assert.Equal("14/12/2026|0|1|-1|0.00|2|0|1|-1|0.00 / TOTAL|0|1|-1|0.00|2|0|1|-1|0.00", charts(1))
        Finally
            Booking.Remove()
        End Try
    End Sub

    ''' <summary>
    ''' frmShowRoomStatus, opened as frmRoomStatus opens it, under en-US: Show fills the resort chart
    ''' with the Villa's 4 allotted and 1 occupied, and the T/O chart with the operator's 1 occupied room.
    ''' </summary>
    <Fact>
    Public Sub ShowRoomStatusFillsTheResortAndOperatorCharts()
        Booking.Seed()
        Try
            Dim charts As New List(Of String)
            Run(Sub() StartHub())
            Run(Sub()
                    Dim f As New ReservationSystem.frmShowRoomStatus
                    f.ShowDialog()
                End Sub, ChartStepsUnderEnUs("frmShowRoomStatus", charts))
            Assert.Equal("14/12/2026|4|1|3|25.00|2|4|1|3|25.00 / TOTAL|4|1|3|25.00|2|4|1|3|25.00", charts(0))
            Assert.Equal("14/12/2026|0|1|-1|0.00|2|0|1|-1|0.00 / TOTAL|0|1|-1|0.00|2|0|1|-1|0.00", charts(1))
        Finally
            Booking.Remove()
        End Try
    End Sub
End Class
