' Saves the form's reservation detail rows and ticket-handling rows in one database transaction,
' builds the next reservation number, and handles the status-bar hint and Enter key for the
' remarks box. updateDetails opens a connection from objClient and deletes the current header's
' clientdetails rows. It then inserts one row per grid row and calls updateTicketHandling on the
' same transaction before committing. Any failure rolls back, is logged and closes the form.
' GenerateResNo increments the counter of the latest number for the current year. State is shared
' through form-level fields such as Res, Restrans, id, intCompanyID and strResno.
#Region "Imports"
Imports CommonModule.modGlobal
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
#End Region
Partial Friend Class frmClientHandling
    Inherits System.Windows.Forms.Form
    Public Sub updateDetails()
        Dim strsql As String
        Try
            ' Res and Restrans are form-level fields, so updateTicketHandling works on the same
            ' connection and transaction.
            Res = objClient.ConString()

            ' SqlConnection.Open throws on a connection that is already open, so it is closed
            ' first.
            If Res.State = ConnectionState.Open Then
                Res.Close()
            End If
            Res.Open()
            Restrans = Res.BeginTransaction

            ' All detail rows of this header are removed before the loop. The reinserted rows can
            ' then number ClientDetailID from 1 again without clashing with the old rows.
            objClient.TransactionfnDeleteSelectedRecord("clientdetails", Restrans, Res, "companyid = " & intCompanyID & " and clientheaderid = " & id & "")


            Dim i As Integer
            For i = 0 To ugMasterGrid.Rows.Count - 1
                With ugMasterGrid.Rows(i)
                    ' A grid value of "0" or empty means nothing was chosen. The bare word Null
                    ' goes into the SQL unquoted, so the column gets SQL NULL. Otherwise Val turns
                    ' the text into a number, for example "12" gives 12. Columns 23, 25, 27, 28,
                    ' 29, 31 and 32 follow the same rule below.
                    If ugMasterGrid.Rows(i).Cells(21).Text = "0" Or ugMasterGrid.Rows(i).Cells(21).Text = "" Then
                        strcboArrFlight = "Null"
                    Else
                        strcboArrFlight = Val(ugMasterGrid.Rows(i).Cells(21).Text)
                    End If

                    If ugMasterGrid.Rows(i).Cells(23).Text = "0" Or ugMasterGrid.Rows(i).Cells(23).Text = "" Then
                        strcboDepFlight = "Null"
                    Else
                        strcboDepFlight = Val(ugMasterGrid.Rows(i).Cells(23).Text)
                    End If


                    If ugMasterGrid.Rows(i).Cells(25).Text = "0" Or ugMasterGrid.Rows(i).Cells(25).Text = "" Then
                        strcboCountry = "Null"
                    Else
                        strcboCountry = Val(ugMasterGrid.Rows(i).Cells(25).Text)
                    End If


                    If ugMasterGrid.Rows(i).Cells(27).Text = "0" Or ugMasterGrid.Rows(i).Cells(27).Text = "" Then
                        strcboRC = "Null"
                    Else
                        strcboRC = Val(ugMasterGrid.Rows(i).Cells(27).Text)
                    End If

                    If ugMasterGrid.Rows(i).Cells(28).Text = "0" Or ugMasterGrid.Rows(i).Cells(28).Text = "" Then
                        strcboRT = "Null"
                    Else
                        strcboRT = Val(ugMasterGrid.Rows(i).Cells(28).Text)
                    End If

                    If ugMasterGrid.Rows(i).Cells(29).Text = "0" Or ugMasterGrid.Rows(i).Cells(29).Text = "" Then
                        strcboMP = "Null"
                    Else
                        strcboMP = Val(ugMasterGrid.Rows(i).Cells(29).Text)
                    End If

                    If ugMasterGrid.Rows(i).Cells(31).Text = "0" Or ugMasterGrid.Rows(i).Cells(31).Text = "" Then
                        strcboArrResort = "Null"
                    Else
                        strcboArrResort = Val(ugMasterGrid.Rows(i).Cells(31).Text)
                    End If


                    If ugMasterGrid.Rows(i).Cells(32).Text = "0" Or ugMasterGrid.Rows(i).Cells(32).Text = "" Then
                        strcboDepResort = "Null"
                    Else
                        strcboDepResort = Val(ugMasterGrid.Rows(i).Cells(32).Text)
                    End If


                    '23-sep-2008

                    strsql = "Insert into clientdetails(ClientDetailID,clientheaderid,PaxName,arrivaldate,ArrivalFlightID," & _
                           "arrivaltransferid,depdate,  depflightID,deptransferid,countryid,CompanyID,RoomCategoryId," & _
                           "roomtypeid,MealPlanID,NoOfRooms,PaxNo,NoOfAdult,NoOfChild,NoOfInfant,ResortID,  " & _
                           "ArrResortID,DepResortID,Status) values (" & _
                           "" & i + 1 & "," & id & ",'" & .Cells(1).Text.Replace("'", "''") & "','" & Format(.Cells(2).Value, "yyyy/MM/dd") & "', " & _
                           " " & strcboArrFlight & "," & NumericLiteral(.Cells(22).Text) & ",'" & Format(.Cells(5).Value, "yyyy/MM/dd") & "', " & strcboDepFlight & "," & NumericLiteral(.Cells(24).Text) & "," & strcboCountry & ", " & _
                           " " & intCompanyID & "," & strcboRC & "," & strcboRT & "," & strcboMP & ", '" & .Cells(12).Text.Replace("'", "''") & "','" & _
                           .Cells(33).Text.Replace("'", "''") & "','" & .Cells(15).Text.Replace("'", "''") & "','" & .Cells(16).Text.Replace("'", "''") & "','" & .Cells(17).Text.Replace("'", "''") & "', " & _
                           "" & NumericLiteral(.Cells(30).Text) & "," & strcboArrResort & "," & strcboDepResort & ",'Confirmed') "

                    ' ClientDetailID is i + 1, so rows are numbered from 1 in grid order. Text
                    ' cells double their single quotes, and dates are written as yyyy/MM/dd. Cells
                    ' 22, 24 and 30 pass through NumericLiteral, so an empty or non-numeric value
                    ' throws and rolls back the whole save. Status is always 'Confirmed'.
                    objClient.TransactionfnInsertRecord(strsql, Restrans, Res)
                    '================================================================================================
                End With

            Next i

            ' The ticket rows are written before Commit on the same transaction, so both tables
            ' are committed or rolled back together.
            updateTicketHandling(Restrans, Res)
            '================================Commit Transaction==============================================
            Restrans.Commit()
        Catch Exp As Exception
            ' Restrans is Nothing if the failure came before BeginTransaction. Its Connection is
            ' Nothing once the transaction has completed. Both cases skip Rollback.
            If Restrans IsNot Nothing AndAlso Restrans.Connection IsNot Nothing Then
                Restrans.Rollback()
            End If
            ' The error is logged and shown, and then the form closes, whatever step failed.
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", Exp, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()

        End Try
    End Sub
    ''' <summary>
    ''' The text is parsed with the invariant culture. Surrounding spaces, a leading sign and a
    ''' decimal point are allowed, but not thousands separators. For example, " -3.50 " returns
    ''' "-3.50", while "" or "1,000" throws FormatException.
    ''' </summary>
    Private Function NumericLiteral(ByVal text As String) As String
        Dim value As Decimal
        If Not Decimal.TryParse(text, Globalization.NumberStyles.AllowLeadingWhite Or Globalization.NumberStyles.AllowTrailingWhite Or Globalization.NumberStyles.AllowLeadingSign Or Globalization.NumberStyles.AllowDecimalPoint, Globalization.CultureInfo.InvariantCulture, value) Then
            Throw New FormatException("Invalid numeric value: " & text)
        End If
        Return value.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function
    Public Sub updateTicketHandling(ByVal Trans As SqlClient.SqlTransaction, ByVal Con As SqlClient.SqlConnection)
        Try
            ' Existing ticket rows are deleted whether or not ticketing is selected, so turning it
            ' off removes them on save.
            objClient.TransactionfnDeleteSelectedRecord("ReservationTicketHandling", Trans, Con, "companyid = " & intCompanyID & " and clientheaderid = " & id & "")
            ' New rows are written only when lstTicket shows the text "True".
            If lstTicket.Text = "True" Then
                Dim i As Integer
                ' One row is written per passenger in txtPax. Val gives 0 for empty text, so the
                ' loop then runs no times. THID and PaxID both take the counter value, and
                ' ClientDetailID is fixed at 1.
                For i = 1 To Val(objpaxdet.txtPax.Text)
                    objClient.TransactionfnInsertRecord("insert into ReservationTicketHandling(CompanyID,THID,PaxID,ClientHeaderID,ClientDetailID," & _
                                "  ContactPErson,TicketConfirmDate)" & _
                                "values(" & intCompanyID & "," & i & "," & i & "," & id & ",1,  '" & objpaxdet.txtPAXName.Text.Replace("'", "''") & "','" & Format(objpaxdet.dtpDepaDate.Value, "yyyy/MM/dd") & "')", Trans, Con)
                Next i
            End If
        Catch Exp As Exception
            ' Rethrowing lets updateDetails roll back the shared transaction.
            Throw
        End Try
    End Sub
    Public Sub GenerateResNo()
        Try
            Dim strYear, strMaxReservation, strPrefix As String
            Dim PrevSlash, lenRec, Slash, i, j As Integer
            ' The year suffix is taken from dtpSystemDate and is appended after the last slash of
            ' the number.
            strYear = VB6.Format(dtpSystemDate, "YY", FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1).ToString
            ' The match is any number ending in "/" plus the year, ordered by ClientHeaderID. The
            ' row picked is the one inserted last, not the one with the largest counter.
            strMaxReservation = objClient.fnReturnField(" Select top 1   ClientHandlingNo from ClientHeader where Companyid=" & intCompanyID & " and ClientHandlingNo like  '%/" & VB6.Format(dtpSystemDate, "yy", FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) & "' " & "Order by  ClientHeaderID desc ")
            strPrefix = objClient.fnReturnField("select prefix from prefix where companyid=" & intCompanyID & " and interfaceid=1507")
            ' An empty result means no number exists yet for this year, so the counter starts at
            ' 1.
            If strMaxReservation = "" Then
                strResno = strPrefix & 1 & "/" & strYear
            Else
                lenRec = Len(strMaxReservation)
                j = 0
                ' Scans from the right for the last two slashes; the counter lies between them.
                ' For example, "CH/41/25" gives Slash = 6 and PrevSlash = 3. Mid(s, 4, 2) is
                ' "41", so the next number is 42.
                For i = lenRec To 1 Step -1
                    If Mid(strMaxReservation, i, 1) = "/" Then
                        j = j + 1
                        If j = 1 Then
                            Slash = i
                        ElseIf j = 2 Then
                            PrevSlash = i
                            Exit For
                        End If

                    End If
                Next
                ' With only one slash, PrevSlash stays 0 and Mid reads from the first character.
                ' For example, "41/25" gives Slash = 3 and Mid(s, 1, 2) = "41", so the new counter
                ' is 42.
                Dim intNewRes As Integer = Val(Mid(strMaxReservation, PrevSlash + 1, Slash - PrevSlash - 1)) + 1
                strResno = strPrefix & intNewRes & "/" & VB6.Format(dtpSystemDate, "YY", FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            End If

        Catch Exp As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", Exp, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub txtNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNo.Leave
        Try
            ' Clears the hint when focus leaves the number box.
            StatusBar.Panels(0).Text = ""
        Catch Exp As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", Exp, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub txtRemarks_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRemarks.Enter
        Try
            ' Shows a hint while the remarks box has focus.
            StatusBar.Panels(0).Text = "Enter Remarks"
        Catch Exp As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", Exp, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub txtRemarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRemarks.KeyDown

        ' Enter is turned into Tab so that focus moves on to the next control.
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub txtRemarks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemarks.KeyPress

    End Sub

    Private Sub txtRemarks_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRemarks.KeyUp


    End Sub
    ''' <summary>
    ''' Clears the hint that was set when the remarks box gained focus.
    ''' </summary>
    Private Sub txtRemarks_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRemarks.Leave
        Try
            StatusBar.Panels(0).Text = ""

        Catch Exp As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", Exp, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()

        End Try
    End Sub

End Class
