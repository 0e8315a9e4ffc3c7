''' <summary>
''' One booking the hub's screens read: tour operator Zeta Bay Tours books one room of category
''' Zeta Bay Villa at Zeta Bay Resort for two adults (pax Zora Quill), arriving on the hub's
''' process date (14/12/2026) and leaving the next day; the resort's contract allots 4 rooms of
''' the category for December.
''' </summary>
Public Module Booking
    Public Const Id As Integer = 9701
    Public Const ReservationNo As String = "ZB/9701"

    Public Sub Seed()
        ' Remove runs first, so rows left by an earlier failed run do not clash with the inserts.
        Remove()
        Exec("insert into touroperator (companyid, toid, tocode, toname, stopsales) values (1, @p0, 'ZBT', 'Zeta Bay Tours', 0)", Id)
        Exec("insert into resort (companyid, resortid, resortcode, name) values (1, @p0, 'ZBR', 'Zeta Bay Resort')", Id)
        Exec("insert into roomcategory (companyid, roomcategoryid, roomcategorycode, roomcategorydescription) values (1, @p0, 'ZBV', 'Zeta Bay Villa')", Id)
        ' rrcid is the literal 1, not Id. The category has 5 rooms, but the contract below allots
        ' only 4 of them.
        Exec("insert into resortroomcategory (companyid, resortid, roomcategoryid, rrcid, dorder, active, noofrooms) values (1, @p0, @p0, 1, 1, 1, 5)", Id)
        Exec("insert into resortcontractheader (companyid, rescontractid, resortid, contractno, cancelled) values (1, @p0, @p0, 'ZBRC', 0)", Id)
        Exec("insert into resortcontractdetail (companyid, rescontractid, resortcontractdetailid, fromdate, todate, releaseperiod) values (1, @p0, 1, '2026-12-01', '2026-12-31', 0)", Id)
        ' 4 allotted rooms with 1 booked gives the room status chart 4, 1, 3 and 25.00 percent.
        Exec("insert into resortcontractallotmentdetail (companyid, rescontractid, rescontractdetailid, rcadid, roomcategoryid, noofrooms) values (1, @p0, 1, 1, @p0, 4)", Id)
        ' The booking is confirmed, with the resort request flag set and its request and
        ' confirmation letters not yet printed; the tray letter tests work on this booking.
        Exec("insert into reservationheader (companyid, reservationid, reservationno, toid, resortid, cancelledbit, rejectchk, confirmchk, confirmprintbit, resortconfirmbit, resortrequestbit, requestprintbit, requestdate, reservationdate) " &
             "values (1, @p0, @p1, @p0, @p0, 0, 0, 1, 0, 0, 1, 0, '2026-12-14', '2026-12-10')", Id, ReservationNo)
        Exec("insert into reservationaccomodationdetails (companyid, reservationid, resaccid, roomcategoryid, noofrooms, noofadults, noofchild, noofinfants, arrdate, depdate) " &
             "values (1, @p0, 1, @p0, 1, 2, 0, 0, '2026-12-14', '2026-12-15')", Id)
        Exec("insert into reservationpaxdetails (companyid, reservationid, paxid, paxname) values (1, @p0, 1, 'Zora Quill')", Id)
    End Sub

    Public Sub Remove()
        For Each t As String In New String() {"reservationpaxdetails", "reservationaccomodationdetails", "reservationheader"}
            Exec("delete from " & t & " where companyid = 1 and reservationid = @p0", Id)
        Next
        For Each t As String In New String() {"resortcontractallotmentdetail", "resortcontractdetail", "resortcontractheader"}
            Exec("delete from " & t & " where companyid = 1 and rescontractid = @p0", Id)
        Next
        ' This row is deleted by resortid because its rrcid is 1, not Id.
        Exec("delete from resortroomcategory where companyid = 1 and resortid = @p0", Id)
        Exec("delete from roomcategory where companyid = 1 and roomcategoryid = @p0", Id)
        Exec("delete from resort where companyid = 1 and resortid = @p0", Id)
        Exec("delete from touroperator where companyid = 1 and toid = @p0", Id)
    End Sub
End Module
