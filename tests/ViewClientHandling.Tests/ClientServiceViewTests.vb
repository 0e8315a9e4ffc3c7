Imports Xunit
Imports Ui
Imports ClientData

''' <summary>
''' The client service search and view as the hub opens them: clsClientHandling.Show(mdiParent).
''' Against the SQL Server stand-in, with the rows of ClientData.
''' </summary>
<Collection("database")>
Public Class ClientServiceViewTests

    ''' <summary>
    ''' Each call returns a new launcher with the test database login, process date, company, user 1
    ''' and caption, so both tests start the form from the same settings.
    ''' </summary>
    Private Shared Function Launcher() As ViewClientHandling.clsClientHandling
        Return New ViewClientHandling.clsClientHandling With {
            .server = Server, .database = "reservation", .userid = "sa", .password = "sa",
            .dtmProductDate = ProcessDate, .intCompanyID = CompanyId, .intUserID = 1,
            .strMsgCaption = "Test", .strProjectKey = ProjectKey}
    End Function

    ''' <summary>
    ''' The grid is found by its control name inside the form, so renaming UgClientHandlingGrid
    ''' breaks both tests.
    ''' </summary>
    Private Shared Function Grid(ByVal frm As Form) As Infragistics.Win.UltraWinGrid.UltraGrid
        Return CType(Find(frm, "UgClientHandlingGrid"), Infragistics.Win.UltraWinGrid.UltraGrid)
    End Function

    <Fact>
    Public Sub SearchByServiceNumberListsThatService()
        ' Seed sits outside Try, so Remove in Finally runs only once seeding has returned.
        Seed()
        Try
            Dim cells As New List(Of String), count As Integer
            Dim boxes As List(Of String) = RunUi(
                Sub()
                    ' The launcher is given an MDI container, and the form it opens is read back
                    ' as the host's first MDI child after messages are pumped.
                    Dim host As New Form With {.IsMdiContainer = True}
                    host.Show()
                    Launcher().Show(host)
                    Pump(500)
                    Dim frm As Form = host.MdiChildren(0)
                    ' The service number is "CS" & Id & "/26". For example, Id 12 gives CS12/26,
                    ' and the same text is expected in cell 1 of the grid.
                    Find(frm, "txtResvID").Text = "CS" & Id & "/26"
                    Click(Find(frm, "cmdsear"))
                    Pump(300)
                    Dim ug = Grid(frm)
                    count = ug.Rows.Count
                    ' Cell texts and the row count are copied into locals inside the UI callback,
                    ' so the assertions can run after RunUi returns.
                    For c As Integer = 0 To 7
                        cells.Add(ug.Rows(0).Cells(c).Text)
                    Next
                    host.Close()
                End Sub, Nothing, 60)
            Assert.Empty(boxes)
            ' Only one row may come back, because the number filter matches the seeded service
            ' alone.
            Assert.Equal(1, count)
            Assert.Equal(CStr(Id), cells(0))
            Assert.Equal("CS" & Id & "/26", cells(1))
            Assert.Equal(ResortName, cells(3))
            Assert.Equal(TOName, cells(4))
            Assert.Equal("Guest " & Id, cells(5))
        Finally
            Remove()
        End Try
    End Sub

    <Fact>
    Public Sub ViewShowsTheServiceAndItsRooms()
        Seed()
        Try
            ' rows starts at -1, so the form callback records fields only for the first frmView it
            ' sees; any later call finds rows at 0 or more and does nothing.
            Dim shown As New Dictionary(Of String, String), rows As Integer = -1, resort As String = Nothing
            Dim boxes As List(Of String) = RunUi(
                Sub()
                    Dim host As New Form With {.IsMdiContainer = True}
                    host.Show()
                    Launcher().Show(host)
                    Pump(500)
                    Dim frm As Form = host.MdiChildren(0)
                    Find(frm, "txtResvID").Text = "CS" & Id & "/26"
                    Click(Find(frm, "cmdsear"))
                    Pump(300)
                    Click(Find(frm, "cmdview"))
                    host.Close()
                End Sub,
                Sub(frm)
                    If frm.Name = "frmView" AndAlso rows < 0 Then
                        For Each n As String In New String() {"txtreservationno", "txtTO", "txtPax", "txtNationality", "txtBednights", "txtBookdate", "txtRemarks", "txtUser"}
                            shown(n) = Find(frm, n).Text
                        Next
                        Dim ug = CType(Find(frm, "ugRate"), Infragistics.Win.UltraWinGrid.UltraGrid)
                        rows = ug.Rows.Count
                        resort = ug.Rows(0).Cells(1).Text
                        ClickLater(Find(frm, "cmdClose"))
                    End If
                End Sub, 60)
            Assert.Empty(boxes)
            Assert.Equal("CS" & Id & "/26", shown("txtreservationno"))
            Assert.Equal(TOName, shown("txtTO").Trim())
            Assert.Equal("Guest " & Id, shown("txtPax").Trim())
            Assert.Equal("Testlandic", shown("txtNationality").Trim())
            Assert.Equal("2", shown("txtBednights").Trim())
            ' txtBookdate and txtUser are compared without Trim, unlike the other fields, so they
            ' must carry no padding.
            Assert.Equal("14/12/2026", shown("txtBookdate"))
            Assert.Equal("seeded", shown("txtRemarks").Trim())
            Assert.Equal("admin", shown("txtUser"))
            Assert.Equal(1, rows)
            Assert.Equal(ResortName, resort)
        Finally
            Remove()
        End Try
    End Sub

End Class
