Imports System.Data.SqlClient


Partial Friend Class frmClientHandling
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the first status-bar panel. It has no Handles clause, so it runs only when attached
    ''' with AddHandler or called directly.
    ''' </summary>
    Private Sub mfgPAXDetails_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Try
            StatusBar.Panels(0).Text = ""
        Catch ex As Exception
            ' Every handler here treats a failure the same way: it logs the exception with the
            ' company, user and interface ids and the form Tag, shows the message, and then closes
            ' the form.
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Both the GotFocus and Enter events show the same prompt. The txtNo Leave handler clears it
    ''' again.
    ''' </summary>
    Private Sub txtNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNo.GotFocus
        Try
            StatusBar.Panels(0).Text = "Enter Reference number"
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The tooltip always holds the current text, so a reference longer than the box can still be
    ''' read on hover.
    ''' </summary>
    Private Sub txtNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNo.TextChanged
        Try
            ToolTip1.SetToolTip(txtNo, txtNo.Text)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNo.Enter
        Try
            StatusBar.Panels(0).Text = "Enter Reference number"
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Saves a new booking in one transaction. It writes the header row, then one detail row per
    ''' grid row, then the ticket rows, and commits only after all of them succeed.
    ''' </summary>
    Public Sub updateClient()
        Dim rsNew As SqlDataReader
        Dim intClientID As Integer
        Dim strInsert As String
        Dim intcounter, j As Integer
        Try

            ' Only a form tagged "new" writes anything. For any other Tag the method returns
            ' without touching the database.
            If Me.Tag = "new" Then
                ' The header id is fetched before the transaction opens. It is then reused as the
                ' foreign key for every detail and ticket row below.
                intClientID = objClient.fnGetNextMaxNo("ClientHeader", "clientheaderid", Nothing)
                ' This call must come before the header insert, because it fills strResno, which
                ' becomes ClientHandlingNo.
                GenerateResNo()
                rsNew = objClient.fnReturnRecordset("select * from clientH" & _
                    "eader " & _
                    " where companyid = " & intCompanyID & " and ClientHeaderID > " & intClientID - 2 & "")
                ' With no ticket selection, intTickethandling keeps whatever value it already had.
                If lstTicket.SelectedIndex >= 0 Then
                    intTickethandling = lstTicket.SelectedIndex
                End If
                Res = objClient.ConString()
                ' Open throws on an already open connection, so the connection is closed first and
                ' then opened fresh.
                If Res.State = ConnectionState.Open Then Res.Close()
                Res.Open()
                ' Every insert and delete below passes Restrans and Res, so they commit or roll
                ' back as one unit.
                Restrans = Res.BeginTransaction()
                ' TOID is read from column index 1 of the combo's selected row. If nothing is
                ' selected, this throws and the catch rolls the save back. A new header always
                ' starts with Cancelled = 0.
                objClient.TransactionfnInsertRecord("insert into clientHeader " & _
                    " (ClientHeaderID,TOID,BookingDate,Companyid,UserID,Remarks,ClientHandlingNo,BookingRefNo,Cancelled,TicketHandling) values (" & _
                    intClientID & "," & "" & cmbTOName1.SelectedItem.row(1) & "," & "'" & Format(dtpSystemDate.Value, "yyyy/MM/dd") & "'," & intCompanyID & "," & "" & intUserID & ",'" & txtRemarks.Text.Replace("'", "''") & "','" & strResno & "','" & txtNo.Text.Replace("'", "''") & "'" & ",0," & intTickethandling & ")", Restrans, Res)
                ' Detail ids follow the grid order, so three rows are written as ClientDetailID 1,
                ' 2 and 3.
                For intcounter = 0 To ugMasterGrid.Rows.Count - 1
                    With ugMasterGrid.Rows(intcounter)
                        ' Only the exact text "0" becomes SQL Null here. An empty cell goes
                        ' through Val instead and is written as 0.
                        If ugMasterGrid.Rows(intcounter).Cells(21).Text = "0" Then
                            strcboArrFlight = "Null"
                        Else
                            ' Val reads only the leading number, so "12abc" gives 12 and "abc"
                            ' gives 0.
                            strcboArrFlight = Val(ugMasterGrid.Rows(intcounter).Cells(21).Text)
                        End If

                        If ugMasterGrid.Rows(intcounter).Cells(23).Text = "0" Then
                            strcboDepFlight = "Null"
                        Else
                            strcboDepFlight = Val(ugMasterGrid.Rows(intcounter).Cells(23).Text)
                        End If

                        If ugMasterGrid.Rows(intcounter).Cells(25).Text = "0" Then
                            strcboCountry = "Null"
                        Else
                            strcboCountry = Val(ugMasterGrid.Rows(intcounter).Cells(25).Text)
                        End If

                        If ugMasterGrid.Rows(intcounter).Cells(27).Text = "0" Then
                            strcboRC = "Null"
                        Else
                            strcboRC = Val(ugMasterGrid.Rows(intcounter).Cells(27).Text)
                        End If

                        If ugMasterGrid.Rows(intcounter).Cells(28).Text = "0" Then
                            strcboRT = "Null"
                        Else
                            strcboRT = Val(ugMasterGrid.Rows(intcounter).Cells(28).Text)
                        End If

                        If ugMasterGrid.Rows(intcounter).Cells(29).Text = "0" Then
                            strcboMP = "Null"
                        Else
                            strcboMP = Val(ugMasterGrid.Rows(intcounter).Cells(29).Text)
                        End If

                        If ugMasterGrid.Rows(intcounter).Cells(31).Text = "0" Then
                            strcboArrResort = "Null"
                        Else
                            strcboArrResort = Val(ugMasterGrid.Rows(intcounter).Cells(31).Text)
                        End If

                        If ugMasterGrid.Rows(intcounter).Cells(32).Text = "0" Then
                            strcboDepResort = "Null"
                        Else
                            strcboDepResort = Val(ugMasterGrid.Rows(intcounter).Cells(32).Text)
                        End If

                        ' Cells 22, 24 and 30 also pass through Val, so non-numeric text in them
                        ' is written as 0. Cells 12, 33 and 15 to 17 are quoted as strings with
                        ' their single quotes doubled. Every row is stored with Status
                        ' 'Confirmed'.
                        strInsert = "Insert into clientdetails(ClientDetailID,clientheaderid,PaxName,arrivaldate,ArrivalFlightID," & _
                            "arrivaltransferid,depdate,  depflightID,deptransferid,countryid,CompanyID,RoomCategoryId,roomtypeid,MealPlanID," & _
                            "NoOfRooms,PaxNo,NoOfAdult,NoOfChild,NoOfInfant,ResortID,  ArrResortID,DepResortID,Status) values (" & _
                            (intcounter + 1) & "," & intClientID & ",'" & .Cells(1).Text.Replace("'", "''") & "','" & Format(.Cells(2).Value, "yyyy/MM/dd") & "',  " & strcboArrFlight & "," & Val(.Cells(22).Text) & ",'" & _
                            Format(.Cells(5).Value, "yyyy/MM/dd") & "', " & strcboDepFlight & "," & Val(.Cells(24).Text) & "," & strcboCountry & ",  " & intCompanyID & "," & _
                            strcboRC & "," & strcboRT & "," & _
                            strcboMP & ", '" & .Cells(12).Text.Replace("'", "''") & "','" & .Cells(33).Text.Replace("'", "''") & "','" & .Cells(15).Text.Replace("'", "''") & "','" & .Cells(16).Text.Replace("'", "''") & "','" & .Cells(17).Text.Replace("'", "''") & "', " & Val(.Cells(30).Text) & "," & strcboArrResort & "," & strcboDepResort & ",'Confirmed') "
                        objClient.TransactionfnInsertRecord(strInsert, Restrans, Res)
                    End With
                Next
                ' Any ticket rows already keyed to this header id are cleared before new ones are
                ' written.
                objClient.TransactionfnDeleteSelectedRecord("ReservationTicketHandling", Restrans, Res, "companyid = " & intCompanyID & " and clientheaderid = " & intClientID & "")
                If lstTicket.Text = "True" Then
                    ' Writes one row per passenger, with THID and PaxID both set to j and
                    ' ClientDetailID fixed at 1. A count of 3 writes j = 1, 2, 3. An empty count
                    ' gives Val 0 and writes nothing.
                    For j = 1 To Val(objpaxdet.txtPax.Text)
                        objClient.TransactionfnInsertRecord("insert into ReservationTicketHandling(CompanyID,THID,PaxID,ClientHeaderID,ClientDetailID,  ContactPErson,TicketConfirmDate)values(" & intCompanyID & "," & j & "," & j & "," & intClientID & ",1,  '" & objpaxdet.txtPAXName.Text.Replace("'", "''") & "','" & Format(objpaxdet.dtpDepaDate.Value, "yyyy/MM/dd") & "')", Restrans, Res)
                    Next
                End If
                blnOk = True
                blnformkeypress = False
                Me.Close()
                ' The commit comes last. If anything before it throws, including Close, control
                ' reaches the catch and the whole save is rolled back.
                Restrans.Commit()
            End If
        Catch ex As Exception
            ' Rollback runs only while the transaction still has a connection. After a commit or
            ' an earlier rollback, SqlTransaction.Connection is Nothing.
            If Restrans IsNot Nothing AndAlso Restrans.Connection IsNot Nothing Then
                Restrans.Rollback()
            End If
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the lookup combos on objpaxdet into the shared strcbo fields. Resorts, flights and
    ''' country go through Checknull, and RC, RT and MP go through Checknullzero. The per-row loops
    ''' in the save methods overwrite these same fields.
    ''' </summary>
    Private Sub CheckNullFields()
        Try
            strcboDepResort = Checknull(objpaxdet.cboDepResort.Text, objpaxdet.cboDepResort)
            strcboArrResort = Checknull(objpaxdet.cboArrResort.Text, objpaxdet.cboArrResort)
            strcboArrFlight = Checknull(objpaxdet.cboArrFlight.Text, objpaxdet.cboArrFlight)
            strcboDepFlight = Checknull(objpaxdet.cboDepFlight.Text, objpaxdet.cboDepFlight)
            strcboCountry = Checknull(objpaxdet.cboCountry.Text, objpaxdet.cboCountry)
            strcboRC = Checknullzero(objpaxdet.cboRC.Text, objpaxdet.cboRC)
            strcboRT = Checknullzero(objpaxdet.cboRT.Text, objpaxdet.cboRT)
            strcboMP = Checknullzero(objpaxdet.cboMP.Text, objpaxdet.cboMP)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the editable header columns for the header whose id is in id. It runs through
    ''' fnUpdateSelectedRecord, outside any transaction. ClientHandlingNo and Cancelled are not
    ''' touched, so the reservation number never changes on edit.
    ''' </summary>
    Private Sub updateHeader()
        Try
            ' As in updateClient, having no ticket selection leaves the previous value in place.
            If lstTicket.SelectedIndex >= 0 Then
                intTickethandling = lstTicket.SelectedIndex
            End If
            ' Unlike the insert, TOID here comes from SelectedValue. The update is limited to the
            ' current company, so it cannot change another company's header.
            objClient.fnUpdateSelectedRecord("update clientHeader set toid= " & _
                cmbTOName1.SelectedValue & "," & _
                "BookingDate='" & Format(dtpSystemDate.Value, "yyyy/MM/dd") & "',CompanyID=" & _
                        intCompanyID & "," _
                            & "UserID=" & intUserID & _
                                ",Remarks= '" & txtRemarks.Text.Replace("'", "''") & "',BookingRefNo='" & _
                                    txtNo.Text.Replace("'", "''") & "'" & "," & _
                                        "TicketHandling=" & intTickethandling & " where companyid = " & intCompanyID & " and clientheaderid = " & "" & id & "")

        Catch ex As Exception
            ' A failed update is logged and the form closes. The exception is not passed back to
            ' the caller.
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

End Class
