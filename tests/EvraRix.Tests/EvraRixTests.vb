Imports Xunit

''' <summary>
''' Rate updating through EvraRix.clsUpdateRate.Show(hub) as the hub calls it: the confirmed
''' booking that has no adult rate is listed, and applying rates is refused while no verified rate
''' sheet covers its stay.
''' </summary>
Public Class EvraRixTests
    Const Id As Integer = 9407

    Private Shared Sub Cleanup()
        Exec("delete from reservationaccomodationrates where reservationid = @p0", Id)
        Exec("delete from reservationaccomodationdetails where reservationid = @p0", Id)
        Exec("delete from reservationpaxdetails where reservationid = @p0", Id)
        Exec("delete from reservationheader where reservationid = @p0", Id)
        Exec("delete from roomcategory where roomcategoryid = @p0", Id)
        Exec("delete from touroperator where toid = @p0", Id)
        Exec("delete from resort where resortid = @p0", Id)
        Exec("delete from userrightsdetails where userid = @p0", Id)
    End Sub

    <Fact>
    Public Sub BookingWithoutRatesIsListedAndNeedsARateSheet()
        Cleanup()
        Exec("insert into resort (resortid, companyid, resortcode, name) values (@p0, 1, 'NRR', 'No Rate Resort')", Id)
        Exec("insert into touroperator (toid, companyid, tocode, toname) values (@p0, 1, 'NRT', 'No Rate Tours')", Id)
        Exec("insert into roomcategory (roomcategoryid, companyid, roomcategorycode, roomcategorydescription) values (@p0, 1, 'NRRC', 'No rate room')", Id)
        Exec("insert into reservationheader (reservationid, companyid, reservationno, resortid, toid, reservationdate, cancelledbit, rejectchk, confirmchk, reservationstatus, resortrequestno, toreqno) values (@p0, 1, 'NR-9407', @p0, @p0, '2024-01-15', 0, 0, 1, 'Confirmed', 'RR1', 'TR1')", Id)
        Exec("insert into reservationpaxdetails (reservationid, companyid, paxid, paxname) values (@p0, 1, 1, 'Rateless Guest')", Id)
        Exec("insert into reservationaccomodationdetails (reservationid, companyid, resaccid, roomcategoryid, arrdate, depdate, noofrooms) values (@p0, 1, 1, @p0, '2024-02-10', '2024-02-17', 1)", Id)
        Exec("insert into reservationaccomodationrates (reservationid, companyid, adultrate, fromdate, todate) values (@p0, 1, 0, '2024-02-10', '2024-02-17')", Id)
        Exec("insert into userrightsdetails (companyid, userid, interfaceid, functionrights) values (1, @p0, 1505, 'NEDP')", Id)
        Try
            Dim c As New EvraRix.clsUpdateRate
            c.server = Setting("conres", "server")
            c.resdatabase = Setting("conres", "database")
            c.accdatabase = "accounts"
            c.resuserid = Setting("conres", "user")
            c.accuserid = c.resuserid
            c.respassword = Setting("conres", "pwd")
            c.accpassword = c.respassword
            c.dtmProductDate = New Date(2024, 1, 31)
            c.intCompanyID = 1
            c.intUserID = Id
            c.strMsgCaption = "Rates test"
            c.strProjectKey = "CALDANIX/VB/PROJ/002"
            c.intInterfaceId = 1505
            Dim hub As Form = Nothing
            Dim list As Form = Nothing
            Run(Sub()
                    hub = New Form With {.IsMdiContainer = True, .Name = "hub"}
                    hub.Show()
                    c.Show(hub)
                End Sub,
                Function()
                    list = VisibleForm("frmnorateres")
                    If list Is Nothing Then Return False
                    Dim grid As Object = Ctl(list, "Ugreservationdetails")
                    Dim found As Object = Nothing
                    For i As Integer = 0 To grid.Rows.Count - 1
                        If CInt(grid.Rows(i).Cells(0).Value) = Id Then found = grid.Rows(i)
                    Next
                    Assert.NotNull(found)
                    Assert.Equal("NR-9407", found.Cells(1).Text)
                    Assert.Equal("Rateless Guest", found.Cells(7).Text)
                    found.Activated = True
                    found.Selected = True
                    Return Click(Ctl(list, "cmdrate"))
                End Function,
                Function() Answer("OK"),
                Function()
                    Assert.Contains("Rate sheet not available", String.Join(" | ", Messages))
                    Assert.Null(VisibleForm("FrmRateView"))
                    list.Close()
                    hub.Close()
                    Return True
                End Function)
        Finally
            Cleanup()
        End Try
    End Sub
End Class
