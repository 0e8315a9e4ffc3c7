Imports Xunit

''' <summary>The voucher screen (frmVouchers) as the hub's Voucher menu opens it.</summary>
Public Class VoucherTests

    <Fact>
    Public Sub Printing_a_voucher_numbers_it_and_records_it_against_the_booking()
        ' The expected voucher number is this prefix followed by the booking reference. For
        ' example, a prefix of "V" gives "VTT/880011".
        Dim prefix As String = CStr(Scalar("select voucherPrefix from settings where companyid = @p0", CompanyID))
        ' Arrival is one day after the business date, the day the screen starts on, so no date has
        ' to be changed.
        Bookings.Create(880011, "TT/880011", "Confirmed", ProductDate.AddDays(1), 3, "Mr Rimmer")
        Dim before As Integer = CInt(Scalar("select count(*) from vouchers where companyid = @p0", CompanyID))
        UiSession.Run(Sub(mdi) Launcher().ShowVoucher(mdi),
            Sub(s)
                Dim frm As Form = s.WaitForm("frmVouchers")
                ' The screen opens on the day after the business date.
                Assert.Equal(ProductDate.AddDays(1), s.OnUi(Function() CDate(UiSession.Part(frm, "dtpCurrentDate").Value).Date))
                Dim grid As Object = UiSession.Part(frm, "ugMasterGrid")
                ' The grid fills after the form is shown, so the row search waits for at least one
                ' row.
                s.WaitUntil("the arrival in the list", Function() grid.Rows.Count > 0)
                Dim row As Integer = s.OnUi(Function()
                                                For i As Integer = 0 To grid.Rows.Count - 1
                                                    ' Column 0 holds the reservation id. Val turns it
                                                    ' into a number for the comparison.
                                                    If Val(grid.Rows(i).Cells(0).Value) = 880011 Then Return i
                                                Next
                                                Return -1
                                            End Function)
                Assert.True(row >= 0, "the booking arriving tomorrow is listed")
                ' Before printing, column 7 already shows the number the voucher will get.
                Assert.Equal(prefix & "TT/880011", s.OnUi(Function() CStr(grid.Rows(row).Cells(7).Value)))
                ' A click marks the row for printing; Preview prints the marked rows.
                s.OnUi(Sub()
                           grid.ActiveRow = grid.Rows(row)
                           grid.Rows(row).Selected = True
                           ' Only OnClick is raised here, without the OnMouseDown that
                           ' UiSession.ClickRow also sends.
                           grid.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {EventArgs.Empty})
                       End Sub)
                ' Preview opens the report viewer, so the click is posted instead of awaited.
                s.Post(Sub() UiSession.Part(frm, "cmdPreview").PerformClick())
                ' A count of exactly 1 assumes the booking had no voucher row before this run.
                s.WaitUntil("the voucher to be recorded", Function() CInt(Scalar("select count(*) from vouchers where companyid = @p0 and reservationid = @p1", CompanyID, 880011)) = 1)
                ' The voucher report logs on with the program's own reservation login (user=sa in the tests).
                Dim viewer As Form = s.WaitForm("frmReportVoucher")
                Dim logon As String = s.OnUi(Function() CStr(UiSession.Part(viewer, "CrystalReportViewer1").ReportSource.Describe()))
                Assert.Contains("Log-on: user sa", logon)
                Assert.DoesNotContain("Log-on: user reservation", logon)
            End Sub)
        ' Printing writes the number and the voucher flag back to the booking header.
        Assert.Equal(prefix & "TT/880011", CStr(Bookings.Header(880011, "voucherno")))
        Assert.True(Bookings.Flag(880011, "voucherchkbit"))
        Dim v As DataTable = Table("select voucherid, voucherno, voucherdate, userid from vouchers where companyid = @p0 and reservationid = @p1", CompanyID, 880011)
        Assert.Equal(prefix & "TT/880011", CStr(v.Rows(0)("voucherno")))
        Assert.Equal(ProductDate, CDate(v.Rows(0)("voucherdate")))
        ' The total grows by one, so printing recorded only this booking's voucher.
        Assert.Equal(before + 1, CInt(Scalar("select count(*) from vouchers where companyid = @p0", CompanyID)))
        Assert.Equal(CInt(Scalar("select max(voucherid) from vouchers where companyid = @p0", CompanyID)), CInt(v.Rows(0)("voucherid")))
    End Sub

    <Fact>
    Public Sub A_voucher_number_with_a_letter_prefix_is_shown_and_kept_when_printed_again()
        Bookings.Create(880012, "TT/880012", "Confirmed", ProductDate.AddDays(1), 3, "Mr Kryten")
        ' The booking starts out as already vouchered with a stored number that does not follow
        ' the prefix pattern.
        Exec("update reservationheader set voucherno = 'AV17', voucherchkbit = 1 where companyid = @p0 and reservationid = @p1", CompanyID, 880012)
        Exec("update settings set seperatevoucherno = '1' where companyid = @p0", CompanyID)
        ' Finally sets the setting back to '0' even when Run throws, so later tests do not see
        ' '1'.
        Try
            UiSession.Run(Sub(mdi) Launcher().ShowVoucher(mdi),
                Sub(s)
                    Dim frm As Form = s.WaitForm("frmVouchers")
                    Dim grid As Object = UiSession.Part(frm, "ugMasterGrid")
                    s.WaitUntil("the arrival in the list", Function() UiSession.RowOf(grid, 880012) IsNot Nothing)
                    ' The grid shows the stored AV17 rather than a number built from prefix and
                    ' reference.
                    Assert.Equal("AV17", s.OnUi(Function() CStr(UiSession.RowOf(grid, 880012).Cells(7).Value)))
                    s.OnUi(Sub()
                               Dim r As Object = UiSession.RowOf(grid, 880012)
                               grid.ActiveRow = r
                               r.Selected = True
                               grid.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {EventArgs.Empty})
                           End Sub)
                    s.Post(Sub() UiSession.Part(frm, "cmdPreview").PerformClick())
                    s.WaitUntil("the voucher to be recorded", Function() CInt(Scalar("select count(*) from vouchers where companyid = @p0 and reservationid = @p1", CompanyID, 880012)) = 1)
                End Sub)
        Finally
            Exec("update settings set seperatevoucherno = '0' where companyid = @p0", CompanyID)
        End Try
        ' Printing again still leaves the stored number in the header.
        Assert.Equal("AV17", CStr(Bookings.Header(880012, "voucherno")))
    End Sub

End Class
