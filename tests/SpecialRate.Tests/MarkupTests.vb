Imports Infragistics.Win.UltraWinGrid
Imports Xunit

''' <summary>
''' The selling markup as a user gives it: the rate sheet list on Selling Rate, then New (the resort
''' and its verified buying sheet on the rates form, then frmMarkup) or Duplicate (frmMarkup alone).
''' Each step works in a posted call, so a modal dialog it opens does not hold up the next steps.
''' </summary>
Public Class MarkupTests
    ''' <summary>
    ''' Id of the buying sheet seeded by the first test. ClearSelling finds that test's selling
    ''' sheets by a refno equal to this id, and the markup values asserted there are built on the
    ''' rows SeedExtras puts on it.
    ''' </summary>
    Private Const Buying As Integer = 9291

    ''' <summary>Transfer, facility, supplement and cancellation rows on the buying sheet, ids 9291.</summary>
    Private Shared Sub SeedExtras()
        ' Each lookup row is deleted and then inserted again, so a rerun does not hit a duplicate
        ' id. The sheet detail rows below have no delete of their own, so SeedExtras must run
        ' after Seed.Sheet has just rebuilt the buying sheet, as the first test does.
        Ui.Exec("delete from transfertype where companyid=1 and transfertypeid=9291")
        Ui.Exec("insert into transfertype(companyid,transfertypeid,transfertypecode,transferdescription,dorder) values(1,9291,'SPD','Speedboat',1)")
        Ui.Exec("delete from facilities where companyid=1 and fsid=9291")
        Ui.Exec("insert into facilities(companyid,fsid,fscode,fsdescription) values(1,9291,'SPA','Spa')")
        Ui.Exec("delete from supplements where companyid=1 and supplementid=9291")
        Ui.Exec("insert into supplements(companyid,supplementid,supplementcode,supplementdetails) values(1,9291,'GAL','Gala dinner')")
        ' Buying rates 60/30/10 for adult, child and infant. With the markups typed in the first
        ' test (5, then 2 and 1 on the child grid) they become the asserted 65, 32 and 11.
        Ui.Exec("insert into ratesheettransferdetail(companyid,ratesheetid,ratesheetperiodid,transferid,rate,childrate,infantrate) values(1,@p0,1,9291,60,30,10)", Buying)
        ' Facility rate 20. Plus the typed markup of 3, this gives the asserted 23.
        Ui.Exec("insert into ratesheetfacilitydetail(companyid,ratesheetid,ratecodeperiodid,facilityid,rate) values(1,@p0,1,9291,20)", Buying)
        ' Supplement rate 80. Plus the typed markup of 4, this gives 84.
        Ui.Exec("insert into ratesheetsuppdetail(companyid,ratesheetid,ratesheetperiodid,supplementid,rate,childsupplement) values(1,@p0,1,9291,80,0)", Buying)
        ' Cancellation row with accommodation 100. The first test expects the selling sheet to
        ' carry the same 100, since no markup touches it.
        Ui.Exec("insert into cancellationpolicytype(cancellationid,companyid,ratesheetid,periodid,fromday,today,accommodation,policytype) values(9291,1,@p0,1,0,7,100,1)", Buying)
    End Sub

    ''' <summary>Removes the selling sheets made from the buying sheet by an earlier run.</summary>
    Private Shared Sub ClearSelling(ByVal buyingId As Integer)
        Do
            ' min() over no rows still returns one row holding NULL, which ends the loop. Each
            ' pass takes the lowest remaining id, so every selling sheet with this refno is
            ' cleared, one per pass.
            Dim id As Object = Ui.Scalar("select min(ratesheetid) from ratesheetheader where companyid=1 and refno=@p0", buyingId)
            If id Is Nothing OrElse IsDBNull(id) Then Exit Do
            ' Seed.Clear has to remove the header row of this id, or the same id would come back
            ' on the next pass.
            Seed.Clear(CInt(id))
        Loop
    End Sub

    ''' <summary>On the rates form: the resort, then the buying sheet id in the operators' grid, OK; the form closes after.</summary>
    Private Shared Sub OnRates(ByVal ui As Ui, ByVal id As Integer, ByVal errors As List(Of Exception), Optional ByVal separate As Boolean = False)
        ' The handler only posts its work to the form's message loop. The form then shows and
        ' enters its modal loop first, and the posted steps run inside it.
        ui.OnForm("frmRates", Sub(f) f.BeginInvoke(New MethodInvoker(
            Sub()
                Try
                    ' The resort is chosen before the grid pick, so the operators' grid is read
                    ' after the resort is set.
                    Ui.Find(Of ComboBox)(f, "cboToResort").SelectedValue = Seed.Resort
                    If separate Then Ui.Find(Of RadioButton)(f, "optSeperate").Checked = True
                    Ui.Pick(Ui.Find(Of UltraGrid)(f, "ugTourOprator"), 0, id)
                    Ui.Find(Of Button)(f, "cmdToOk").PerformClick()
                Catch ex As Exception
                    ' Exceptions on the UI thread are kept in the list, not thrown, because they
                    ' would not reach the test. Each test asserts the list is empty after RunList
                    ' returns.
                    errors.Add(ex)
                Finally
                    ' The form is closed on success and on failure alike, so a failed step cannot
                    ' leave a modal form blocking the steps that follow.
                    f.Close()
                End Try
            End Sub)))
    End Sub

    ''' <summary>On frmMarkup: notes the operators offered, ticks the toids alone, types the markups, OK.</summary>
    Private Shared Sub OnMarkup(ByVal ui As Ui, ByVal toids As Integer(), ByVal offered As List(Of String), ByVal errors As List(Of Exception), ByVal markups As Action(Of Form))
        ' Register this before RunList. The form is opened during RunList, and the handler must
        ' already be in place to catch it.
        ui.OnForm("frmMarkup", Sub(f) f.BeginInvoke(New MethodInvoker(
            Sub()
                Try
                    For Each item As ListViewItem In Ui.Find(Of ListView)(f, "lvwTourOp").Items
                        ' Every listed operator is recorded before ticking, so a test can assert
                        ' which operators were offered as well as which were chosen.
                        offered.Add(item.SubItems(1).Text)
                        ' The second column is compared with each toid as text. A row is ticked
                        ' only if its code matches one of the requested toids, so rows ticked by
                        ' default are cleared.
                        item.Checked = toids.Any(Function(t) item.SubItems(1).Text = CStr(t))
                    Next
                    ' The caller's action fills in the markup grids. It runs after the ticks and
                    ' before OK, so the grids can depend on the chosen operators.
                    markups(f)
                    Ui.Find(Of Button)(f, "cmdOk").PerformClick()
                Catch ex As Exception
                    errors.Add(ex)
                    ' The form is closed only on failure. On success, the OK click is left to
                    ' close the form itself.
                    f.Close()
                End Try
            End Sub)))
    End Sub

    ''' <summary>Opens the list on Selling Rate, selects sheet id (0: none) and clicks the button.</summary>
    Private Shared Sub RunList(ByVal ui As Ui, ByVal id As Integer, ByVal button As String)
        ui.Run(Sub(hub)
                   Ui.Launcher(0).Show(hub)
                   Dim m As Form = Ui.Master(hub)
                   ' The optTo option is set before the master grid is picked, so the pick and the
                   ' button act on the list that option shows.
                   Ui.Find(Of RadioButton)(m, "optTo").Checked = True
                   ' An id of 0 selects no row, which New needs and Duplicate does not.
                   Ui.Pick(Ui.Find(Of UltraGrid)(m, "ugMasterGrid"), 0, id)
                   Ui.Find(Of Button)(m, button).PerformClick()
               End Sub)
    End Sub

    ''' <summary>RunList for a new sheet with the detailed rate sheet and the separate meal-plan markup settings on, then set back.</summary>
    Private Shared Sub RunNewUnderDetailedSeparate(ByVal ui As Ui)
        ' The current values of both settings are read first, so the Finally block can put them
        ' back whatever the test did.
        Dim detailed As Object = Ui.Scalar("select detailedratesheet from settings where companyid=1")
        Dim separate As Object = Ui.Scalar("select seperatemealplanmarkup from settings where companyid=1")
        Ui.Exec("update settings set detailedratesheet=1, seperatemealplanmarkup=1 where companyid=1")
        Try
            RunList(ui, 0, "cmdnew")
        Finally
            ' The settings are restored even if RunList throws, so later tests see the settings as
            ' they were before.
            Ui.Exec("update settings set detailedratesheet=@p0, seperatemealplanmarkup=@p1 where companyid=1", detailed, separate)
        End Try
    End Sub

    Private Shared Function Value(ByVal sql As String, ByVal id As Integer) As Decimal
        ' The where clause is appended here, so the sql passed in must be a plain select with no
        ' where of its own. For example, "select rate from ratesheetfacilitydetail" becomes a
        ' select filtered to company 1 and the given sheet.
        Return CDec(Ui.Scalar(sql & " where companyid=1 and ratesheetid=@p0", id))
    End Function

    <Fact>
    Public Sub MarkupWritesSellingSheetForTheOperator()
        Seed.Reference()
        ClearSelling(Buying)
        ' The buying sheet is rebuilt only after ClearSelling, so no selling sheet left by an
        ' earlier run still refers to it.
        Seed.Sheet(Buying, "TI-MARKUP", True)
        SeedExtras()
        Dim errors As New List(Of Exception)
        Dim offered As New List(Of String)
        Dim ui As New Ui With {.Answer = "No"}
        ' Both handlers are registered before RunList starts New. The rates form comes first and
        ' frmMarkup opens after it.
        OnRates(ui, Buying, errors)
        OnMarkup(ui, {Seed.TourOp}, offered, errors,
                 Sub(f)
                     ' Each entry gives a grid, a column and a markup. On the child transfer grid,
                     ' column 2 holds the child markup (30+2=32) and column 3 the infant markup
                     ' (10+1=11).
                     For Each c As Object() In {New Object() {"ugTourRoomRate", 3, "25"}, New Object() {"ugTourRoomRateChild", 2, "10"},
                                                New Object() {"ugTourTransRate", 2, "5"}, New Object() {"ugTourTransChildRate", 2, "2"},
                                                New Object() {"ugTourTransChildRate", 3, "1"}, New Object() {"ugTourFacilityRate", 2, "3"},
                                                New Object() {"ugTourSuppRate", 2, "4"}}
                         Ui.Find(Of UltraGrid)(f, CStr(c(0))).Rows(0).Cells(CInt(c(1))).Value = c(2)
                     Next
                 End Sub)
        RunList(ui, 0, "cmdnew")
        Assert.Empty(errors)
        ' The join of all messages is the failure text, so a failing run shows what the user would
        ' have been told.
        Assert.True(ui.Messages.Count = 0, String.Join(" | ", ui.Messages))
        Assert.Contains(CStr(Seed.TourOp), offered)

        ' There must be exactly one selling sheet for this buying sheet. More than one would mean
        ' the markup wrote a sheet per operator listed, not per operator ticked.
        Assert.Equal(1, CInt(Ui.Scalar("select count(*) from ratesheetheader where companyid=1 and refno=@p0", Buying)))
        Dim sheet As Object = Ui.Scalar("select ratesheetid from ratesheetheader where companyid=1 and refno=@p0 and toid=@p1 and tobit=1 and sprate=0 and resortid=@p2 and marketid=@p3", Buying, Seed.TourOp, Seed.Resort, Seed.Market)
        Assert.NotNull(sheet)
        Dim id As Integer = CInt(sheet)
        Assert.Equal(New Date(2030, 12, 31), CDate(Ui.Scalar("select enddate from ratesheetdetail where companyid=1 and ratecodeperiodid=1 and ratesheetid=@p0", id)))
        ' 175 is the room markup of 25 on top of the 150 room rate that a Seed.Sheet sheet
        ' carries, as the duplicate test's copy shows.
        Assert.Equal(175D, Value("select rate from ratesheetaccodetail", id))
        Assert.Equal(50D, Value("select childrate from ratesheetaccodetail", id))
        Assert.Equal(65D, Value("select rate from ratesheettransferdetail", id))
        Assert.Equal(32D, Value("select childrate from ratesheettransferdetail", id))
        Assert.Equal(11D, Value("select infantrate from ratesheettransferdetail", id))
        Assert.Equal(23D, Value("select rate from ratesheetfacilitydetail", id))
        Assert.Equal(84D, Value("select rate from ratesheetsuppdetail", id))
        Assert.Equal(100D, Value("select accommodation from cancellationpolicytype", id))
    End Sub

    ''' <summary>
    ''' Duplicate on the selling list copies the selected operator's sheet to another operator; the
    ''' copy still refers to the resort sheet, so the operators that have one are not offered again.
    ''' </summary>
    <Fact>
    Public Sub DuplicateCopiesSellingSheetUnderTheResortSheet()
        ' No rates form handler is set up, because Duplicate goes straight to frmMarkup.
        Const ResortSheet As Integer = 9293, Selling As Integer = 9294, Other As Integer = 9292
        Dim errors As New List(Of Exception)
        Dim offered As New List(Of String)
        Dim ui As New Ui With {.Answer = "No"}
        Seed.Reference()
        Ui.Exec("delete from touroperator where companyid=1 and toid=@p0", Other)
        Ui.Exec("insert into touroperator(companyid,toid,toname,tocode) values(1,@p0,'Other Tours','OT')", Other)
        ClearSelling(ResortSheet)
        ' The seeded selling sheet's id is also used as a refno here, so any sheet that refers to
        ' it is cleared before the sheet is rebuilt.
        ClearSelling(Selling)
        Seed.Sheet(ResortSheet, "TI-DUP", True)
        ' This is the existing selling sheet. It refers to ResortSheet and belongs to Seed.TourOp,
        ' so that operator must not be offered again.
        Seed.Sheet(Selling, "TI-DUP", True, refno:=ResortSheet, toid:=Seed.TourOp)
        ' The markup action is empty, so the copy should carry the room rate unchanged: the
        ' asserted 150.
        OnMarkup(ui, {Other}, offered, errors, Sub(f)
                                             End Sub)
        RunList(ui, Selling, "cmdDuplicate")
        Assert.Empty(errors)
        Assert.True(ui.Messages.Count = 0, String.Join(" | ", ui.Messages))
        Assert.Contains(CStr(Other), offered)
        Assert.DoesNotContain(CStr(Seed.TourOp), offered)
        ' The copy is looked up under ResortSheet, not under Selling. The copy refers to the
        ' resort sheet, not to the sheet it was duplicated from.
        Dim copy As Object = Ui.Scalar("select ratesheetid from ratesheetheader where companyid=1 and refno=@p0 and toid=@p1 and tobit=1", ResortSheet, Other)
        Assert.NotNull(copy)
        Assert.Equal(150D, Value("select rate from ratesheetaccodetail", CInt(copy)))
    End Sub

    ''' <summary>New markup for two operators at once writes a selling sheet of its own for each.</summary>
    <Fact>
    Public Sub MarkupForTwoOperatorsWritesASheetForEach()
        Const Resort As Integer = 9289, Second As Integer = 9274
        Dim errors As New List(Of Exception)
        Dim ui As New Ui With {.Answer = "No"}
        Seed.Reference()
        Ui.Exec("delete from touroperator where companyid=1 and toid=@p0", Second)
        ' A second operator is inserted fresh, so frmMarkup has two operators it can tick.
        Ui.Exec("insert into touroperator(companyid,toid,toname,tocode) values(1,@p0,'Second Tours','ST')", Second)
        ClearSelling(Resort)
        Seed.Sheet(Resort, "TI-TWO-TO", True)
        OnRates(ui, Resort, errors)
        OnMarkup(ui, {Seed.TourOp, Second}, New List(Of String), errors,
                 Sub(f)
                     Ui.Find(Of UltraGrid)(f, "ugTourRoomRate").Rows(0).Cells(3).Value = "25"
                     Ui.Find(Of UltraGrid)(f, "ugTourRoomRateChild").Rows(0).Cells(2).Value = "10"
                 End Sub)
        RunList(ui, 0, "cmdnew")
        Assert.Empty(errors)
        Assert.True(ui.Messages.Count = 0, String.Join(" | ", ui.Messages))
        ' Seed.Rows joins the values with ";". Ordered by toid, the result names both operators,
        ' one sheet each.
        Assert.Equal(Seed.TourOp & ";" & Second, Seed.Rows("select toid from ratesheetheader where companyid=1 and refno=@p0 order by toid", Resort))
        Assert.Equal("2", Seed.Rows("select count(distinct ratesheetid) from ratesheetheader where companyid=1 and refno=@p0", Resort))
        ' Both sheets get the same 150+25 room rate, so the markup applies to each operator, not
        ' only the first.
        Assert.Equal("175.0000;175.0000", Seed.Rows("select rate from ratesheetaccodetail where companyid=1 and ratesheetid in (select ratesheetid from ratesheetheader where companyid=1 and refno=@p0)", Resort))
    End Sub

    '''
    ''' Detailed sheets with a separate meal-plan markup, per period: the adult markup of a meal plan with
    ''' a two-letter name is added per adult on top of the room markup.
    '''
    <Fact>
    Public Sub MealPlanMarkupOfAShortMealPlanIsAdded()
        Const Resort As Integer = 9288
        Dim errors As New List(Of Exception)
        Dim ui As New Ui With {.Answer = "No"}
        Seed.Reference()
        Ui.Exec("delete from mealplans where mealid=9202 and companyid=1")
        ' The meal plan's description is the two-letter 'BB', so it counts as the short meal plan
        ' this test is about.
        Ui.Exec("insert into mealplans(companyid,mealid,mealcode,mealdescription,dorder) values(1,9202,'RTBB','BB',2)")
        ClearSelling(Resort)
        Seed.Sheet(Resort, "TI-MEAL", True)
        ' Every accommodation row of the sheet is moved onto the short meal plan, so the meal-plan
        ' markup applies to it.
        Ui.Exec("update ratesheetaccodetail set mealplanid=9202 where companyid=1 and ratesheetid=@p0", Resort)
        Ui.Exec("delete from resortroommaxlimit where companyid=1 and resortid=@p0", Seed.Resort)
        ' A max limit row is set for room category 9201 with maximum rate 100, in the seeded
        ' resort and market.
        Ui.Exec("insert into resortroommaxlimit(companyid,maxlimitid,resortid,marketid,roomcatid,maximumrate) values(1,9288,@p0,@p1,9201,100)", Seed.Resort, Seed.Market)
        ' separate:=True ticks the optSeperate option on the rates form before OK.
        OnRates(ui, Resort, errors, separate:=True)
        OnMarkup(ui, {Seed.TourOp}, New List(Of String), errors,
                 Sub(f)
                     Dim rooms As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugTourRoomRate")
                     ' Column 2 of the room grid is the max limit column. The next test types text
                     ' into it.
                     rooms.Rows(0).Cells(2).Value = 10
                     rooms.Rows(0).Cells(3).Value = "25"
                     Ui.Find(Of UltraGrid)(f, "ugTourRoomRateChild").Rows(0).Cells(2).Value = "10"
                     Dim meals As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugMealPlanMarkup")
                     For Each row As UltraGridRow In meals.Rows
                         ' Every meal plan row gets an adult markup of 5.
                         row.Cells(2).Value = "5"
                     Next
                 End Sub)
        RunNewUnderDetailedSeparate(ui)
        Assert.Empty(errors)
        Assert.True(ui.Messages.Count = 0, String.Join(" | ", ui.Messages))
        ' 185 is 10 above the 175 that the same room markup of 25 gives in the other tests. The
        ' extra 10 comes from the meal-plan markup.
        Assert.Equal("185.0000", Seed.Rows("select a.rate from ratesheetaccodetail a inner join ratesheetheader h on h.companyid=a.companyid and h.ratesheetid=a.ratesheetid where h.companyid=1 and h.refno=@p0", Resort))
    End Sub
    ''' <summary>A max limit typed as text on a detailed sheet with a separate meal-plan markup stops the save with an error.</summary>
    <Fact>
    Public Sub MaxLimitTypedAsTextStopsTheSave()
        Const Resort As Integer = 9287
        Dim errors As New List(Of Exception)
        Dim report As String = ""
        Dim ui As New Ui With {.Answer = "No"}
        Seed.Reference()
        ClearSelling(Resort)
        Seed.Sheet(Resort, "TI-MAXTXT", True)
        OnRates(ui, Resort, errors, separate:=True)
        ' This test does not use OnMarkup. After OK, the handler must find and close the error
        ' form that the save raises.
        ui.OnForm("frmMarkup", Sub(f) f.BeginInvoke(New MethodInvoker(
            Sub()
                Try
                    For Each item As ListViewItem In Ui.Find(Of ListView)(f, "lvwTourOp").Items
                        item.Checked = item.SubItems(1).Text = CStr(Seed.TourOp)
                    Next
                    Dim rooms As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugTourRoomRate")
                    ' Text where a number is expected is what should stop the save.
                    rooms.Rows(0).Cells(2).Value = "ten"
                    rooms.Rows(0).Cells(3).Value = "25"
                    Ui.Find(Of UltraGrid)(f, "ugTourRoomRateChild").Rows(0).Cells(2).Value = "10"
                    For Each row As UltraGridRow In Ui.Find(Of UltraGrid)(f, "ugMealPlanMarkup").Rows
                        row.Cells(2).Value = "5"
                    Next
                    Ui.Find(Of Button)(f, "cmdOk").PerformClick()
                    ' The list is copied first, so closing a form inside the loop does not change
                    ' the collection being walked.
                    For Each shown As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        ' Only a visible frmException is read. A hidden one could be left over
                        ' from an earlier test.
                        If shown.Name <> "frmException" OrElse Not shown.Visible Then Continue For
                        report = Ui.Find(Of TextBox)(shown, "txtDescription").Text
                        Ui.Find(Of Button)(shown, "cmdOk").PerformClick() ' closed, not left to a later test's thread
                    Next
                Catch ex As Exception
                    errors.Add(ex)
                Finally
                    If Not f.IsDisposed AndAlso f.Visible Then f.Close() ' the user leaves a refused markup
                End Try
            End Sub)))
        RunNewUnderDetailedSeparate(ui)
        Assert.Empty(errors)
        ' The error text must quote the typed value, which ties the failure to the max limit cell.
        Assert.Contains("""ten""", report)
        ' No header refers to the resort sheet, so the refused markup wrote no selling sheet.
        Assert.Equal(0, CInt(Ui.Scalar("select count(*) from ratesheetheader where companyid=1 and refno=@p0", Resort)))
    End Sub
End Class
