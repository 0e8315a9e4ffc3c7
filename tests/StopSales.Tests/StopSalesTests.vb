Imports Xunit

''' <summary>
''' Stop sales through clsStopSales as the hub calls it: the list (show) with a new stop sale and
''' its cancellation with a reason, and the direct edit (edit) that the hub's search opens.
''' </summary>
Public Class StopSalesTests
    ''' <summary>
    ''' One number serves as the id of every seeded row (resort, tour operator, room category, the
    ''' test user and the edited stop sale), so Cleanup can find each of them by it.
    ''' </summary>
    Const Resort As Integer = 9401

    Private Shared Sub SeedReference()
        ' Cleanup runs first, so each test starts from the same rows whatever an earlier run that
        ' stopped before its Finally left behind.
        Cleanup()
        Exec("insert into resort (resortid, companyid, resortcode, name) values (@p0, 1, 'SSR', 'Stop Resort')", Resort)
        Exec("insert into touroperator (toid, companyid, tocode, toname) values (@p0, 1, 'SST', 'Stop Tours')", Resort)
        Exec("insert into roomcategory (roomcategoryid, companyid, roomcategorycode, roomcategorydescription) values (@p0, 1, 'SSRC', 'Stop room')", Resort)
        Exec("insert into resortroomcategory (resortid, roomcategoryid, companyid, active, dorder) values (@p0, @p0, 1, 1, 1)", Resort)
        ' Rights row for the test user, whom Launcher logs in with this same number as gintUserID.
        Exec("insert into userrightsdetails (companyid, userid, interfaceid, functionrights) values (1, @p0, 1818, 'NEDC')", Resort)
    End Sub

    Private Shared Sub Cleanup()
        ' Details go first: they are found through their headers' stopsalesid, so deleting the
        ' headers first would leave them out of reach of this query.
        Exec("delete from stopsalesdetails where companyid = 1 and stopsalesheadid in (select stopsalesid from stopsalesheader where companyid = 1 and resortid = @p0)", Resort)
        Exec("delete from stopsalesheader where companyid = 1 and resortid = @p0", Resort)
        Exec("delete from resortroomcategory where resortid = @p0", Resort)
        Exec("delete from roomcategory where roomcategoryid = @p0", Resort)
        Exec("delete from touroperator where toid = @p0", Resort)
        Exec("delete from resort where resortid = @p0", Resort)
        Exec("delete from userrightsdetails where userid = @p0", Resort)
    End Sub

    Private Shared Function Launcher() As StopSales.clsStopSales
        Dim c As New StopSales.clsStopSales
        ' The connection parts come from the same conres setting that Exec and Scalar use, so the
        ' screens and the assertions work on one database.
        c.server = Setting("conres", "server")
        c.database = Setting("conres", "database")
        c.Userid = Setting("conres", "user")
        c.password = Setting("conres", "pwd")
        c.dtProcessDate = New Date(2024, 1, 31)
        c.gintCompanyID = 1
        c.gintUserID = Resort
        c.strMsgboxCaption = "Stop Sales test"
        c.strProjectKey = "CALDANIX/VB/PROJ/002"
        Return c
    End Function

    <Fact>
    Public Sub EditFromSearchLoadsTheStopSaleAndSavesChanges()
        SeedReference()
        Try
            ' The header is stored with type 'W' and roomcategory 1; the screen is expected to
            ' show these as the warning type and a ticked chkAll.
            Exec("insert into stopsalesheader (companyid, stopsalesid, stopsalesno, stopsalesdate, resortid, touroperatorid, fromdate, todate, remarks, type, confirmed, cancelled, roomcategory) values (1, @p0, 'SS-9401', '2024-01-20', @p0, null, '2024-02-01', '2024-02-10', 'Old', 'W', 0, 0, 1)", Resort)
            Exec("insert into stopsalesdetails (companyid, stopsalesheadid, droomcategoryid, fromdate, todate, dremark, noofrooms) values (1, @p0, @p0, '2024-02-02', '2024-02-05', 'line', 2)", Resort)
            Dim c As StopSales.clsStopSales = Launcher()
            c.intstopsalesid = Resort
            c.intMasterEditid = Resort
            c.intEditMode = 1
            ' edit() is called on the window thread; the first step is retried on each timer tick
            ' until the form is loaded, then it asserts, edits and clicks OK; the second step
            ' waits for the form to close.
            Run(Sub() c.edit(),
                Function()
                    Dim f As Form = VisibleForm("frmStopSales")
                    ' An empty number box means loading has not finished yet; returning False
                    ' retries on the next tick instead of asserting too early.
                    If f Is Nothing OrElse Ctl(f, "txtStopSalesNo").Text = "" Then Return False
                    Assert.Equal("SS-9401", Ctl(f, "txtStopSalesNo").Text)
                    Assert.Equal("Stop Resort", Ctl(f, "cboResort").Text)
                    Assert.Equal("Warning message while doing Reservation", Ctl(f, "cboType").Text)
                    Assert.True(CType(Ctl(f, "chkAll"), CheckBox).Checked)
                    Dim lvw As ListView = CType(Ctl(f, "lvwRoomcate"), ListView)
                    Assert.Equal(1, lvw.Items.Count)
                    Assert.Equal("SSRC", lvw.Items(0).SubItems(0).Text)
                    Assert.True(Ctl(f, "chkConfirmed").Enabled)
                    Ctl(f, "txtRemarks").Text = "Closed for works"
                    ' Index 1 of cboType is expected to be saved as type 'R' (checked after the
                    ' run), replacing the seeded 'W'.
                    CType(Ctl(f, "cboType"), ComboBox).SelectedIndex = 1
                    CType(Ctl(f, "chkConfirmed"), CheckBox).Checked = True
                    Return Click(Ctl(f, "cmdOK"))
                End Function,
                Function() VisibleForm("frmStopSales") Is Nothing)
            ' Run returns only when every step is done, so the form has closed and its save has
            ' reached the database.
            Assert.Equal("Closed for works", Scalar("select remarks from stopsalesheader where companyid = 1 and stopsalesid = @p0", Resort))
            Assert.Equal("R", Scalar("select type from stopsalesheader where companyid = 1 and stopsalesid = @p0", Resort))
            Assert.True(CBool(Scalar("select confirmed from stopsalesheader where companyid = 1 and stopsalesid = @p0", Resort)))
            ' The seeded detail line must come through the save with its room count unchanged.
            Assert.Equal(2, CInt(Scalar("select noofrooms from stopsalesdetails where companyid = 1 and stopsalesheadid = @p0 and droomcategoryid = @p0", Resort)))
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub NewStopSaleFromTheListIsSavedThenCancelledWithAReason()
        SeedReference()
        Try
            Dim c As StopSales.clsStopSales = Launcher()
            Dim master As Form = Nothing
            ' show() opens the list; each later step waits for the window it needs before acting,
            ' so steps follow the screens in order.
            Run(Sub() c.show(),
                Function()
                    master = VisibleForm("FrmMaster")
                    If master Is Nothing Then Return False
                    Return Click(Ctl(master, "cmdnew"))
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmStopSales")
                    ' Waits for the resort list to be filled: FindStringExact on an empty list
                    ' gives -1, which would leave no resort selected.
                    If f Is Nothing OrElse CType(Ctl(f, "cboResort"), ComboBox).Items.Count = 0 Then Return False
                    Ctl(f, "txtStopSalesNo").Text = "SS-NEW-9401"
                    Dim cbo As ComboBox = CType(Ctl(f, "cboResort"), ComboBox)
                    cbo.SelectedIndex = cbo.FindStringExact("Stop Resort")
                    CType(Ctl(f, "cboType"), ComboBox).SelectedIndex = 1
                    CType(Ctl(f, "dtpFromDate"), DateTimePicker).Value = New Date(2024, 3, 1)
                    CType(Ctl(f, "dtpToDate"), DateTimePicker).Value = New Date(2024, 3, 5)
                    Return Click(Ctl(f, "cmdOK"))
                End Function,
                Function()
                    If VisibleForm("frmStopSales") IsNot Nothing Then Return False
                    Dim grid As Object = Ctl(master, "ugMasterGrid")
                    ' Cell 1 holds the number and cell 6 is expected to read "No" now and "Yes"
                    ' after the cancellation.
                    Assert.Equal("SS-NEW-9401", grid.Rows(0).Cells(1).Text)
                    Assert.Equal("No", grid.Rows(0).Cells(6).Text)
                    grid.Rows(0).Activated = True
                    grid.Rows(0).Selected = True
                    ' The delete raises a confirmation box, which the next step answers Yes; the
                    ' reason form follows it.
                    Return Click(Ctl(master, "cmdDelete"))
                End Function,
                Function() Answer("Yes"),
                Function()
                    Dim f As Form = VisibleForm("frmcancelreason")
                    If f Is Nothing Then Return False
                    Ctl(f, "txtcanreason").Text = "Hotel closed"
                    Return Click(Ctl(f, "cmdok"))
                End Function,
                Function()
                    ' The reason form closing marks the end of the cancellation, so the grid can
                    ' be checked.
                    If VisibleForm("frmcancelreason") IsNot Nothing Then Return False
                    Dim grid As Object = Ctl(master, "ugMasterGrid")
                    Assert.Equal("Yes", grid.Rows(0).Cells(6).Text)
                    Return Click(Ctl(master, "cmdclose"))
                End Function,
                Function() VisibleForm("FrmMaster") Is Nothing)
            ' One row must carry all of the saved values and the cancelled flag at once, so a
            ' duplicate save or a lost type would fail here.
            Assert.Equal(1, CInt(Scalar("select count(*) from stopsalesheader where companyid = 1 and stopsalesno = 'SS-NEW-9401' and type = 'R' and cancelled = 1 and resortid = @p0", Resort)))
            Assert.Equal("Hotel closed", Scalar("select cancelledremarks from stopsalesheader where companyid = 1 and stopsalesno = 'SS-NEW-9401'"))
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub ListOpensInTheHubAfterTheModalListWasClosed()
        SeedReference()
        Try
            Dim hub As Form = Nothing
            Dim shown As Boolean = False
            Run(Sub()
                    ' Without an owner the list is expected to be modal, so show() returns only
                    ' after the first step has clicked cmdclose; the second call must then open a
                    ' list inside the hub.
                    Launcher().show()
                    hub = New Form With {.IsMdiContainer = True, .Name = "hub"}
                    hub.Show()
                    Launcher().show(hub)
                    shown = True
                End Sub,
                Function()
                    Dim master As Form = VisibleForm("FrmMaster")
                    If master Is Nothing Then Return False
                    Return Click(Ctl(master, "cmdclose"))
                End Function,
                Function()
                    ' shown is set only after show(hub) returns, so this step keeps retrying until
                    ' the start action has finished.
                    If Not shown Then Return False
                    Dim master As Form = VisibleForm("FrmMaster")
                    Assert.NotNull(master)
                    ' The list must be an MDI child of the new hub, not a top-level window as the
                    ' first call showed it.
                    Assert.Same(hub, master.MdiParent)
                    ' The step closes both windows itself, so nothing of this test stays open on
                    ' the shared window thread.
                    master.Close()
                    hub.Close()
                    Return True
                End Function)
        Finally
            Cleanup()
        End Try
    End Sub
End Class
