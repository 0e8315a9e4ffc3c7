Imports Xunit

''' <summary>
''' Flight schedules through FlightSchedule.clsFlightShedule as its callers use it: a new schedule
''' from the pax entry (showNew) saved with its days, validity and time, then opened with edit() and
''' saved again, and the hub's list (Show) that keeps
''' a flight a booking uses and deletes one nobody uses.
''' </summary>
Public Class FlightScheduleTests
    ''' <summary>
    ''' The same number also serves as the user id the launched schedule runs as, the reservation id
    ''' of the seeded bookings, and the schedule id the first list test marks as booked.
    ''' </summary>
    Const InUse As Integer = 9404
    ''' <summary>
    ''' A schedule id seeded with no booking on it in the company under test, so the list is allowed
    ''' to delete it.
    ''' </summary>
    Const Free As Integer = 9405

    ''' <summary>
    ''' Removes everything these tests can leave behind: schedules whose arrival flight starts with
    ''' TK94 (the TK9404 row the UI creates and the seeded TK94-USED and TK94-FREE rows), bookings
    ''' under reservation id 9404 in any company, and the test user's rights row. It runs before and
    ''' after each test, so a failed run does not leak rows into the next one.
    ''' </summary>
    Private Shared Sub Cleanup()
        ' Details go first because their subquery finds schedule ids through flightschedules;
        ' deleting the schedules first would leave their detail rows with nothing to match.
        Exec("delete from flightsheduledetails where companyid = 1 and flightsheduleid in (select flightsheduleid from flightschedules where companyid = 1 and arrfltno like 'TK94%')")
        Exec("delete from flightschedules where companyid = 1 and arrfltno like 'TK94%'")
        Exec("delete from reservationpaxdetails where reservationid = @p0", InUse)
        Exec("delete from userrightsdetails where userid = @p0", InUse)
    End Sub

    ''' <summary>
    ''' Builds a fresh schedule object with connection settings from the conres section and a fixed
    ''' company, user, process date and interface id. Each step takes a new one, so no state carries
    ''' over between showNew, edit and Show.
    ''' </summary>
    Private Shared Function Launcher() As FlightSchedule.clsFlightShedule
        Dim c As New FlightSchedule.clsFlightShedule
        c.Server = Setting("conres", "server")
        c.database = Setting("conres", "database")
        c.userid = Setting("conres", "user")
        c.password = Setting("conres", "pwd")
        c.intInterfaceId = 1506
        c.dtProcessDate = New Date(2024, 2, 1)
        c.intCompanyID = 1
        ' The rights rows the list tests insert belong to this user on interface 1506, the same id
        ' as intInterfaceId above.
        c.intUserID = InUse
        c.strProjectKey = "CALDANIX/VB/PROJ/002"
        c.strMsgBoxCaption = "Flight schedule test"
        Return c
    End Function

    <Fact>
    Public Sub NewScheduleFromPaxEntryIsSavedWithItsDaysAndValidity()
        Cleanup()
        Try
            ' The first argument opens the entry form. Each following function is a step that
            ' returns False while its form is not yet visible. The last step waits for the form to
            ' close after OK.
            Run(Sub() Launcher().showNew(),
                Function()
                    Dim f As Form = VisibleForm("frmFlightShedule")
                    If f Is Nothing Then Return False
                    Dim arr As ComboBox = CType(Ctl(f, "cboArrDay"), ComboBox)
                    arr.SelectedIndex = arr.FindStringExact("Monday")
                    Dim dep As ComboBox = CType(Ctl(f, "cboDeptDay"), ComboBox)
                    dep.SelectedIndex = dep.FindStringExact("Friday")
                    Ctl(f, "txtArrFlt").Text = "TK9404"
                    Ctl(f, "txtDeptFlt").Text = "TK9405"
                    Ctl(f, "txtFrom").Text = "IST"
                    Ctl(f, "txtTo").Text = "IST"
                    ' Validity runs from Monday 5 February to Monday 26 February 2024, so both
                    ' ends fall on the chosen arrival day.
                    CType(Ctl(f, "dtpValidFrom"), DateTimePicker).Value = New Date(2024, 2, 5)
                    CType(Ctl(f, "dtpValidTo"), DateTimePicker).Value = New Date(2024, 2, 26)
                    ' Only the time of day is meant here; after saving, the stored arrtime carries
                    ' 10:00 on the date 1 January 1900.
                    CType(Ctl(f, "dtArrTime"), DateTimePicker).Value = New Date(2024, 2, 5, 10, 0, 0)
                    Return Click(Ctl(f, "cmdOk"))
                End Function,
                Function() VisibleForm("frmFlightShedule") Is Nothing)
            Assert.Equal(1, CInt(Scalar("select count(*) from flightschedules where companyid = 1 and arrfltno = 'TK9404' and depfltno = 'TK9405'")))
            Assert.Equal("Monday", Trim(CStr(Scalar("select arrfltday from flightschedules where companyid = 1 and arrfltno = 'TK9404'"))))
            ' Only the date part is compared, so any time stored with validto does not matter.
            Assert.Equal(New Date(2024, 2, 26), CDate(Scalar("select validto from flightschedules where companyid = 1 and arrfltno = 'TK9404'")).Date)
            ' Edit (as the search pane opens it) shows the stored time and saves the change.
            Dim edit As FlightSchedule.clsFlightShedule = Launcher()
            ' edit() loads the schedule named by masterIdEdit, so the id is read back from the row
            ' that showNew stored.
            edit.masterIdEdit = CInt(Scalar("select flightsheduleid from flightschedules where companyid = 1 and arrfltno = 'TK9404'"))
            Run(Sub() edit.edit(),
                Function()
                    Dim f As Form = VisibleForm("frmFlightShedule")
                    If f Is Nothing Then Return False
                    ' Checked before saving: the picker shows the 10:00 stored earlier, which
                    ' proves the edit path reads the time back rather than showing a default.
                    Assert.Equal(New TimeSpan(10, 0, 0), CType(Ctl(f, "dtArrTime"), DateTimePicker).Value.TimeOfDay)
                    Ctl(f, "txtRoute").Text = "IST-MLE"
                    Return Click(Ctl(f, "cmdOk"))
                End Function,
                Function() VisibleForm("frmFlightShedule") Is Nothing)
            Assert.Equal("IST-MLE", CStr(Scalar("select route from flightschedules where companyid = 1 and arrfltno = 'TK9404'")))
            ' Saving a second time keeps the time: the row still holds 10:00 on 1 January 1900.
            Assert.Equal(New Date(1900, 1, 1, 10, 0, 0), CDate(Scalar("select arrtime from flightschedules where companyid = 1 and arrfltno = 'TK9404'")))
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub ListKeepsAFlightInUseAndDeletesAFreeOne()
        Cleanup()
        Try
            ' Both rows are seeded directly with empty departure fields; only their ids, TK94
            ' flight numbers and days matter to the list.
            Exec("insert into flightschedules (CompanyID, FlightSheduleID, ValidFrom, ValidTo, ArrFltNo, ArrFltDay, DepFltNo, DepFltDay) values (1, @p0, '2024-01-01', '2024-12-31', 'TK94-USED', 'Monday', '', '')", InUse)
            Exec("insert into flightschedules (CompanyID, FlightSheduleID, ValidFrom, ValidTo, ArrFltNo, ArrFltDay, DepFltNo, DepFltDay) values (1, @p0, '2024-01-01', '2024-12-31', 'TK94-FREE', 'Tuesday', '', '')", Free)
            ' The booking names the in-use schedule by putting its id, as text, in arrflightno;
            ' depflightno '0' matches neither seeded id.
            Exec("insert into reservationpaxdetails (reservationid, companyid, paxid, paxname, arrflightno, depflightno) values (@p0, 1, 1, 'Flying Pax', @p1, '0')", InUse, CStr(InUse))
            ' Gives the launched user a rights row for interface 1506 in company 1.
            Exec("insert into userrightsdetails (companyid, userid, interfaceid, functionrights) values (1, @p0, 1506, 'NED')", InUse)
            Dim hub As Form = Nothing
            Dim master As Form = Nothing
            ' The lambda captures the variable master rather than its value, so it works on the
            ' form found in the first step below.
            Dim pick = Function(id As Integer) PickRow(Ctl(master, "ugMasterGrid"), 0, id)
            Run(Sub()
                    ' An MDI container stands in for the hub, and Show receives it as the list's
                    ' parent.
                    hub = New Form With {.IsMdiContainer = True, .Name = "hub"}
                    hub.Show()
                    Launcher().Show(hub)
                End Sub,
                Function()
                    master = VisibleForm("FrmMaster")
                    If master Is Nothing Then Return False
                    Assert.True(pick(InUse))
                    ' Deleting the booked flight asks Yes/No and then refuses with an OK message;
                    ' the next two steps answer both.
                    Return Click(Ctl(master, "CmdDelete"))
                End Function,
                Function() Answer("Yes"),
                Function() Answer("OK"),
                Function()
                    ' The refusal is searched for among all messages shown so far. After that, the
                    ' free flight is picked and deleted.
                    Assert.Contains("Data in use cannot delete", String.Join(" | ", Messages))
                    Assert.True(pick(Free))
                    Return Click(Ctl(master, "CmdDelete"))
                End Function,
                Function() Answer("Yes"),
                Function()
                    ' Waits for the message form to disappear, so the grid is read only after the
                    ' delete has been applied.
                    If VisibleForm("frmCYMessage") IsNot Nothing Then Return False
                    ' The deleted flight is gone from the grid, while the booked one is still
                    ' there.
                    Assert.False(pick(Free))
                    Assert.True(pick(InUse))
                    master.Close()
                    hub.Close()
                    Return True
                End Function)
            ' The database agrees with the grid: the booked schedule remains and the free one is
            ' removed.
            Assert.Equal(1, CInt(Scalar("select count(*) from flightschedules where companyid = 1 and flightsheduleid = @p0", InUse)))
            Assert.Equal(0, CInt(Scalar("select count(*) from flightschedules where companyid = 1 and flightsheduleid = @p0", Free)))
        Finally
            Exec("delete from flightschedules where companyid = 1 and flightsheduleid in (@p0, @p1)", InUse, Free)
            Cleanup()
        End Try
    End Sub

    ''' <summary>Schedule ids are counted per company: another company's booking on the same id leaves this one free.</summary>
    <Fact>
    Public Sub ListDeletesAFlightWhoseIdOnlyAnotherCompanyUses()
        Cleanup()
        Try
            Exec("insert into flightschedules (CompanyID, FlightSheduleID, ValidFrom, ValidTo, ArrFltNo, ArrFltDay, DepFltNo, DepFltDay) values (1, @p0, '2024-01-01', '2024-12-31', 'TK94-FREE', 'Tuesday', '', '')", Free)
            ' A company 2 booking names schedule 9405 in depflightno. Because use is counted per
            ' company, it must not stop company 1 from deleting 9405.
            Exec("insert into reservationpaxdetails (reservationid, companyid, paxid, paxname, arrflightno, depflightno) values (@p0, 2, 1, 'Other Company Pax', '0', @p1)", InUse, CStr(Free))
            Exec("insert into userrightsdetails (companyid, userid, interfaceid, functionrights) values (1, @p0, 1506, 'NED')", InUse)
            Dim master As Form = Nothing
            ' Opened without a hub parent, unlike the previous test.
            Run(Sub() Launcher().Show(),
                Function()
                    master = VisibleForm("FrmMaster")
                    If master Is Nothing Then Return False
                    Assert.True(PickRow(Ctl(master, "ugMasterGrid"), 0, Free))
                    Return Click(Ctl(master, "CmdDelete"))
                End Function,
                Function() Answer("Yes"),
                Function()
                    ' An OK prompt here would be the in-use refusal. While Answer reports pressing
                    ' one, the step stays unfinished, and the assertion after Run then fails on
                    ' the refusal's text.
                    If Answer("OK") Then Return False
                    master.Close()
                    Return True
                End Function)
            Assert.DoesNotContain("Data in use cannot delete", String.Join(" | ", Messages))
            Assert.Equal(0, CInt(Scalar("select count(*) from flightschedules where companyid = 1 and flightsheduleid = @p0", Free)))
        Finally
            Exec("delete from flightschedules where companyid = 1 and flightsheduleid = @p0", Free)
            Cleanup()
        End Try
    End Sub
End Class
