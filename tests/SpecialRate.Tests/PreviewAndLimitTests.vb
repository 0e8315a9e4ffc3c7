Imports System.Reflection
Imports Infragistics.Win.UltraWinGrid
Imports Xunit

''' <summary>
''' The rate sheet list's Preview (the Crystal report through frmReport) and its Set Resort Max Rate
''' dialog (frmMaxLimitMaster with frmMaxValue), ids 9251 and up.
''' </summary>
Public Class PreviewAndLimitTests

    ''' <summary>Runs body with the company's setting (a column of settings) at 1, then puts it back.</summary>
    Private Shared Sub WithSetting(ByVal column As String, ByVal body As Action)
        ' The old value is read before the update so that the Finally block can write it back
        ' whether body passes or throws, and later tests see the setting as it was found.
        Dim saved As Object = Ui.Scalar("select " & column & " from settings where companyid=1")
        Ui.Exec("update settings set " & column & "=1 where companyid=1")
        Try
            body()
        Finally
            ' The saved value goes back as the parameter @p0, so it is passed as a value and not
            ' spliced into the SQL text.
            Ui.Exec("update settings set " & column & "=@p0 where companyid=1", saved)
        End Try
    End Sub

    ''' <summary>Preview on two sheets in turn: each time the report names the sheet selected then.</summary>
    <Fact>
    Public Sub PreviewShowsTheSelectedSheet()
        Seed.Reference()
        Seed.Sheet(9251, "TI-PREV-A", False)
        Seed.Sheet(9252, "TI-PREV-B", False)
        Dim shown As New List(Of String)
        Dim screens As New Ui
        ' The frmReport handler is registered twice, once for each of the two Preview clicks
        ' below, and each one records the report viewer's text boxes and then closes the report.
        For i As Integer = 1 To 2
            screens.OnForm("frmReport", Sub(f)
                                       ' Find with True also searches nested controls. The (0)
                                       ' takes the first viewer found and throws if there is none,
                                       ' so a missing viewer fails the test at this point.
                                       For Each c As Control In f.Controls.Find("CrystalReportViewer", True)(0).Controls
                                           If TypeOf c Is TextBox Then shown.Add(c.Text)
                                       Next
                                       f.Close()
                                   End Sub)
        Next
        ' The whole run takes place with printratesheetincrystal at 1 for company 1, and the old
        ' value is restored afterwards.
        WithSetting("printratesheetincrystal",
                    Sub() screens.Run(Sub(hub)
                                          Ui.Launcher(0).Show(hub)
                                          Dim m As Form = Ui.Master(hub)
                                          Dim grid As UltraGrid = Ui.Find(Of UltraGrid)(m, "ugMasterGrid")
                                          Assert.True(Ui.Pick(grid, 0, 9251))
                                          ' OnClick is protected, so it is invoked by reflection.
                                          ' This raises the grid's Click for the row just picked,
                                          ' as a mouse click would, before the first Preview.
                                          GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, New Object() {EventArgs.Empty})
                                          Ui.Find(Of Button)(m, "cmdPreview").PerformClick()
                                          ' No Click is raised for the second sheet, so the second
                                          ' Preview has only the changed selection to go by.
                                          Assert.True(Ui.Pick(grid, 0, 9252)) ' as the arrow keys select it: no click
                                          Ui.Find(Of Button)(m, "cmdPreview").PerformClick()
                                      End Sub))
        ' The messages are joined into the failure text, so a failing run shows what was said.
        Assert.True(screens.Messages.Count = 0, String.Join(" | ", screens.Messages))
        Assert.Equal(2, shown.Count)
        For i As Integer = 0 To 1
            Assert.Contains("Report: rptRates", shown(i))
            ' For i = 0 the record filter must name 9251 and for i = 1 it must name 9252. This
            ' proves that each Preview followed the sheet selected at that moment, in click order.
            Assert.Contains("{RateSheetHeader.RateSheetId}=" & (9251 + i), shown(i))
            Assert.Contains("Rows: 1", shown(i))
        Next
    End Sub

    ''' <summary>Set Resort Max Rate: a new limit, its rate changed, then deleted.</summary>
    <Fact>
    Public Sub MaxLimitIsAddedChangedAndDeleted()
        Const Id As Integer = 9255
        Ui.Exec("delete from resortroommaxlimit where companyid=1 and resortid=@p0", Id)
        Ui.Exec("delete from resortroomcategory where companyid=1 and resortid=@p0", Id)
        Ui.Exec("delete from resort where companyid=1 and resortid=@p0", Id)
        ' The single id 9255 serves as resort, market and room category. This lets all three combo
        ' boxes below be set to the same Id. Leftover rows are deleted before each insert, so
        ' reruns start clean.
        Ui.Exec("insert into resort(companyid,resortid,name,resortcode) values(1,@p0,'Limit Isle','LI')", Id)
        Ui.Exec("delete from market where companyid=1 and marketid=@p0", Id)
        Ui.Exec("insert into market(companyid,marketid,marketcode,marketname) values(1,@p0,'LM','Limit Market')", Id)
        Ui.Exec("delete from roomcategory where companyid=1 and roomcategoryid=@p0", Id)
        Ui.Exec("insert into roomcategory(companyid,roomcategoryid,roomcategorycode,roomcategorydescription) values(1,@p0,'LRC','Limit Room')", Id)
        Ui.Exec("insert into resortroomcategory(companyid,resortid,roomcategoryid,active,dorder) values(1,@p0,@p0,1,1)", Id)
        ' max() returns one value, which is NULL once no limit row is left for the triple. That is
        ' how rates(3) shows the deletion.
        Dim rate As Func(Of Object) = Function() Ui.Scalar("select max(maximumrate) from resortroommaxlimit where companyid=1 and resortid=@p0 and marketid=@p0 and roomcatid=@p0", Id)
        Dim rates As New List(Of Object)
        Dim errors As New List(Of Exception)
        Dim screens As New Ui With {.Answer = "No"}
        ' On the next frmMaxValue: picks resort, market and category (a new limit), types the rate, OK.
        Dim onValue As Action(Of Boolean, String) =
            Sub(isNew, text) screens.OnForm("frmMaxValue", Sub(f) f.BeginInvoke(New MethodInvoker(
                Sub()
                    Try
                        ' A new limit needs resort, market and category chosen. An edit first
                        ' records the rate the dialog already shows, which becomes rates(1),
                        ' before typing the new one.
                        If isNew Then
                            For Each box As String In {"cboResort", "cboMarket", "cboRoomCategory"}
                                Ui.Find(Of ComboBox)(f, box).SelectedValue = Id
                            Next
                        Else
                            rates.Add(Ui.Find(Of TextBox)(f, "txtMaxLimitRate").Text)
                        End If
                        Ui.Find(Of TextBox)(f, "txtMaxLimitRate").Text = text
                        Ui.Find(Of Button)(f, "cmdOk").PerformClick()
                    Catch ex As Exception
                        errors.Add(ex)
                    End Try
                    ' If OK left the dialog open, the test records that and closes the dialog so
                    ' the master's flow can go on.
                    If f.Visible Then
                        errors.Add(New Exception("frmMaxValue stayed open"))
                        f.Close()
                    End If
                End Sub)))
        screens.OnForm("frmMaxLimitMaster", Sub(f) f.BeginInvoke(New MethodInvoker(
            Sub()
                Try
                    ' The frmMaxValue handler is set up before the click that opens the dialog,
                    ' because the dialog appears during the click.
                    onValue(True, "300")
                    Ui.Find(Of Button)(f, "cmdnew").PerformClick()
                    ' rates(0) is the rate stored after New with "300", so it must be 300.
                    rates.Add(rate())
                    ' Picking the row with Id in column 5 makes the new limit the target of the
                    ' Edit and Delete that follow.
                    Assert.True(Ui.Pick(Ui.Find(Of UltraGrid)(f, "ugMasterGrid"), 5, Id))
                    onValue(False, "275")
                    Ui.Find(Of Button)(f, "CmdEdit").PerformClick()
                    ' After the edit typed "275", rates(2) must be 275. The max() query confirms
                    ' that the row was updated rather than joined by a second row.
                    rates.Add(rate())
                    Assert.True(Ui.Pick(Ui.Find(Of UltraGrid)(f, "ugMasterGrid"), 5, Id))
                    screens.Answer = "Yes"
                    Ui.Find(Of Button)(f, "CmdDelete").PerformClick()
                    rates.Add(rate())
                Catch ex As Exception
                    errors.Add(ex)
                Finally
                    ' The master is closed in Finally so the run can end even when a step throws.
                    f.Close()
                End Try
            End Sub)))
        ' The dialog is opened with detailedratesheet at 1, and the old value is restored
        ' afterwards.
        WithSetting("detailedratesheet", Sub() screens.Run(Sub(hub)
                                                                Ui.Launcher(0).Show(hub)
                                                                Ui.Find(Of Button)(Ui.Master(hub), "cmdMaxLimit").PerformClick()
                                                            End Sub))
        Assert.Empty(errors)
        Assert.Equal(New String() {"Continue with same Resort ?", "Do you want to delete ?"}, screens.Messages.ToArray())
        Assert.Equal(300D, CDec(rates(0)))
        ' rates(1) is the text "300" read from the edit dialog, so CDec turns the string into 300.
        Assert.Equal(300D, CDec(rates(1)))
        Assert.Equal(275D, CDec(rates(2)))
        Assert.True(IsDBNull(rates(3)))
    End Sub
End Class
