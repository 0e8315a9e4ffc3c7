Imports Xunit

''' <summary>Ticket Handling: the list of the booking's guests whose tickets the office books.</summary>
Public Class TicketHandlingTests

    ''' <summary>
    ''' The booking's two guests, each in a room line of their own, with a ticket job each (as the
    ''' booking screen writes them): one saved through the ticket dialog, then the reloaded list
    ''' shows each guest once; the same guest's ticket edited again shows the saved flight and saves.
    ''' </summary>
    <Fact>
    Public Sub EditLeavesEachGuestOnceInTheList()
        ' The seeded booking supplies the first guest, Zora Quill, whom the later steps select;
        ' everything inserted below is keyed by Booking.Id.
        Booking.Seed()
        Exec("insert into reservationaccomodationdetails (companyid, reservationid, resaccid, roomcategoryid, noofrooms, noofadults, noofchild, noofinfants, arrdate, depdate) " &
             "values (1, @p0, 2, @p0, 1, 1, 0, 0, '2026-12-14', '2026-12-15')", Booking.Id)
        Exec("update reservationpaxdetails set resaccid = 1 where companyid = 1 and reservationid = @p0", Booking.Id)
        Exec("insert into reservationpaxdetails (companyid, reservationid, paxid, resaccid, paxname) values (1, @p0, 2, 2, 'Zeb Quill')", Booking.Id)
        ' One ticket job per guest: pax 1 gets thid Booking.Id and pax 2 gets Booking.Id + 1, so
        ' the closing query on thid Booking.Id reads the first guest's ticket.
        Exec("insert into reservationtickethandling (paxid, thid, companyid, reservationid) values (1, @p0, 1, @p0), (2, @p1, 1, @p0)", Booking.Id, Booking.Id + 1)
        ' The flight the dialog's departure list is expected to offer; its schedule id also reuses
        ' Booking.Id, so the Finally block can remove it by that id.
        Exec("insert into flightschedules (companyid, flightsheduleid, depfltno, depfltday, deptime) values (1, @p0, 'ZQ901', 'Tuesday', '1900-01-01 10:30:00')", Booking.Id)
        Try
            Dim list As Form = Nothing
            Dim guests As New List(Of String)
            ' Each step returns False while the window it works on is not shown yet, and True once
            ' its action is done.
            OpenTool("Ticket Handling",
                Function()
                    list = VisibleForm("frmMaster")
                    ' frmMaster is the shared list window, and the tour-operator tool uses it too,
                    ' so the Tag tells this tool's instance apart from the others.
                    If list Is Nothing OrElse list.Tag <> "TikerHandle" Then Return False
                    Return SelectRow(Ctl(list, "ugMasterGrid"), 2, "Zora Quill") AndAlso Click(Ctl(list, "btnticketEdit"))
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmTickerHandling")
                    If f Is Nothing Then Return False
                    Dim flt As ComboBox = CType(Ctl(f, "cboDepFlt"), ComboBox)
                    ' FindString matches the start of an item, so the flight entry may carry more
                    ' text after ZQ901; with no match it returns -1, leaving no selection.
                    flt.SelectedIndex = flt.FindString("ZQ901")
                    Dim status As ComboBox = CType(Ctl(f, "cboStatus"), ComboBox)
                    status.SelectedIndex = status.FindStringExact("RR")
                    Ctl(f, "txtConfirmNo").Text = "ZQ-1"
                    Return Click(Ctl(f, "cmdOK"))
                End Function,
                Function() VisibleForm("frmTickerHandling") Is Nothing AndAlso SelectRow(Ctl(list, "ugMasterGrid"), 2, "Zora Quill") AndAlso Click(Ctl(list, "btnticketEdit")),
                Function()
                    Dim f As Form = VisibleForm("frmTickerHandling")
                    If f Is Nothing Then Return False
                    ' On reopening, the dialog must show the flight saved by the first OK;
                    ' StartsWith is used for the same reason as FindString above.
                    Assert.StartsWith("ZQ901", Ctl(f, "cboDepFlt").Text)
                    ' A new confirmation number; the closing assert expects it on the first
                    ' guest's ticket row, so this save must update that row.
                    Ctl(f, "txtConfirmNo").Text = "ZQ-2"
                    Return Click(Ctl(f, "cmdOK"))
                End Function,
                Function()
                    If VisibleForm("frmTickerHandling") IsNot Nothing Then Return False
                    For Each r As Object In CObj(Ctl(list, "ugMasterGrid")).Rows
                        ' Only rows of this booking count; a guest listed twice would be added
                        ' twice and fail the equality below.
                        If CStr(r.Cells(1).Text) = Booking.ReservationNo Then guests.Add(CStr(r.Cells(2).Text))
                    Next
                    Return Click(Ctl(list, "cmdClose"))
                End Function,
                Function() VisibleForm("frmMaster") Is Nothing)
            ' thid Booking.Id is the first guest's ticket row, the one edited twice.
            Assert.Equal("ZQ-2", Scalar("select ticketconfirmno from reservationtickethandling where companyid = 1 and thid = @p0", Booking.Id))
            guests.Sort()
            Assert.Equal(New String() {"Zeb Quill", "Zora Quill"}, guests.ToArray())
        Finally
            Exec("delete from reservationtickethandling where companyid = 1 and reservationid = @p0", Booking.Id)
            Exec("delete from flightschedules where companyid = 1 and flightsheduleid = @p0", Booking.Id)
            Booking.Remove()
        End Try
    End Sub

    ''' <summary>A full date typed into the first arrival box reloads the list from that date on.</summary>
    <Fact>
    Public Sub FromDateReloadsTheList()
        Booking.Seed()
        Exec("update reservationpaxdetails set resaccid = 1 where companyid = 1 and reservationid = @p0", Booking.Id)
        Exec("insert into reservationtickethandling (paxid, thid, companyid, reservationid) values (1, @p0, 1, @p0)", Booking.Id)
        Try
            Dim list As Form = Nothing
            OpenTool("Ticket Handling",
                Function()
                    list = VisibleForm("frmMaster")
                    If list Is Nothing OrElse list.Tag <> "TikerHandle" Then Return False
                    If Not SelectRow(Ctl(list, "ugMasterGrid"), 2, "Zora Quill") Then Return False
                    ' Typing a complete day-first date is what reloads the list; the step then
                    ' returns True without pressing anything.
                    Ctl(list, "mskArr1").Text = "15/12/2026"
                    Return True
                End Function,
                Function()
                    ' After the reload from that date on, the seeded guest's row is expected to be
                    ' gone.
                    Assert.False(SelectRow(Ctl(list, "ugMasterGrid"), 2, "Zora Quill"))
                    Return Click(Ctl(list, "cmdClose"))
                End Function,
                Function() VisibleForm("frmMaster") Is Nothing)
        Finally
            Exec("delete from reservationtickethandling where companyid = 1 and reservationid = @p0", Booking.Id)
            Booking.Remove()
        End Try
    End Sub

    ''' <summary>
    ''' A client-services ticket with no flight of its own opens with the departure flight of the
    ''' client's stay, and OK saves it.
    ''' </summary>
    <Fact>
    Public Sub ClientTicketShowsTheStaysDepartureFlightAndSaves()
        ' Runs before seeding to clear rows left by an earlier run, and again in Finally; rows
        ' that point at the client header go before the header.
        Dim clean As Action = Sub()
                                  Exec("delete from reservationtickethandling where companyid = 1 and thid = @p0", Booking.Id)
                                  Exec("delete from clientdetails where companyid = 1 and clientheaderid = @p0", Booking.Id)
                                  Exec("delete from clientheader where companyid = 1 and clientheaderid = @p0", Booking.Id)
                                  Exec("delete from flightschedules where companyid = 1 and flightsheduleid = @p0", Booking.Id)
                              End Sub
        clean()
        ' A client-services header, not cancelled, whose handling number ZC/9701 is what the list
        ' shows in column 1.
        Exec("insert into clientheader (companyid, clientheaderid, clienthandlingno, toid, cancelled) values (1, @p0, 'ZC/9701', 1, 0)", Booking.Id)
        ' The client's stay; depflightid points at the flight schedule inserted below, which is
        ' the flight the dialog should fall back to.
        Exec("insert into clientdetails (companyid, clientheaderid, clientdetailid, paxname, arrivaldate, depdate, depflightid) values (1, @p0, 1, 'Zia Quill', '2026-12-14', '2026-12-15', @p0)", Booking.Id)
        ' This ticket row is tied to the client header and detail instead of a reservation, and it
        ' carries no flight of its own.
        Exec("insert into reservationtickethandling (thid, companyid, clientheaderid, clientdetailid, contactperson, ticketconfirmdate, status) values (@p0, 1, @p0, 1, 'Zia Quill', '2026-12-15', 'RR')", Booking.Id)
        Exec("insert into flightschedules (companyid, flightsheduleid, depfltno, depfltday, deptime) values (1, @p0, 'ZQ901', 'Tuesday', '1900-01-01 10:30:00')", Booking.Id)
        Try
            Dim list As Form = Nothing
            OpenTool("Ticket Handling",
                Function()
                    list = VisibleForm("frmMaster")
                    If list Is Nothing OrElse list.Tag <> "TikerHandle" Then Return False
                    Return SelectRow(Ctl(list, "ugMasterGrid"), 1, "ZC/9701") AndAlso Click(Ctl(list, "btnticketEdit"))
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmTickerHandling")
                    If f Is Nothing Then Return False
                    ' With no flight on the ticket, the dialog fills the departure box from the
                    ' stay's depflightid.
                    Assert.StartsWith("ZQ901", Ctl(f, "cboDepFlt").Text)
                    Ctl(f, "txtConfirmNo").Text = "ZC-1"
                    Return Click(Ctl(f, "cmdOK"))
                End Function,
                Function() VisibleForm("frmTickerHandling") Is Nothing AndAlso Click(Ctl(list, "cmdClose")),
                Function() VisibleForm("frmMaster") Is Nothing)
            Assert.Equal("ZC-1", Scalar("select ticketconfirmno from reservationtickethandling where companyid = 1 and thid = @p0", Booking.Id))
        Finally
            clean()
        End Try
    End Sub
End Class
