Imports Xunit
Imports Ui
Imports ClientData

''' <summary>
''' Each job of the client services part started as the hub starts it: clsClient.show(mdiParent) from
''' the menu, toolbar and tray, clsClient.Edit() from the search pane. Against the SQL Server stand-in.
''' </summary>
<Collection("database")>
Public Class ClientServiceTests

    ''' <summary>
    ''' gintCompanyID takes CompanyId through CShort, so a company id above 32767 would throw an
    ''' OverflowException here, before any screen opens.
    ''' </summary>
    Private Shared Function NewClient() As ClientHandling.clsClient
        Return New ClientHandling.clsClient With {
            .Server = Server, .database = "reservation", .userid = "sa", .password = "sa",
            .dtProcessDate = ProcessDate, .gintCompanyID = CShort(CompanyId), .gintUserID = 1,
            .strMsgboxCaption = "Test", .strProjectKey = ProjectKey}
    End Function

    Private Shared Function Combo(ByVal frm As Form, ByVal name As String) As ComboBox
        Return CType(Find(frm, name), ComboBox)
    End Function

    ''' <summary>Chooses the list item shown with this text.</summary>
    Private Shared Sub Choose(ByVal frm As Form, ByVal name As String, ByVal text As String)
        ' FindStringExact returns -1 when no item shows this exact text. The throw makes a missing
        ' seeded item, such as flight TA101, fail with its name instead of leaving the old
        ' selection in place.
        Dim cbo As ComboBox = Combo(frm, name)
        Dim i As Integer = cbo.FindStringExact(text)
        If i < 0 Then Throw New InvalidOperationException(text & " is not in " & name)
        cbo.SelectedIndex = i
    End Sub

    Private Shared Function Grid(ByVal frm As Form) As Infragistics.Win.UltraWinGrid.UltraGrid
        ' The services list, the service entry screen and the waiting-confirmation screen all name
        ' their grid ugMasterGrid, so one lookup serves all three.
        Return CType(Find(frm, "ugMasterGrid"), Infragistics.Win.UltraWinGrid.UltraGrid)
    End Function

    Private Shared Function Showing(ByVal name As String) As Boolean
        ' A form counts as showing only while it is both open and visible. A hidden form counts
        ' the same as a closed one for the done-conditions below.
        For Each f As Form In Application.OpenForms
            If f.Name = name AndAlso f.Visible Then Return True
        Next
        Return False
    End Function

    ''' <summary>Opens the services list in an MDI host, runs until done, then closes everything.</summary>
    Private Shared Sub InHost(ByVal done As Func(Of Boolean), ByVal seconds As Integer)
        ' Builds a bare MDI container for clsClient.show, as the hub would give it.
        Dim host As New Form With {.IsMdiContainer = True}
        host.Show()
        NewClient().show(host)
        Dim finished As Boolean = PumpUntil(done, seconds)
        ' The children and the host are closed before the assert, so a run that times out does not
        ' leave its windows open for the next test.
        For Each f As Form In host.MdiChildren
            f.Close()
        Next
        host.Close()
        Assert.True(finished, "the screens did not finish their job")
    End Sub

    <Fact>
    Public Sub ServiceListShowsNewestFirstAndCancelledInRed()
        Seed()
        Try
            Dim openIndex, cancelledIndex As Integer, cancelledText As String = Nothing, colours As New List(Of Color)
            Dim boxes As List(Of String) = RunUi(
                Sub()
                    Dim host As New Form With {.IsMdiContainer = True}
                    host.Show()
                    NewClient().show(host)
                    ' Waits half a second for the list to load before reading the grid.
                    Pump(500)
                    Dim ug = Grid(host.MdiChildren(0))
                    ' Both seeded headers carry the same booking date, and the test expects 9802,
                    ' inserted second, to be listed above 9801. Cell 6 of the cancelled row must
                    ' read Yes.
                    Dim open = RowWith(ug, 0, CStr(Id)), cancelled = RowWith(ug, 0, CStr(CancelledId))
                    openIndex = open.Index
                    cancelledIndex = cancelled.Index
                    cancelledText = cancelled.Cells(6).Text
                    colours.Add(open.Appearance.ForeColor)
                    colours.Add(cancelled.Appearance.ForeColor)
                    host.Close()
                End Sub, Nothing, 60)
            Assert.Empty(boxes)
            Assert.True(cancelledIndex < openIndex, "newest first")
            Assert.Equal("Yes", cancelledText)
            Assert.Equal(Color.Black.ToArgb(), colours(0).ToArgb())
            Assert.Equal(Color.Red.ToArgb(), colours(1).ToArgb())
        Finally
            Remove()
        End Try
    End Sub

    ''' <summary>A new service saved through the screen, then opened again with Edit from the list and saved.</summary>
    <Fact>
    Public Sub NewServiceSavesHeaderDetailsAndTickets()
        Seed()
        ' Seeds a cancelled header with id 40000. The test then expects the new service to take
        ' the next number, 40001.
        Exec("insert into clientheader (companyid, clientheaderid, toid, bookingrefno, cancelled) values (@p0, 40000, @p1, @p2, 1)", CompanyId, Id, RefPrefix & "B")
        Try
            Dim stage As Integer = 0
            ' stage is a step counter across every callback: 0 New, 1 fill the header, 2 fill the
            ' passenger, 3 save, 4 find the saved row and Edit, 5 change remarks and save, 6 done
            ' once the entry screen has closed.
            Dim boxes As List(Of String) = RunUi(
                Sub() InHost(Function() stage = 6 AndAlso Not Showing("frmClientHandling"), 90),
                Sub(frm)
                    Select Case frm.Name
                        Case "FrmMaster"
                            ' stage moves on before each click is queued, so another callback for
                            ' the same form does not repeat the step.
                            If stage = 0 Then
                                stage = 1
                                ClickLater(Find(frm, "cmdnew"))
                            ElseIf stage = 4 AndAlso Not Showing("frmClientHandling") Then
                                Dim saved As Object = Scalar("select clientheaderid from clientheader where companyid = @p0 and bookingrefno = @p1", CompanyId, RefPrefix & "N1")
                                ' Waits until the new header has been saved and its row appears in
                                ' the refreshed list. Until then the callback leaves and is
                                ' retried on the next call.
                                If saved Is Nothing OrElse RowWith(Grid(frm), 0, CStr(saved)) Is Nothing Then Exit Sub
                                ChooseRow(frm, CInt(saved))
                                stage = 5
                                ClickLater(Find(frm, "CmdEdit"))
                            End If
                        Case "frmClientHandling"
                            ' Edits only after the reopened service has loaded its one passenger
                            ' row into the grid.
                            If stage = 5 AndAlso Grid(frm).Rows.Count = 1 Then
                                Find(frm, "txtRemarks").Text = "new service edited"
                                stage = 6
                                ClickLater(Find(frm, "CmdOk"))
                            ElseIf stage = 1 Then
                                Choose(frm, "cmbTOName1", TOName)
                                Find(frm, "txtNo").Text = RefPrefix & "N1"
                                Find(frm, "txtRemarks").Text = "new service"
                                stage = 2
                                ' Double-clicking the empty passenger grid opens frmPAXDetails for
                                ' a new passenger.
                                DoubleClickLater(Grid(frm))
                            ElseIf stage = 3 AndAlso Grid(frm).Rows.Count = 1 Then
                                stage = 4
                                ClickLater(Find(frm, "CmdOk"))
                            End If
                        Case "frmPAXDetails"
                            If stage = 2 Then
                                ' Every item chosen here exists only because Seed wrote it, so a
                                ' failed Choose points at missing reference data.
                                Choose(frm, "cmbResortName", ResortName)
                                Find(frm, "txtPAXName").Text = "Test Newguest"
                                Find(frm, "txtPax").Text = "2"
                                CType(Find(frm, "dtpArriDate"), DateTimePicker).Value = ProcessDate
                                CType(Find(frm, "dtpDepaDate"), DateTimePicker).Value = ProcessDate.AddDays(2)
                                Choose(frm, "cboArrFlight", "TA101")
                                Choose(frm, "cboDepFlight", "TD102")
                                Choose(frm, "cboArrTransfer", "Test Speedboat")
                                Choose(frm, "cboDepTransfer", "Test Speedboat")
                                Choose(frm, "cboArrResort", ResortName)
                                Choose(frm, "cboDepResort", ResortName)
                                Choose(frm, "cboCountry", "Testlandic")
                                Choose(frm, "cboRC", "Test Deluxe")
                                Choose(frm, "cboRT", "Test Double")
                                Choose(frm, "cboMP", "Test Half Board")
                                Find(frm, "txtRooms").Text = "1"
                                Find(frm, "txtAdult").Text = "2"
                                stage = 3
                                ClickLater(Find(frm, "cmdOK"))
                            End If
                    End Select
                End Sub, 120)
            Assert.Empty(boxes)
            Dim header As DataTable = Table("select clientheaderid, toid, remarks, cancelled, invoicechk, tickethandling, clienthandlingno from clientheader where companyid = @p0 and bookingrefno = @p1", CompanyId, RefPrefix & "N1")
            Assert.Equal(1, header.Rows.Count)
            Dim hid As Integer = CInt(header.Rows(0)("clientheaderid"))
            ' 40001 is one past the 40000 header seeded above.
            Assert.Equal(40001, hid)
            Assert.Equal(Id, CInt(header.Rows(0)("toid")))
            Assert.Equal("new service edited", CStr(header.Rows(0)("remarks")))
            Assert.False(CBool(header.Rows(0)("invoicechk")))
            Assert.Equal(1, CInt(header.Rows(0)("tickethandling")))
            Assert.EndsWith("/26", CStr(header.Rows(0)("clienthandlingno")))
            Dim details As DataTable = Table("select paxname, arrivaldate, depdate, resortid, arrivalflightid, depflightid, arrivaltransferid, countryid, roomcategoryid, roomtypeid, mealplanid, noofrooms, noofadult, paxno, status from clientdetails where companyid = @p0 and clientheaderid = @p1", CompanyId, hid)
            Assert.Equal(1, details.Rows.Count)
            With details.Rows(0)
                Assert.Equal("Test Newguest", CStr(.Item("paxname")))
                Assert.Equal(ProcessDate, CDate(.Item("arrivaldate")))
                Assert.Equal(ProcessDate.AddDays(2), CDate(.Item("depdate")))
                For Each c As String In New String() {"resortid", "arrivalflightid", "depflightid", "arrivaltransferid", "countryid", "roomcategoryid", "roomtypeid", "mealplanid"}
                    Assert.Equal(Id, CInt(.Item(c)))
                Next
                Assert.Equal(1, CInt(.Item("noofrooms")))
                Assert.Equal(2, CInt(.Item("noofadult")))
                Assert.Equal("2", CStr(.Item("paxno")))
                ' The passenger dialog never sets a status, yet the saved row must read Confirmed.
                Assert.Equal("Confirmed", CStr(.Item("status")))
            End With
            Dim tickets As DataTable = Table("select contactperson, ticketconfirmdate from reservationtickethandling where companyid = @p0 and clientheaderid = @p1 order by thid", CompanyId, hid)
            ' Saving must leave two ticket rows, ordered by thid. The first names the passenger as
            ' contact, and the second carries the departure date.
            Assert.Equal(2, tickets.Rows.Count)
            Assert.Equal("Test Newguest", CStr(tickets.Rows(0)("contactperson")))
            Assert.Equal(ProcessDate.AddDays(2), CDate(tickets.Rows(1)("ticketconfirmdate")))
        Finally
            Remove()
        End Try
    End Sub

    <Fact>
    Public Sub EditThroughPassengerDialogUpdatesTheService()
        Seed()
        Try
            Dim stage As Integer = 0
            Dim client As ClientHandling.clsClient = NewClient()
            client.intClientID = Id
            Dim boxes As List(Of String) = RunUi(
                Sub() client.Edit(),
                Sub(frm)
                    Select Case frm.Name
                        Case "frmClientHandling"
                            If stage = 0 AndAlso Grid(frm).Rows.Count = 1 Then
                                ' no transaction is open in edit mode: updateClient saves nothing and commits nothing
                                CType(frm, Object).updateClient()
                                Find(frm, "txtRemarks").Text = "edited"
                                stage = 1
                                DoubleClickRowLater(Grid(frm), Grid(frm).Rows(0))
                            ElseIf stage = 2 AndAlso Grid(frm).Rows(0).Cells(1).Text = "Guest Renamed" Then
                                stage = 3
                                ClickLater(Find(frm, "CmdOk"))
                            End If
                        Case "frmPAXDetails"
                            If stage = 1 Then
                                Find(frm, "txtPAXName").Text = "Guest Renamed"
                                Find(frm, "txtPax").Text = "1"
                                stage = 2
                                ClickLater(Find(frm, "cmdOK"))
                            End If
                    End Select
                End Sub, 90)
            Assert.Empty(boxes)
            Assert.Equal(3, stage)
            Assert.Equal("edited", CStr(Scalar("select remarks from clientheader where companyid = @p0 and clientheaderid = @p1", CompanyId, Id)))
            Dim details As DataTable = Table("select paxname, resortid, roomcategoryid, roomtypeid, mealplanid, arrivalflightid, depflightid from clientdetails where companyid = @p0 and clientheaderid = @p1", CompanyId, Id)
            Assert.Equal(1, details.Rows.Count)
            Assert.Equal("Guest Renamed", CStr(details.Rows(0)("paxname")))
            For Each c As String In New String() {"resortid", "roomcategoryid", "roomtypeid", "mealplanid", "arrivalflightid", "depflightid"}
                ' Changing only the name and passenger count must leave each reference id set to
                ' 9801, neither nulled nor replaced.
                Assert.True(Not IsDBNull(details.Rows(0)(c)), c & " lost")
                Assert.Equal(Id, CInt(details.Rows(0)(c)))
            Next
            Assert.Equal("Guest Renamed", CStr(Scalar("select contactperson from reservationtickethandling where companyid = @p0 and clientheaderid = @p1", CompanyId, Id)))
        Finally
            Remove()
        End Try
    End Sub

    ''' <summary>Makes the service's row the one chosen in the list, then clicks the grid as a user does.</summary>
    Private Shared Sub ChooseRow(ByVal frm As Form, ByVal headerId As Integer)
        Dim ug = Grid(frm)
        ' The row is made active and the only selected one before the grid is clicked, as a user's
        ' click would. AnswerYes then expects the button to be enabled for that row.
        Dim row = RowWith(ug, 0, CStr(headerId))
        ug.ActiveRow = row
        ug.Selected.Rows.Clear()
        row.Selected = True
        Click(ug)
    End Sub

    ''' <summary>
    ''' Chooses the service in the list, presses the button and answers Yes to its question (the only
    ''' message box); once the Cancelled cell shows the new value, returns the row colour and whether
    ''' Delete and ReInstate are on.
    ''' </summary>
    Private Shared Function AnswerYes(ByVal headerId As Integer, ByVal button As String, ByVal question As String, ByVal cancelledAfter As String) As Object()
        ' Steps: 0 choose the row and press the button, 1 wait until cell 6 shows cancelledAfter,
        ' then record the row colour and the Delete and ReInstate states, 2 done.
        Dim stage As Integer = 0, after As Object() = Nothing
        Dim boxes As List(Of String) = RunUi(
            Sub() InHost(Function() stage = 2, 60),
            Sub(frm)
                If frm.Name <> "FrmMaster" Then Exit Sub
                If stage = 0 Then
                    ChooseRow(frm, headerId)
                    Assert.True(Find(frm, button).Enabled, button & " is off for the chosen row")
                    stage = 1
                    ClickLater(Find(frm, button))
                ElseIf stage = 1 AndAlso RowWith(Grid(frm), 0, CStr(headerId)).Cells(6).Text = cancelledAfter Then
                    after = New Object() {RowWith(Grid(frm), 0, CStr(headerId)).Appearance.ForeColor.ToArgb(), Find(frm, "CmdDelete").Enabled, Find(frm, "CmdReInstate").Enabled}
                    stage = 2
                End If
            End Sub, 60, Function(text) If(text.Contains(question), DialogResult.Yes, DialogResult.None))
        Assert.Equal(1, boxes.Count)
        ' The question must name the service's handling number. For 9801 and Delete, the text must
        ' contain "Are you sure you want to delete entry CS9801/26 ?".
        Assert.Contains(question & " CS" & headerId & "/26 ?", boxes(0))
        Return after
    End Function

    <Fact>
    Public Sub DeleteAfterYesCancelsTheService()
        Seed()
        Try
            ' Deleting 9801 must flip cell 6 to Yes and turn the row red. It must also switch
            ' Delete off and ReInstate on.
            Dim after As Object() = AnswerYes(Id, "CmdDelete", "Are you sure you want to delete entry", "Yes")
            Assert.True(CBool(Scalar("select cancelled from clientheader where companyid = @p0 and clientheaderid = @p1", CompanyId, Id)))
            Assert.Equal(Color.Red.ToArgb(), CInt(after(0)))
            Assert.False(CBool(after(1)), "Delete stays on")
            Assert.True(CBool(after(2)), "ReInstate stays off")
        Finally
            Remove()
        End Try
    End Sub

    <Fact>
    Public Sub ReInstateAfterYesRestoresTheService()
        Seed()
        Try
            ' Reinstating 9802 must flip cell 6 to No and turn the row black. It must also switch
            ' Delete on and ReInstate off.
            Dim after As Object() = AnswerYes(CancelledId, "CmdReInstate", "Are you sure you want to Re-Instate entry", "No")
            Assert.False(CBool(Scalar("select cancelled from clientheader where companyid = @p0 and clientheaderid = @p1", CompanyId, CancelledId)))
            Assert.Equal(Color.Black.ToArgb(), CInt(after(0)))
            Assert.True(CBool(after(1)), "Delete stays off")
            Assert.False(CBool(after(2)), "ReInstate stays on")
        Finally
            Remove()
        End Try
    End Sub

    ''' <summary>Generate Request, then the letter screen named by the button; returns what the report viewer shows.</summary>
    Private Shared Function Letter(ByVal button As String, ByVal fill As Action(Of Form), ByVal letterForm As String) As String
        ' Steps: 0 Generate Request, 1 press the letter button, 2 fill the letter and print, 3
        ' close the letter once the report text is captured, 4 close the search screen. The run
        ' ends at 4 once that screen has gone.
        Dim stage As Integer = 0, shown As String = Nothing
        Dim boxes As List(Of String) = RunUi(
            Sub() InHost(Function() stage = 4 AndAlso Not Showing("frmReservationSearch"), 60),
            Sub(frm)
                Select Case frm.Name
                    Case "FrmMaster"
                        If stage = 0 Then
                            stage = 1
                            ClickLater(Find(frm, "cmdGenerate"))
                        End If
                    Case "frmReservationSearch"
                        If stage = 1 Then
                            stage = 2
                            ClickLater(Find(frm, button))
                        ElseIf stage = 3 AndAlso Not Showing(letterForm) Then
                            stage = 4
                            ClickLater(Find(frm, "cmdClose"))
                        End If
                    Case letterForm
                        If stage = 2 Then
                            fill(frm)
                            stage = 3
                            ClickLater(Find(frm, "cmdprint"))
                        ElseIf stage = 3 AndAlso shown IsNot Nothing Then
                            ClickLater(Find(frm, "cmdClose"))
                        End If
                    Case "frmReport"
                        ' The viewer's text is kept and the viewer closed right away. The letter
                        ' screen's stage 3 branch waits for this text before closing.
                        shown = AllText(frm)
                        frm.Close()
                End Select
            End Sub, 90)
        Assert.Empty(boxes)
        Return shown
    End Function

    <Fact>
    Public Sub ResortRequestLetterNamesTheChosenService()
        Seed()
        Try
            Dim shown As String = Letter("cmdGenResortRequest",
                Sub(frm)
                    Choose(frm, "cmbResortName", ResortName)
                    ' The service is found by its handling number, CS9801/26. Load_List is called
                    ' late-bound so the list fills before its single item is ticked.
                    Find(frm, "txtResNo").Text = "CS" & Id & "/26"
                    CType(frm, Object).Load_List()
                    Dim list As ListView = CType(Find(frm, "lstResvDetails"), ListView)
                    Assert.Equal(1, list.Items.Count)
                    list.Items(0).Checked = True
                    CType(Find(frm, "optBooking"), RadioButton).Checked = True
                End Sub, "frmResortConfirmRequest")
            Assert.Contains("Report: rptClientHandRequest", shown)
            ' The report's selection formula must name only the chosen header and company, for
            ' example "in [ 9801 ] and {vwClientHandling.CompanyID} =" followed by CompanyId.
            Assert.Contains("{vwClientHandling.ClientHeaderID} in [ " & Id & " ] and {vwClientHandling.CompanyID} =" & CompanyId, shown)
            Assert.Contains("ReportHeading = '* Booking  Request * '", shown)
            Assert.Contains("Log-on: user sa,", shown)
            ' the letter's log-on names the data source "reservation": resolved through conres, its row is read
            Assert.Contains("Rows: 1" & vbCrLf, shown)
        Finally
            Remove()
        End Try
    End Sub

    <Fact>
    Public Sub OperatorConfirmationLetterNamesTheOperatorsService()
        Seed()
        Try
            Dim shown As String = Letter("cmdTOConfirmReq",
                Sub(frm)
                    Choose(frm, "cmbTOName", TOName)
                    Find(frm, "txtResNo").Text = "CS" & Id & "/26"
                    ' The operator letter fills its list through List_Load, where the resort
                    ' letter uses Load_List.
                    CType(frm, Object).List_Load()
                    Dim list As ListView = CType(Find(frm, "lstResvDetails"), ListView)
                    Assert.Equal(1, list.Items.Count)
                    list.Items(0).Checked = True
                    CType(Find(frm, "optConfirmed"), RadioButton).Checked = True
                End Sub, "frmTOConfirm")
            Assert.Contains("Report: rptClientConfirm", shown)
            ' Besides the header and company, the operator letter's formula must also restrict
            ' TOId to the chosen operator, 9801.
            Assert.Contains("{vwClientHandling.ClientHeaderID} in [ " & Id & " ] and {vwClientHandling.CompanyID} =" & CompanyId & " and {vwClientHandling.TOId} = " & Id, shown)
            Assert.Contains("ReportHeading = '* Confirmed Booking *'", shown)
            Assert.Contains("Log-on: user sa,", shown)
        Finally
            Remove()
        End Try
    End Sub

    <Fact>
    Public Sub ResortConfirmationEntrySavesTheStatus()
        Seed()
        Try
            Dim stage As Integer = 0
            ' Steps: 0 Generate, 1 open the waiting-confirmation screen, 2 double-click the
            ' service's row, 3 set Confirmed in the details dialog, 4 save once cell 7 shows it, 5
            ' close both screens, 6 done.
            Dim boxes As List(Of String) = RunUi(
                Sub() InHost(Function() stage = 6 AndAlso Not Showing("frmReservationSearch"), 60),
                Sub(frm)
                    Select Case frm.Name
                        Case "FrmMaster"
                            If stage = 0 Then
                                stage = 1
                                ClickLater(Find(frm, "cmdGenerate"))
                            End If
                        Case "frmReservationSearch"
                            If stage = 1 Then
                                stage = 2
                                ClickLater(Find(frm, "cmdWait"))
                            ElseIf stage = 5 AndAlso Not Showing("frmWaitResortConfirm") Then
                                stage = 6
                                ClickLater(Find(frm, "cmdClose"))
                            End If
                        Case "frmWaitResortConfirm"
                            Dim ug = Grid(frm)
                            If stage = 2 Then
                                Dim row = RowWith(ug, 0, CStr(Id))
                                row.Selected = True
                                stage = 3
                                DoubleClickRowLater(ug, row)
                            ElseIf stage = 4 AndAlso RowWith(ug, 0, CStr(Id)).Cells(7).Text = "Confirmed" Then
                                ClickLater(Find(frm, "cmdSave"))
                                stage = 5
                            ElseIf stage = 5 Then
                                ClickLater(Find(frm, "CmdClose"))
                            End If
                        Case "frmGetConfirmDetails"
                            If stage = 3 Then
                                Assert.Equal(ResortName, Find(frm, "txtResortName").Text)
                                Combo(frm, "cmbStatus").Text = "Confirmed"
                                stage = 4
                                ClickLater(Find(frm, "cmdOK"))
                            End If
                    End Select
                End Sub, 90)
            ' The only message box allowed is the notice that confirmation numbers were updated.
            Assert.Equal(1, boxes.Count)
            Assert.Contains("Confirmation Numbers are Updated", boxes(0))
            Assert.Equal("Confirmed", CStr(Scalar("select status from clientdetails where companyid = @p0 and clientheaderid = @p1", CompanyId, Id)))
            ' Confirming must also stamp the process date as the confirmed date.
            Assert.Equal(ProcessDate, CDate(Scalar("select confirmeddate from clientdetails where companyid = @p0 and clientheaderid = @p1", CompanyId, Id)))
        Finally
            Remove()
        End Try
    End Sub

End Class
