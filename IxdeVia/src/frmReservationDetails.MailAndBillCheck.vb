' Holds the reservation form's mail and bill-check helpers. The mail path runs from SendMail_New
' or SendMAil_TO, which find the recipient's address, into SendEmail, which fills a modal
' frmviewmail with the sender, recipient, contact person and fax and shows it.
' CheckWithAccountsBill compares each bill's totals in the accounts data with the reservation's
' current totals and writes the altered flag on that bill's rate rows. These methods share form
' state: intReservationid, GintCompanyID, the resort and tour operator combo boxes, and the
' objclscomm query objects.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Email
Imports CommonModule
Imports FiesMessageBox
Imports FiesMessageBox.FiesMsgBox
Imports VelraLia.clsFiesEvent
Imports Fies_Message_Box

Partial Friend Class frmReservationDetails
    Inherits System.Windows.Forms.Form

    Private Sub SendMail_New()
        '*********************************************************************************************
        'Description : Show the mail screen with the mail ID
        '*********************************************************************************************
        Dim oraReader As SqlClient.SqlDataReader
        ' The MailtoResort setting decides whether any prompt appears; when it is false the method
        ' ends without asking or sending.
        oraReader = objclscommRes.fnReturnRecordset("select MailtoResort from settings where companyID=" & GintCompanyID)
        If CBool(oraReader.GetValue(0)) Then
            If FiesMsgBox.Show("Do you want to send Resort Request now ? ", gstrMsgBoxCaption, FiesMsgBox.CYButtons.YesNo, FiesMsgBox.CYIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Else
                Exit Sub
            End If
            ' Only reached after the user answers Yes; the resort is the one picked in
            ' cmbResortName, limited to the current company.
            oraReader = objclscommRes.fnReturnRecordset("select EmailID  from resort  where resortid =" & cmbResortName.SelectedValue & " and companyID=" & GintCompanyID)
            If oraReader.HasRows = True Then
                oraReader.GetValue(0)
                Dim strEmail As String
                ' The value is assigned to a String without ToString, so a NULL EmailID fails the
                ' conversion and the Catch turns it into an empty address, which leads to the "no
                ' mail id" message.
                Try
                    strEmail = ""
                    strEmail = oraReader.GetValue(0)
                Catch ex As Exception
                    strEmail = ""
                End Try
                If strEmail <> "" Then
                    SendEmail(strEmail, "Resort", "Resort Request")
                Else
                    FiesMsgBox.Show("This Resort has no mail id ", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sends to the tour operator picked in cmbTOName. Unlike the resort path, it has no settings
    ''' check or confirmation prompt, and it passes "TO" as the type so SendEmail takes its tour
    ''' operator branch.
    ''' </summary>
    Private Sub SendMAil_TO()
        Dim oraReader As SqlClient.SqlDataReader
        oraReader = objclscommRes.fnReturnRecordset("select EmailId  from Touroperator  where Toid =" & cmbTOName.SelectedValue & " and companyID=" & GintCompanyID)
        If oraReader.HasRows = True Then
            Dim strEmail As String
            Try
                strEmail = ""
                ' ToString turns a NULL address into an empty string without raising, so the empty
                ' check below catches it.
                strEmail = oraReader.GetValue(0).ToString
            Catch ex As Exception
                strEmail = ""
            End Try
            If strEmail <> "" Then
                SendEmail(strEmail, "TO", "Tour Operator Confirm")
            Else
                FiesMsgBox.Show("This Touroperator has no mail id ", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clears the supplements and facilities grids except for their last row.
    ''' </summary>
    Private Sub DeleteRow_Sup_Feci()
        Dim iCount As Integer
        ' Deletes from the end so earlier indexes stay valid as rows go. With 5 rows, rows 3, 2, 1
        ' and 0 are deleted and row 4 stays; with 0 or 1 row the loop does not run.
        For iCount = UltraSupplmtts.Rows.Count - 2 To 0 Step -1
            UltraSupplmtts.Rows(iCount).Delete(False)
        Next
        For iCount = ultraFecilites.Rows.Count - 2 To 0 Step -1
            ultraFecilites.Rows(iCount).Delete(False)
        Next
    End Sub

    ''' <summary>
    ''' Fills frmviewmail and shows it modally. ToName becomes the recipient, Headnig the heading,
    ''' and Type selects the contact lookup: "Resort" means resort or agent, and any other value
    ''' means tour operator.
    ''' </summary>
    Private Sub SendEmail(ByVal ToName As String, ByVal Type As String, ByVal Headnig As String)
        Dim frm As New frmviewmail
        Dim oraReader As SqlClient.SqlDataReader
        frm.Companyid = GintCompanyID
        frm.reservationid = intReservationid
        oraReader = objclscommRes.fnReturnRecordset("select Email  from company  where companyId=" & GintCompanyID)
        ' If the company has no email, emailidfrom is simply left unset.
        If oraReader.IsDBNull(0) Then
        Else
            frm.emailidfrom = oraReader.GetValue(0)
        End If
        frm.emailidto = ToName
        frm.heading = Headnig
        frm.emailtype = Type
        If Type = "Resort" Then 'For Resort
            ' A blank agent label means the contact details come from the resort itself; otherwise
            ' they come from the ResortAgent row matching the agent code.
            If Trim(lblAgent.Text) = "" Then
                oraReader = objclscommRes.fnReturnRecordset("select ContactPerson ,faxno,EmailID from  resort where companyId=" & GintCompanyID & "and ResortID=" & cmbResortName.SelectedValue)
                frm.contactperson = oraReader.GetValue(0)
                frm.faxno = oraReader.GetValue(1).ToString
                frm.emailidto = oraReader.GetValue(2).ToString
            Else
                ' Single quotes in the agent code are doubled so the code can sit inside the SQL
                ' string literal.
                oraReader = objclscommRes.fnReturnRecordset("select ContactPerson ,FaxNo, EmailID from ResortAgent where companyId=" & GintCompanyID & " and AgentCode='" & Replace(lblAgent.Text, "'", "''") & "'")
                ' In both resort branches emailidto is overwritten with the address from this
                ' lookup, replacing the ToName set above.
                frm.contactperson = oraReader.GetValue(0)
                frm.faxno = oraReader.GetValue(1).ToString
                frm.emailidto = oraReader.GetValue(2).ToString
            End If
        Else    'For Tour operator
            ' The tour operator lookup reads only contact person and fax, so emailidto keeps the
            ' ToName passed in.
            oraReader = objclscommRes.fnReturnRecordset("select  ContactPerson,Faxno  from Touroperator  where companyId=" & GintCompanyID & " and Toid=" & cmbTOName.SelectedValue)
            frm.contactperson = oraReader.GetValue(0)
            frm.faxno = oraReader.GetValue(1).ToString
        End If
        frm.toaddressinmail = cmbResortName.Text
        Dim fnUserName As String = objclscommRes.fnReturnField("select UserName from  UserHeader where  UserId=" & GintUserID & " and CompanyId=" & GintCompanyID)

        frm.username = fnUserName
        frm.ResevationFlag = "Reservation"
        frm.Tag = "Res"
        ' ShowDialog blocks until the mail form is closed, so the calling method resumes only
        ' after the user finishes with it.
        frm.ShowDialog()
    End Sub

    Private Sub SendMail(ByVal ToName As String, ByVal body As String, ByVal subject As String)
    End Sub
    Private Sub SendMail()
    End Sub

    ''' <summary>
    ''' Reopens ComRAcc. Closing it first when it is open means Open always starts from a closed
    ''' connection.
    ''' </summary>
    Private Sub state()


        If ComRAcc.State = ConnectionState.Open Then
            ComRAcc.Close()

        End If
        ComRAcc.Open()


    End Sub
    ''' <summary>
    ''' Marks each bill of the current reservation as altered or not. The bill's figures in the
    ''' accounts data (objclscommAcc) are compared with the reservation's figures (objclscommRes)
    ''' for accommodation amount, rooms, off days, from and to dates, transfers, facilities and
    ''' supplements.
    ''' </summary>
    Private Sub CheckWithAccountsBill()
        Dim oraReader As SqlClient.SqlDataReader
        Dim oraReader1 As SqlClient.SqlDataReader
        Dim lngBillID As Long
        Dim fnadultbillrate As Double, fnadultresrate As Double
        Dim fndaysRes As Date, fndaysBill As Date
        ' These flags are reset at the start of each bill in the loop, so each bill is marked
        ' altered only by its own checks.
        Dim bolAltered As Boolean
        Dim bolAlteredTrans As Boolean
        Dim bolAlteredFaci As Boolean
        Dim bolAlteredSupp As Boolean
        ' Bill IDs come from joining the bill rates with ResAccountsBill, so a bill with several
        ' rate rows is listed once per row and checked again each time, with the same result. This
        ' outer reader uses objclscommAcc1, and the per-bill queries use objclscommAcc.
        oraReader = objclscommAcc1.fnReturnRecordset("select  bh.BillID from  resaccomodationbillrates bar , " & _
                                                    "  ResAccountsBill Bh where  bar.companyid = bh.companyid and bar.billid = bh.billid" & _
                                                    " and   bar.reservationid = " & intReservationid & _
                                                    " and bar.companyid= " & GintCompanyID)
        If oraReader.HasRows = True Then
            ' The body runs before the first Read, so it works on the row current when
            ' fnReturnRecordset returns; Read then advances the reader, and the loop stops when no
            ' rows are left.
            Do
                lngBillID = oraReader.Item("billID")
                fnadultbillrate = 0
                fnadultresrate = 0
                bolAltered = False
                bolAlteredTrans = False
                bolAlteredFaci = False
                bolAlteredSupp = False
                ' The bill amount is the sum of Rate plus each row's TourLeaderRate times
                ' NoofTourLeader. For example, two rows at Rate 100 and one tour leader at 50 give
                ' 250.
                oraReader1 = objclscommAcc.fnReturnRecordset("select  sum(isnull(bar.Rate,0))+ sum((isnull(bar.TourLeaderRate,0)*  NoofTourLeader) )amount " & _
                                                    " from  resaccomodationbillrates baR where   bar.reservationid = " & intReservationid & _
                                                    " and bar.companyid= " & GintCompanyID & _
                                                    " and  bar.billid=" & lngBillID & "")
                fnadultbillrate = oraReader1.GetValue(0)

                ' The reservation side is the sum of adult, child and infant bill rates, without
                ' any bill filter. Adult 200, child 50 and infant 0 give 250, which matches the
                ' example above, so this check leaves bolAltered unchanged.
                oraReader1 = objclscommRes.fnReturnRecordset(" select  isnull(sum(isnull(AdultBillRate,0)+ isnull(ChildBillRate,0) +  isnull(InfantBillRate,0)),0) amount " & _
                                                        "  from reservationaccomodationBillrates where reservationid = " & intReservationid & _
                                                        " and companyid=  " & GintCompanyID & "")
                fnadultresrate = oraReader1.GetValue(0)
                If fnadultbillrate <> fnadultresrate Then
                    bolAltered = True
                End If

                ' The same two variables are reused for every comparison, so each pair must be
                ' compared before the next query overwrites them; here they hold room counts.
                oraReader1 = objclscommAcc.fnReturnRecordset("select sum(isnull(NoOfRooms,0)) from  resaccomodationbillrates baR where   bar.reservationid = " & intReservationid & _
                                                    " and bar.companyid= " & GintCompanyID & _
                                                    " and  bar.billid=" & lngBillID & "")
                fnadultbillrate = oraReader1.GetValue(0)

                oraReader1 = objclscommRes.fnReturnRecordset(" select sum(isnull(NoOfRooms,0 ))  from reservationaccomodationrates where reservationid = " & intReservationid & _
                                                        " and companyid=  " & GintCompanyID & "")
                fnadultresrate = oraReader1.GetValue(0)
                If fnadultbillrate <> fnadultresrate Then
                    bolAltered = True
                End If


                ' Off days are compared like rooms: any difference in the sums marks the
                ' accommodation as altered.
                oraReader1 = objclscommAcc.fnReturnRecordset("select sum(isnull(OffDays,0)) from  resaccomodationbillrates baR where   bar.reservationid = " & intReservationid & _
                                                    " and bar.companyid= " & GintCompanyID & _
                                                    " and  bar.billid=" & lngBillID & "")
                fnadultbillrate = oraReader1.GetValue(0)

                oraReader1 = objclscommRes.fnReturnRecordset(" select sum(isnull(OffDays,0) )  from reservationaccomodationrates where reservationid = " & intReservationid & _
                                                        " and companyid=  " & GintCompanyID & "")
                fnadultresrate = oraReader1.GetValue(0)
                If fnadultbillrate <> fnadultresrate Then
                    bolAltered = True
                End If

                '*************************************************************************


                oraReader1 = objclscommAcc.fnReturnRecordset("select FromDate from  resaccomodationbillrates baR where   bar.reservationid = " & intReservationid & _
                                                    " and bar.companyid= " & GintCompanyID & _
                                                    " and  bar.billid=" & lngBillID & "")
                ' Only the date on the reader's current row is taken from each side, and the
                ' queries set no order.
                fndaysBill = oraReader1.GetValue(0)

                oraReader1 = objclscommRes.fnReturnRecordset(" select FromDate   from reservationaccomodationrates where reservationid = " & intReservationid & _
                                                        " and companyid=  " & GintCompanyID & "")
                fndaysRes = oraReader1.GetValue(0)
                If fndaysBill <> fndaysRes Then
                    bolAltered = True
                End If

                oraReader1 = objclscommAcc.fnReturnRecordset("select ToDate from  resaccomodationbillrates baR where   bar.reservationid = " & intReservationid & _
                                                    " and bar.companyid= " & GintCompanyID & _
                                                    " and  bar.billid=" & lngBillID & "")
                fndaysBill = oraReader1.GetValue(0)

                oraReader1 = objclscommRes.fnReturnRecordset(" select ToDate   from reservationaccomodationrates where reservationid = " & intReservationid & _
                                                        " and companyid=  " & GintCompanyID & "")
                fndaysRes = oraReader1.GetValue(0)
                If fndaysBill <> fndaysRes Then
                    bolAltered = True
                End If


                '************************TransferCheckBIGIN ********************************
                oraReader1 = objclscommAcc.fnReturnRecordset("select isnull(sum(isnull(btr.ArrTransferRate,0))+   sum(isnull(btr.DepTransferRate,0)) ,0 ) amount " & _
                                                         " from  ResTransferBillRates btr where   btr.reservationid = " & intReservationid & _
                                                         " and btr.companyid= " & GintCompanyID & _
                                                         " and  btr.billid=" & lngBillID & "")
                ' The transfer total adds arrival and departure rates. Both sides are wrapped in
                ' isnull, so a bill or reservation with no transfers gives 0 rather than NULL.
                fnadultbillrate = oraReader1.GetValue(0)

                oraReader1 = objclscommRes.fnReturnRecordset(" select  isnull(sum(isnull(ArrTransferBillRate,0)+  isnull(DepTransferBillRate,0)) ,0) amount  " & _
                                                          " from reservationtransferrates where reservationid = " & intReservationid & _
                                                          " and companyid=  " & GintCompanyID & "")
                fnadultresrate = oraReader1.GetValue(0)
                If fnadultbillrate <> fnadultresrate Then
                    bolAlteredTrans = True
                End If
                '*********************************Facility AND Suplemnts 

                oraReader1 = objclscommAcc.fnReturnRecordset("select isnull(sum(isnull(bfr.FacilityRate,0)),0)    amount " & _
                    " from  ResFacilityBillRates bfr where   bfr.reservationid = " & intReservationid & _
                                                          " and bfr.companyid= " & GintCompanyID & _
                                                          " and  bfr.billid=" & lngBillID & "")
                ' Facility totals go to bolAlteredFaci; supplement totals below go to
                ' bolAlteredSupp.
                fnadultbillrate = oraReader1.GetValue(0)

                oraReader1 = objclscommRes.fnReturnRecordset(" select isnull(sum(isnull(FacilityRate,0)),0) amount  from ReservationFacDetails where reservationid = " & intReservationid & _
                                                       " and companyid=  " & GintCompanyID & "")
                fnadultresrate = oraReader1.GetValue(0)
                If fnadultbillrate <> fnadultresrate Then
                    bolAlteredFaci = True
                End If

                oraReader1 = objclscommAcc.fnReturnRecordset("select isnull(sum(isnull(bsr.SupplementRate,0)) ,0)   amount " & _
                                                       " from  ResSupBillRates bsr where   bsr.reservationid = " & intReservationid & _
                                                       " and bsr.companyid= " & GintCompanyID & _
                                                       " and  bsr.billid=" & lngBillID & "")
                fnadultbillrate = oraReader1.GetValue(0)

                oraReader1 = objclscommRes.fnReturnRecordset(" select isnull(sum(isnull(SupplementBillRate,0)),0) amount  from ReservationSupDetails where reservationid = " & intReservationid & _
                                                       " and companyid=  " & GintCompanyID & "")
                fnadultresrate = oraReader1.GetValue(0)
                If fnadultbillrate <> fnadultresrate Then
                    bolAlteredSupp = True
                End If
                ' Any single mismatch sets altered = 1 on all of this bill's accommodation rate
                ' rows. Otherwise the flag is reset to 0, so a bill that matches again loses an
                ' earlier mark.
                If bolAltered Or bolAlteredTrans Or bolAlteredFaci Or bolAlteredSupp Then
                    objclscommAcc.fnUpdateSelectedRecord("update  resaccomodationbillrates  set  altered = 1     where   reservationid = " & intReservationid & " and billid =" & lngBillID & " and companyid= " & GintCompanyID & "")
                Else
                    objclscommAcc.fnUpdateSelectedRecord("update  resaccomodationbillrates  set  altered = 0   where   reservationid = " & intReservationid & " and billid =" & lngBillID & " and companyid= " & GintCompanyID & "")
                End If

            Loop Until oraReader.Read = False
        End If
    End Sub
End Class
