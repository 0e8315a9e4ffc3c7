' Opens an edit dialog for the one row selected in the master grid, choosing the dialog from the
' form's Tag. In ticket-handling mode it copies the row's cells into form-level fields and reads
' the matching ReservationTicketHandling record. It then fills the ticket form from that record
' and from follow-up lookups of tour operator, resort, arrival and departure data. It takes the
' reservation path when cell five has text, otherwise the client-header path keyed by cell six.
' Every other Tag value maps to one master-data form, which gets the first cell as its id and is
' shown modally. Errors that escape are logged, shown and close this form.
Imports System.Data.SqlClient

Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is shown unless exactly one grid row is selected. The cell values are copied into
    ''' the shared fields before that count check, so with several rows selected those fields end up
    ''' holding the last row's values.
    ''' </summary>
    Public Sub LoadDetailFromGrid()
        Try
            Dim StrQuery As String
            Dim objRSHeader As SqlDataReader
            Dim row As Infragistics.Win.UltraWinGrid.UltraGridRow
            Dim Currtickrec As String
            Dim CurrtickDepfli As Long
            Dim Cliendetaild, ClientHeaderId As String
            Dim strRemarks As String

            ' The ticket path ends with Exit Sub, so the master-data Select Case below runs only
            ' for other Tag values.
            If Me.Tag = "TikerHandle" Then
                For Each row In ugMasterGrid.Selected.Rows
                    ' A cell whose Value is Nothing makes ToString throw, and the exception is
                    ' swallowed here. The fields after it in the read order (0, 2, 5, 1, 4, 6)
                    ' then keep whatever they held before.
                    Try
                        intIntialindex = row.Index
                        ColZero = row.Cells(0).Value.ToString
                        ColTwo = row.Cells(2).Value.ToString
                        ColFive = row.Cells(5).Value.ToString
                        Colone = row.Cells(1).Value.ToString
                        Colfour = row.Cells(4).Value.ToString
                        Colsix = row.Cells(6).Value.ToString
                        Colfour = row.Cells(4).Value.ToString

                    Catch ex As Exception

                    End Try
                Next
                ' Checked after the copy loop, so with zero or several rows the shared fields may
                ' already have been overwritten when the method returns.
                If ugMasterGrid.Selected.Rows.Count <> 1 Then
                    Exit Sub
                End If
                ' The ticket form's values are assigned before any query runs, so they are set
                ' even when no ticket record is found and the dialog is never opened.
                obgFrmticker.Rfive = ColFive
                obgFrmticker.RSix = Colsix
                obgFrmticker.RSix = Colsix
                obgFrmticker.RFour = Colfour
                obgFrmticker.id = ColZero
                ' Non-empty cell five marks a reservation-based ticket. Val turns the text into a
                ' number, e.g. "123" gives 123, while text with no leading digits gives 0 and
                ' matches no reservation.
                If ColFive <> "" Then
                    StrQuery = "select rth.Ticketconfirmno,rth.contactperson,rth.contactno,rth.remarks,rth.TicketConfirmDate, " + _
                       "rth.ReservationID,paxid, depFltid,  status,rth.ClientHeaderID,rth.ClientDetailID from ReservationTicketHandling rth  where thid=" + CStr(ColZero) + " and  companyID = " + CStr(intCompanyID) + " and ReservationID  =" + CStr(Val(ColFive))
                    ' The field reads right after HasRows rely on the returned reader already
                    ' being on its first row, since nothing here calls Read.
                    objRSHeader = objclscommRes.fnReturnRecordset(StrQuery)
                    ' With no matching ticket record the method returns quietly and the ticket
                    ' dialog stays closed.
                    If objRSHeader.HasRows = False Then
                        Exit Sub
                    End If
                    obgFrmticker.Text = "Ticket Details of " + Colone

                    obgFrmticker.txtConfirmNo.Text = objRSHeader("Ticketconfirmno").ToString()
                    obgFrmticker.txtContactperson.Text = ColTwo
                    obgFrmticker.txtResNo.Text = Colone

                    Try

                    Catch ex As Exception

                    End Try
                    Dim intResID As Integer

                    ' A null reservationid becomes an empty string, and CInt("") throws, so the
                    ' error reaches the outer Catch, which logs it and closes this form.
                    intResID = CInt(objRSHeader("reservationid").ToString())

                    Dim intPaxId As Integer
                    intPaxId = CInt(objRSHeader("paxid").ToString())
                    Dim strStatus As String
                    Dim strdepflt As String
                    Dim strCofimDate As String
                    strStatus = objRSHeader("Status").ToString()
                    obgFrmticker.cboStatus.Text = strStatus
                    strRemarks = objRSHeader("remarks").ToString()
                    strdepflt = objRSHeader("depFltid").ToString()
                    strCofimDate = objRSHeader("TicketConfirmDate").ToString

                    ' If Val cannot convert the field, the Catch falls back to 0. The result is
                    ' stored in a String, so a value of 15 becomes "15" for the Clientdetails
                    ' lookup further down.
                    Try
                        Cliendetaild = Val(objRSHeader("ClientDetailID"))
                    Catch ex As Exception
                        Cliendetaild = 0
                    End Try
                    Try
                        ClientHeaderId = Val(objRSHeader("ClientHeaderID"))
                    Catch ex As Exception
                        ClientHeaderId = 0
                    End Try
                    ' The tour operator name comes from the reservation header. GetValue(0) throws
                    ' when the reader has no row, which ends the method through the outer Catch.
                    objRSHeader = objclscommRes.fnReturnRecordset(" select TOName from  Touroperator a,reservationheader b where " + _
                                                              " a.companyid=b.companyid and a.toid=b.toid and  b.reservationid=" + CStr(intResID) + " and b.companyid = " + CStr(intCompanyID))

                    obgFrmticker.txtTO.Text = objRSHeader.GetValue(0)
                    objRSHeader = objclscommRes.fnReturnRecordset(" select TOName from Touroperator a,reservationheader b where a.companyid=b.companyid and a.toid=b.toid and  b.reservationid=" + CStr(intResID) + " and b.companyid = " + CStr(intCompanyID))

                    obgFrmticker.txtTO.Text = objRSHeader.GetValue(0)
                    objRSHeader = objclscommRes.fnReturnRecordset("select Name from resort a,reservationheader b where a.companyid=b.companyid  and   a.resortid=b.resortid and b.reservationid=" + CStr(intResID) + " and b.companyid = " + CStr(intCompanyID))
                    obgFrmticker.txtResort.Text = objRSHeader.GetValue(0)
                    ' The arrival date is taken from the accommodation row linked to this
                    ' passenger through ResAccID.
                    objRSHeader = objclscommRes.fnReturnRecordset(" select ArrDate from  reservationpaxdetails a,ReservationAccomodationdetails b where a.reservationid=b.reservationid and  " + _
                                                              "a.companyid=b.companyid and a.ResAccID=b.ResAccID and b.companyid = " + CStr(intCompanyID) + "  and b.reservationid = " + CStr(intResID) + " and  a.paxid=" + CStr(intPaxId))

                    obgFrmticker.txtArrDate.Text = objRSHeader.GetValue(0)
                    objRSHeader = objclscommRes.fnReturnRecordset(" select ArrFltNo from reservationpaxdetails a,flightschedules b where a.ArrFlightNo=b.FlightSheduleID and  " + _
                                                                   "a.companyid=b.companyid  and a.companyid = " + CStr(intCompanyID) + "  and a.reservationid = " + CStr(intResID) + " and   a.paxid=" + CStr(intPaxId))

                    ' Only this lookup is guarded by HasRows, so a passenger without an arrival
                    ' flight keeps whatever txtArrflt already showed instead of raising an error.
                    If objRSHeader.HasRows = True Then
                        If Not IsDBNull(objRSHeader) Then obgFrmticker.txtArrflt.Text = objRSHeader.GetValue(0)
                    End If
                    ' The status list is rebuilt on every call so that opening the dialog again
                    ' does not add the same entries twice.
                    obgFrmticker.cboStatus.Items.Clear()
                    obgFrmticker.cboStatus.Items.Add("RR")
                    obgFrmticker.cboStatus.Items.Add("WL")
                    obgFrmticker.cboStatus.Items.Add("SA")
                    ' Without a stored confirm date, the departure date comes from the passenger's
                    ' accommodation. Otherwise the stored date text is parsed with CDate.
                    If IsDBNull(strCofimDate) Or strCofimDate = "" Then
                        obgFrmticker.dtpDepDate.Value = objclscommRes.fnReturnField("select depDate from reservationpaxdetails a,ReservationAccomodationdetails b where a.reservationid=b.reservationid " + _
                                                                 "and a.companyid=b.companyid and a.ResAccID=b.ResAccID  and a.companyid = " + CStr(intCompanyID) + "  and a.reservationid = " + CStr(intResID) + " " + _
                                                                 "and  a.paxid=" + CStr(intPaxId))
                    Else
                        obgFrmticker.dtpDepDate.Value = CDate(strCofimDate)
                    End If
                    ' When there is still no confirm date, a second read takes DepDate from
                    ' Clientdetails using the header and detail ids (0 when they were
                    ' unavailable). If that read fails, the accommodation date set just above
                    ' stays in place.
                    If IsDBNull(strCofimDate) Or strCofimDate = "" Then
                        objRSHeader = objclscommRes.fnReturnRecordset("select DepDate from Clientdetails  where  ClientHeaderID= " + CStr(Val(ClientHeaderId)) + " and companyid=  " + CStr(intCompanyID) + "  and  ClientDetailID = " + CStr(Val(Cliendetaild)))
                        Try
                            obgFrmticker.dtpDepDate.Value = objRSHeader.GetValue(0)
                        Catch ex As Exception

                        End Try

                    Else
                        obgFrmticker.dtpDepDate.Value = CDate(strCofimDate)
                    End If
                    Try
                        ' Dep_Flight_Load runs before the departure flight id is chosen. That id
                        ' is only applied to cboDepFlt.SelectedValue after both branches have
                        ' finished.
                        Call Dep_Flight_Load()
                        ' An empty depFltid falls back to the passenger's DepFlightNo. Otherwise
                        ' the stored text is converted to Long, e.g. "42" gives 42. A failure in
                        ' either case leaves CurrtickDepfli at its default 0.
                        If IsDBNull(strdepflt) Or strdepflt = "" Then
                            objRSHeader = objclscommRes.fnReturnRecordset("select  DepFlightNo from reservationpaxdetails where  paxid=" + CStr(intPaxId) + " and companyid = " + CStr(intCompanyID) + " and reservationid= " + CStr(intResID))
                            CurrtickDepfli = Val(objRSHeader.GetValue(0))
                        Else
                            CurrtickDepfli = strdepflt
                        End If
                    Catch ex As Exception

                    End Try

                Else
                    ' On the client path the ticket is matched by thid and ClientHeaderID =
                    ' Val(cell six), and ReservationID plays no part.
                    StrQuery = "select rth.Ticketconfirmno,rth.contactperson,rth.contactno,rth.remarks,rth.TicketConfirmDate, " + _
                  "rth.ClientHeaderID,paxid, depFltid,  status,ClientDetailID from ReservationTicketHandling rth  where thid=" + CStr(ColZero) + " and  companyID = " + CStr(intCompanyID) + " and ClientHeaderID  =" + CStr(Val(Colsix))

                    objRSHeader = objclscommRes.fnReturnRecordset(StrQuery)
                    If objRSHeader.HasRows = False Then
                        Exit Sub
                    End If

                    obgFrmticker.Text = "Ticket Details of " + Colone
                    obgFrmticker.txtConfirmNo.Text = objRSHeader("Ticketconfirmno").ToString()
                    obgFrmticker.txtContactperson.Text = ColTwo
                    ' Passing the ids through Val and then CStr makes them numeric text: "12"
                    ' stays "12" and a null field gives "0". The queries below concatenate them
                    ' directly.
                    Cliendetaild = CStr(Val(objRSHeader("ClientDetailID").ToString()))
                    ClientHeaderId = CStr(Val(objRSHeader("ClientHeaderID").ToString()))
                    Dim Cliendetaild1 As String

                    ' Cliendetaild1 holds the ticket status, which is applied to cboStatus after
                    ' the list is rebuilt.
                    Cliendetaild1 = objRSHeader("status").ToString()
                    Currtickrec = objRSHeader("depFltid").ToString()

                    strRemarks = objRSHeader("remarks").ToString()


                    Dim CurrtickDate As String = objRSHeader("TicketConfirmDate").ToString()

                    ' This path shows the ticket id (cell zero) as the reservation number, whereas
                    ' the reservation path shows cell one.
                    obgFrmticker.txtResNo.Text = ColZero
                    ' Each lookup has its own Try, so a missing row leaves only its own textbox
                    ' unchanged and the later lookups still run.
                    Try
                        objRSHeader = objclscommRes.fnReturnRecordset("select a.TOName from  Touroperator a,ClientHeader b where a.companyid=b.companyid and " + _
                                                                " a.toid=b.toid and b.ClientHeaderID=" + ClientHeaderId + " and b.companyid= " + CStr(intCompanyID))
                        obgFrmticker.txtTO.Text = objRSHeader.GetValue(0).ToString
                    Catch ex As Exception

                    End Try
                    Try
                        objRSHeader = objclscommRes.fnReturnRecordset("select  Name from resort a,Clientdetails b  where " + _
                                                                          "a.companyid=b.companyid  and  a.resortid=b.REsortID and b.ClientHeaderID=" + _
                                                                          ClientHeaderId + " and b.ClientDetailID = " + Cliendetaild + " and b.companyid= " + CStr(intCompanyID))
                        obgFrmticker.txtResort.Text = objRSHeader.GetValue(0)
                    Catch ex As Exception

                    End Try
                    Try
                        objRSHeader = objclscommRes.fnReturnRecordset(" select ArrivalDate from Clientdetails a where a.ClientHeaderID=" + ClientHeaderId + " and a.ClientDetailID=" + Cliendetaild + " and a.companyid = " + CStr(intCompanyID))
                        obgFrmticker.txtArrDate.Text = objRSHeader.GetValue(0)

                    Catch ex As Exception

                    End Try
                    Try
                        objRSHeader = objclscommRes.fnReturnRecordset(" select  ArrFltNo from  Clientdetails a,flightschedules b where  a.ArrivalFlightID=b.FlightSheduleID and a.companyid=b.companyid  and a.companyid = " + CStr(intCompanyID) + "  and a.ClientHeaderID = " + ClientHeaderId + " and   a.ClientDetailID=" + Cliendetaild)
                        obgFrmticker.txtArrflt.Text = objRSHeader.GetValue(0)
                    Catch ex As Exception

                    End Try
                    obgFrmticker.cboStatus.Items.Clear()
                    obgFrmticker.cboStatus.Items.Add("RR")
                    obgFrmticker.cboStatus.Items.Add("WL")
                    obgFrmticker.cboStatus.Items.Add("SA")
                    ' Selecting index 0 first makes "RR" the starting value before the stored
                    ' status text is applied.
                    obgFrmticker.cboStatus.SelectedIndex = 0
                    obgFrmticker.cboStatus.Text = Cliendetaild1
                    Try
                        ' An empty confirm date falls back to Clientdetails.DepDate. A failed read
                        ' or parse leaves dtpDepDate as it was.
                        If IsDBNull(CurrtickDate) Or CurrtickDate = "" Then
                            objRSHeader = objclscommRes.fnReturnRecordset("select  DepDate from Clientdetails a where a.ClientHeaderID= " + ClientHeaderId + " and a.companyid=  " + CStr(intCompanyID) + "  and a.ClientDetailID = " + Cliendetaild)
                            obgFrmticker.dtpDepDate.Value = objRSHeader.GetValue(0)
                        Else
                            obgFrmticker.dtpDepDate.Value = CDate(CurrtickDate)
                        End If
                    Catch ex As Exception

                    End Try

                    Try
                        Call Dep_Flight_Load()
                    Catch ex As Exception

                    End Try
                    ' With no stored departure flight, DepflightID is read from Clientdetails. If
                    ' that read fails, CurrtickDepfli stays 0. A non-numeric stored value throws
                    ' when converted to Long, and the outer Catch handles it.
                    If IsDBNull(Currtickrec) Or Currtickrec = "" Then
                        objRSHeader = objclscommRes.fnReturnRecordset("select  DepflightID  from Clientdetails where ClientHeaderID=" + ClientHeaderId + " and companyid = " + CStr(intCompanyID) + " and ClientDetailID= " + Cliendetaild)
                        Try
                            CurrtickDepfli = Val(objRSHeader.GetValue(0).ToString)
                        Catch ex As Exception

                        End Try
                    Else
                        CurrtickDepfli = Currtickrec
                    End If
                End If
                ' Shared by both ticket paths. When no departure flight id was found, 0 is
                ' assigned as the selected value.
                obgFrmticker.cboDepFlt.SelectedValue = CInt(CurrtickDepfli)
                obgFrmticker.txtRemarks.Text = strRemarks

                ' ShowDialog blocks until the ticket form closes, so keyprv is reset only after
                ' the user has finished with it.
                obgFrmticker.ShowDialog()

                obgFrmticker.keyprv = False

                Exit Sub
            End If

            ' Reset first so that a failed cell read, or an empty selection, leaves MasterID at 0
            ' rather than a previous row's id.
            MasterID = 0
            For Each row In ugMasterGrid.Selected.Rows
                Try
                    ' Each selected row overwrites MasterID and intIntialindex, and strModeResort
                    ' is set to "edit" whenever a row is read.
                    MasterID = row.Cells(0).Value
                    strModeResort = "edit"
                    intIntialindex = row.Index
                Catch ex As Exception

                End Try
            Next
            ' As in the ticket path, the row is acted on only when exactly one is selected.
            If ugMasterGrid.Selected.Rows.Count <> 1 Then
                Exit Sub
            End If

            ' Each case sets the target form's Tag, caption, icon and id and then shows it
            ' modally. A Tag that matches no case opens nothing.
            Select Case Me.Tag
                ' The resort form gets no id property here, unlike the other cases. It is set up
                ' only through its Tag, caption, icon and the two key-press flags.
                Case "resort"
                    objfrmResorts.Tag = "newresort"
                    objfrmResorts.Text = "Resort"
                    objfrmResorts.Icon = My.Resources.Resort1
                    objfrmResorts.blnFirstKeyPress = True
                    objfrmResorts.blnKeyPress = False
                    objfrmResorts.ShowDialog()

                Case "Market"
                    objfrmmarket.Tag = "EditMarket"
                    objfrmmarket.id = MasterID
                    objfrmmarket.Text = "Edit Market"
                    ' The market form receives the form-level intID in addition to MasterID.
                    objfrmmarket.intId = intID
                    objfrmmarket.Icon = My.Resources.market2
                    objfrmmarket.ShowDialog()

                Case "country"
                    objfrmCountry.Tag = "EditCountry"
                    objfrmCountry.id = MasterID
                    objfrmCountry.Text = "Edit Country"
                    objfrmCountry.Icon = My.Resources.contracts1
                    objfrmCountry.ShowDialog()

                Case "City"
                    objfrmcity.Tag = "EditCity"
                    objfrmcity.id = MasterID
                    objfrmcity.Text = "Edit City"
                    objfrmcity.Icon = My.Resources.city1
                    objfrmcity.ShowDialog()

                Case "Person"
                    objfrmperson.Tag = "EditPerson"
                    objfrmperson.id = MasterID
                    objfrmperson.Text = "Edit Person Type"
                    objfrmperson.Icon = My.Resources.Person1
                    objfrmperson.ShowDialog()

                Case "RoomCategory"
                    objfrmRoom.Tag = "EditRoomCategory"
                    objfrmRoom.id = MasterID
                    objfrmRoom.Text = "Edit Room Category"
                    objfrmRoom.Icon = My.Resources.roomCategory1
                    objfrmRoom.ShowDialog()

                Case "MealsPlan"
                    objfrmMealsPlan.Tag = "editplan"
                    objfrmMealsPlan.id = MasterID
                    objfrmMealsPlan.Text = "Edit Meal Plan"
                    objfrmMealsPlan.Icon = My.Resources.mealplan1
                    objfrmMealsPlan.ShowDialog()

                Case "TransferType"
                    objfrmtransfertype.Tag = "edittype"
                    objfrmtransfertype.id = MasterID
                    objfrmtransfertype.Text = "Edit Transfer Type"
                    objfrmtransfertype.Icon = My.Resources.Transfer1
                    objfrmtransfertype.ShowDialog()

                Case "SalesPerson"
                    objfrmsalesperson.Tag = "editSalesPerson"
                    objfrmsalesperson.id = MasterID
                    objfrmsalesperson.Text = "Edit Sales Person"
                    objfrmsalesperson.Icon = My.Resources.salesperson1
                    objfrmsalesperson.ShowDialog()

                Case "suppliment"
                    ' The option's caption is set before each show, and the ampersand makes G its
                    ' access key.
                    objfrmSuppliment.optinfant.Text = "&General"
                    objfrmSuppliment.Tag = "editsuppliment"
                    objfrmSuppliment.id = MasterID
                    objfrmSuppliment.Text = "Edit Supplement"
                    objfrmSuppliment.Icon = My.Resources.supplements1
                    objfrmSuppliment.ShowDialog()

                Case "Payment"
                    objfrmpayment.Tag = "editpayment"
                    objfrmpayment.Text = "Edit Payment Mode"
                    objfrmpayment.Icon = My.Resources.payment1
                    objfrmpayment.id = MasterID
                    objfrmpayment.ShowDialog()

                Case "Resortagent"
                    objfrmReortAgent.Tag = "editresort"
                    objfrmReortAgent.id = MasterID
                    objfrmReortAgent.Icon = My.Resources.R_agent
                    objfrmReortAgent.Text = "Edit Resort Agent"
                    objfrmReortAgent.ShowDialog()

                Case "roomtype"
                    objfrmRoomtype.Tag = "RoomTypeedit"
                    objfrmRoomtype.Text = "Edit RoomType"
                    objfrmRoomtype.id = MasterID
                    objfrmRoomtype.Icon = My.Resources.roomtype1
                    objfrmRoomtype.ShowDialog()

                Case "fecilities"
                    objfrmfecilties.Tag = "fecilitiesedit"
                    objfrmfecilties.Text = "Edit Facility"
                    objfrmfecilties.id = MasterID
                    objfrmfecilties.Icon = My.Resources.facilities1
                    objfrmfecilties.ShowDialog()

                Case "specialRequest"
                    objfrmspecialRequest.Tag = "editpecialRequestt"
                    objfrmspecialRequest.Text = "Edit Special Request"
                    objfrmspecialRequest.id = MasterID
                    objfrmspecialRequest.Icon = My.Resources.specialReq1
                    objfrmspecialRequest.ShowDialog()

                Case "tooroprator"
                    objfrmTourOprator.Tag = "Editopretor"
                    objfrmTourOprator.Text = "Edit Tour Operator"
                    objfrmTourOprator.id = MasterID
                    objfrmTourOprator.Icon = My.Resources.boat1
                    objfrmTourOprator.ShowDialog()

                Case "Contact"
                    objfrmContacts.Tag = "EditContact"
                    objfrmContacts.Text = "Edit Contacts"
                    objfrmContacts.id = MasterID
                    objfrmContacts.Icon = My.Resources.contracts1
                    objfrmContacts.ShowDialog()
            End Select

        Catch ex As Exception
            ' Any error in the method is logged with company, user, interface id and this form's
            ' Tag, then shown to the user, and this form is closed.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only when it is attached to the grid's event with
    ''' AddHandler. Its Catch repeats the log, show and close sequence for anything that escapes
    ''' LoadDetailFromGrid.
    ''' </summary>
    Private Sub ugMasterGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Call LoadDetailFromGrid()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)

            Me.Close()
        End Try
    End Sub
End Class
