Imports Xunit

''' <summary>Tour Operator: a new T/O is saved in reservation and as a customer in accounts, then edited.</summary>
Public Class TourOperatorTests
    ''' <summary>
    ''' Country id shared by the seeded row, the combo pick and the expected phone-and-country text
    ''' below.
    ''' </summary>
    Const Country As Integer = 9601

    ''' <summary>
    ''' Deletes, in this order, the accounts customer, the contacts, the T/O and the test country;
    ''' it runs both before seeding and in Finally.
    ''' </summary>
    Private Shared Sub Cleanup()
        Exec("delete from accounts.dbo.customermaster where companyid = 1 and customercode = 'ZTO'")
        ' Must come before the T/O delete, because the subquery finds the toid through the
        ' touroperator row.
        Exec("delete from TOContactPerson where companyid = 1 and toid in (select toid from touroperator where companyid = 1 and tocode = 'ZTO')")
        Exec("delete from touroperator where companyid = 1 and tocode = 'ZTO'")
        Exec("delete from country where companyid = 1 and countryid = @p0", Country)
    End Sub

    ''' <summary>Fills the details form with T/O ZTO, Zeta Tours, Zeta Country, US Dollar and contact Zed; False while its lists are not loaded.</summary>
    Private Shared Function Fill(ByVal f As Form) As Boolean
        ' Also False when the details form is not shown yet; an empty country list means its lists
        ' have not loaded, so the calling step returns False and waits.
        If f Is Nothing OrElse CType(Ctl(f, "cbocountry"), ComboBox).Items.Count = 0 Then Return False
        Ctl(f, "txtcode").Text = "ZTO"
        Ctl(f, "txtname").Text = "Zeta Tours"
        Dim country As ComboBox = CType(Ctl(f, "cbocountry"), ComboBox)
        ' FindStringExact leaves -1, meaning no selection, if the seeded country is not offered.
        country.SelectedIndex = country.FindStringExact("Zeta Country")
        Dim currency As ComboBox = CType(Ctl(f, "cboCurrency"), ComboBox)
        currency.SelectedIndex = currency.FindStringExact("US Dollar")
        Ctl(f, "txtcontactperson").Text = "Zed"
        Return True
    End Function

    <Fact>
    Public Sub TourOperatorIsAddedAsAnAccountsCustomerAndEdited()
        Cleanup()
        ' The country the details form must offer as "Zeta Country".
        Exec("insert into country (companyid, countryid, marketid, countrycode, countryname, countrytelephonecode, nationality) values (1, @p0, 1, 'ZTC', 'Zeta Country', '1', 'Zetan')", Country)
        Try
            Dim list As Form = Nothing
            OpenTool("Tour Operator",
                Function()
                    list = VisibleForm("frmMaster")
                    ' The Tag tells the tour-operator list apart from other frmMaster lists.
                    If list Is Nothing OrElse list.Tag <> "tooroprator" Then Return False
                    Return Click(Ctl(list, "cmdNew"))
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmTourOperatorDetails")
                    Return Fill(f) AndAlso Click(Ctl(f, "cmdOK"))
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmTourOperatorDetails")
                    ' After saving a new T/O, the details form stays open with its code cleared
                    ' for another entry; the step waits for that, then cancels.
                    If Ctl(f, "txtcode").Text <> "" Then Return False
                    Return Click(Ctl(f, "cmdCancel"))
                End Function,
                Function()
                    If VisibleForm("frmTourOperatorDetails") IsNot Nothing Then Return False
                    Return SelectRow(Ctl(list, "ugMasterGrid"), 1, "ZTO") AndAlso Click(Ctl(list, "cmdEdit"))
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmTourOperatorDetails")
                    ' Waits until the edit form has loaded the ZTO record.
                    If f Is Nothing OrElse Ctl(f, "txtcode").Text <> "ZTO" Then Return False
                    ' Country and currency read back as the first OK saved them.
                    Assert.Equal("Zeta Country", Ctl(f, "cbocountry").Text)
                    Assert.Equal("US Dollar", Ctl(f, "cboCurrency").Text)
                    Ctl(f, "txtphoneno").Text = "4711"
                    Return Click(Ctl(f, "cmdOK"))
                End Function,
                Function()
                    If VisibleForm("frmTourOperatorDetails") IsNot Nothing Then Return False
                    Return Click(Ctl(list, "cmdClose"))
                End Function,
                Function() VisibleForm("frmMaster") Is Nothing)
            ' The T/O row must exist with the name given on entry; its toid keys the other checks.
            Dim toid As Object = Scalar("select toid from touroperator where companyid = 1 and tocode = 'ZTO' and toname = 'Zeta Tours'")
            Assert.NotNull(toid)
            ' The same T/O is mirrored as a customer in the accounts database, linked by toid and
            ' code.
            Assert.Equal("Zeta Tours", Scalar("select customername from accounts.dbo.customermaster where companyid = 1 and toid = @p0 and customercode = 'ZTO'", toid))
            Assert.Equal("Zed", Scalar("select name from TOContactPerson where companyid = 1 and toid = @p0 and personid = 1", toid))
            ' RowText joins the columns with "|", so the phone set on edit and the unchanged
            ' country give "4711|" followed by the country id.
            Assert.Equal("4711|" & Country, RowText("select phoneno, countryid from touroperator where companyid = 1 and toid = @p0", toid))
        Finally
            Cleanup()
        End Try
    End Sub

    ''' <summary>
    ''' A new T/O whose last write fails (here the contact table is missing) leaves no T/O and no
    ''' accounts customer behind, so the same code saves once the table is back; a failed edit
    ''' likewise leaves the T/O and its customer as they were.
    ''' </summary>
    <Fact>
    Public Sub FailedTourOperatorSaveWritesNothingAndCanBeRetried()
        Cleanup()
        Exec("insert into country (companyid, countryid, marketid, countrycode, countryname, countrytelephonecode, nationality) values (1, @p0, 1, 'ZTC', 'Zeta Country', '1', 'Zetan')", Country)
        ' Renaming the contact table away makes the save's last write fail.
        Exec("alter table tocontactperson rename to tocontactperson_zoff")
        ' Tracks whether the table is currently renamed, so Finally restores it only while it is
        ' still missing and later tests find TOContactPerson again.
        Dim renamed As Boolean = True
        Try
            Dim list As Form = Nothing
            Dim details As Form = Nothing
            ' Set by saveFailing when the error window appeared.
            Dim reported As Boolean = False
            ' OK pressed on the details, noting whether the error window came up (and closing it).
            Dim saveFailing As Func(Of Boolean) =
                Function() Later(Sub()
                                     ' The check for the error window follows right after the
                                     ' click returns; if the window is found, it is closed so it
                                     ' does not stay up during the next steps.
                                     CType(Ctl(details, "cmdOK"), Button).PerformClick()
                                     Dim errForm As Form = VisibleForm("frmException")
                                     reported = errForm IsNot Nothing
                                     If reported Then errForm.Close()
                                 End Sub)
            OpenTool("Tour Operator",
                Function()
                    list = VisibleForm("frmMaster")
                    If list Is Nothing OrElse list.Tag <> "tooroprator" Then Return False
                    Return Click(Ctl(list, "cmdNew"))
                End Function,
                Function()
                    details = VisibleForm("frmTourOperatorDetails")
                    If Not Fill(details) Then Return False
                    Return saveFailing()
                End Function,
                Function()
                    ' Waits until the failed details form is neither shown nor modal.
                    If details.Visible OrElse details.Modal Then Return False
                    Assert.True(reported)
                    ' Neither table holds ZTO after the failure, so the T/O insert and the
                    ' customer insert were undone along with the failed contact write.
                    Assert.Equal(0, CInt(Scalar("select count(*) from touroperator where companyid = 1 and tocode = 'ZTO'")))
                    Assert.Equal(0, CInt(Scalar("select count(*) from accounts.dbo.customermaster where companyid = 1 and customercode = 'ZTO'")))
                    ' Restores the table and clears the flag before the retry with the same code.
                    Exec("alter table tocontactperson_zoff rename to tocontactperson")
                    renamed = False
                    Return Click(Ctl(list, "cmdNew"))
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmTourOperatorDetails")
                    Return Fill(f) AndAlso Click(Ctl(f, "cmdOK"))
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmTourOperatorDetails")
                    If Ctl(f, "txtcode").Text <> "" Then Return False
                    Return Click(Ctl(f, "cmdCancel"))
                End Function,
                Function()
                    If VisibleForm("frmTourOperatorDetails") IsNot Nothing Then Return False
                    ' Cleared so the failing edit is judged by its own error window.
                    reported = False
                    Return SelectRow(Ctl(list, "ugMasterGrid"), 1, "ZTO") AndAlso Click(Ctl(list, "cmdEdit"))
                End Function,
                Function()
                    details = VisibleForm("frmTourOperatorDetails")
                    If details Is Nothing OrElse Ctl(details, "txtcode").Text <> "ZTO" Then Return False
                    ' A new name that the final checks expect not to be stored.
                    Ctl(details, "txtname").Text = "Zeta Tours Two"
                    ' Contact writes fail again for the edit's save.
                    Exec("alter table tocontactperson rename to tocontactperson_zoff")
                    renamed = True
                    Return saveFailing()
                End Function,
                Function()
                    If details.Visible OrElse details.Modal Then Return False
                    Assert.True(reported)
                    ' Restored before closing so the final checks can read TOContactPerson.
                    Exec("alter table tocontactperson_zoff rename to tocontactperson")
                    renamed = False
                    Return Click(Ctl(list, "cmdClose"))
                End Function,
                Function() VisibleForm("frmMaster") Is Nothing)
            Dim toid As Object = Scalar("select toid from touroperator where companyid = 1 and tocode = 'ZTO'")
            ' The failed edit left the T/O name and its customer name as first saved, and the
            ' contact row is still there.
            Assert.Equal("Zeta Tours", Scalar("select toname from touroperator where companyid = 1 and toid = @p0", toid))
            Assert.Equal("Zeta Tours", Scalar("select customername from accounts.dbo.customermaster where companyid = 1 and toid = @p0 and customercode = 'ZTO'", toid))
            Assert.Equal("Zed", Scalar("select name from TOContactPerson where companyid = 1 and toid = @p0 and personid = 1", toid))
        Finally
            ' Only if a failure left the table renamed.
            If renamed Then Exec("alter table tocontactperson_zoff rename to tocontactperson")
            Cleanup()
        End Try
    End Sub
End Class
