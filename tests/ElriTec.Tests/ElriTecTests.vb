Imports Xunit

''' <summary>
''' Tour operator contracts through ElriTec.Clstoc as the hub calls it: the list (show with the hub
''' as MDI parent) with its preview and its cancellation with a reason, and the direct edit (Edit)
''' that the hub's search opens.
''' </summary>
Public Class ElriTecTests
    ''' <summary>
    ''' The one id 9402 serves as resort, operator, room category, contract, detail and user id, so
    ''' Cleanup can delete from every table by that single value.
    ''' </summary>
    Const Id As Integer = 9402

    Private Shared Sub Seed()
        ' Cleaning first removes rows left by an interrupted run, which would otherwise collide
        ' with these fixed-id inserts.
        Cleanup()
        Exec("insert into resort (resortid, companyid, resortcode, name) values (@p0, 1, 'CTR', 'Contract Resort')", Id)
        Exec("insert into touroperator (toid, companyid, tocode, toname) values (@p0, 1, 'CTO', 'Contract Tours')", Id)
        Exec("insert into roomcategory (roomcategoryid, companyid, roomcategorycode, roomcategorydescription) values (@p0, 1, 'CTRC', 'Contract room')", Id)
        ' Contract TC-9402 starts not cancelled; its one period and one allotment below give the
        ' list and the edit screen something to show.
        Exec("insert into tocontractheader (companyid, tocontractid, contractno, contractdate, toid, cancelled, signedby, remarks) values (1, @p0, 'TC-9402', '2024-01-10', @p0, 0, 'Signer', 'terms')", Id)
        Exec("insert into tocontractdetail (companyid, tocontractid, tocontractdetailid, resortid, fromdate, todate, releaseperiod, minbednights) values (1, @p0, @p0, @p0, '2024-02-01', '2024-04-30', 7, 3)", Id)
        Exec("insert into tocontractallotmentdetail (companyid, tocontractid, tocontractdetailid, tcadid, roomcategoryid, noofrooms) values (1, @p0, @p0, 1, @p0, 5)", Id)
        ' User 9402 holds rights 'NEDP' on interface 1502; the cancelled-contract test replaces
        ' them with 'NEP'.
        Exec("insert into userrightsdetails (companyid, userid, interfaceid, functionrights) values (1, @p0, 1502, 'NEDP')", Id)
    End Sub

    Private Shared Sub Cleanup()
        ' Child rows go before their header: allotment, then period, then header.
        Exec("delete from tocontractallotmentdetail where tocontractid = @p0", Id)
        Exec("delete from tocontractdetail where tocontractid = @p0", Id)
        Exec("delete from tocontractheader where tocontractid = @p0", Id)
        Exec("delete from roomcategory where roomcategoryid = @p0", Id)
        Exec("delete from touroperator where toid = @p0", Id)
        Exec("delete from resort where resortid = @p0", Id)
        Exec("delete from userrightsdetails where userid = @p0", Id)
    End Sub

    ''' <summary>
    ''' Connection settings come from the "conres" section; the product date, company and user are
    ''' fixed, and callers change intUserID or intTocontractID afterwards.
    ''' </summary>
    Private Shared Function Launcher() As ElriTec.Clstoc
        Dim c As New ElriTec.Clstoc
        c.Server = Setting("conres", "server")
        c.database = Setting("conres", "database")
        c.userid = Setting("conres", "user")
        c.password = Setting("conres", "pwd")
        c.dtmProductDate = New Date(2024, 1, 31)
        c.gstrMsgBoxCaption = "T/O contract test"
        c.intCompanyID = 1
        c.intUserID = Id
        ' Same key as Ui.ProjectKey.
        c.strProjectKey = "CALDANIX/VB/PROJ/002"
        Return c
    End Function

    ''' <summary>
    ''' For the new-contract tests: operator T with user T's rights, resort R, room category T and
    ''' resort contract T, whose one period (2024-03-01 to 2024-06-30) holds 6 rooms of it.
    ''' </summary>
    Private Shared Sub SeedResortContract(ByVal T As Integer, ByVal R As Integer)
        ' Cleaning first makes the fixed ids free even after an interrupted run.
        CleanResortContract(T, R)
        Exec("insert into resort (resortid, companyid, resortcode, name, prefix) values (@p0, 1, 'NCR', 'New Contract Resort', 'NR')", R)
        Exec("insert into touroperator (toid, companyid, tocode, toname, prefix, creditlimit) values (@p0, 1, 'NCT', 'New Contract Tours', 'NT', 2500)", T)
        Exec("insert into roomcategory (roomcategoryid, companyid, roomcategorycode, roomcategorydescription) values (@p0, 1, 'NCRC', 'New contract room')", T)
        ' T serves as resort contract id, room category id, operator id and user id, R as the
        ' resort id; the contract number is "RC-" followed by T.
        Exec("insert into resortcontractheader (companyid, rescontractid, contractno, contractdate, resortid, cancelled, signedby) values (1, @p0, @p2, '2024-01-05', @p1, 0, 'Resort manager')", T, R, "RC-" & T)
        Exec("insert into resortcontractdetail (companyid, rescontractid, resortcontractdetailid, fromdate, todate, releaseperiod, minbednights) values (1, @p0, 1, '2024-03-01', '2024-06-30', 14, 2)", T)
        ' Six rooms, which the period editor shows in txtRooms.
        Exec("insert into resortcontractallotmentdetail (companyid, rescontractid, rescontractdetailid, rcadid, roomcategoryid, noofrooms) values (1, @p0, 1, 1, @p0, 6)", T)
        Exec("insert into userrightsdetails (companyid, userid, interfaceid, functionrights) values (1, @p0, 1502, 'NEDP')", T)
    End Sub

    ''' <summary>Removes what SeedResortContract wrote and every contract of operator T.</summary>
    Private Shared Sub CleanResortContract(ByVal T As Integer, ByVal R As Integer)
        ' Contracts the screen creates get ids the test does not know, so they are found through
        ' their operator id T.
        Exec("delete from tocontractallotmentdetail where tocontractid in (select tocontractid from tocontractheader where toid = @p0)", T)
        Exec("delete from tocontractdetail where tocontractid in (select tocontractid from tocontractheader where toid = @p0)", T)
        Exec("delete from tocontracttandc where tocontractid in (select tocontractid from tocontractheader where toid = @p0)", T)
        Exec("delete from tocontractheader where toid = @p0", T)
        Exec("delete from resortcontractallotmentdetail where rescontractid = @p0", T)
        Exec("delete from resortcontractdetail where rescontractid = @p0", T)
        Exec("delete from resortcontractheader where rescontractid = @p0", T)
        Exec("delete from roomcategory where roomcategoryid = @p0", T)
        Exec("delete from touroperator where toid = @p0", T)
        Exec("delete from resort where resortid = @p0", R)
        Exec("delete from userrightsdetails where userid = @p0", T)
    End Sub

    ''' <summary>
    ''' The grid is late bound as Object; the row returned is the first whose column 0 reads "9402",
    ''' or Nothing.
    ''' </summary>
    Private Shared Function ContractRow(ByVal grid As Object) As Object
        For i As Integer = 0 To grid.Rows.Count - 1
            If grid.Rows(i).Cells(0).Text = CStr(Id) Then Return grid.Rows(i)
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub ListPreviewsThenCancelsTheContractWithAReason()
        Seed()
        Try
            Dim hub As Form = Nothing
            Dim master As Form = Nothing
            ' The body makes an MDI hub and opens the contract list in it; each function after it
            ' is a step that returns False while the form it needs is not yet visible.
            Run(Sub()
                    hub = New Form With {.IsMdiContainer = True, .Name = "hub"}
                    hub.Show()
                    Launcher().show(hub)
                End Sub,
                Function()
                    ' Kept in an outer variable so the later steps can reach the list.
                    master = VisibleForm("FrmMaster")
                    If master Is Nothing Then Return False
                    Dim row As Object = ContractRow(Ctl(master, "Ugmastergrid"))
                    Assert.NotNull(row)
                    Assert.Equal("TC-9402", row.Cells(1).Text)
                    Assert.Equal("Contract Tours", row.Cells(2).Text)
                    ' Column 7 reads "No" before the cancellation and "Yes" after it.
                    Assert.Equal("No", row.Cells(7).Text)
                    ' Activating and selecting the row makes it the one that print and delete act
                    ' on.
                    row.Activated = True
                    row.Selected = True
                    Return Click(Ctl(master, "cmdPrint"))
                End Function,
                Function()
                    Dim r As Form = VisibleForm("frmReport")
                    If r Is Nothing Then Return False
                    Dim shown As String = Texts(r)
                    Assert.Contains("rptTOContract", shown)
                    ' The report form's text names rptTOContract and a selection on TOContractID
                    ' 9402.
                    Assert.Contains("{TOContractHeader.TOContractID}=9402", shown)
                    r.Close()
                    Return True
                End Function,
                Function()
                    ' Delete is pressed only once the report window has closed.
                    If VisibleForm("frmReport") IsNot Nothing Then Return False
                    Return Click(Ctl(master, "CmdDelete"))
                End Function,
                Function() Answer("Yes"),
                Function()
                    Dim f As Form = VisibleForm("frmCancel")
                    If f Is Nothing Then Return False
                    ' A reason is required by this path; the same text is checked in
                    ' cancelledremarks below.
                    Ctl(f, "txtReason").Text = "Operator withdrew"
                    Return Click(Ctl(f, "cmdOK"))
                End Function,
                Function()
                    If VisibleForm("frmCancel") IsNot Nothing Then Return False
                    ' The grid is read again after the dialog closes, so the row shows the new
                    ' state.
                    Assert.Equal("Yes", ContractRow(Ctl(master, "Ugmastergrid")).Cells(7).Text)
                    master.Close()
                    hub.Close()
                    Return True
                End Function)
            ' The database confirms both the flag and the reason; the reason is compared after
            ' Trim.
            Assert.True(CBool(Scalar("select cancelled from tocontractheader where companyid = 1 and tocontractid = @p0", Id)))
            Assert.Equal("Operator withdrew", Trim(CStr(Scalar("select cancelledremarks from tocontractheader where companyid = 1 and tocontractid = @p0", Id))))
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub ClickOnACancelledContractTurnsEditOffWithoutDeleteRights()
        Seed()
        ' The contract is already cancelled and the rights are reduced to 'NEP' before the list
        ' opens.
        Exec("update tocontractheader set cancelled = 1 where companyid = 1 and tocontractid = @p0", Id)
        Exec("update userrightsdetails set functionrights = 'NEP' where companyid = 1 and userid = @p0 and interfaceid = 1502", Id)
        Try
            Dim hub As Form = Nothing
            Dim master As Form = Nothing
            Run(Sub()
                    hub = New Form With {.IsMdiContainer = True, .Name = "hub"}
                    hub.Show()
                    Launcher().show(hub)
                End Sub,
                Function()
                    master = VisibleForm("FrmMaster")
                    If master Is Nothing Then Return False
                    ' cmdedit starts enabled, so the later False comes from the click on the
                    ' cancelled row.
                    Assert.True(Ctl(master, "cmdedit").Enabled)
                    Dim grid As Object = Ctl(master, "Ugmastergrid")
                    ' The selection is cleared first, then the row whose column 0 holds 9402 is
                    ' picked.
                    grid.Selected.Rows.Clear()
                    Assert.True(PickRow(grid, 0, Id))
                    ' The grid's own OnClick is raised, not a button's.
                    Return Raise(CType(grid, Control), "OnClick")
                End Function,
                Function()
                    Assert.False(Ctl(master, "cmdedit").Enabled)
                    master.Close()
                    hub.Close()
                    Return True
                End Function)
        Finally
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub EditFromSearchOpensTheOperatorsContracts()
        Seed()
        Try
            Dim c As ElriTec.Clstoc = Launcher()
            ' With intTocontractID set, Edit opens FrmTO for that contract's operator instead of
            ' the list.
            c.intTocontractID = Id
            Run(Sub() c.Edit(),
                Function()
                    Dim f As Form = VisibleForm("FrmTO")
                    If f Is Nothing Then Return False
                    Assert.Equal("Contract Tours", Ctl(f, "CboTOList").Text)
                    Dim lst As ListBox = CType(Ctl(f, "LstData"), ListBox)
                    ' One entry, from the single period row seeded for resort 9402.
                    Assert.Equal(1, lst.Items.Count)
                    Assert.Contains("Contract Resort", lst.Items(0).ToString())
                    f.Close()
                    Return True
                End Function,
                Function() VisibleForm("FrmTO") Is Nothing)
        Finally
            Cleanup()
        End Try
    End Sub

    ''' <summary>
    ''' New from the list: the operator's contracts (FrmTO), Add, a resort contract picked and Enter
    ''' pressed on it, its period changed in the period editor, then one save that writes the header,
    ''' period, allotment and terms rows.
    ''' </summary>
    <Fact>
    Public Sub NewContractFromAResortContractSavesItsPeriod()
        ' T and R differ from 9402 and from the other new-contract tests' pairs (9422/9423,
        ' 9432/9433), so no two tests share rows.
        Const T As Integer = 9412, R As Integer = 9413
        SeedResortContract(T, R)
        Try
            Dim entry As Form = Nothing
            RunNewContract(T,
                Function()
                    entry = VisibleForm("frmTOContract")
                    If entry Is Nothing Then Return False
                    Assert.Equal("New Contract Tours", Ctl(entry, "CboTOList").Text)
                    Dim grid As Object = Ctl(entry, "Ugperiod")
                    ' One grid row for the resort contract's one period; column 9 shows the room
                    ' category code.
                    Assert.Equal(1, CInt(grid.Rows.Count))
                    Assert.Equal("NCRC", grid.Rows(0).Cells(9).Text)
                    ' Double-clicking the period row opens the period editor.
                    Return DoubleClickRow(CType(grid, Control), grid.Rows(0))
                End Function,
                Function()
                    Dim p As Form = VisibleForm("frmPeriods")
                    If p Is Nothing Then Return False
                    ' The seeded allotment's 6 rooms are loaded into the editor.
                    Assert.Equal("6", Ctl(p, "txtRooms").Text)
                    ' The end date moves from 2024-06-30 to 2024-05-31, release 14 to 10, bed
                    ' nights 2 to 3 and rooms 6 to 4; the database checks below expect these
                    ' values.
                    CType(Ctl(p, "dtpEndDate"), DateTimePicker).Value = New Date(2024, 5, 31)
                    Ctl(p, "txtRP").Text = "10"
                    Ctl(p, "txtBN").Text = "3"
                    Ctl(p, "txtRooms").Text = "4"
                    Return Click(Ctl(p, "cmdOk"))
                End Function,
                Function()
                    If VisibleForm("frmPeriods") IsNot Nothing Then Return False
                    Ctl(entry, "txtSignedBy").Text = "Sales head"
                    Ctl(entry, "txtGeneralremarks").Text = "allotment terms"
                    Ctl(entry, "txtRem").Text = "first season"
                    ' optInvoice is stored as modeofpayment 'I', as asserted below.
                    CType(Ctl(entry, "optInvoice"), RadioButton).Checked = True
                    Return Click(Ctl(entry, "CmdOK"))
                End Function,
                Function()
                    If VisibleForm("frmTOContract") IsNot Nothing Then Return False
                    ' lst is the FrmTO that RunNewContract keeps; after the save its first entry
                    ' names the new contract's resort.
                    Assert.Contains("New Contract Resort", CType(Ctl(lst, "LstData"), ListBox).Items(0).ToString())
                    lst.Close()
                    Return True
                End Function,
                Function()
                    ' The list and the hub are closed only after FrmTO has gone.
                    If VisibleForm("FrmTO") IsNot Nothing Then Return False
                    master.Close()
                    hub.Close()
                    Return True
                End Function)
            ' CleanResortContract left operator T no other contract, so this finds the one the
            ' screen saved.
            Dim id As Integer = CInt(Scalar("select tocontractid from tocontractheader where companyid = 1 and toid = @p0", T))
            ' The contract number is the operator's prefix NT followed by the new id.
            Assert.Equal("NT" & id, CStr(Scalar("select contractno from tocontractheader where tocontractid = @p0", id)))
            ' Values are joined with "|": signed by, remarks, payment mode 'I' and cancelled 0.
            Assert.Equal("Sales head|first season|I|0", RowText("select signedby, remarks, modeofpayment, cancelled from tocontractheader where tocontractid = @p0", id))
            ' One period: from the resort contract's 2024-03-01, to the edited 2024-05-31, with
            ' release 10 and 3 bed nights.
            Assert.Equal("1|" & R & "|2024-03-01|2024-05-31|10|3", RowText("select count(*), max(resortid), max(fromdate), max(todate), max(releaseperiod), max(minbednights) from tocontractdetail where tocontractid = @p0", id))
            ' One allotment row on period 1, room category T, 4 rooms as edited.
            Assert.Equal("1|1|" & T & "|4", RowText("select count(*), max(tocontractdetailid), max(roomcategoryid), max(noofrooms) from tocontractallotmentdetail where tocontractid = @p0", id))
            ' The general remarks are stored as the contract's terms.
            Assert.Equal("allotment terms", CStr(Scalar("select details from tocontracttandc where tocontractid = @p0", id)))
        Finally
            ' This also removes the contract the screen wrote, since it deletes every contract of
            ' operator T.
            CleanResortContract(T, R)
        End Try
    End Sub

    <Fact>
    Public Sub DeleteFromTheOperatorsListRemovesTheContractHeader()
        Seed()
        Try
            Dim c As ElriTec.Clstoc = Launcher()
            c.intTocontractID = Id
            Dim f As Form = Nothing
            Run(Sub() c.Edit(),
                Function()
                    f = VisibleForm("FrmTO")
                    If f Is Nothing Then Return False
                    ' Selecting entry 0 makes it the contract that CmdDelete acts on.
                    CType(Ctl(f, "LstData"), ListBox).SelectedIndex = 0
                    Return Click(Ctl(f, "CmdDelete"))
                End Function,
                Function() Answer("Yes"),
                Function()
                    ' The edit screen is closed only once the confirmation box has gone.
                    If VisibleForm("frmCYMessage") IsNot Nothing Then Return False
                    f.Close()
                    Return True
                End Function,
                Function() VisibleForm("FrmTO") Is Nothing)
            ' All three counts must be 0: header, periods and allotments of contract 9402 are all
            ' deleted.
            Assert.Equal("0|0|0", RowText("select (select count(*) from tocontractheader where tocontractid = @p0), (select count(*) from tocontractdetail where tocontractid = @p0), (select count(*) from tocontractallotmentdetail where tocontractid = @p0)", Id))
        Finally
            Cleanup()
        End Try
    End Sub

    ''' <summary>The hub, the contract list (FrmMaster) and operator T's contracts (FrmTO) of RunNewContract.</summary>
    Private Shared hub, master, lst As Form

    ''' <summary>
    ''' New from the list for operator T (user T): the operator's contracts (FrmTO), Add, and resort
    ''' contract T picked and Enter pressed on it; then the steps given, from the contract entry on.
    ''' </summary>
    Private Shared Sub RunNewContract(ByVal T As Integer, ByVal ParamArray steps() As Func(Of Boolean))
        ' The user becomes T, matching the rights row that SeedResortContract writes for user T.
        Dim c As ElriTec.Clstoc = Launcher()
        c.intUserID = T
        ' These opening steps run before the caller's steps, which start at the contract entry.
        Dim opening As Func(Of Boolean)() = {
            Function()
                master = VisibleForm("FrmMaster")
                If master Is Nothing Then Return False
                Return Click(Ctl(master, "cmdnew"))
            End Function,
            Function()
                lst = VisibleForm("FrmTO")
                If lst Is Nothing Then Return False
                ' The operator is chosen by value; its text confirms the list is bound to T.
                CType(Ctl(lst, "CboTOList"), ComboBox).SelectedValue = T
                Assert.Equal("New Contract Tours", Ctl(lst, "CboTOList").Text)
                Return Click(Ctl(lst, "cmdadd"))
            End Function,
            Function()
                Dim cbo As ComboBox = CType(Ctl(lst, "cboResortList"), ComboBox)
                ' The resort contract list becomes visible after Add, so this step waits for it.
                If Not cbo.Visible Then Return False
                For i As Integer = 0 To cbo.Items.Count - 1
                    ' The item whose first row column equals T is selected.
                    If CInt(cbo.Items(i).Row(0)) = T Then cbo.SelectedIndex = i
                Next
                Assert.Contains("New Contract Resort", cbo.Text)
                ' Enter on the picked resort contract opens the contract entry.
                Return Press(cbo, Keys.Enter)
            End Function}
        ' hub, master and lst are kept in shared fields so the caller's steps can close them.
        Run(Sub()
                hub = New Form With {.IsMdiContainer = True, .Name = "hub"}
                hub.Show()
                c.show(hub)
            End Sub, opening.Concat(steps).ToArray())
    End Sub

    ''' <summary>
    ''' Operator T's new contract from resort contract T, saved with its periods as loaded: steps through
    ''' the refusal (OK, then No to saving on close) and returns the message shown.
    ''' </summary>
    Private Shared Function RefusedNewContractMessage(ByVal T As Integer) As String
        Dim entry As Form = Nothing
        RunNewContract(T,
            Function()
                ' The periods are left as loaded, so the resort contract's dates go in unchanged.
                entry = VisibleForm("frmTOContract")
                If entry Is Nothing Then Return False
                Ctl(entry, "txtSignedBy").Text = "Sales head"
                Ctl(entry, "txtGeneralremarks").Text = "allotment terms"
                Ctl(entry, "txtRem").Text = "second season"
                Return Click(Ctl(entry, "CmdOK"))
            End Function,
            Function()
                ' The refusal message is answered with OK; until then the entry form must still be
                ' open.
                If Answer("OK") Then Return True
                Assert.NotNull(VisibleForm("frmTOContract"))
                Return False
            End Function,
            Function()
                If VisibleForm("frmCYMessage") IsNot Nothing Then Return False
                ' Closing the entry later, from the message loop, lets the next step answer the
                ' save-on-close question with No.
                Return Later(Sub() entry.Close())
            End Function,
            Function() Answer("No"),
            Function()
                If VisibleForm("frmTOContract") IsNot Nothing Then Return False
                lst.Close()
                master.Close()
                hub.Close()
                Return True
            End Function)
        ' The first message recorded is the refusal text.
        Return Messages(0)
    End Function

    ''' <summary>
    ''' A new contract whose period (the resort contract's 2024-03-01 to 2024-06-30) partly overlaps
    ''' a period that another contract of the same operator already holds for the same resort and
    ''' room category (2024-06-01 to 2024-08-31) is refused with the overlap message, and nothing is saved.
    ''' </summary>
    <Fact>
    Public Sub NewContractOverlappingAnotherPeriodIsRefused()
        Const T As Integer = 9422, R As Integer = 9423
        SeedResortContract(T, R)
        ' Another contract of the same operator, OT9422, holds 2024-06-01 to 2024-08-31; June
        ' overlaps the new contract's 2024-03-01 to 2024-06-30.
        Exec("insert into tocontractheader (companyid, tocontractid, contractno, contractdate, toid, cancelled, signedby, remarks) values (1, @p0, 'OT9422', '2024-01-10', @p0, 0, 'Signer', 'terms')", T)
        Exec("insert into tocontractdetail (companyid, tocontractid, tocontractdetailid, resortid, fromdate, todate, releaseperiod, minbednights) values (1, @p0, 1, @p1, '2024-06-01', '2024-08-31', 7, 3)", T, R)
        Exec("insert into tocontractallotmentdetail (companyid, tocontractid, tocontractdetailid, tcadid, roomcategoryid, noofrooms) values (1, @p0, 1, 1, @p0, 5)", T)
        Try
            ' One header for T afterwards means only the seeded contract exists and the refused
            ' one was not saved.
            Assert.Contains("is overlapping for roomcategory NCRC", RefusedNewContractMessage(T))
            Assert.Equal(1, CInt(Scalar("select count(*) from tocontractheader where companyid = 1 and toid = @p0", T)))
        Finally
            CleanResortContract(T, R)
        End Try
    End Sub

    ''' <summary>
    ''' A new contract from a resort contract with two periods, only the second of which (2024-07-01 to
    ''' 2024-09-30) overlaps another contract's period (2024-08-01 to 2024-08-31), is refused with the
    ''' overlap message for that period, and nothing is saved.
    ''' </summary>
    <Fact>
    Public Sub NewContractWhoseSecondPeriodOverlapsIsRefused()
        Const T As Integer = 9432, R As Integer = 9433
        SeedResortContract(T, R)
        ' A second period, 2024-07-01 to 2024-09-30, with its own allotment (rcadid 2) for the
        ' same room category.
        Exec("insert into resortcontractdetail (companyid, rescontractid, resortcontractdetailid, fromdate, todate, releaseperiod, minbednights) values (1, @p0, 2, '2024-07-01', '2024-09-30', 14, 2)", T)
        Exec("insert into resortcontractallotmentdetail (companyid, rescontractid, rescontractdetailid, rcadid, roomcategoryid, noofrooms) values (1, @p0, 2, 2, @p0, 6)", T)
        Exec("insert into tocontractheader (companyid, tocontractid, contractno, contractdate, toid, cancelled, signedby, remarks) values (1, @p0, 'OT9432', '2024-01-10', @p0, 0, 'Signer', 'terms')", T)
        ' The other contract holds only August, which lies inside the second period and outside
        ' the first, so the first passes the check.
        Exec("insert into tocontractdetail (companyid, tocontractid, tocontractdetailid, resortid, fromdate, todate, releaseperiod, minbednights) values (1, @p0, 1, @p1, '2024-08-01', '2024-08-31', 7, 3)", T, R)
        Exec("insert into tocontractallotmentdetail (companyid, tocontractid, tocontractdetailid, tcadid, roomcategoryid, noofrooms) values (1, @p0, 1, 1, @p0, 5)", T)
        Try
            ' The dates are turned to text by the default Date conversion, so the expected message
            ' follows the current culture.
            Assert.Contains("Period " & New Date(2024, 7, 1) & " to " & New Date(2024, 9, 30) & " is overlapping for roomcategory NCRC", RefusedNewContractMessage(T))
            Assert.Equal(1, CInt(Scalar("select count(*) from tocontractheader where companyid = 1 and toid = @p0", T)))
        Finally
            CleanResortContract(T, R)
        End Try
    End Sub
End Class
