Imports Xunit

''' <summary>
''' Maximum room rates through ResortMaxLimit.clsResortRoomMaxLimit.show(), the library's only
''' entry: a limit is added for a resort, market and room category, its rate changed, then deleted.
''' </summary>
Public Class ResortMaxLimitTests
    Const Id As Integer = 9406

    ''' <summary>
    ''' Removes limit rows first, then the resort's room-category link, then the room category,
    ''' market and resort; runs before seeding and in Finally.
    ''' </summary>
    Private Shared Sub Cleanup()
        Exec("delete from resortroommaxlimit where companyid = 1 and resortid = @p0", Id)
        Exec("delete from resortroomcategory where resortid = @p0", Id)
        Exec("delete from roomcategory where roomcategoryid = @p0", Id)
        Exec("delete from market where marketid = @p0", Id)
        Exec("delete from resort where resortid = @p0", Id)
    End Sub

    ''' <summary>
    ''' The stored maximum rate for the test's resort, market and room category triple.
    ''' </summary>
    Private Shared Function Rate() As Decimal
        Return CDec(Scalar("select maximumrate from resortroommaxlimit where companyid = 1 and resortid = @p0 and marketid = @p0 and roomcatid = @p0", Id))
    End Function

    ''' <summary>
    ''' Connection fields come from the conres settings, with a fixed process date, company 1 and
    ''' user 1.
    ''' </summary>
    Private Shared Function Launcher() As ResortMaxLimit.clsResortRoomMaxLimit
        Dim c As New ResortMaxLimit.clsResortRoomMaxLimit
        c.Server = Setting("conres", "server")
        c.database = Setting("conres", "database")
        c.userid = Setting("conres", "user")
        c.password = Setting("conres", "pwd")
        c.dtProcessDate = New Date(2024, 1, 31)
        c.strMsgBoxCaption = "Max limit test"
        c.intCompanyID = 1
        c.intUserID = 1
        c.strProjectKey = "CALDANIX/VB/PROJ/002"
        Return c
    End Function

    ''' <summary>show() first raises a plain message box of its own: it is closed.</summary>
    Private Shared Function ClosePlainBox() As Boolean
        Dim m As Form = VisibleForm("MessageBoxForm")
        If m Is Nothing Then Return False
        m.Close()
        Return True
    End Function

    ''' <summary>
    ''' Adds a 250 limit through the form, edits it to 310, then deletes it, checking the table
    ''' after each step.
    ''' </summary>
    <Fact>
    Public Sub LimitIsAddedChangedAndDeleted()
        Cleanup()
        Exec("insert into resort (resortid, companyid, resortcode, name) values (@p0, 1, 'MLR', 'Max Limit Resort')", Id)
        Exec("insert into market (marketid, companyid, marketcode, marketname) values (@p0, 1, 'MLM', 'Max Limit Market')", Id)
        Exec("insert into roomcategory (roomcategoryid, companyid, roomcategorycode, roomcategorydescription) values (@p0, 1, 'MLRC', 'Max Limit Room')", Id)
        ' Links the room category to the resort as active; the add form is expected to offer it
        ' once the resort is picked.
        Exec("insert into resortroomcategory (resortid, roomcategoryid, companyid, active, dorder) values (@p0, @p0, 1, 1, 1)", Id)
        Try
            Dim master As Form = Nothing
            ' True when the grid has a row whose column 5 equals Id; used both to pick the limit
            ' and to prove it is gone.
            Dim pick = Function() PickRow(Ctl(master, "ugMasterGrid"), 5, Id)
            ' Steps run in order: first the plain box that show() raises, then the list window.
            Run(Sub() Launcher().show(),
                AddressOf ClosePlainBox,
                Function()
                    master = VisibleForm("frmMaster")
                    If master Is Nothing Then Return False
                    Return Click(Ctl(master, "cmdnew"))
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmResortRoomMaxLimit")
                    If f Is Nothing Then Return False
                    Dim resort As ComboBox = CType(Ctl(f, "cboResort"), ComboBox)
                    resort.SelectedIndex = resort.FindStringExact("Max Limit Resort")
                    Dim market As ComboBox = CType(Ctl(f, "cboMarket"), ComboBox)
                    market.SelectedIndex = market.FindStringExact("Max Limit Market")
                    Dim room As ComboBox = CType(Ctl(f, "cboRoomCategory"), ComboBox)
                    room.SelectedIndex = room.FindStringExact("Max Limit Room")
                    ' Entered as text; the first check after saving expects 250 in the table.
                    Ctl(f, "txtMaxLimitRate").Text = "250"
                    Return Click(Ctl(f, "cmdOk"))
                End Function,
                Function() Answer("No"),
                Function()
                    If VisibleForm("frmResortRoomMaxLimit") IsNot Nothing Then Return False
                    ' The new limit is listed, and the table holds rate 250.
                    Assert.True(pick())
                    Assert.Equal(250D, CDec(Rate()))
                    Return Click(Ctl(master, "CmdEdit"))
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmResortRoomMaxLimit")
                    If f Is Nothing Then Return False
                    ' Parsing and then formatting with "0" makes "250", "250.00" and the like
                    ' compare equal.
                    Assert.Equal("250", CDec(Ctl(f, "txtMaxLimitRate").Text).ToString("0"))
                    ' On edit, the resort can no longer be changed.
                    Assert.False(Ctl(f, "cboResort").Enabled)
                    Ctl(f, "txtMaxLimitRate").Text = "310"
                    Return Click(Ctl(f, "cmdOk"))
                End Function,
                Function()
                    If VisibleForm("frmResortRoomMaxLimit") IsNot Nothing Then Return False
                    ' The edit updated the same triple's rate.
                    Assert.Equal(310D, Rate())
                    Assert.True(pick())
                    Return Click(Ctl(master, "CmdDelete"))
                End Function,
                Function() Answer("Yes"),
                Function()
                    If VisibleForm("frmCYMessage") IsNot Nothing Then Return False
                    ' After Yes on the delete prompt, the row is no longer in the grid.
                    Assert.False(pick())
                    master.Close()
                    Return True
                End Function)
            ' Nothing is left in the table for the resort.
            Assert.Equal(0, CInt(Scalar("select count(*) from resortroommaxlimit where companyid = 1 and resortid = @p0", Id)))
        Finally
            Cleanup()
        End Try
    End Sub

    ''' <summary>Edit a limit, clear its rate and press Ok: the rate is asked for and the stored one stays.</summary>
    <Fact>
    Public Sub EditWithTheRateClearedAsksForIt()
        Cleanup()
        Exec("insert into resort (resortid, companyid, resortcode, name) values (@p0, 1, 'MLR', 'Max Limit Resort')", Id)
        Exec("insert into market (marketid, companyid, marketcode, marketname) values (@p0, 1, 'MLM', 'Max Limit Market')", Id)
        Exec("insert into roomcategory (roomcategoryid, companyid, roomcategorycode, roomcategorydescription) values (@p0, 1, 'MLRC', 'Max Limit Room')", Id)
        ' Inserted by column position: company 1, Id in the next four columns and rate 250, so
        ' this test starts from an existing limit without the add form.
        Exec("insert into resortroommaxlimit values (1, @p0, @p0, @p0, @p0, 250)", Id)
        Try
            Dim master As Form = Nothing
            Run(Sub() Launcher().show(),
                AddressOf ClosePlainBox,
                Function()
                    master = VisibleForm("frmMaster")
                    If master Is Nothing Then Return False
                    ' The limit must be in the grid and picked before Edit.
                    Assert.True(PickRow(Ctl(master, "ugMasterGrid"), 5, Id))
                    Return Click(Ctl(master, "CmdEdit"))
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmResortRoomMaxLimit")
                    If f Is Nothing Then Return False
                    Ctl(f, "txtMaxLimitRate").Text = ""
                    Return Click(Ctl(f, "cmdOk"))
                End Function,
                Function()
                    ' Answer returns True once the warning's OK is pressed; until then, the edit
                    ' form must still be open behind it.
                    If Answer("OK") Then Return True
                    Assert.NotNull(VisibleForm("frmResortRoomMaxLimit"))
                    Return False
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmResortRoomMaxLimit")
                    Assert.NotNull(f)
                    ' The refused save left the stored rate as it was.
                    Assert.Equal(250D, Rate())
                    ' Closing the form brings a prompt that the next step answers No.
                    Return Click(Ctl(f, "cmdClose"))
                End Function,
                Function() Answer("No"),
                Function()
                    If VisibleForm("frmResortRoomMaxLimit") IsNot Nothing Then Return False
                    master.Close()
                    Return True
                End Function)
            ' The first message recorded during the run is the missing-rate warning.
            Assert.Contains("Enter the Maximum Limit Rate", Messages(0))
            Assert.Equal(250D, Rate())
        Finally
            Cleanup()
        End Try
    End Sub
End Class
