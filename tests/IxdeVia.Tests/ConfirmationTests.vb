Imports Xunit

''' <summary>T/O confirmation (frmTOConfirm) as the hub's T/O Confirm menu opens it.</summary>
Public Class ConfirmationTests

    <Fact>
    Public Sub Printing_the_operator_confirmation_marks_the_booking_as_sent_to_the_operator()
        ' The booking starts with its confirm-print flag unset, so the wait on that flag below can
        ' only pass if printing sets it. The date puts its arrival ten days after ProductDate, and
        ' the filters set next use that same day.
        Bookings.Create(880021, "TT/880021", "Confirmed", ProductDate.AddDays(10), 7, "Mr Cat")
        Assert.False(Bookings.Flag(880021, "confirmprintbit"))
        UiSession.Run(Sub(mdi) Launcher().ShowTOConfirm(mdi),
            Sub(s)
                Dim frm As Form = s.WaitForm("frmTOConfirm")
                Dim list As ListView = CType(UiSession.Part(frm, "lvwresDetails"), ListView)
                s.OnUi(Sub()
                           ' The filters ask for confirmed bookings of the test operator whose
                           ' arrival and departure dates both fall on the booking's arrival day.
                           ' List_Loads is then called late-bound through CObj to fill the list
                           ' with those filters.
                           CType(UiSession.Part(frm, "optConfirmed"), RadioButton).Checked = True
                           CType(UiSession.Part(frm, "cmbTOName"), ComboBox).SelectedValue = Bookings.TOID
                           UiSession.Part(frm, "meArrival").Text = Format(ProductDate.AddDays(10), "dd/MM/yyyy")
                           UiSession.Part(frm, "meDeparture").Text = Format(ProductDate.AddDays(10), "dd/MM/yyyy")
                           CObj(frm).List_Loads()
                       End Sub)
                Dim listed As Integer = s.OnUi(Function()
                                                   For i As Integer = 0 To list.Items.Count - 1
                                                       ' The booking number sits in subitem 6, and rows
                                                       ' with six or fewer subitems are skipped. The
                                                       ' matching row is ticked so the print covers it, and
                                                       ' its index is returned, or -1 when no row matches.
                                                       If list.Items(i).SubItems.Count > 6 AndAlso Val(list.Items(i).SubItems(6).Text) = 880021 Then
                                                           list.Items(i).Checked = True
                                                           Return i
                                                       End If
                                                   Next
                                                   Return -1
                                               End Function)
                Assert.True(listed >= 0, "the confirmed booking arriving that day is listed")
                ' "Mark the reservation(s) as send to Operator" Yes.
                s.Answer("Yes")
                ' The click is posted and its result awaited by polling, because it raises the
                ' already-answered prompt and then opens the report viewer.
                s.Post(Sub() CType(UiSession.Part(frm, "cmdPrint"), Button).PerformClick())
                s.WaitUntil("the booking to be marked", Function() Bookings.Flag(880021, "confirmprintbit"))
                ' The report logs on with the program's own reservation login (user=sa in the tests).
                Dim viewer As Form = s.WaitForm("frmReportVoucher")
                ' The viewer's report source is read late-bound, and its Describe text carries the
                ' log-on the report used.
                Dim logon As String = s.OnUi(Function() CStr(UiSession.Part(viewer, "CrystalReportViewer1").ReportSource.Describe()))
                Assert.Contains("Log-on: user sa", logon)
                Assert.DoesNotContain("Log-on: user reservation", logon)
            End Sub)
    End Sub

End Class
