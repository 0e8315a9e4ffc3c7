Imports Xunit

''' <summary>Prefix: the document number prefixes of the company, opened from the File ribbon.</summary>
Public Class PrefixTests

    <Fact>
    Public Sub PrefixRefusesOneWithoutASlashAndStoresTheEditedList()
        ' Kept so the Finally can rebuild the company's prefixes exactly.
        Dim old As DataTable = Table("select interfaceid, prefix from prefix where companyid = 1")
        ' With no prefix rows stored, the form must still show two rows, RES/ and CH/. The first
        ' checks rely on this.
        Exec("delete from prefix where companyid = 1")
        Try
            OpenTool("Prefix",
                Function()
                    Dim f As Form = VisibleForm("frmPrefix")
                    If f Is Nothing Then Return False
                    Dim grid As Object = Ctl(f, "ugMasterGrid")
                    ' Cell 2 of each row holds the prefix text.
                    Assert.Equal(2, CInt(grid.Rows.Count))
                    Assert.Equal("RES/", CStr(grid.Rows(0).Cells(2).Value))
                    Assert.Equal("CH/", CStr(grid.Rows(1).Cells(2).Value))
                    ' "BK" has no trailing slash, so OK must refuse it. The message box is
                    ' answered OK in the next step.
                    grid.Rows(0).Cells(2).Value = "BK"
                    Return Click(Ctl(f, "cmdOK"))
                End Function,
                Function() Answer("OK"),
                Function()
                    Dim f As Form = VisibleForm("frmPrefix")
                    Assert.NotNull(f)
                    ' The refused save must have written nothing (the table is still empty) and
                    ' left the form open.
                    Assert.Equal(0, CInt(Scalar("select count(*) from prefix where companyid = 1")))
                    ' Corrected to "BK/" in the same form, so the second OK stores both rows.
                    CObj(Ctl(f, "ugMasterGrid")).Rows(0).Cells(2).Value = "BK/"
                    Return Click(Ctl(f, "cmdOK"))
                End Function,
                Function() VisibleForm("frmPrefix") Is Nothing)
            ' The refusal is the first recorded message. Trim drops any padding around its text.
            Assert.Equal("Prefix should end with /", Messages(0).Trim())
            ' The edited first row is stored under interfaceid 1505 and the untouched CH/ under
            ' 1507. The count check then rules out any extra row.
            Assert.Equal("BK/", Scalar("select prefix from prefix where companyid = 1 and interfaceid = 1505"))
            Assert.Equal("CH/", Scalar("select prefix from prefix where companyid = 1 and interfaceid = 1507"))
            Assert.Equal(2, CInt(Scalar("select count(*) from prefix where companyid = 1")))
        Finally
            ' Removes what the test saved before putting back the snapshot, so the restored rows
            ' are the only ones left.
            Exec("delete from prefix where companyid = 1")
            For Each r As DataRow In old.Rows
                ' Parameters @p0 and @p1 take the interfaceid and prefix of each saved row, in
                ' that order.
                Exec("insert into prefix (companyid, interfaceid, prefix) values (1, @p0, @p1)", r(0), r(1))
            Next
        End Try
    End Sub

    ''' <summary>A user whose Prefix rights lack N (here view only) sees the list but cannot save it.</summary>
    <Fact>
    Public Sub PrefixCannotBeSavedWithoutTheNewRight()
        ' The rights value is kept so the Finally can restore it.
        Dim rights As Object = Scalar("select functionrights from userrightsdetails where userid = 1 and companyid = 1 and interfaceid = 1000")
        ' 'V' alone leaves out the N right, so the form can be viewed but should not save.
        Exec("update userrightsdetails set functionrights = 'V' where userid = 1 and companyid = 1 and interfaceid = 1000")
        Try
            Dim canSave As Boolean = True
            OpenTool("Prefix",
                Function()
                    Dim f As Form = VisibleForm("frmPrefix")
                    If f Is Nothing Then Return False
                    ' Read while the form is open. The form is then closed directly, so no click
                    ' on OK is attempted.
                    canSave = Ctl(f, "cmdOK").Enabled
                    f.Close()
                    Return True
                End Function,
                Function() VisibleForm("frmPrefix") Is Nothing)
            Assert.False(canSave, "OK is enabled for a user without the N right")
        Finally
            ' Writes back the value read before the test, whatever it was.
            Exec("update userrightsdetails set functionrights = @p0 where userid = 1 and companyid = 1 and interfaceid = 1000", rights)
        End Try
    End Sub
End Class
