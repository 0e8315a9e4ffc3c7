Imports System.Data.SqlClient

''' <summary>
''' One booked room for the report and chart tests: resort, room category (3 rooms), tour operator,
''' a resort contract and a tour operator contract with allotments, and a confirmed reservation of one
''' room for two adults arriving on the process date for two nights. Written through the SQL Server
''' stand-in with parameters, removed again by Remove.
''' </summary>
Friend Module TestData

    ''' <summary>
    ''' Every seeded row in every table is keyed by Id, so Remove finds them all by this one value
    ''' together with CompanyId.
    ''' </summary>
    Public Const Id As Integer = 9731
    Public Const ResortName As String = "Test Lagoon Resort"
    Public Const CategoryCode As String = "TDLX"
    ''' <summary>
    ''' The voucher test expects "V" &amp; ReservationNo as the voucher number after a run.
    ''' </summary>
    Public Const ReservationNo As String = "R9731"
    ''' <summary>
    ''' StartArgument passes this whole string to ResReports as its only command-line argument.
    ''' </summary>
    Public Const LaunchArgument As String = "1:1:2026/12/14:CALDANIX/VB/PROJ/002"

    Private Sub Exec(ByVal con As SqlConnection, ByVal sql As String, ParamArray values() As Object)
        Using cmd As New SqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Children are deleted before their parents: pax and accommodation lines before the
    ''' reservation header, allotments and details before the contract headers, and all of these
    ''' before the category, operator and resort. Deleting rows that do not exist changes nothing,
    ''' so Remove works whether or not Seed ran.
    ''' </summary>
    Public Sub Remove()
        Using con As SqlConnection = Connect()
            For Each t As String In New String() {"reservationpaxdetails", "reservationaccomodationdetails", "reservationheader"}
                Exec(con, "delete from " & t & " where companyid = @p0 and reservationid = @p1", CompanyId, Id)
            Next
            Exec(con, "delete from resortcontractallotmentdetail where companyid = @p0 and rescontractid = @p1", CompanyId, Id)
            Exec(con, "delete from resortcontractdetail where companyid = @p0 and rescontractid = @p1", CompanyId, Id)
            Exec(con, "delete from resortcontractheader where companyid = @p0 and rescontractid = @p1", CompanyId, Id)
            Exec(con, "delete from tocontractallotmentdetail where companyid = @p0 and tocontractid = @p1", CompanyId, Id)
            Exec(con, "delete from tocontractdetail where companyid = @p0 and tocontractid = @p1", CompanyId, Id)
            Exec(con, "delete from tocontractheader where companyid = @p0 and tocontractid = @p1", CompanyId, Id)
            Exec(con, "delete from resortroomcategory where companyid = @p0 and rrcid = @p1", CompanyId, Id)
            Exec(con, "delete from roomcategory where companyid = @p0 and roomcategoryid = @p1", CompanyId, Id)
            Exec(con, "delete from touroperator where companyid = @p0 and toid = @p1", CompanyId, Id)
            Exec(con, "delete from resort where companyid = @p0 and resortid = @p1", CompanyId, Id)
        End Using
    End Sub

    Public Sub Seed()
        ' Leftovers from an earlier run are cleared first, so the inserts do not collide with rows
        ' already under Id.
        Remove()
        Dim arr As Date = ProcessDate, dep As Date = ProcessDate.AddDays(2)
        Using con As SqlConnection = Connect()
            ' The resort has 3 rooms, which the occupancy chart shows as three columns for the
            ' category.
            Exec(con, "insert into resort (companyid, resortid, name, resortcode, noofrooms) values (@p0, @p1, @p2, @p3, @p4)", CompanyId, Id, ResortName, "TLR", 3)
            Exec(con, "insert into roomcategory (companyid, roomcategoryid, roomcategorycode, roomcategorydescription) values (@p0, @p1, @p2, @p3)", CompanyId, Id, CategoryCode, "Test Deluxe")
            ' @p1 fills rrcid, resortid and roomcategoryid alike, linking the category to the
            ' resort under the same Id.
            Exec(con, "insert into resortroomcategory (companyid, rrcid, resortid, roomcategoryid, noofrooms, dorder, active) values (@p0, @p1, @p1, @p1, @p2, 1, 1)", CompanyId, Id, 3)
            Exec(con, "insert into touroperator (companyid, touroperatorid, toid, toname, tocode, stopsales) values (@p0, @p1, @p1, @p2, @p3, 0)", CompanyId, Id, "Test Tours", "TT")
            ' resort contract: 2 rooms a night, release period 7 days
            Exec(con, "insert into resortcontractheader (companyid, rescontractid, resortid, cancelled, contractno) values (@p0, @p1, @p1, 0, @p2)", CompanyId, Id, "RC9731")
            ' The contract window runs 30 days on each side of arrival, so the whole stay and the
            ' release chart's range fall inside it.
            Exec(con, "insert into resortcontractdetail (companyid, rescontractid, resortcontractdetailid, fromdate, todate, releaseperiod) values (@p0, @p1, @p1, @p2, @p3, 7)", CompanyId, Id, arr.AddDays(-30), arr.AddDays(30))
            Exec(con, "insert into resortcontractallotmentdetail (companyid, rcadid, rescontractid, rescontractdetailid, roomcategoryid, noofrooms) values (@p0, @p1, @p1, @p1, @p1, 2)", CompanyId, Id)
            ' tour operator contract: 1 room a night, release period 3 days
            Exec(con, "insert into tocontractheader (companyid, tocontractid, toid, cancelled, contractno) values (@p0, @p1, @p1, 0, @p2)", CompanyId, Id, "TC9731")
            Exec(con, "insert into tocontractdetail (companyid, tocontractid, tocontractdetailid, resortid, fromdate, todate, releaseperiod) values (@p0, @p1, @p1, @p1, @p2, @p3, 3)", CompanyId, Id, arr.AddDays(-30), arr.AddDays(30))
            Exec(con, "insert into tocontractallotmentdetail (companyid, tcadid, tocontractid, tocontractdetailid, roomcategoryid, noofrooms) values (@p0, @p1, @p1, @p1, @p1, 1)", CompanyId, Id)
            ' the booking: one room, two adults, confirmed, no voucher yet
            Exec(con, "insert into reservationheader (companyid, reservationid, reservationno, resortid, toid, reservationdate, confirmchk, cancelledbit, rejectchk, voucherchkbit, amend, groupchk) " &
                      "values (@p0, @p1, @p2, @p1, @p1, @p3, 1, 0, 0, 0, 0, 0)", CompanyId, Id, ReservationNo, arr)
            ' One room for 2 adults from arr to dep, two nights. Against the resort contract's 2
            ' allotted rooms this gives the release chart's 50.00 percent.
            Exec(con, "insert into reservationaccomodationdetails (companyid, reservationid, resaccid, arrdate, depdate, roomcategoryid, noofrooms, noofadults, noofchild, noofinfants, totalpax) " &
                      "values (@p0, @p1, 1, @p2, @p3, @p1, 1, 2, 0, 0, 2)", CompanyId, Id, arr, dep)
            Exec(con, "insert into reservationpaxdetails (companyid, reservationid, paxid, resaccid, paxname) values (@p0, @p1, 1, 1, @p2)", CompanyId, Id, "Test Guest")
        End Using
    End Sub
End Module
