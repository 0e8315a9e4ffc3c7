Imports Xunit
Imports Ui

''' <summary>
''' The booking view as the hub's search pane opens it (clsReservationMain.edit() on a booking) with its
''' report and e-mail buttons; the booking search as the menu opens it (Show(mdiParent)). Against the SQL
''' Server stand-in and the SMTP stand-in, with bookings written by Seed and removed by Remove.
''' </summary>
<Collection("database")>
Public Class BookingViewTests

    ''' <summary>
    ''' Id keys every seeded row: reservations Id, Id+1 and Id+2, and the resort, operator, payment
    ''' mode and transfer type. It must not clash with existing rows for CompanyId.
    ''' </summary>
    Private Const Id As Integer = 9851
    ''' <summary>
    ''' ReservationNo is "R" &amp; Id, the number Seed gives the first booking.
    ''' </summary>
    Private Const ReservationNo As String = "R9851"

    Private Shared Sub Remove()
        ' For each of the three reservations, the pax and accommodation rows are deleted before
        ' the header row.
        For Each r As Integer In New Integer() {Id, Id + 1, Id + 2}
            For Each t As String In New String() {"reservationpaxdetails", "reservationaccomodationdetails", "reservationheader"}
                Exec("delete from " & t & " where companyid = @p0 and reservationid = @p1", CompanyId, r)
            Next
        Next
        ' The operator is deleted by toid, which Seed sets equal to touroperatorid.
        Exec("delete from touroperator where companyid = @p0 and toid = @p1", CompanyId, Id)
        Exec("delete from resort where companyid = @p0 and resortid = @p1", CompanyId, Id)
        Exec("delete from paymentmode where companyid = @p0 and modeid = @p1", CompanyId, Id)
        Exec("delete from transfertype where companyid = @p0 and transfertypeid = @p1", CompanyId, Id)
    End Sub

    ''' <summary>
    ''' The booking, and two more of the same resort and operator that the search filters must leave
    ''' out: another guest on the same day, and the same guest a day later.
    ''' </summary>
    Private Shared Sub Seed()
        ' Seed starts with Remove, so rows left by an interrupted run are cleared before the
        ' inserts.
        Remove()
        Exec("insert into resort (companyid, resortid, name, resortcode, noofrooms) values (@p0, @p1, 'Test Lagoon View', 'TLV', 5)", CompanyId, Id)
        Exec("insert into touroperator (companyid, touroperatorid, toid, toname, tocode, stopsales) values (@p0, @p1, @p1, 'Test View Tours', 'TVT', 0)", CompanyId, Id)
        For i As Integer = 0 To 2
            ' Bookings 0 and 1 arrive on ProcessDate and booking 2 a day later. Each departs three
            ' days after arrival, which gives the bed-night figure of 3 the view test expects.
            Dim arr As Date = ProcessDate.AddDays(If(i = 2, 1, 0)), dep As Date = arr.AddDays(3)
            ' All three are confirmed and neither cancelled nor rejected, so the Confirm option
            ' keeps them all. The resortid and toid columns both take @p3, which is Id.
            Exec("insert into reservationheader (companyid, reservationid, reservationno, resortid, toid, userid, reservationdate, confirmchk, reservationstatus, cancelledbit, rejectchk, voucherchkbit, amend, groupchk, resortremarks, arrtransfercompany, deptransfercompany) " &
                 "values (@p0, @p1, @p2, @p3, @p3, 1, @p4, 1, 'Confirmed', 0, 0, 0, 0, 0, 'sea view', 0, 2)", CompanyId, Id + i, "R" & (Id + i), Id, arr)
            Exec("insert into reservationaccomodationdetails (companyid, reservationid, resaccid, arrdate, depdate, noofrooms, noofadults, noofchild, noofinfants, totalpax, offdays) " &
                 "values (@p0, @p1, 1, @p2, @p3, 1, 2, 0, 0, 2, 0)", CompanyId, Id + i, arr, dep)
            ' Booking Id+1 gets a different guest name, so the "Viewguest" filter drops it.
            ' Booking Id+2 keeps the name but arrives a day later, so the arrival filter drops it.
            Exec("insert into reservationpaxdetails (companyid, reservationid, paxid, resaccid, paxname) values (@p0, @p1, 1, 1, @p2)", CompanyId, Id + i, If(i = 1, "Test Otherguest", "Test Viewguest"))
        Next
        ' The booking is paid by cheque and its guest arrives by launch.
        Exec("insert into paymentmode (companyid, modeid, paymentmode, showinvoucher) values (@p0, @p1, 'Test Cheque', 0)", CompanyId, Id)
        Exec("insert into transfertype (companyid, transfertypeid, transfertypecode, transferdescription, dorder, noinvoice) values (@p0, @p1, 'TLB', 'Test Launch Boat', 1, 0)", CompanyId, Id)
        ' Only booking Id gets a payment mode and an arrival transfer. @p1 serves as both the mode
        ' id and the reservation id because both equal Id.
        Exec("update reservationheader set modeofpayments = @p1 where companyid = @p0 and reservationid = @p1", CompanyId, Id)
        Exec("update reservationpaxdetails set arrtransfer = @p1 where companyid = @p0 and reservationid = @p1", CompanyId, Id)
    End Sub

    ''' <summary>
    ''' editMaster is Id, the booking that the edit() tests expect frmView to show.
    ''' </summary>
    Private Shared Function Launcher() As viewReservation.clsReservationMain
        Return New viewReservation.clsReservationMain With {
            .Server = Server, .database = "reservation", .userid = "sa", .password = "sa",
            .dtmProductDate = ProcessDate, .strMsgCaption = "Test", .intCompanyID = CompanyId, .intUserID = 1,
            .intInterfaceId = 1505, .strProjectKey = ProjectKey, .Reportpath = "Report\Reports\rptViewBooking.rpt",
            .Dsnlogin = "sa", .DsnPassword = "sa", .DsnServer = Server, .DsnDatabase = "reservation", .editMaster = Id}
    End Function

    <Fact>
    Public Sub SearchFiltersFindTheBooking()
        Seed()
        Try
            ' stage drives the callback. At 0 it fills the filters and presses OK. At 1 it reads
            ' the single-match frmView and closes it. At 1 or 2 it waits for the cleared search
            ' form. At 3 the run is done.
            Dim stage As Integer = 0, viewed As String = Nothing, rows As Integer = -1
            Dim boxes As List(Of String) = RunUi(
                Sub()
                    Dim host As New Form With {.IsMdiContainer = True}
                    host.Show()
                    Launcher().Show(host)
                    ' The host is closed before finished is asserted, so a timeout still closes
                    ' the forms.
                    Dim finished As Boolean = PumpUntil(Function() stage = 3, 60)
                    host.Close()
                    Assert.True(finished, "the search did not finish")
                End Sub,
                Sub(frm)
                    If frm.Name = "frmReservationSearch" AndAlso stage = 0 Then
                        Find(frm, "txtResortName").Text = "Lagoon"
                        Find(frm, "txtAgentName").Text = "View Tours"
                        Find(frm, "txtPAXName").Text = "Viewguest"
                        ' Eight digits fill the ##-##-#### mask, which yields the 10-character
                        ' date that cmdOK_Click accepts.
                        Find(frm, "MskArrDate").Text = "14122026"
                        ' optConfirm appends confirmchk=1, cancelledbit=0 and rejectchk=0, which
                        ' every seeded booking meets, so only the name and date filters narrow the
                        ' results.
                        CType(Find(frm, "optConfirm"), RadioButton).Checked = True
                        stage = 1
                        ' With exactly one match and the view right, searchBooking opens frmView
                        ' by ShowDialog, so the next callback at stage 1 sees that view.
                        ClickLater(Find(frm, "cmdOK"))
                    ElseIf frm.Name = "frmView" AndAlso stage = 1 Then
                        viewed = Find(frm, "txtreservationno").Text & " " & Find(frm, "txtPax").Text & " " & Find(frm, "txtArrDate").Text
                        stage = 2
                        ClickLater(Find(frm, "cmdClose"))
                    ElseIf frm.Name = "frmReservationSearch" AndAlso (stage = 1 OrElse stage = 2) AndAlso Find(frm, "txtPAXName").Text = "" Then
                        ' the search has ended (it clears its fields), with or without opening the one booking
                        rows = CType(Find(frm, "ugMasterGrid"), Infragistics.Win.UltraWinGrid.UltraGrid).Rows.Count
                        stage = 3
                    End If
                End Sub, 90)
            Assert.True(boxes.Count = 0, String.Join(" | ", boxes))
            Assert.Equal(ReservationNo & " Test Viewguest 14/12/2026", viewed)
            ' The grouped search query collapses the accommodation rows, so the booking shows as
            ' one grid row.
            Assert.Equal(1, rows)
        Finally
            Remove()
        End Try
    End Sub

    ''' <summary>A user without a rights row for the interface searches: the one match is listed with View off, and not opened.</summary>
    <Fact>
    Public Sub SearchWithoutARightsRowListsTheBookingWithViewOff()
        Seed()
        Try
            Dim stage As Integer = 0, viewOn As Boolean = True, rows As Integer = -1
            Dim boxes As List(Of String) = RunUi(
                Sub()
                    Dim host As New Form With {.IsMdiContainer = True}
                    host.Show()
                    Dim launch As viewReservation.clsReservationMain = Launcher()
                    ' Seed writes no rights row for user Id. SecurityCheck's reader therefore has
                    ' no rows, strrights stays Nothing, InStr returns 0, and cmdView stays
                    ' disabled, so searchBooking does not open the match.
                    launch.intUserID = Id
                    launch.Show(host)
                    Dim finished As Boolean = PumpUntil(Function() stage = 2, 60)
                    host.Close()
                    Assert.True(finished, "the search did not finish")
                End Sub,
                Sub(frm)
                    If frm.Name = "frmReservationSearch" AndAlso stage = 0 Then
                        Find(frm, "txtPAXName").Text = "Viewguest"
                        Find(frm, "MskArrDate").Text = "14122026"
                        stage = 1
                        ClickLater(Find(frm, "cmdOK"))
                    ElseIf frm.Name = "frmReservationSearch" AndAlso stage = 1 AndAlso Find(frm, "txtPAXName").Text = "" Then
                        rows = CType(Find(frm, "ugMasterGrid"), Infragistics.Win.UltraWinGrid.UltraGrid).Rows.Count
                        ' cmdView is read after SecurityCheck has run in both searchBooking and
                        ' cmdOK_Click.
                        viewOn = Find(frm, "cmdView").Enabled
                        stage = 2
                    End If
                End Sub, 90)
            Assert.True(boxes.Count = 0, String.Join(" | ", boxes))
            Assert.Equal(1, rows)
            Assert.False(viewOn)
        Finally
            Remove()
        End Try
    End Sub

    ''' <summary>The folder where the SMTP stand-in that tests/run.sh starts keeps the messages (build/mail).</summary>
    Private Shared Function MailFolder() As IO.DirectoryInfo
        Return New IO.DirectoryInfo(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(BookingViewTests).Assembly.Location), "..", "..", "..", "mail"))
    End Function

    <Fact>
    Public Sub EmailSendsTheBookingToTheMailServer()
        Seed()
        Try
            ' since is backdated one second, so a message file written at the start of the test
            ' still passes the LastWriteTime filter.
            Dim since As Date = Date.Now.AddSeconds(-1), filled As String = Nothing, stage As Integer = 0
            Dim boxes As List(Of String) = RunUi(
                Sub() Launcher().edit(),
                Sub(frm)
                    ' The stages are: 0, press e-mail on frmView; 1, record the prefilled fields,
                    ' set a recipient and send; 2, close the view once no frmEmailClient is
                    ' visible.
                    If frm.Name = "frmView" AndAlso stage = 0 Then
                        stage = 1
                        ClickLater(Find(frm, "cmdEmail"))
                    ElseIf frm.Name = "frmEmailClient" AndAlso stage = 1 Then
                        filled = Find(frm, "txtFrom").Text & "|" & Find(frm, "txtSubject").Text & "|" & Find(frm, "txtBody").Text.Trim()
                        Find(frm, "txtTo").Text = "tours@localhost"
                        stage = 2
                        ClickLater(Find(frm, "cmdSend"))
                    ElseIf frm.Name = "frmView" AndAlso stage = 2 AndAlso
                            Not Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Name = "frmEmailClient" AndAlso f.Visible) Then
                        stage = 3
                        ClickLater(Find(frm, "cmdClose"))
                    End If
                End Sub, 60)
            ' Reaching stage 3 shows that every step ran in order.
            Assert.Equal(3, stage)
            Assert.Equal("demo@example.com|Reservation " & ReservationNo & "|Date: 14/12/2026", filled)
            ' The only collected text must be the success notice.
            Assert.Equal(1, boxes.Count)
            Assert.Contains("Email sent successfully.", boxes(0))
            ' Only .eml files written since the test began are counted, so older messages in the
            ' folder are ignored.
            Dim sent = MailFolder().GetFiles("*.eml").Where(Function(f) f.LastWriteTime >= since).Select(Function(f) IO.File.ReadAllText(f.FullName)).ToList()
            Assert.Equal(1, sent.Count)
            Assert.Contains("X-Envelope-To: <tours@localhost>", sent(0))
            Assert.Contains("Subject: Reservation " & ReservationNo, sent(0))
            ' A blank line followed by "Date:" shows the body begins with the date line right
            ' after the headers.
            Assert.Contains(vbCrLf & vbCrLf & "Date: 14/12/2026", sent(0))
        Finally
            Remove()
        End Try
    End Sub

    <Fact>
    Public Sub ViewShowsTheBookingAndItsReport()
        Seed()
        Try
            ' The stages are: 0, read the view fields and press preview; 1, capture and close
            ' frmReport; 2, close the view.
            Dim shown As New Dictionary(Of String, String), report As String = Nothing, stage As Integer = 0
            Dim boxes As List(Of String) = RunUi(
                Sub() Launcher().edit(),
                Sub(frm)
                    If frm.Name = "frmView" AndAlso stage = 0 Then
                        For Each n As String In New String() {"txtreservationno", "txtResort", "txtTO", "txtPax", "txtBednights", "txtVoucherno", "txtArrDate", "txtDepDate", "txtRemarks", "txtArrTransfer", "txtPayment"}
                            shown(n) = Find(frm, n).Text
                        Next
                        stage = 1
                        ClickLater(Find(frm, "cmdPriview"))
                    ElseIf frm.Name = "frmReport" AndAlso stage = 1 Then
                        report = AllText(frm)
                        stage = 2
                        frm.Close()
                    ElseIf frm.Name = "frmView" AndAlso stage = 2 Then
                        stage = 3
                        ClickLater(Find(frm, "cmdClose"))
                    End If
                End Sub, 60)
            Assert.True(boxes.Count = 0, String.Join(" | ", boxes))
            Assert.Equal(ReservationNo, shown("txtreservationno"))
            Assert.Equal("Test Lagoon View", shown("txtResort"))
            Assert.Equal("Test View Tours", shown("txtTO"))
            Assert.Equal("Test Viewguest", shown("txtPax"))
            ' Three bed nights: Seed sets departure three days after arrival.
            Assert.Equal("3", shown("txtBednights"))
            Assert.Equal("V" & ReservationNo, shown("txtVoucherno"))
            Assert.Equal("14/12/2026", shown("txtArrDate"))
            Assert.Equal("17/12/2026", shown("txtDepDate"))
            Assert.Equal("Test Launch Boat", shown("txtArrTransfer"))
            Assert.Equal("Test Cheque", shown("txtPayment"))
            Assert.Contains("Report: rptViewBooking", report)
            ' This is the selection formula reportload builds from GintCompanyID and
            ' GintReservationID, so the report must receive booking Id.
            Assert.Contains("{vwBookingList.CompanyID}=" & CompanyId & " and {vwBookingList.ReservationID}=" & Id, report)
            Assert.Contains("Rows: 1", report)
        Finally
            Remove()
        End Try
    End Sub

    ''' <summary>Typing the next booking's number reloads the view; that booking has no payment mode.</summary>
    <Fact>
    Public Sub TypingAnotherNumberShowsThatBooking()
        Seed()
        Try
            Dim shown As String = Nothing, stage As Integer = 0
            Dim boxes As List(Of String) = RunUi(
                Sub() Launcher().edit(),
                Sub(frm)
                    If frm.Name = "frmView" AndAlso stage = 0 Then
                        ' The pax and payment texts are read straight after the number is typed,
                        ' so the view must reload while the text is being changed.
                        Find(frm, "txtreservationno").Text = "R" & (Id + 1)
                        shown = Find(frm, "txtPax").Text & "|" & Find(frm, "txtPayment").Text
                        stage = 1
                        ClickLater(Find(frm, "cmdClose"))
                    End If
                End Sub, 60)
            Assert.True(boxes.Count = 0, String.Join(" | ", boxes))
            ' The payment text is empty because Seed sets modeofpayments only on booking Id.
            Assert.Equal("Test Otherguest|", shown)
        Finally
            Remove()
        End Try
    End Sub

End Class
