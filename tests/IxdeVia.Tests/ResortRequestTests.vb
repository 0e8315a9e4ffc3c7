Imports Xunit

''' <summary>The resort request screen (frmResortConfirmRequest) as the hub's Resort Request menu opens it.</summary>
Public Class ResortRequestTests

    ''' <summary>
    ''' Each request is checked through the database. The booking is first given the amend flag and
    ''' cleared of earlier amendment rows. The screen then records one request and the row's fields
    ''' are read back after the session ends.
    ''' </summary>
    <Fact>
    Public Sub Requesting_an_amendment_from_the_resort_records_the_request_against_the_booking()
        Bookings.Create(880041, "TT/880041", "Confirmed", ProductDate.AddDays(12), 4, "Mr Kryten")
        ' The test relies on this flag to have the booking listed once the Amend option is chosen
        ' below.
        Exec("update reservationheader set amend = 1 where companyid = @p0 and reservationid = @p1", CompanyID, 880041)
        ' Clearing rows left for this booking makes the later wait for exactly one row prove that
        ' this run wrote it.
        Exec("delete from reservationamendments where companyid = @p0 and reservationid = @p1", CompanyID, 880041)
        ' This company-wide count is compared at the end, so the request must add one row in all
        ' and none for other bookings.
        Dim before As Integer = CInt(Scalar("select count(*) from reservationamendments where companyid = @p0", CompanyID))
        ' Run starts the screen on its own STA thread. The script runs from the test thread, so
        ' each touch of a control goes through s.OnUi or s.Post.
        UiSession.Run(Sub(mdi) Launcher().ShowResortConfirm(mdi),
            Sub(s)
                Dim frm As Form = s.WaitForm("frmResortConfirmRequest")
                Dim list As ListView = CType(UiSession.Part(frm, "lvwresDetails"), ListView)
                ' Amendments of the resort's bookings arriving that day.
                s.OnUi(Sub()
                           ' Arrival and departure are both set to ProductDate plus 12 days, the
                           ' day this booking arrives, so the list is narrowed to that single day.
                           CType(UiSession.Part(frm, "cmbResortName"), ComboBox).SelectedValue = Bookings.ResortID
                           UiSession.Part(frm, "meArrival").Text = Format(ProductDate.AddDays(12), "dd/MM/yyyy")
                           UiSession.Part(frm, "meDeparture").Text = Format(ProductDate.AddDays(12), "dd/MM/yyyy")
                           CType(UiSession.Part(frm, "OptAmend"), RadioButton).Checked = True
                       End Sub)
                ' Rows with fewer than eight columns are skipped. Val gives 0 for text that is not
                ' a number, so such a row never matches the id. The matching item is ticked so the
                ' request covers it, and its index is returned, or -1 when it is absent.
                Dim listed As Integer = s.OnUi(Function()
                                                   For i As Integer = 0 To list.Items.Count - 1
                                                       If list.Items(i).SubItems.Count > 7 AndAlso Val(list.Items(i).SubItems(7).Text) = 880041 Then
                                                           list.Items(i).Checked = True
                                                           Return i
                                                       End If
                                                   Next
                                                   Return -1
                                               End Function)
                Assert.True(listed >= 0, "the amended booking arriving that day is listed")
                ' The item's first column shows the booking reference passed to Bookings.Create.
                Assert.Equal("TT/880041", s.OnUi(Function() list.Items(listed).Text))
                s.OnUi(Sub() UiSession.Part(frm, "txtComment").Text = "Please add a baby cot")
                ' Post does not wait, while OnUi would block until the click handler returns,
                ' which a dialog or viewer opened by the click can hold up.
                s.Post(Sub() CType(UiSession.Part(frm, "cmdPreview"), Button).PerformClick())
                ' WaitUntil runs this query on the screen's thread every 100 ms for up to 30
                ' seconds. After the cleanup above, a count of 1 can only come from this click.
                s.WaitUntil("the amendment request to be recorded", Function() CInt(Scalar("select count(*) from reservationamendments where companyid = @p0 and reservationid = @p1", CompanyID, 880041)) = 1)
                ' The request report logs on with the program's own logins (user=sa in the tests).
                Dim viewer As Form = s.WaitForm("frmReportVoucher")
                Dim logon As String = s.OnUi(Function() CStr(UiSession.Part(viewer, "CrystalReportViewer1").ReportSource.Describe()))
                Assert.Contains("Log-on: user sa", logon)
                ' Both other logins must be absent too, so a report that uses sa for one part and
                ' another login elsewhere still fails.
                Assert.DoesNotContain("Log-on: user reservation", logon)
                Assert.DoesNotContain("Log-on: user accounts", logon)
            End Sub)
        ' This is read after Run has closed every window and joined the thread. Rows(0) is the
        ' single row the wait above found.
        Dim a As DataTable = Table("select amendid, resortamendmentdetail, toamendmentdetail, resortstatus, userid, requestdate from reservationamendments where companyid = @p0 and reservationid = @p1", CompanyID, 880041)
        Assert.Equal("Please add a baby cot", CStr(a.Rows(0)("resortamendmentdetail")))
        Assert.Equal("Request", CStr(a.Rows(0)("resortstatus")))
        Assert.Equal(CInt(UserID), CInt(a.Rows(0)("userid")))
        ' The request date is the business date, not the arrival date, which is 12 days later.
        Assert.Equal(ProductDate, CDate(a.Rows(0)("requestdate")))
        Assert.Equal(before + 1, CInt(Scalar("select count(*) from reservationamendments where companyid = @p0", CompanyID)))
        ' The new row holds the company's highest amendid, so it was numbered after every row
        ' already there.
        Assert.Equal(CInt(Scalar("select max(amendid) from reservationamendments where companyid = @p0", CompanyID)), CInt(a.Rows(0)("amendid")))
    End Sub

    ''' <summary>
    ''' Arriving on day 13 keeps the first test's booking, which arrives on day 12, out of this
    ''' list.
    ''' </summary>
    <Fact>
    Public Sub Mailing_the_request_of_a_booking_without_resort_agent_opens_the_mail_to_the_resort()
        Bookings.Create(880042, "TT/880042", "Confirmed", ProductDate.AddDays(13), 4, "Mr Lister")
        Exec("update reservationheader set amend = 1 where companyid = @p0 and reservationid = @p1", CompanyID, 880042)
        ' The resort gets a mail address, contact and fax. The asserts only check that the mail
        ' window opens and that no message box appears.
        Exec("update resort set emailid = 'reservations@testisland.example', contactperson = 'Ms Holly', faxno = '555' where companyid = @p0 and resortid = @p1", CompanyID, Bookings.ResortID)
        UiSession.Run(Sub(mdi) Launcher().ShowResortConfirm(mdi),
            Sub(s)
                Dim frm As Form = s.WaitForm("frmResortConfirmRequest")
                Dim list As ListView = CType(UiSession.Part(frm, "lvwresDetails"), ListView)
                s.OnUi(Sub()
                           CType(UiSession.Part(frm, "cmbResortName"), ComboBox).SelectedValue = Bookings.ResortID
                           UiSession.Part(frm, "meArrival").Text = Format(ProductDate.AddDays(13), "dd/MM/yyyy")
                           UiSession.Part(frm, "meDeparture").Text = Format(ProductDate.AddDays(13), "dd/MM/yyyy")
                           CType(UiSession.Part(frm, "OptAmend"), RadioButton).Checked = True
                       End Sub)
                ' This uses the same search as the first test, but it only reports whether the
                ' booking was found and ticked.
                Dim listed As Boolean = s.OnUi(Function()
                                                   For i As Integer = 0 To list.Items.Count - 1
                                                       If list.Items(i).SubItems.Count > 7 AndAlso Val(list.Items(i).SubItems(7).Text) = 880042 Then
                                                           list.Items(i).Checked = True
                                                           Return True
                                                       End If
                                                   Next
                                                   Return False
                                               End Function)
                Assert.True(listed, "the amended booking arriving that day is listed")
                ' The button opens frmviewmail, so the click is posted rather than waited on.
                s.Post(Sub() CType(UiSession.Part(frm, "cmdmail"), Button).PerformClick())
                s.WaitForm("frmviewmail")
                ' IsOpen checks on the screen's thread that the request form is still visible with
                ' the mail window up.
                Assert.True(s.IsOpen("frmResortConfirmRequest"), "the request screen stays open")
                ' Messages holds the text of every message box answered so far, so an empty list
                ' means none appeared.
                Assert.Empty(s.Messages)
            End Sub)
    End Sub

End Class
