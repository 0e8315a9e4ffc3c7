Imports Xunit
Imports Ui

''' <summary>
''' The booking view as the hub's search pane opens it (clsReservationMain.edit() on a booking) and its
''' report button; the booking search as the menu opens it (Show(mdiParent)). Against the SQL Server
''' stand-in, with one booking written by Seed and removed by Remove.
''' </summary>
<Collection("database")>
Public Class BookingViewTests

    Private Const Id As Integer = 9851
    Private Const ReservationNo As String = "R9851"

    Private Shared Sub Remove()
        For Each t As String In New String() {"reservationpaxdetails", "reservationaccomodationdetails", "reservationheader"}
            Exec("delete from " & t & " where companyid = @p0 and reservationid = @p1", CompanyId, Id)
        Next
        Exec("delete from touroperator where companyid = @p0 and toid = @p1", CompanyId, Id)
        Exec("delete from resort where companyid = @p0 and resortid = @p1", CompanyId, Id)
    End Sub

    Private Shared Sub Seed()
        Remove()
        Dim arr As Date = ProcessDate, dep As Date = ProcessDate.AddDays(3)
        Exec("insert into resort (companyid, resortid, name, resortcode, noofrooms) values (@p0, @p1, 'Test Lagoon View', 'TLV', 5)", CompanyId, Id)
        Exec("insert into touroperator (companyid, touroperatorid, toid, toname, tocode, stopsales) values (@p0, @p1, @p1, 'Test View Tours', 'TVT', 0)", CompanyId, Id)
        Exec("insert into reservationheader (companyid, reservationid, reservationno, resortid, toid, userid, reservationdate, confirmchk, cancelledbit, rejectchk, voucherchkbit, amend, groupchk, resortremarks, arrtransfercompany, deptransfercompany) " &
             "values (@p0, @p1, @p2, @p1, @p1, 1, @p3, 1, 0, 0, 0, 0, 0, 'sea view', 0, 2)", CompanyId, Id, ReservationNo, arr)
        Exec("insert into reservationaccomodationdetails (companyid, reservationid, resaccid, arrdate, depdate, noofrooms, noofadults, noofchild, noofinfants, totalpax, offdays) " &
             "values (@p0, @p1, 1, @p2, @p3, 1, 2, 0, 0, 2, 0)", CompanyId, Id, arr, dep)
        Exec("insert into reservationpaxdetails (companyid, reservationid, paxid, resaccid, paxname) values (@p0, @p1, 1, 1, 'Test Viewguest')", CompanyId, Id)
    End Sub

    Private Shared Function Launcher() As viewReservation.clsReservationMain
        Return New viewReservation.clsReservationMain With {
            .Server = Server, .database = "reservation", .userid = "sa", .password = "sa",
            .dtmProductDate = ProcessDate, .strMsgCaption = "Test", .intCompanyID = CompanyId, .intUserID = 1,
            .intInterfaceId = 1505, .strProjectKey = ProjectKey, .Reportpath = "Report\Reports\rptViewBooking.rpt",
            .Dsnlogin = "sa", .DsnPassword = "sa", .DsnServer = Server, .DsnDatabase = "reservation", .editMaster = Id}
    End Function

    <Fact>
    Public Sub ViewShowsTheBookingAndItsReport()
        Seed()
        Try
            Dim shown As New Dictionary(Of String, String), report As String = Nothing, stage As Integer = 0
            Dim boxes As List(Of String) = RunUi(
                Sub() Launcher().edit(),
                Sub(frm)
                    If frm.Name = "frmView" AndAlso stage = 0 Then
                        For Each n As String In New String() {"txtreservationno", "txtResort", "txtTO", "txtPax", "txtBednights", "txtVoucherno", "txtArrDate", "txtDepDate", "txtRemarks"}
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
            Assert.Equal("3", shown("txtBednights"))
            Assert.Equal("V" & ReservationNo, shown("txtVoucherno"))
            Assert.Equal("14/12/2026", shown("txtArrDate"))
            Assert.Equal("17/12/2026", shown("txtDepDate"))
            Assert.Contains("Report: rptViewBooking", report)
            Assert.Contains("{vwBookingList.CompanyID}=" & CompanyId & " and {vwBookingList.ReservationID}=" & Id, report)
            Assert.Contains("Rows: 1", report)
        Finally
            Remove()
        End Try
    End Sub

End Class
