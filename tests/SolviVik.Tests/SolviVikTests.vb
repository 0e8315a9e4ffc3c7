Imports System.Reflection
Imports Xunit

''' <summary>
''' Resort contracts through SolviVik.clsResortContract as the hub calls it: the list (show with
''' the hub as MDI parent) with its preview and its cancellation with a reason, and the direct edit
''' (Edit) that the hub's search opens.
''' </summary>
Public Class SolviVikTests
    ''' <summary>
    ''' One id used for resort, room category, contract and test user, so the grid's first column
    ''' and the report filter both show it.
    ''' </summary>
    Const Id As Integer = 9403

    ''' <summary>
    ''' Starts by clearing leftovers, then builds one contract RC-9403 for Contracted Resort with
    ''' one period, an allotment of 6 rooms and its terms.
    ''' </summary>
    Private Shared Sub Seed()
        Cleanup()
        Exec("insert into resort (resortid, companyid, resortcode, name, blockresort) values (@p0, 1, 'RCR', 'Contracted Resort', 0)", Id)
        Exec("insert into roomcategory (roomcategoryid, companyid, roomcategorycode, roomcategorydescription) values (@p0, 1, 'RCRC', 'Contracted room')", Id)
        ' Not cancelled, so the list's cancelled column starts at "No".
        Exec("insert into resortcontractheader (companyid, rescontractid, contractno, contractdate, resortid, cancelled, signedby, remarks, creditlimit, modeofpayment) values (1, @p0, 'RC-9403', '2024-01-12', @p0, 0, 'Manager', 'net rates', 1500, 'A')", Id)
        Exec("insert into resortcontractdetail (companyid, rescontractid, resortcontractdetailid, fromdate, todate, releaseperiod, minbednights) values (1, @p0, 1, '2024-02-01', '2024-05-31', 14, 2)", Id)
        Exec("insert into resortcontractallotmentdetail (companyid, rescontractid, rescontractdetailid, rcadid, roomcategoryid, noofrooms) values (1, @p0, 1, 1, @p0, 6)", Id)
        Exec("insert into resortcontracttandc (companyid, rescontractid, details) values (1, @p0, 'general terms')", Id)
        ' A rights row on interface 1501 for user Id, the user Launcher sets.
        Exec("insert into userrightsdetails (companyid, userid, interfaceid, functionrights) values (1, @p0, 1501, 'NEDP')", Id)
    End Sub

    ''' <summary>
    ''' Removes contract rows child first (terms, allotment, period, header), then the resort, room
    ''' category and rights row.
    ''' </summary>
    Private Shared Sub Cleanup()
        Exec("delete from resortcontracttandc where rescontractid = @p0", Id)
        Exec("delete from resortcontractallotmentdetail where rescontractid = @p0", Id)
        Exec("delete from resortcontractdetail where rescontractid = @p0", Id)
        Exec("delete from resortcontractheader where rescontractid = @p0", Id)
        Exec("delete from roomcategory where roomcategoryid = @p0", Id)
        Exec("delete from resort where resortid = @p0", Id)
        Exec("delete from userrightsdetails where userid = @p0", Id)
    End Sub

    ''' <summary>
    ''' Gives the library the conres connection twice, once in the plain fields and once in the Dsn
    ''' fields, plus a fixed product date, company 1 and user Id.
    ''' </summary>
    Private Shared Function Launcher() As SolviVik.clsResortContract
        Dim c As New SolviVik.clsResortContract
        c.Server = Setting("conres", "server")
        c.database = Setting("conres", "database")
        c.userid = Setting("conres", "user")
        c.password = Setting("conres", "pwd")
        c.Dsnlogin = c.userid
        c.DsnPassword = c.password
        c.DsnServer = c.Server
        c.DsnDatabase = c.database
        c.dtmProductDate = New Date(2024, 1, 31)
        c.MsgBoxCaption = "Resort contract test"
        c.intCompanyID = 1
        c.intUserID = Id
        c.strProjectKey = "CALDANIX/VB/PROJ/002"
        Return c
    End Function

    ''' <summary>
    ''' Finds the row whose first cell is Id as text by a late-bound scan of the grid; returns
    ''' Nothing when the contract is not listed.
    ''' </summary>
    Private Shared Function ContractRow(ByVal grid As Object) As Object
        For i As Integer = 0 To grid.Rows.Count - 1
            If grid.Rows(i).Cells(0).Text = CStr(Id) Then Return grid.Rows(i)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Opens the list under an MDI hub, previews the contract, then cancels it with a reason and
    ''' checks the grid, the prompt text and the header row.
    ''' </summary>
    <Fact>
    Public Sub ListPreviewsThenCancelsTheContractWithAReason()
        Seed()
        Try
            Dim hub As Form = Nothing
            Dim master As Form = Nothing
            Run(Sub()
                    ' The hub must be an MDI container, and it must be shown before show() gets it
                    ' as the parent.
                    hub = New Form With {.IsMdiContainer = True, .Name = "hub"}
                    hub.Show()
                    Launcher().show(hub)
                End Sub,
                Function()
                    master = VisibleForm("FrmMaster")
                    If master Is Nothing Then Return False
                    Dim row As Object = ContractRow(Ctl(master, "ugMasterGrid"))
                    Assert.NotNull(row)
                    ' Columns 1, 2 and 6 carry the contract number, the resort name and the
                    ' cancelled flag.
                    Assert.Equal("RC-9403", row.Cells(1).Text)
                    Assert.Equal("Contracted Resort", row.Cells(2).Text)
                    Assert.Equal("No", row.Cells(6).Text)
                    ' The row is made active and selected so Preview acts on this contract.
                    row.Activated = True
                    row.Selected = True
                    Return Click(Ctl(master, "cmdPreview"))
                End Function,
                Function()
                    Dim r As Form = VisibleForm("frmReport")
                    If r Is Nothing Then Return False
                    ' Texts collects the report window's text; it must name the report and carry a
                    ' filter on this contract's header id.
                    Dim shown As String = Texts(r)
                    Assert.Contains("rptResortContract", shown)
                    Assert.Contains("{ResortContractHeader.ResContractID}=9403", shown)
                    r.Close()
                    Return True
                End Function,
                Function()
                    If VisibleForm("frmReport") IsNot Nothing Then Return False
                    ' CmdDelete cancels the contract here: first a Yes prompt, then the reason
                    ' form.
                    Return Click(Ctl(master, "CmdDelete"))
                End Function,
                Function() Answer("Yes"),
                Function()
                    Dim f As Form = VisibleForm("frmCancel")
                    If f Is Nothing Then Return False
                    Ctl(f, "txtReason").Text = "Resort sold"
                    Return Click(Ctl(f, "cmdOK"))
                End Function,
                Function()
                    If VisibleForm("frmCancel") IsNot Nothing Then Return False
                    ' The reloaded grid shows the contract as cancelled.
                    Assert.Equal("Yes", ContractRow(Ctl(master, "ugMasterGrid")).Cells(6).Text)
                    master.Close()
                    hub.Close()
                    Return True
                End Function)
            Assert.Contains("Do you want to cancel the contract No:RC-9403", String.Join(" | ", Messages))
            Assert.True(CBool(Scalar("select cancelled from resortcontractheader where companyid = 1 and rescontractid = @p0", Id)))
            ' Trim ignores any padding around the stored reason.
            Assert.Equal("Resort sold", Trim(CStr(Scalar("select cancelledremarks from resortcontractheader where companyid = 1 and rescontractid = @p0", Id))))
        Finally
            Cleanup()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the contract straight into its entry form, as a search hit would, and checks the
    ''' loaded header, resort and period.
    ''' </summary>
    <Fact>
    Public Sub EditFromSearchOpensTheContract()
        Seed()
        Try
            Dim c As SolviVik.clsResortContract = Launcher()
            ' These three fields are set before Edit; ResortConID selects contract Id.
            c.ResortConID = Id
            c.intDirEdit = 1
            c.strCan = "No"
            Run(Sub() c.Edit(),
                Function()
                    Dim f As Form = VisibleForm("frmResortContract")
                    If f Is Nothing Then Return False
                    Assert.Equal("RC-9403", Ctl(f, "txtContractNo").Text)
                    Assert.Equal("Manager", Ctl(f, "txtSignedBy").Text)
                    Assert.Equal("Contracted Resort", Ctl(f, "CboResortList").Text)
                    ' The single seeded period is loaded into the period grid.
                    Assert.Equal(1, CInt(CObj(Ctl(f, "ugPeriodDetails")).Rows.Count))
                    f.Close()
                    Return True
                End Function,
                Function() VisibleForm("frmResortContract") Is Nothing)
        Finally
            Cleanup()
        End Try
    End Sub

    ''' <summary>
    ''' Contract k, numbered with the code and k, of resort k (20 rooms, prefix code) whose one period,
    ''' February to May 2024, holds the given rooms of room category k; CleanContract takes it away.
    ''' </summary>
    Private Shared Sub SeedContract(ByVal k As Integer, ByVal code As String, ByVal name As String, ByVal rooms As Integer)
        ' Clears any earlier copy first. For code "ER" and k 9423, this gives resort code ERC,
        ' room category ERRC, contract ER9423 and resort prefix ER.
        CleanContract(k)
        Exec("insert into resort (resortid, companyid, resortcode, name, blockresort, noofrooms, prefix) values (@p0, 1, @p1, @p2, 0, 20, @p3)", k, code.Substring(0, 1) & "RC", name & " Resort", code)
        Exec("insert into roomcategory (roomcategoryid, companyid, roomcategorycode, roomcategorydescription) values (@p0, 1, @p1, @p2)", k, code & "RC", name & " room")
        ' The resort offers 20 rooms of room category k.
        Exec("insert into resortroomcategory (companyid, rrcid, resortid, roomcategoryid, dorder, active, noofrooms) values (1, @p0, @p0, @p0, 1, 1, 20)", k)
        Exec("insert into resortcontractheader (companyid, rescontractid, contractno, contractdate, resortid, cancelled, signedby, remarks, creditlimit, modeofpayment) values (1, @p0, @p1, '2024-01-12', @p0, 0, 'Manager', 'net rates', 1500, 'A')", k, code & k)
        Exec("insert into resortcontractdetail (companyid, rescontractid, resortcontractdetailid, fromdate, todate, releaseperiod, minbednights) values (1, @p0, 1, '2024-02-01', '2024-05-31', 14, 2)", k)
        ' The period's allotment is the given number of rooms, such as 6 or 12 in the tests below.
        Exec("insert into resortcontractallotmentdetail (companyid, rescontractid, rescontractdetailid, rcadid, roomcategoryid, noofrooms) values (1, @p0, 1, 1, @p0, @p1)", k, rooms)
        Exec("insert into resortcontracttandc (companyid, rescontractid, details) values (1, @p0, 'general terms')", k)
    End Sub

    ''' <summary>
    ''' Removes the rows SeedContract adds, child rows before the header, plus any rights row for
    ''' user k.
    ''' </summary>
    Private Shared Sub CleanContract(ByVal k As Integer)
        Exec("delete from resortcontracttandc where rescontractid = @p0", k)
        Exec("delete from resortcontractallotmentdetail where rescontractid = @p0", k)
        Exec("delete from resortcontractdetail where rescontractid = @p0", k)
        Exec("delete from resortcontractheader where rescontractid = @p0", k)
        Exec("delete from resortroomcategory where resortid = @p0", k)
        Exec("delete from roomcategory where roomcategoryid = @p0", k)
        Exec("delete from resort where resortid = @p0", k)
        Exec("delete from userrightsdetails where userid = @p0", k)
    End Sub

    ''' <summary>
    ''' Direct edit (Edit) of a contract: its period changed in the period editor, then one save that
    ''' rewrites the header, period, allotment and terms rows.
    ''' </summary>
    <Fact>
    Public Sub EditedPeriodIsSavedWithTheContract()
        Const K As Integer = 9423
        SeedContract(K, "ER", "Edited", 6)
        Try
            Dim c As SolviVik.clsResortContract = Launcher()
            c.intUserID = K
            c.ResortConID = K
            c.intDirEdit = 1
            c.strCan = "No"
            Dim entry As Form = Nothing
            Run(Sub() c.Edit(),
                Function()
                    entry = VisibleForm("frmResortContract")
                    If entry Is Nothing Then Return False
                    Dim grid As Object = Ctl(entry, "ugPeriodDetails")
                    ' The contract has exactly one period, which a double-click opens for editing.
                    Assert.Equal(1, CInt(grid.Rows.Count))
                    Return DoubleClickRow(CType(grid, Control), grid.Rows(0))
                End Function,
                Function()
                    Dim p As Form = VisibleForm("frmPeriods")
                    If p Is Nothing Then Return False
                    ' The editor opens with the seeded 6 rooms and the room category code built by
                    ' SeedContract.
                    Assert.Equal("6", Ctl(p, "txtRooms").Text)
                    Assert.Equal("ERRC", Ctl(p, "cboRoomCategory").Text)
                    ' A new end date, release period 21, minimum bed nights 3 and 9 rooms; the
                    ' checks below expect each of these in the tables.
                    CType(Ctl(p, "dtpEndDate"), DateTimePicker).Value = New Date(2024, 5, 15)
                    Ctl(p, "txtRP").Text = "21"
                    Ctl(p, "txtBN").Text = "3"
                    Ctl(p, "txtRooms").Text = "9"
                    Return Click(Ctl(p, "cmdOk"))
                End Function,
                Function()
                    If VisibleForm("frmPeriods") IsNot Nothing Then Return False
                    ' The header remark and terms change too, so one OK has to write all four
                    ' tables.
                    Ctl(entry, "txtRem").Text = "revised rates"
                    Ctl(entry, "txtGeneralremarks").Text = "revised terms"
                    Return Click(Ctl(entry, "CmdOK"))
                End Function,
                Function() VisibleForm("frmResortContract") Is Nothing)
            ' Contract number and signer are unchanged, the remark is the new one, payment mode
            ' stays A and the contract is not cancelled.
            Assert.Equal("ER9423|Manager|revised rates|A|0", RowText("select contractno, signedby, remarks, modeofpayment, cancelled from resortcontractheader where companyid = 1 and rescontractid = @p0", K))
            ' Count 1 and detail id 1 show that the period was rewritten in place, not added.
            Assert.Equal("1|1|2024-02-01|2024-05-15|21|3", RowText("select count(*), max(resortcontractdetailid), max(fromdate), max(todate), max(releaseperiod), max(minbednights) from resortcontractdetail where rescontractid = @p0", K))
            ' One allotment row, still for room category K, now with 9 rooms.
            Assert.Equal("1|1|" & K & "|9", RowText("select count(*), max(rescontractdetailid), max(roomcategoryid), max(noofrooms) from resortcontractallotmentdetail where rescontractid = @p0", K))
            Assert.Equal("revised terms", CStr(Scalar("select details from resortcontracttandc where rescontractid = @p0", K)))
        Finally
            CleanContract(K)
        End Try
    End Sub

    ''' <summary>
    ''' Direct edit of a contract whose period holds 12 of its resort's 20 rooms: only the period's
    ''' release period is changed, then the contract's Close button asks to save and Yes saves it.
    ''' </summary>
    <Fact>
    Public Sub PeriodAtTheResortsRoomsChangedAloneIsSavedFromTheClosePrompt()
        Const K As Integer = 9477
        SeedContract(K, "FR", "Full", 12)
        Try
            Dim c As SolviVik.clsResortContract = Launcher()
            c.ResortConID = K
            c.intDirEdit = 1
            c.strCan = "No"
            Dim entry As Form = Nothing
            Run(Sub() c.Edit(),
                Function()
                    entry = VisibleForm("frmResortContract")
                    If entry Is Nothing Then Return False
                    Dim grid As Object = Ctl(entry, "ugPeriodDetails")
                    Return DoubleClickRow(CType(grid, Control), grid.Rows(0))
                End Function,
                Function()
                    Dim p As Form = VisibleForm("frmPeriods")
                    If p Is Nothing Then Return False
                    ' The editor opens with the seeded 12 rooms, which are left as they are.
                    Assert.Equal("12", Ctl(p, "txtRooms").Text)
                    Ctl(p, "txtRP").Text = "21"
                    Return Click(Ctl(p, "cmdOk"))
                End Function,
                Function()
                    If VisibleForm("frmPeriods") IsNot Nothing Then Return False
                    ' Closing with an unsaved change brings a save prompt, which the next step
                    ' answers Yes.
                    Return Click(Ctl(entry, "cmdClose"))
                End Function,
                Function() Answer("Yes"),
                Function() VisibleForm("frmResortContract") Is Nothing)
            ' Joining period and allotment gives count 1 only when each table has one row; the
            ' release period is 21 and the rooms are still 12.
            Assert.Equal("1|21|12", RowText("select count(*), max(d.releaseperiod), max(a.noofrooms) from resortcontractdetail d, resortcontractallotmentdetail a where d.rescontractid = @p0 and a.rescontractid = @p0", K))
        Finally
            CleanContract(K)
        End Try
    End Sub

    ''' <summary>
    ''' A key pressed on the keyboard: its key-down message and, for Enter, its character message
    ''' reach the control's window procedure, as Mono delivers them.
    ''' </summary>
    Private Shared Function Key(ByVal c As Control, ByVal k As Keys) As Boolean
        ' WndProc is protected, so it is reached through reflection with the NonPublic and
        ' Instance flags.
        Dim proc As MethodInfo = c.GetType().GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' The messages are sent inside Later, whose result becomes the step's result.
        Return Later(Sub()
                         ' &H100 is WM_KEYDOWN, with the key code in wParam.
                         proc.Invoke(c, New Object() {Message.Create(c.Handle, &H100, New IntPtr(k), IntPtr.Zero)})
                         ' Enter also gets WM_CHAR (&H102) with character code 13, carriage
                         ' return.
                         If k = Keys.Enter Then proc.Invoke(c, New Object() {Message.Create(c.Handle, &H102, New IntPtr(13), IntPtr.Zero)})
                     End Sub)
    End Function

    ''' <summary>
    ''' New contract from the list, keyed as a user does: the resort picked with the arrow key and
    ''' Enter stays picked, so Enter on the date opens the period entry; the mode of payment chosen
    ''' is saved with the header.
    ''' </summary>
    <Fact>
    Public Sub NewKeyedContractSavesItsModeOfPayment()
        Const K As Integer = 9431
        ' The new contract's id is not known in advance, so child rows are found through the
        ' headers of resort K; they go before the headers, then the resort data and the rights
        ' row.
        Dim clean As Action = Sub()
                                  For Each t As String In New String() {"resortcontracttandc", "resortcontractallotmentdetail", "resortcontractdetail"}
                                      Exec("delete from " & t & " where rescontractid in (select rescontractid from resortcontractheader where companyid = 1 and resortid = @p0)", K)
                                  Next
                                  Exec("delete from resortcontractheader where companyid = 1 and resortid = @p0", K)
                                  Exec("delete from resortroomcategory where resortid = @p0", K)
                                  Exec("delete from roomcategory where roomcategoryid = @p0", K)
                                  Exec("delete from resort where resortid = @p0", K)
                                  Exec("delete from userrightsdetails where userid = @p0", K)
                              End Sub
        clean()
        ' Prefix KC is what the entry form is expected to put in the contract number box.
        Exec("insert into resort (resortid, companyid, resortcode, name, blockresort, noofrooms, prefix) values (@p0, 1, 'KCR', 'Keyed Contract Resort', 0, 20, 'KC')", K)
        Exec("insert into roomcategory (roomcategoryid, companyid, roomcategorycode, roomcategorydescription) values (@p0, 1, 'KCRC', 'Keyed room')", K)
        Exec("insert into resortroomcategory (companyid, rrcid, resortid, roomcategoryid, dorder, active, noofrooms) values (1, @p0, @p0, @p0, 1, 1, 20)", K)
        ' Rights for user K on interface 1501; Launcher's user is switched to K below.
        Exec("insert into userrightsdetails (companyid, userid, interfaceid, functionrights) values (1, @p0, 1501, 'NEDP')", K)
        Try
            Dim c As SolviVik.clsResortContract = Launcher()
            c.intUserID = K
            Dim hub As Form = Nothing, master As Form = Nothing, entry As Form = Nothing, periods As Form = Nothing
            Run(Sub()
                    hub = New Form With {.IsMdiContainer = True, .Name = "hub"}
                    hub.Show()
                    c.show(hub)
                End Sub,
                Function()
                    master = VisibleForm("FrmMaster")
                    If master Is Nothing Then Return False
                    Return Click(Ctl(master, "cmdnew"))
                End Function,
                Function()
                    entry = VisibleForm("frmResortContract")
                    If entry Is Nothing Then Return False
                    Dim list As Control = Ctl(entry, "CboResortList")
                    ' Until the resort shows, this presses Down and returns False (AndAlso False
                    ' discards Key's result), so the step reports not done; then Enter keeps the
                    ' choice.
                    If list.Text <> "Keyed Contract Resort" Then Return Key(list, Keys.Down) AndAlso False
                    Return Key(list, Keys.Enter)
                End Function,
                Function()
                    ' The contract number box starts with the resort prefix.
                    Assert.Equal("KC", Ctl(entry, "txtContractNo").Text)
                    Ctl(entry, "txtSignedBy").Text = "Keyed Signer"
                    ' The final check expects this option to be saved as mode of payment D.
                    CType(Ctl(entry, "optDirect"), RadioButton).Checked = True
                    ' Enter on the date box opens the period entry.
                    Return Key(Ctl(entry, "dtpdate"), Keys.Enter)
                End Function,
                Function()
                    periods = VisibleForm("frmPeriods")
                    If periods Is Nothing Then Return False
                    ' The same press-Down-until-chosen pattern; in the Else branch, the Enter's
                    ' result is ignored and the step goes on to fill the period.
                    If Ctl(periods, "cboRoomCategory").Text = "" Then Return Key(Ctl(periods, "cboRoomCategory"), Keys.Down) AndAlso False Else Key(Ctl(periods, "cboRoomCategory"), Keys.Enter)
                    Ctl(periods, "txtRP").Text = "7"
                    Ctl(periods, "txtBN").Text = "1"
                    Ctl(periods, "txtRooms").Text = "4"
                    Return Click(Ctl(periods, "cmdOk"))
                End Function,
                Function()
                    ' Waits until the period reaches the contract's grid; the period form is then
                    ' closed by hand.
                    If CInt(CObj(Ctl(entry, "ugPeriodDetails")).Rows.Count) = 0 Then Return False
                    Return Click(Ctl(periods, "cmdClose"))
                End Function,
                Function()
                    If VisibleForm("frmPeriods") IsNot Nothing Then Return False
                    Ctl(entry, "txtGeneralremarks").Text = "keyed terms"
                    Ctl(entry, "txtRem").Text = "keyed remarks"
                    Return Click(Ctl(entry, "CmdOK"))
                End Function,
                Function()
                    If VisibleForm("frmResortContract") IsNot Nothing Then Return False
                    master.Close()
                    hub.Close()
                    Return True
                End Function)
            ' Signer, remark and mode D are stored, and the contract is not cancelled.
            Assert.Equal("Keyed Signer|keyed remarks|D|0", RowText("select signedby, remarks, modeofpayment, cancelled from resortcontractheader where companyid = 1 and resortid = @p0", K))
            ' One period with release period 7 and an allotment of 4 rooms for the new contract.
            Assert.Equal("1|7|4", RowText("select count(*), max(d.releaseperiod), max(a.noofrooms) from resortcontractheader h, resortcontractdetail d, resortcontractallotmentdetail a where h.resortid = @p0 and d.rescontractid = h.rescontractid and a.rescontractid = h.rescontractid", K))
        Finally
            clean()
        End Try
    End Sub

    ''' <summary>
    ''' Contract ids for the contract that is overlapped and the one edited against it.
    ''' </summary>
    Private Const Overlapped As Integer = 9445, Overlapping As Integer = 9446

    ''' <summary>
    ''' Contract 9445 (February to May 2024, room category 9445 of resort 9445) and contract 9446 moved
    ''' to the same resort and room category with the given period; returns 9446's direct edit.
    ''' </summary>
    Private Shared Function SeedOverlapping(ByVal fromDate As Date, ByVal toDate As Date) As SolviVik.clsResortContract
        ' Both start as separate contracts of 6 rooms, each on its own resort and room category.
        SeedContract(Overlapped, "OL", "Overlapped", 6)
        SeedContract(Overlapping, "OT", "Overlapping", 6)
        ' Contract Overlapping is moved to Overlapped's resort and its allotment to Overlapped's
        ' room category, so both claim room category OLRC; then its period gets the given dates.
        Exec("update resortcontractheader set resortid = @p0 where rescontractid = @p1", Overlapped, Overlapping)
        Exec("update resortcontractallotmentdetail set roomcategoryid = @p0 where rescontractid = @p1", Overlapped, Overlapping)
        Exec("update resortcontractdetail set fromdate = @p0, todate = @p1 where rescontractid = @p2", fromDate, toDate, Overlapping)
        Dim c As SolviVik.clsResortContract = Launcher()
        c.ResortConID = Overlapping
        c.intDirEdit = 1
        c.strCan = "No"
        Return c
    End Function

    ''' <summary>
    ''' Direct edit of a contract whose period, January to June, encloses contract 9445's February to
    ''' May: the save is refused, and while the contract stays open another user can still cancel it.
    ''' </summary>
    <Fact>
    Public Sub RefusedOverlapLeavesTheContractFreeForOthers()
        ' A period that encloses the other contract's whole period on the same room category.
        Dim c As SolviVik.clsResortContract = SeedOverlapping(New Date(2024, 1, 1), New Date(2024, 6, 30))
        Try
            Dim entry As Form = Nothing
            Run(Sub() c.Edit(),
                Function()
                    entry = VisibleForm("frmResortContract")
                    ' OK is expected to be refused with a message, which the next step answers OK.
                    Return entry IsNot Nothing AndAlso Click(Ctl(entry, "CmdOK"))
                End Function,
                Function() Answer("OK"),
                Function()
                    ' While the entry form is still open, a direct update acts as another user
                    ' cancelling the contract.
                    Exec("update resortcontractheader set cancelled = 1 where companyid = 1 and rescontractid = @p0", Overlapping)
                    ' Closing must not write the contract back, or the cancel would be undone.
                    entry.Close()
                    Return True
                End Function,
                Function() VisibleForm("frmResortContract") Is Nothing)
            ' The refusal names the period and the other contract's room category code, OLRC.
            Assert.Contains("Period 01/01/2024 to 30/06/2024 is overlaping for roomcategory OLRC", String.Join(" | ", Messages))
            ' Grouping by cancelled gives "1|1" only if the other user's cancel survived and the
            ' single period row is still there.
            Assert.Equal("1|1", RowText("select h.cancelled, count(*) from resortcontractheader h, resortcontractdetail d where h.rescontractid = @p0 and d.rescontractid = @p0 group by h.cancelled", Overlapping))
        Finally
            ' Both contracts are removed whatever the outcome.
            CleanContract(Overlapped)
            CleanContract(Overlapping)
        End Try
    End Sub
End Class
