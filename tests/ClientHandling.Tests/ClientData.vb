''' <summary>
''' Reference rows for the client service tests (resort, tour operator, nationality, room category,
''' room type, meal plan, transfer and a flight for the process date) and two client services:
''' 9801 (open, one passenger) and 9802 (cancelled). Written with parameters, removed by Remove.
''' </summary>
Friend Module ClientData

    ''' <summary>
    ''' Every reference row is seeded under this same id, 9801, so one value links the client rows
    ''' to their resort, operator, room, meal, transfer and flight.
    ''' </summary>
    Public Const Id As Integer = 9801
    Public Const CancelledId As Integer = 9802
    Public Const ResortName As String = "Test Coral Resort"
    Public Const TOName As String = "Test Client Tours"
    ''' <summary>
    ''' Each booking reference written here starts with this prefix. Remove finds leftovers by
    ''' matching it with like 'T98%'.
    ''' </summary>
    Public Const RefPrefix As String = "T98"

    ''' <summary>
    ''' Runs before and after each test. It gathers the two fixed headers plus any header whose
    ''' booking reference starts with the prefix, such as T98N1 saved by the new-service test and
    ''' the 40000 row with T98B.
    ''' </summary>
    Public Sub Remove()
        Dim ids As New List(Of Integer) From {Id, CancelledId}
        For Each r As DataRow In Table("select clientheaderid from clientheader where companyid = @p0 and bookingrefno like @p1", CompanyId, RefPrefix & "%").Rows
            ids.Add(CInt(r(0)))
        Next
        For Each h As Integer In ids
            ' For each header, the ticket and detail rows are deleted before the clientheader row
            ' they point to by clientheaderid.
            For Each t As String In New String() {"reservationtickethandling", "clientdetails", "clientheader"}
                Exec("delete from " & t & " where companyid = @p0 and clientheaderid = @p1", CompanyId, h)
            Next
        Next
        ' Reference rows go in the reverse of Seed's insert order. Link tables such as
        ' resorttransfertypes and resortmealplans are deleted before the rows they name.
        Exec("delete from flightschedules where companyid = @p0 and flightsheduleid = @p1", CompanyId, Id)
        Exec("delete from resorttransfertypes where companyid = @p0 and resortid = @p1", CompanyId, Id)
        Exec("delete from transfertype where companyid = @p0 and transfertypeid = @p1", CompanyId, Id)
        Exec("delete from resortmealplans where companyid = @p0 and resortid = @p1", CompanyId, Id)
        Exec("delete from mealplans where companyid = @p0 and mealid = @p1", CompanyId, Id)
        Exec("delete from roomtype where companyid = @p0 and roomtypeid = @p1", CompanyId, Id)
        Exec("delete from resortroomcategory where companyid = @p0 and rrcid = @p1", CompanyId, Id)
        Exec("delete from roomcategory where companyid = @p0 and roomcategoryid = @p1", CompanyId, Id)
        Exec("delete from country where companyid = @p0 and countryid = @p1", CompanyId, Id)
        Exec("delete from touroperator where companyid = @p0 and toid = @p1", CompanyId, Id)
        Exec("delete from resort where companyid = @p0 and resortid = @p1", CompanyId, Id)
    End Sub

    Public Sub Seed()
        ' Clears leftovers from an aborted run first, so the fixed ids can be inserted again
        ' without colliding.
        Remove()
        Dim arr As Date = ProcessDate, dep As Date = ProcessDate.AddDays(2)
        Exec("insert into resort (companyid, resortid, name, resortcode, noofrooms) values (@p0, @p1, @p2, @p3, 10)", CompanyId, Id, ResortName, "TCR")
        ' Both touroperatorid and toid take @p1, so the operator is 9801 under either column.
        Exec("insert into touroperator (companyid, touroperatorid, toid, toname, tocode, stopsales) values (@p0, @p1, @p1, @p2, @p3, 0)", CompanyId, Id, TOName, "TCT")
        Exec("insert into country (CompanyID, CountryID, CountryCode, CountryName, Nationality) values (@p0, @p1, 'TL', 'Testland', 'Testlandic')", CompanyId, Id)
        Exec("insert into roomcategory (companyid, roomcategoryid, roomcategorycode, roomcategorydescription) values (@p0, @p1, 'TDX', 'Test Deluxe')", CompanyId, Id)
        Exec("insert into resortroomcategory (companyid, rrcid, resortid, roomcategoryid, noofrooms, dorder, active) values (@p0, @p1, @p1, @p1, 5, 1, 1)", CompanyId, Id)
        Exec("insert into roomtype (companyid, roomtypeid, roomtypecode, roomdescription, dorder) values (@p0, @p1, 'TDB', 'Test Double', 1)", CompanyId, Id)
        Exec("insert into mealplans (CompanyID, MealID, MealCode, MealDescription, DOrder) values (@p0, @p1, 'THB', 'Test Half Board', 1)", CompanyId, Id)
        Exec("insert into resortmealplans (companyid, mealid, resortid) values (@p0, @p1, @p1)", CompanyId, Id)
        Exec("insert into transfertype (CompanyID, TransferTypeID, TransferTypeCode, TransferDescription, DOrder) values (@p0, @p1, 'TSB', 'Test Speedboat', 1)", CompanyId, Id)
        Exec("insert into resorttransfertypes (companyid, resortid, transfertypeid) values (@p0, @p1, @p1)", CompanyId, Id)
        ' Flight days are stored as English day names. If ProcessDate falls on a Monday, TA101
        ' arrives Monday and TD102 departs Wednesday.
        Exec("insert into flightschedules (CompanyID, FlightSheduleID, ArrFltNo, ArrFltDay, DepFltNo, DepFltDay) values (@p0, @p1, 'TA101', @p2, 'TD102', @p3)",
             CompanyId, Id, arr.DayOfWeek.ToString(), dep.DayOfWeek.ToString())
        For Each h As Integer In New Integer() {Id, CancelledId}
            ' The cancelled flag is 1 only for 9802. The handling number is "CS" & h & "/26", so
            ' 9801 gets CS9801/26, and the booking reference becomes T98S9801.
            Exec("insert into clientheader (companyid, clientheaderid, toid, bookingdate, userid, remarks, clienthandlingno, bookingrefno, cancelled, tickethandling, invoicechk) " &
                 "values (@p0, @p1, @p2, @p3, 1, 'seeded', @p4, @p5, @p6, 1, 0)", CompanyId, h, Id, arr, "CS" & h & "/26", RefPrefix & "S" & h, If(h = CancelledId, 1, 0))
            ' @p4 is Id and fills every flight, transfer, country, room, meal and resort column.
            ' The single passenger row has status null, one room and paxno '2' stored as text.
            Exec("insert into clientdetails (companyid, clientheaderid, clientdetailid, paxname, arrivaldate, arrivalflightid, arrivaltransferid, depdate, depflightid, deptransferid, " &
                 "countryid, roomcategoryid, roomtypeid, mealplanid, noofrooms, paxno, noofadult, noofchild, noofinfant, resortid, arrresortid, depresortid, status) " &
                 "values (@p0, @p1, 1, @p2, @p3, @p4, @p4, @p5, @p4, @p4, @p4, @p4, @p4, @p4, 1, '2', 2, 0, 0, @p4, @p4, @p4, null)",
                 CompanyId, h, "Guest " & h, arr, Id, dep)
        Next
    End Sub

End Module
