Imports System.Data.SqlClient
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FiesMessageBox
Imports FiesMessageBox.FiesMsgBox
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmResortContract
    Inherits System.Windows.Forms.Form

#Region "CmdOK_click"
    ''' <summary>
    ''' Validates the contract form, then saves the header, its period and allotment rows and its
    ''' terms in one SQL transaction, and closes the form. Required fields are checked in a fixed
    ''' order, and the first gap stops the save with focus on that field. strAction "A" creates a
    ''' new header, while "E" (or intDirectEdit = 1) clears the contract's child rows so the grid
    ''' can rebuild them. Both paths then share the header update and the row inserts. Each grid row
    ''' is checked for overlapping periods before its rows are written, and an overlap rolls
    ''' everything back and leaves the form open. BlnOK starts False and becomes True when the inner
    ''' block ends, by commit or by error.
    ''' </summary>
    Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
        Try
            Dim intcount As Integer
            Dim StrResortcondition As String
            Dim intrescredlimit As Integer
            ' Stays False on every early exit, on an overlap rollback and on an outer error.
            BlnOK = False
            ' Or evaluates both sides. A SelectedIndex below 0 also catches text typed into the
            ' box that matches no list item.
            If CboResortList.Text = "" Or CboResortList.SelectedIndex < 0 Then

                Call FiesMsgBox.Show("Select Resort", GStrMsgBoxCaption, CYButtons.OK, CYIcon.Exclamation)
                CboResortList.Focus()
                Exit Sub
            ElseIf txtSignedBy.Text = "" Then
                Call FiesMsgBox.Show("Enter the Signed by.", GStrMsgBoxCaption, CYButtons.OK, CYIcon.Exclamation)
                txtSignedBy.Enabled = True
                txtSignedBy.Focus()
                Exit Sub
            ElseIf ugPeriodDetails.Rows.Count < 1 Then
                ' The periods dialog opens only if the box returns OK, and the save exits either
                ' way, so OK must be pressed again after periods are added.
                If FiesMsgBox.Show("Enter Period", GStrMsgBoxCaption, CYButtons.OK, CYIcon.Exclamation) = _
                               Windows.Forms.DialogResult.OK Then
                    objfrmperiods.Tag = "New"
                    objfrmperiods.ShowDialog()
                End If
                Exit Sub
            ElseIf txtGeneralremarks.Text = "" Then
                Call FiesMsgBox.Show("Enter the Terms and conditions.", GStrMsgBoxCaption, CYButtons.OK, CYIcon.Exclamation)
                ' Switches to the second tab so the terms box can take focus.
                tabTOP.SelectedIndex = 1
                txtGeneralremarks.Enabled = True
                txtGeneralremarks.Focus()
                Exit Sub
            ElseIf txtRem.Text = "" Then
                Call FiesMsgBox.Show("Enter Remarks", GStrMsgBoxCaption, CYButtons.OK, CYIcon.Exclamation)
                txtRem.Focus()
                Exit Sub
            End If
            Res = objclsComnRes.ConString()
            ' SqlConnection.Open throws on a connection that is already open, so it is closed
            ' first.
            If Res.State = ConnectionState.Open Then Res.Close()
            Res.Open()
            ' A direct edit forces the edit path, whatever strAction held before.
            If intDirectEdit = 1 Then
                strAction = "E"
            End If
            ' Every delete, insert and update below passes Restrans, so a rollback undoes the
            ' whole save.
            Restrans = Res.BeginTransaction
            Try
                Select Case strAction
                    Case "A"
                        ' The new ID comes from TransactionfnGetNextMaxNo on the header table,
                        ' limited to this company and run inside the transaction.
                        intContractId = objclsComnRes.TransactionfnGetNextMaxNo("Resortcontractheader", "Rescontractid", Restrans, Res, "companyid=" & GintCompanyID & "")
                        ' Only the key columns and the credit limit go in here. The update after
                        ' the Select fills the rest for both actions.
                        objclsComnRes.TransactionfnInsertRecord("Insert into Resortcontractheader (CompanyID,ResContractID,cancelled,resortid,CreditLimit) values (" & GintCompanyID & "," & intContractId & ",0," & CboResortList.SelectedItem.row(1) & "," & Val(txtCreditLimit.Text) & ")", Restrans, Res)

                    Case "E"
                        ' Allotments are deleted before details, and all child rows of the
                        ' contract are removed so the grid fully replaces them.
                        ' ResortContractRateSheet is keyed by ResortContractID, and this method
                        ' writes no rows back to it.
                        objclsComnRes.TransactionfnDeleteSelectedRecord("ResortContractAllotmentDetail", Restrans, Res, "companyid = " & GintCompanyID & " and ResContractID = " & resconid & "")
                        objclsComnRes.TransactionfnDeleteSelectedRecord("ResortContractDetail", Restrans, Res, "companyid = " & GintCompanyID & " and ResContractID = " & resconid & "")
                        objclsComnRes.TransactionfnDeleteSelectedRecord("ResortcontractTandC", Restrans, Res, "companyid = " & GintCompanyID & " and ResContractID = " & resconid & "")
                        objclsComnRes.TransactionfnDeleteSelectedRecord("ResortContractRateSheet", Restrans, Res, "companyid = " & GintCompanyID & " and ResortContractID = " & resconid & "")

                        ' The header keeps its existing ID, and only its children are rebuilt.
                        intContractId = resconid

                        dr = objclsComnRes.TransactionfnReturnRecordset("Select Prefix from Resort where resortid =" & CboResortList.SelectedItem.row(1) & "", Restrans, Res)
                        If dr.HasRows = True Then
                            StrContractno = dr.Item("Prefix")
                            StrContractno &= intContractId
                        Else
                            StrContractno = intContractId
                        End If
                        dr.Close()
                End Select
                ' Each checked option overwrites the letter. If none is checked, strModeOfPayment
                ' keeps whatever it held before.
                If optAdvance.Checked = True Then
                    strModeOfPayment = "A"
                End If
                If optInvoice.Checked = True Then
                    strModeOfPayment = "I"
                End If
                If optDirect.Checked = True Then
                    strModeOfPayment = "D"
                End If
                ' The contract number is the resort's Prefix followed by the ID: prefix "RC" and
                ' ID 15 give "RC15", and a resort with no row gives just "15". This value
                ' overwrites the one built in the edit branch.
                dr = objclsComnRes.TransactionfnReturnRecordset("Select Prefix from Resort where resortid =" & CboResortList.SelectedItem.row(1) & "", Restrans, Res)
                If dr.HasRows = True Then
                    StrContractno = dr.Item("Prefix")
                    StrContractno &= intContractId
                Else
                    StrContractno = intContractId
                End If
                dr.Close()
                ' Val returns a Double and the Integer assignment rounds it, so "1500.6" is stored
                ' as 1501, while the add branch inserted the unrounded value.
                intrescredlimit = Val(txtCreditLimit.Text)
                ' Single quotes in free text are doubled before going into the SQL literal, and
                ' the date is written as yyyy/MM/dd.
                Call objclsComnRes.TransactionfnUpdateSelectedRecord("Update ResortContractHeader set ResortID=" & CboResortList.SelectedItem.row(1) & ", " & " Remarks='" & Replace(txtRem.Text, "'", "''") & "',contractdate='" & VB.Format(dtpdate.Value, "yyyy/MM/dd") & "',contractNo = '" & StrContractno & "', " & " Signedby='" & Replace(txtSignedBy.Text, "'", "''") & "',ModeofPayment='" & strModeOfPayment & "',Cancelled = 0,CreditLimit=" & intrescredlimit & " where companyid = " & "" & GintCompanyID & " and ResContractID = " & intContractId & "", Restrans, Res)

                For intcount = 0 To ugPeriodDetails.Rows.Count - 1
                    If strAction = "A" Then
                        ' Two periods overlap when the existing FromDate is on or before this
                        ' row's ToDate and the existing ToDate is on or after this row's FromDate.
                        ' Days 1–10 and 8–15 of a month overlap, but 1–10 and 11–15 do not. Only
                        ' allotments with the same company, resort and room category on
                        ' uncancelled headers count. Nothing excludes this contract, so rows
                        ' inserted earlier in this loop within the same transaction are counted
                        ' too.
                        StrResortcondition = "select count(isnull(h.ResContractID,0)) as intcount from " & _
                               " resortcontractheader h, " & _
                               "resortcontractdetail d ,ResortContractAllotmentDetail ad " & _
                               "where h.CompanyID = d.CompanyID And " & _
                               " h.ResContractID = d.ResContractID and d.CompanyID = ad.CompanyID and " & _
                               " d.ResContractID = ad. ResContractID and d.ResortContractDetailID = " & _
                               " ad.ResContractDetailID and " & _
                               " FromDate <= '" & Format(ugPeriodDetails.Rows(intcount).Cells(ColIndex.Todate).Value, "yyyy/MM/dd") & "'" & _
                               " and ToDate >= '" & Format(ugPeriodDetails.Rows(intcount).Cells(ColIndex.FromDate).Value, "yyyy/MM/dd") & "'" & _
                               " and " & _
                               " h.companyid = " & GintCompanyID & "" & _
                               " and RoomCategoryID = " & (ugPeriodDetails.Rows(intcount).Cells(ColIndex.RoomCategoryid).Value) & _
                               " and resortid = " & CboResortList.SelectedItem.row(1) & _
                               " and Cancelled = 0"

                        dr = objclsComnRes.TransactionfnReturnRecordset(StrResortcondition, Restrans, Res)
                        If dr.Item("intcount") > 0 Then
                            Call FiesMsgBox.Show(" Period " & ugPeriodDetails.Rows(intcount).Cells(ColIndex.FromDate).Value & " to " & _
                                    ugPeriodDetails.Rows(intcount).Cells(ColIndex.Todate).Value & _
                                    " is overlaping for roomcategory " & ugPeriodDetails.Rows(intcount).Cells(ColIndex.RoomCategory).Text, GStrMsgBoxCaption, CYButtons.OK, CYIcon.Exclamation)
                            dr.Close()
                            ' The rollback also removes a header inserted above, and the form
                            ' stays open with BlnOK False.
                            Restrans.Rollback()
                            Exit Sub


                        End If
                        dr.Close()
                    Else
                        ' This is the same overlap test, except that rows belonging to resconid
                        ' are excluded, so grid rows of this contract are never counted against
                        ' one another here.
                        StrResortcondition = "select count(isnull(h.ResContractID,0)) as intcount from " & _
                               " resortcontractheader h, " & _
                               "resortcontractdetail d ,ResortContractAllotmentDetail ad " & _
                               "where  " & _
                               " h.CompanyID = d.CompanyID And " & _
                               " h.ResContractID = d.ResContractID and d.CompanyID = ad.CompanyID and " & _
                               " d.ResContractID = ad. ResContractID and d.ResortContractDetailID = " & _
                               " ad.ResContractDetailID and " & _
                               " FromDate <= '" & Format(ugPeriodDetails.Rows(intcount).Cells(ColIndex.Todate).Value, "yyyy/MM/dd") & "'" & _
                               " and ToDate >= '" & Format(ugPeriodDetails.Rows(intcount).Cells(ColIndex.FromDate).Value, "yyyy/MM/dd") & "'" & _
                               " and " & _
                               " h.companyid = " & GintCompanyID & "" & _
                               " and RoomCategoryID = " & (ugPeriodDetails.Rows(intcount).Cells(ColIndex.RoomCategoryid).Value) & _
                               " and resortid = " & CboResortList.SelectedValue & _
                               " and  h.ResContractID <> " & resconid & " " & _
                                " and     Cancelled = 0"

                        dr = objclsComnRes.TransactionfnReturnRecordset(StrResortcondition, Restrans, Res)
                        If Val(dr.Item("intcount")) > 0 Then
                            Call FiesMsgBox.Show(" Period " & ugPeriodDetails.Rows(intcount).Cells(ColIndex.FromDate).Value & " to " & _
                                    ugPeriodDetails.Rows(intcount).Cells(ColIndex.Todate).Value & _
                                    " is overlaping for roomcategory " & _
                                    ugPeriodDetails.Rows(intcount).Cells(ColIndex.RoomCategory).Text, GStrMsgBoxCaption, CYButtons.OK, CYIcon.Exclamation)
                            dr.Close()
                            Restrans.Rollback()
                            Exit Sub
                        End If

                        dr.Close()
                    End If
                    ' Consecutive grid rows that share ColIndex.ID form one detail period. A
                    ' detail row is inserted for the first grid row and whenever the ID differs
                    ' from the row above. IDs 1, 1, 2 give two detail rows and three allotment
                    ' rows, so rows of one ID must be adjacent.
                    If intcount = 0 Then

                        intResContractDetailID = ugPeriodDetails.Rows(intcount).Cells(ColIndex.ID).Value
                        ' A cell that is not a date leaves FromDate or Todate holding its previous
                        ' value.
                        If IsDate(ugPeriodDetails.Rows(intcount).Cells(ColIndex.FromDate).Value) = True Then
                            FromDate = VB.Format(ugPeriodDetails.Rows(intcount).Cells(ColIndex.FromDate).Value, "yyyy/MM/dd")
                        End If
                        If IsDate(ugPeriodDetails.Rows(intcount).Cells(ColIndex.Todate).Value) = True Then
                            Todate = VB.Format(ugPeriodDetails.Rows(intcount).Cells(ColIndex.Todate).Value, "yyyy/MM/dd")
                        End If

                        ' Release period and minimum bed nights are stored as quoted strings with
                        ' single quotes doubled.
                        objclsComnRes.TransactionfnInsertRecord("Insert into ResortcontractDetail (CompanyID,ResContractID,ResortContractDetailID,ReleasePeriod, MinBedNights,FromDate,ToDate) values (" & GintCompanyID & "," & intContractId & "," & intResContractDetailID & ",'" & Replace(ugPeriodDetails.Rows(intcount).Cells(ColIndex.ReleasePeriod).Value & "", "'", "''") & "','" & Replace(ugPeriodDetails.Rows(intcount).Cells(ColIndex.MinimumBedNights).Value & "", "'", "''") & "','" & VB.Format(FromDate, "yyyyMMdd") & "','" & VB.Format(Todate, "yyyyMMdd") & "')", Restrans, Res)

                    Else
                        ' A row whose ID matches the row above reuses intResContractDetailID and
                        ' the dates already set, and inserts no detail row.
                        If ugPeriodDetails.Rows(intcount).Cells(ColIndex.ID).Value <> ugPeriodDetails.Rows(intcount - 1).Cells(ColIndex.ID).Value Then
                            intResContractDetailID = ugPeriodDetails.Rows(intcount).Cells(ColIndex.ID).Value
                            If IsDate(ugPeriodDetails.Rows(intcount).Cells(ColIndex.FromDate).Value) = True Then
                                FromDate = VB.Format(ugPeriodDetails.Rows(intcount).Cells(ColIndex.FromDate).Value, "yyyy/MM/dd")
                            End If
                            If IsDate(ugPeriodDetails.Rows(intcount).Cells(ColIndex.Todate).Value) = True Then
                                Todate = VB.Format(ugPeriodDetails.Rows(intcount).Cells(ColIndex.Todate).Value, "yyyy/MM/dd")
                            End If

                            objclsComnRes.TransactionfnInsertRecord("Insert into ResortcontractDetail (CompanyID,ResContractID,ResortContractDetailID,ReleasePeriod, MinBedNights,FromDate,ToDate) values (" & GintCompanyID & "," & intContractId & "," & intResContractDetailID & ",'" & Replace(ugPeriodDetails.Rows(intcount).Cells(ColIndex.ReleasePeriod).Value & "", "'", "''") & "','" & Replace(ugPeriodDetails.Rows(intcount).Cells(ColIndex.MinimumBedNights).Value & "", "'", "''") & "','" & VB.Format(FromDate, "yyyyMMdd") & "','" & VB.Format(Todate, "yyyyMMdd") & "')", Restrans, Res)

                        End If

                    End If

                    ' Every grid row gets one allotment under the current detail ID. RCADID is
                    ' intcount + 1, numbered 1, 2, 3 across the whole grid rather than per detail.
                    objclsComnRes.TransactionfnInsertRecord("Insert into ResortContractAllotmentDetail (CompanyID,ResContractID,ResContractDetailID,RCADID,NoOfRooms,RoomCategoryID)  values (" & GintCompanyID & "," & intContractId & "," & intResContractDetailID & "," & "" & (intcount + 1) & "," & CInt(ugPeriodDetails.Rows(intcount).Cells(ColIndex.NoOfRooms).Value) & "," & ugPeriodDetails.Rows(intcount).Cells(ColIndex.RoomCategoryid).Value & ")", Restrans, Res)
                    ' After the loop, IntRID holds the last row's room category.
                    IntRID = 0
                    IntRID = ugPeriodDetails.Rows(intcount).Cells(ColIndex.RoomCategoryid).Value

                Next

                ' The terms are written as a single row after all periods, and the transaction is
                ' committed only after that.
                objclsComnRes.TransactionfnInsertRecord("Insert into ResortcontractTandC (CompanyID,ResContractID,Details) values (" & GintCompanyID & "," & intContractId & "," & "'" & Replace(txtGeneralremarks.Text, "'", "''") & "')", Restrans, Res)
                Restrans.Commit()
                BlnOK = True
            Catch ex As Exception
                ' Any failure after BeginTransaction lands here. After logging, the flags are set
                ' as after a commit, and the form closes.
                Restrans.Rollback()
                objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
                objLog.DisplayMessage(Err, GStrMsgBoxCaption)

                BlnOK = True
                blnformkeypress = False
                Me.Close()
            End Try
            ' Runs after a commit and also after the inner Catch. Clearing blnformkeypress drops
            ' the edit flag that Gkeypress and the grid delete handlers set.
            BlnOK = True
            blnformkeypress = False
            Me.Close()

        Catch ex As Exception
            ' Reached for failures before the transaction begins, such as opening the connection,
            ' and BlnOK stays False in that case.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

#End Region

End Class
