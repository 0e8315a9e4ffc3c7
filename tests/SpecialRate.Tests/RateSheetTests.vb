Imports System.Reflection
Imports Infragistics.Win.UltraWinGrid
Imports Xunit

''' <summary>
''' The rate sheet screens as the hub opens them: clsSpecialRate.Show(mdiParent) for the list,
''' clsSpecialRate.edit() for one sheet.
''' </summary>
Public Class RateSheetTests

    ''' <summary>Selects the row of the sheet and clicks it, as a user does.</summary>
    Private Shared Sub SelectSheet(ByVal master As Form, ByVal id As Integer)
        Dim grid As UltraGrid = Ui.Find(Of UltraGrid)(master, "ugMasterGrid")
        ' The id goes into the message, so a sheet missing from the list fails with a clear reason
        ' instead of a later null reference.
        If Not Ui.Pick(grid, 0, id) Then Throw New Exception("sheet " & id & " is not listed")
        ' The protected OnClick is raised by reflection, so the screen reacts as it does to a
        ' user's click on the picked row.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Function Listed(ByVal master As Form) As List(Of Integer)
        Dim ids As New List(Of Integer)
        ' Every row in Rows is read, with no check of IsFilteredOut, so rows hidden by a filter
        ' are counted too. CInt fails on a row whose first cell is null.
        For Each row As UltraGridRow In Ui.Find(Of UltraGrid)(master, "ugMasterGrid").Rows
            ids.Add(CInt(row.Cells(0).Value))
        Next
        Return ids
    End Function

    <Fact>
    Public Sub ListLocksDeleteOfVerifiedSheet()
        Seed.Reference()
        ' 9201 is open, 9202 is verified, and 9203 has sprate 1. The list must show the first two
        ' but not 9203.
        Seed.Sheet(9201, "TI-LOCK-A", False)
        Seed.Sheet(9202, "TI-LOCK-B", True)
        Seed.Sheet(9203, "TI-SPECIAL", False, sprate:=1)
        Dim enabled As New List(Of Boolean)
        Dim ids As List(Of Integer) = Nothing
        Dim ui As New Ui
        ui.Run(Sub(hub)
                   Ui.Launcher(0).Show(hub)
                   Dim m As Form = Ui.Master(hub)
                   ids = Listed(m)
                   ' Selecting the verified 9202 first and then 9201 records Delete as disabled
                   ' and then enabled, giving {False, True}. This also shows that the lock is
                   ' lifted when the selection moves.
                   SelectSheet(m, 9202)
                   enabled.Add(Ui.Find(Of Button)(m, "CmdDelete").Enabled)
                   SelectSheet(m, 9201)
                   enabled.Add(Ui.Find(Of Button)(m, "CmdDelete").Enabled)
               End Sub)
        Assert.Empty(ui.Messages)
        Assert.Contains(9201, ids)
        Assert.Contains(9202, ids)
        Assert.DoesNotContain(9203, ids)
        Assert.Equal(New Boolean() {False, True}, enabled.ToArray())
        ' The module field objclsComnAcc is shared, so GetValue takes Nothing as its target. The
        ' test then checks that its connection string's UserID is "sa".
        Dim acc As CommonModule.ClsCommonDB = CType(GetType(SpecialRate.clsSpecialRate).Assembly.GetType("SpecialRate.mdlSpecialRate").GetField("objclsComnAcc").GetValue(Nothing), CommonModule.ClsCommonDB)
        Assert.Equal("sa", New SqlClient.SqlConnectionStringBuilder(acc.ConString().ConnectionString).UserID)
    End Sub

    <Fact>
    Public Sub DeleteRemovesUnusedSheetAndItsDetails()
        Seed.Reference()
        Seed.Sheet(9211, "TI-DEL", False)
        Seed.Sheet(9212, "TI-USED", False)
        ' 9213 names 9212 in refno and carries the tour operator, so 9212 is in use and must
        ' refuse deletion.
        Seed.Sheet(9213, "TI-USED", False, refno:=9212, toid:=Seed.TourOp)
        Dim ui As New Ui
        ui.Run(Sub(hub)
                   Ui.Launcher(0).Show(hub)
                   Dim m As Form = Ui.Master(hub)
                   ' 9212 is tried first. The first message must therefore be the refusal, and the
                   ' second must name TI-DEL, the sheet that was deleted.
                   For Each id As Integer In {9212, 9211}
                       SelectSheet(m, id)
                       Ui.Find(Of Button)(m, "CmdDelete").PerformClick()
                   Next
               End Sub)
        Assert.Equal(2, ui.Messages.Count)
        Assert.Contains("Cannot delete related data", ui.Messages(0))
        Assert.Contains("TI-DEL", ui.Messages(1))
        ' The used header survives, and both the header and the detail rows of 9211 are gone.
        Assert.Equal(1, Seed.Count("ratesheetheader", 9212))
        Assert.Equal(0, Seed.Count("ratesheetheader", 9211))
        Assert.Equal(0, Seed.Count("ratesheetdetail", 9211))
    End Sub

    <Fact>
    Public Sub EditLocksVerifiedSheet()
        Seed.Reference()
        Seed.Sheet(9221, "TI-OPEN", False)
        Seed.Sheet(9222, "TI-DONE", True)
        Dim okEnabled As New List(Of Boolean)
        Dim descLocked As New List(Of Boolean)
        ' Answer is set to No for any question the screens ask during the run.
        Dim ui As New Ui With {.Answer = "No"}
        ' This handler serves the first frmRates, the one for 9222. Both handlers record the OK
        ' button's state and whether the description is read-only, then close the form.
        ui.OnForm("frmRates", Sub(f)
                                  okEnabled.Add(Ui.Find(Of Button)(f, "cmdOk").Enabled)
                                  descLocked.Add(Ui.Find(Of TextBox)(f, "txtDesc").ReadOnly)
                                  f.Close()
                              End Sub)
        ui.Run(Sub(hub)
                   For Each id As Integer In {9222, 9221}
                       Ui.Edit(id)
                       ' A second handler is registered only after 9222's edit, for 9221's form.
                       ' The results are therefore in the order verified first, then open: OK
                       ' {False, True} and read-only {True, False}.
                       If id = 9222 Then ui.OnForm("frmRates", Sub(f)
                                                                  okEnabled.Add(Ui.Find(Of Button)(f, "cmdOk").Enabled)
                                                                  descLocked.Add(Ui.Find(Of TextBox)(f, "txtDesc").ReadOnly)
                                                                  f.Close()
                                                              End Sub)
                   Next
               End Sub)
        Assert.True(ui.Messages.Count = 0, String.Join(" | ", ui.Messages))
        Assert.Equal(New Boolean() {False, True}, okEnabled.ToArray())
        Assert.Equal(New Boolean() {True, False}, descLocked.ToArray())
    End Sub

    ''' <summary>Duplicate on the list opens a regular sheet's copy with the verify box enabled only for a user with verify rights ("V").</summary>
    <Fact>
    Public Sub DuplicateLeavesVerifyToUsersWithVerifyRights()
        Seed.Reference()
        Seed.Sheet(9225, "TI-DUPV", False)
        Ui.Exec("delete from userrightsdetails where companyid=1 and userid in (9273,9274)")
        ' Both users get module res, interface 1508. 9273 has rights NE and 9274 has NEV, so only
        ' 9274 has the V.
        Ui.Exec("insert into userrightsdetails(userid,companyid,modulecode,interfaceid,functionrights) values(9273,1,'res',1508,'NE'),(9274,1,'res',1508,'NEV')")
        Dim mayVerify As New List(Of Boolean)
        For Each user As Short In {9273S, 9274S}
            ' Each user gets a fresh Ui and its own run, and the message check is made for each
            ' run separately.
            Dim ui As New Ui With {.Answer = "No"}
            ui.OnForm("frmRates", Sub(f)
                                      mayVerify.Add(Ui.Find(Of CheckBox)(f, "chkVerified").Enabled)
                                      f.Close()
                                  End Sub)
            ui.Run(Sub(hub)
                       Dim sheets As SpecialRate.clsSpecialRate = Ui.Launcher(0)
                       ' intUserID is set before Show, so the list and the Duplicate it starts
                       ' work as that user.
                       sheets.intUserID = user
                       sheets.Show(hub)
                       Dim m As Form = Ui.Master(hub)
                       SelectSheet(m, 9225)
                       Ui.Find(Of Button)(m, "cmdDuplicate").PerformClick()
                   End Sub)
            Assert.True(ui.Messages.Count = 0, String.Join(" | ", ui.Messages))
        Next
        ' The order follows the users: 9273 without V cannot tick verify, and 9274 can.
        Assert.Equal(New Boolean() {False, True}, mayVerify.ToArray())
    End Sub

    <Fact>
    Public Sub SearchWithAnApostropheListsTheSheet()
        Seed.Reference()
        ' The code contains an apostrophe, and the search below types only its start, "TI-O'N".
        Seed.Sheet(9204, "TI-O'NEIL", False)
        Dim listed As New List(Of Integer)
        Dim ui As New Ui
        ui.Run(Sub(hub)
                   Ui.Launcher(0).Show(hub)
                   Dim m As Form = Ui.Master(hub)
                   Dim search As ComboBox = Ui.Find(Of ComboBox)(m, "cboSearch")
                   ' FindStringExact returns -1 when the entry is missing. That would leave no
                   ' search column chosen.
                   search.SelectedIndex = search.FindStringExact("Rate Sheet Code")
                   Ui.Find(Of TextBox)(m, "txtsearch").Text = "TI-O'N"
                   For Each row As UltraGridRow In Ui.Find(Of UltraGrid)(m, "ugMasterGrid").Rows
                       ' Only rows left visible by the filter are collected, so the expected
                       ' result is just 9204.
                       If Not row.IsFilteredOut Then listed.Add(CInt(row.Cells(0).Value))
                   Next
               End Sub)
        Assert.Empty(ui.Messages)
        Assert.Equal(New Integer() {9204}, listed.ToArray())
    End Sub

    ''' <summary>Down in the list when no sheet is valid on the process date.</summary>
    <Fact>
    Public Sub DownInAnEmptyListKeepsTheList()
        ' The value starts at -1, so a run that never reaches the count fails instead of passing
        ' with 0.
        Dim rows As Integer = -1
        Dim ui As New Ui
        ui.Run(Sub(hub)
                   Dim launcher As SpecialRate.clsSpecialRate = Ui.Launcher(0)
                   ' 2099 lies past the 2030 periods the seeds use, so no sheet is valid and the
                   ' grid opens empty.
                   launcher.dtProcessDate = New Date(2099, 1, 1)
                   launcher.Show(hub)
                   Dim grid As UltraGrid = Ui.Find(Of UltraGrid)(Ui.Master(hub), "ugMasterGrid")
                   ' Down on an empty grid must neither raise a message nor change the row count.
                   Ui.Press(grid, Keys.Down)
                   rows = grid.Rows.Count
               End Sub)
        Assert.Empty(ui.Messages)
        Assert.Equal(0, rows)
    End Sub

    ''' <summary>A sheet of two periods and no facility rates, whose facility rate cells are walked by Down from the first.</summary>
    <Fact>
    Public Sub FacilityRatesAreWalkedByTheArrows()
        Dim ui As New Ui With {.Answer = "No"}
        Seed.Reference()
        ' The seeded period ends on 2030-06-30, and period 2 covers the rest of the year with its
        ' own accommodation row at 160. The facility grid should therefore show two rows.
        Seed.Sheet(9264, "TI-ARROWS", False, toDate:="2030-06-30")
        Ui.Exec("insert into ratesheetdetail(companyid,ratesheetid,ratecodeperiodid,startdate,enddate,tourleaderrate,childtransdiscount) values(1,9264,2,'2030-07-01','2030-12-31',0,0)")
        Ui.Exec("insert into ratesheetaccodetail(companyid,ratesheetid,ratesheetperiodid,rateaccid,roomcategoryid,roomtypeid,mealplanid,rate,childrate,sprate) values(1,9264,2,2,9201,9201,9201,160,40,0)")
        Dim rows As Integer
        ui.OnForm("frmRates", Sub(f)
                                  ' Tab 5 is selected before reading ugFacilityDetails, and the
                                  ' row count is taken there.
                                  Ui.Find(Of Infragistics.Win.UltraWinTabControl.UltraTabControl)(f, "ugMstrTab").Tabs(5).Selected = True
                                  Dim facilities As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugFacilityDetails")
                                  rows = facilities.Rows.Count
                                  ' Editing starts in cell 3 of the first row, and two Downs go
                                  ' from row 0 to row 1 and then past the last row. No message may
                                  ' result.
                                  facilities.ActiveCell = facilities.Rows(0).Cells(3)
                                  facilities.PerformAction(UltraGridAction.EnterEditMode)
                                  Ui.KeyIn(f, Keys.Down, Keys.Down)
                                  f.Close()
                              End Sub)
        ui.Run(Sub(hub) Ui.Edit(9264))
        Assert.Equal(2, rows)
        Assert.True(ui.Messages.Count = 0, String.Join(" | ", ui.Messages))
    End Sub

    ''' <summary>A selling sheet of two periods, made from a buying sheet that another selling sheet of the operator was made from too.</summary>
    <Fact>
    Public Sub SellingSheetShowsEachPeriodsCancellationPolicy()
        Dim ui As New Ui With {.Answer = "No"}
        Seed.Reference()
        Seed.Sheet(9260, "TI-SELL-BUY", True)
        ' 9261 and 9262 both take the verified buying sheet 9260 as refno, under the same tour
        ' operator. Only 9261 gets the second period.
        Seed.Sheet(9261, "TI-SELL", False, refno:=9260, toid:=Seed.TourOp, toDate:="2030-06-30")
        Seed.Sheet(9262, "TI-SELL-OLD", False, refno:=9260, toid:=Seed.TourOp)
        Ui.Exec("insert into ratesheetdetail(companyid,ratesheetid,ratecodeperiodid,startdate,enddate,tourleaderrate,childtransdiscount) values(1,9261,2,'2030-07-01','2030-12-31',0,0)")
        Ui.Exec("insert into ratesheetaccodetail(companyid,ratesheetid,ratesheetperiodid,rateaccid,roomcategoryid,roomtypeid,mealplanid,rate,childrate,sprate) values(1,9261,2,2,9201,9201,9201,160,40,0)")
        For Each period As Integer In {1, 2}
            ' One cancellation policy is added per period of 9261, with cancellation id 9260 +
            ' period: 9261 for period 1 and 9262 for period 2.
            Ui.Exec("insert into cancellationpolicytype(cancellationid,companyid,ratesheetid,periodid,fromday,today,accommodation,accommodationbit,transport,transferpercentage,supplement,facility,extra,extrabit,policytype) values(@p0,1,9261,@p1,0,7,100,0,0,0,0,0,0,0,3)", 9260 + period, period)
        Next
        Dim shown As New List(Of String)
        ui.OnForm("frmRates", Sub(f)
                                  For Each row As UltraGridRow In Ui.Find(Of UltraGrid)(f, "ugCancellationGrid").Rows
                                      ' Each shown line joins cell 11 and cell 0, for example "1
                                      ' 01/Jan/2030 to 30/Jun/2030" for the first period.
                                      shown.Add(row.Cells(11).Text & " " & row.Cells(0).Text)
                                  Next
                                  f.Close()
                              End Sub)
        ui.Run(Sub(hub)
                   Ui.Launcher(0).Show(hub)
                   Dim m As Form = Ui.Master(hub)
                   ' optTo is checked before 9261, which is seeded with a tour operator, is picked
                   ' from the list.
                   Ui.Find(Of RadioButton)(m, "optTo").Checked = True
                   SelectSheet(m, 9261)
                   Ui.Find(Of Button)(m, "CmdEdit").PerformClick()
               End Sub)
        Assert.True(ui.Messages.Count = 0, String.Join(" | ", ui.Messages))
        Assert.Equal(New String() {"1 01/Jan/2030 to 30/Jun/2030", "2 01/Jul/2030 to 31/Dec/2030"}, shown.ToArray())
    End Sub

    ''' <summary>A sheet whose periods are all gone opens for edit with the rest of its header, its notes.</summary>
    <Fact>
    Public Sub SheetWithoutPeriodsOpensWithItsNotes()
        Dim ui As New Ui With {.Answer = "No"}
        Seed.Reference()
        Seed.Sheet(9226, "TI-EMPTY", False)
        ' The accommodation rows are removed before their periods, which leaves a header with
        ' notes and nothing else.
        Ui.Exec("delete from ratesheetaccodetail where companyid=1 and ratesheetid=9226")
        Ui.Exec("delete from ratesheetdetail where companyid=1 and ratesheetid=9226")
        Ui.Exec("update ratesheetheader set notes='Empty sheet notes' where companyid=1 and ratesheetid=9226")
        Dim notes As String = Nothing
        ui.OnForm("frmRates", Sub(f)
                                  notes = Ui.Find(Of TextBox)(f, "txtNotes").Text
                                  f.Close()
                              End Sub)
        ui.Run(Sub(hub) Ui.Edit(9226))
        Assert.Equal("Empty sheet notes", notes)
    End Sub

    ''' <summary>After an Alt shortcut (Alt+E, the resort label) the tab control gets the focus on the notes tab, then on the cancellation tab.</summary>
    <Fact>
    Public Sub AltShortcutFocusesTheNotesAndCancellationTabs()
        Dim ui As New Ui With {.Answer = "No"}
        Seed.Reference()
        Seed.Sheet(9227, "TI-ALTTAB", False)
        Dim focused As New List(Of String)
        ui.OnForm("frmRates", Sub(f)
                                  Dim tabs As Infragistics.Win.UltraWinTabControl.UltraTabControl = Ui.Find(Of Infragistics.Win.UltraWinTabControl.UltraTabControl)(f, "ugMstrTab")
                                  Dim keyDown As Reflection.MethodInfo = GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic)
                                  For Each index As Integer In {6, 7}
                                      ' Each round starts with the focus on txtRateCode, so the
                                      ' focus found afterwards comes from the shortcut and the
                                      ' tab.
                                      Ui.Find(Of TextBox)(f, "txtRateCode").Focus()
                                      tabs.Tabs(index).Selected = True
                                      ' OnKeyDown is protected, so Alt+E reaches the form through
                                      ' reflection.
                                      keyDown.Invoke(f, New Object() {New KeyEventArgs(Keys.E Or Keys.Alt)})
                                      tabs.Focus()
                                      ' DoEvents lets queued focus changes finish before
                                      ' ActiveControl is read. An empty name is recorded when
                                      ' nothing is active.
                                      Application.DoEvents()
                                      focused.Add(If(f.ActiveControl Is Nothing, "", f.ActiveControl.Name))
                                  Next
                                  f.Close()
                              End Sub)
        ui.Run(Sub(hub) Ui.Edit(9227))
        ' With tab 6 selected, the focus must end in txtNotes, and with tab 7 it must end in
        ' ugCancellationGrid.
        Assert.Equal(New String() {"txtNotes", "ugCancellationGrid"}, focused.ToArray())
    End Sub
End Class
