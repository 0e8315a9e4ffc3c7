' Loads the client-handling form for either an existing client header or a new one, fills the
' tour-operator combos, the ticket-handling list and the pax-details grid, and checks the required
' inputs before saving. The Load handler branches on the form's Tag. In "edit" mode it reads the
' header row by id, restricts editing when the header is cancelled or invoiced, and binds the grid
' to that header's detail rows. In "new" mode it binds the grid to a query for header '-1', so the
' grid gets its columns but no rows. GridSettings hides, sizes and captions columns by position,
' so it depends on the column order of those SELECT lists; GenerateClientNo builds the next header
' number from a company prefix and the highest numeric suffix already stored.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Friend Class frmClientHandling
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets defaults first and then, depending on Tag, overwrites them with the stored header's
    ''' values. If Tag is neither "edit" nor "new", neither branch runs, the grid is never bound and
    ''' GridSettings is not called. Any exception is logged, shown, and closes the form.
    ''' </summary>
    Private Sub frmClientHandling_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim strSQL As String
        Try
            blnformkeypress = False
            cmbTOName1.Enabled = True
            ' Defaults the ticket-handling list to its second entry; in edit mode the stored
            ' TicketHandling value may replace this with 0, 1 or -1.
            lstTicket.SelectedIndex = 1
            ' Formatting to dd/MM/yyyy and converting back drops the time of day from the process
            ' date before it is shown in the picker.
            dtpSystemDate.Value = CDate(Format(gdtProcessDate, "dd/MM/yyyy"))
            ' Panel 1 shows the current user's name in upper case; in edit mode it is replaced by
            ' the last-modifier text further down when the header has a UserID.
            StatusBar.Panels.Item(1).Text = UCase(objClient.fnReturnField("select UserName from Userheader where UserId= " & intUserID & "And CompanyId =" & intCompanyID & ""))
            ' blnFirst is False only while the two combos below are being filled and is True from
            ' then on.
            blnFirst = False

            ' Both combos use toid as their value member and are filtered to the current company,
            ' so a name and a code for the same operator share one value.
            objClient.PopulateCombo(cmbTOName1, "TourOperator", "toname", "toid", "companyid = " & intCompanyID & " ")
            objClient.PopulateCombo(cboTOCode, "TourOperator", "toCode", "toid", "companyid = " & intCompanyID & " ")
            blnFirst = True

            If Me.Tag = "edit" Then
                cmbTOName1.Focus()
                ' The header row is read into the form-level dr by clientheaderid taken from the
                ' id field, and its toid, reference number, remarks, date and id are copied into
                ' controls and fields.
                dr = objClient.fnReturnRecordset("Select toid,ClientHandlingNo,Clientheaderid,bookingdate,remarks , BookingRefNo , TicketHandling, userid,Cancelled , InvoiceChk from clientheader where clientheaderid = " & id & "")
                toid = dr("toid")
                txtNo.Text = dr("BookingRefNo")
                txtRemarks.Text = dr("remarks")
                dtpSystemDate.Value = CDate(dr("bookingdate"))
                intClientHeaderID = dr("Clientheaderid")
                ' A cancelled header disables OK. The invoice check below runs afterwards and can
                ' only disable OK further: its else-branch re-enables just the T/O combo, so a
                ' cancelled but uninvoiced header keeps OK disabled.
                If dr("Cancelled") Then
                    CmdOk.Enabled = False
                Else
                    CmdOk.Enabled = True
                End If

                ' An invoiced header shows an error message and locks both OK and the T/O combo,
                ' so neither the operator nor the header can be saved from this form.
                If dr("InvoiceChk") Then
                    CaldanixMessageBox.CaldanixMsgBox.Show("Client Service already invoiced. T/O name cannot be changed.", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                    CmdOk.Enabled = False
                    cmbTOName1.Enabled = False

                Else
                    cmbTOName1.Enabled = True
                End If

                ' Maps the stored flag to the list: null clears the selection (-1), "1" selects
                ' index 1 and "0" selects index 0. Any other value leaves the default index 1 set
                ' at the start.
                If IsDBNull(dr("TicketHandling")) Then
                    lstTicket.SelectedIndex = -1
                Else
                    If dr("TicketHandling") = "1" Then
                        lstTicket.SelectedIndex = 1
                    ElseIf dr("TicketHandling") = "0" Then
                        lstTicket.SelectedIndex = 0
                    End If
                End If

                ' In edit mode the status panel names the user stored on the header instead of the
                ' current user.
                If Not IsDBNull(dr("UserID")) Then
                    StatusBar.Panels.Item(1).Text = "Last Modified by : " & objClient.fnReturnField("select UserName from Userheader where UserId= " & dr("userid") & "And CompanyId =" & intCompanyID & "")
                End If
                ' Both combos are pointed at the stored operator by setting their display text and
                ' then their value. Each value is looked up again from TourOperator for the same
                ' toid and company, and Val turns the returned text into a number.
                cmbTOName1.SelectedText = objClient.fnReturnField("select toname from Touroperator where toid= " & toid & "And CompanyId =" & intCompanyID & "")
                cmbTOName1.SelectedValue = Val(objClient.fnReturnField("select toid from Touroperator where toid= " & toid & "And CompanyId =" & intCompanyID & ""))

                cboTOCode.SelectedText = objClient.fnReturnField("select tocode from Touroperator where toid= " & toid & "And CompanyId =" & intCompanyID & "")
                cboTOCode.SelectedValue = Val(objClient.fnReturnField("select toid from Touroperator where toid= " & toid & "And CompanyId =" & intCompanyID & ""))
                strSQL = "select rs.resortcode , cd.PaxName ,cd.ArrivalDate,arf.ArrFltNo as  arrFlight," & _
                        "art.transferdescription as  arrTransfer,cd.DepDate,dpf.DepFltNo as depflight,dpt.transferdescription as deptransfer," & _
                         "countryname , RoomCategoryDescription ,RoomDescription ,MealDescription ,cd.NoOfRooms,ars.Name arrresort , drs.Name depresort ,  isnull(cd.NoOfAdult,0) NoOfAdult,isnull(cd.NoOfChild,0) NoOfChild," & _
                         "isnull(cd.NoOfInfant,0) NoOfInfant,cd.ClientDetailID,cd.ClientHeaderID,cd.PaxTypeid, cd.ArrivalFlightID,cd.ArrivalTransferID ,cd.DepflightID, cd.DepTransferid,cd.Countryid,cd.Companyid," & _
                         " isnull(cd.RoomCategoryID,0) RoomCategoryID ,isnull(cd.RoomTypeID,0)  RoomTypeID ,isnull(cd.MealPlanID,0) MealPlanID,cd.REsortID, " & _
                         " cd.ArrResortID,cd.DepResortID,cd.PaxNo,cd.Status,cd.ConfirmedDate,persontypecode  " & _
                         " from clientdetails cd " & _
                         " Left outer join PersonType Pt on  pt.persontypeid=cd.paxtypeid and pt.CompanyId=cd.CompanyId " & _
                         " Left outer join flightschedules arf on  arf.FlightSheduleID = cd.arrivalflightid  " & _
                         " and  arf.companyid=cd.companyid " & _
                         " Left outer join flightschedules dpf on  dpf.FlightSheduleID = cd.Depflightid  " & _
                         " and  dpf.companyid=cd.companyid " & _
                         " Left outer join transfertype art on  art.transfertypeid = cd.arrivaltransferid  " & _
                         " and  art.companyid=cd.companyid " & _
                         " Left outer join transfertype dpt on  dpt.transfertypeid = cd.deptransferid  " & _
                         " and  dpt.companyid=cd.companyid " & _
                         " Left outer join country c   on  c.CountryID=cd.CountryID and  c.companyid=cd.companyid " & _
                         " left outer join RoomCategory rc on rc.companyid = cd.companyid and rc.RoomCategoryID = cd.RoomCategoryID " & _
                         " left outer join RoomType rt  on rt.companyid= cd.companyid and rt.RoomTypeID= cd.roomtypeid " & _
                         " left outer join MEalPlans mp on mp.companyid= cd.companyid and mp.MealID= cd.MealPlanID" & _
                         " left outer join Resort ars  on ars.companyid= cd.CompanyID And ars.ResortID =cd.ArrResortID" & _
                         " left outer join Resort drs  on drs.companyid= cd.CompanyID And drs.ResortID =cd.DepResortID" & _
                         " left outer join Resort rs on rs.companyid=cd.companyid and rs.ResortID=cd.ResortID where cd.companyid=" & _
                         intCompanyID & " and clientheaderid = " & Me.intClientHeaderID & ""

                ' Binds the grid to the header's clientdetails rows, restricted by company. Every
                ' lookup is a left outer join, so a detail row with a missing flight, transfer,
                ' room, meal or resort still appears, with nulls in those columns. Pax counts and
                ' room, type and meal ids are wrapped in isnull so they show 0. Column nine is
                ' nationality here and countryname in the new-mode query; GridSettings captions it
                ' "Nationality" either way.
                ugMasterGrid.DataSource = objClient.fnReturnDataTable("select rs.resortcode , cd.PaxName ,cd.ArrivalDate,arf.ArrFltNo as  arrFlight," & _
                        "art.transferdescription as  arrTransfer,cd.DepDate,dpf.DepFltNo as depflight,dpt.transferdescription as deptransfer," & _
                         "nationality , RoomCategoryDescription ,RoomDescription ,MealDescription ,cd.NoOfRooms,ars.Name arrresort , drs.Name depresort ,  isnull(cd.NoOfAdult,0) NoOfAdult,isnull(cd.NoOfChild,0) NoOfChild," & _
                         "isnull(cd.NoOfInfant,0) NoOfInfant,cd.ClientDetailID,cd.ClientHeaderID,cd.PaxTypeid, cd.ArrivalFlightID,cd.ArrivalTransferID ,cd.DepflightID, cd.DepTransferid,cd.Countryid,cd.Companyid," & _
                         " isnull(cd.RoomCategoryID,0) RoomCategoryID ,isnull(cd.RoomTypeID,0)  RoomTypeID ,isnull(cd.MealPlanID,0) MealPlanID,cd.REsortID, " & _
                         " cd.ArrResortID,cd.DepResortID,cd.PaxNo,cd.Status,cd.ConfirmedDate,persontypecode  " & _
                         " from clientdetails cd " & _
                         " Left outer join PersonType Pt on  pt.persontypeid=cd.paxtypeid and pt.CompanyId=cd.CompanyId " & _
                         " Left outer join flightschedules arf on  arf.FlightSheduleID = cd.arrivalflightid  " & _
                         " and  arf.companyid=cd.companyid " & _
                         " Left outer join flightschedules dpf on  dpf.FlightSheduleID = cd.Depflightid  " & _
                         " and  dpf.companyid=cd.companyid " & _
                         " Left outer join transfertype art on  art.transfertypeid = cd.arrivaltransferid  " & _
                         " and  art.companyid=cd.companyid " & _
                         " Left outer join transfertype dpt on  dpt.transfertypeid = cd.deptransferid  " & _
                         " and  dpt.companyid=cd.companyid " & _
                         " Left outer join country c   on  c.CountryID=cd.CountryID and  c.companyid=cd.companyid " & _
                         " left outer join RoomCategory rc on rc.companyid = cd.companyid and rc.RoomCategoryID = cd.RoomCategoryID " & _
                         " left outer join RoomType rt  on rt.companyid= cd.companyid and rt.RoomTypeID= cd.roomtypeid " & _
                         " left outer join MEalPlans mp on mp.companyid= cd.companyid and mp.MealID= cd.MealPlanID" & _
                         " left outer join Resort ars  on ars.companyid= cd.CompanyID And ars.ResortID =cd.ArrResortID" & _
                         " left outer join Resort drs  on drs.companyid= cd.CompanyID And drs.ResortID =cd.DepResortID" & _
                         " left outer join Resort rs on rs.companyid=cd.companyid and rs.ResortID=cd.ResortID where cd.companyid=" & _
                         intCompanyID & " and clientheaderid = " & Me.intClientHeaderID & "")

                ' GridSettings must follow the binding because it indexes columns 0 to 36 of band
                ' 0, and those only exist once a data source is set.
                GridSettings()
                ' AutoFit is switched off so the fixed widths set by GridSettings are not rescaled
                ' to the grid's width.
                ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.None

            ElseIf Me.Tag = "new" Then
                CmdOk.Enabled = True
                ' Same column list as the edit query, but the filter on clientheaderid '-1'
                ' returns no rows. The grid therefore gets the full 37-column schema, with nothing
                ' in it, for pax rows to be added to.
                ugMasterGrid.DataSource = objClient.fnReturnDataTable("select rs.resortcode , cd.PaxName ,cd.ArrivalDate,arf.ArrFltNo as  arrFlight," & _
                        "art.transferdescription as  arrTransfer,cd.DepDate,dpf.DepFltNo as depflight," & _
                        " dpt.transferdescription as deptransfer,countryname , " & _
                         "RoomCategoryDescription ,RoomDescription ,MealDescription ,cd.NoOfRooms,ars.Name arrresort , drs.Name depresort , " & _
                        " isnull(cd.NoOfAdult,0) NoOfAdult,isnull(cd.NoOfChild,0) NoOfChild,  " & _
                        "isnull(cd.NoOfInfant,0) NoOfInfant,cd.ClientDetailID,cd.ClientHeaderID,cd.PaxTypeid, cd.ArrivalFlightID,cd.ArrivalTransferID ," & _
                        " cd.DepflightID, cd.DepTransferid,cd.Countryid,cd.Companyid," & _
                        " isnull(cd.RoomCategoryID,0) RoomCategoryID ,isnull(cd.RoomTypeID,0)  RoomTypeID ,isnull(cd.MealPlanID,0) MealPlanID,cd.REsortID,  " & _
                        "cd.ArrResortID,cd.DepResortID,cd.PaxNo,cd.Status,cd.ConfirmedDate,persontypecode  " & _
                         " from clientdetails cd " & _
                         " Left outer join PersonType Pt on  pt.persontypeid=cd.paxtypeid and pt.CompanyId=cd.CompanyId " & _
                         " Left outer join flightschedules arf on  arf.FlightSheduleID = cd.arrivalflightid  " & _
                         " and  arf.companyid=cd.companyid " & _
                         " Left outer join flightschedules dpf on  dpf.FlightSheduleID = cd.Depflightid  " & _
                         " and  dpf.companyid=cd.companyid " & _
                         " Left outer join transfertype art on  art.transfertypeid = cd.arrivaltransferid  " & _
                         " and  art.companyid=cd.companyid " & _
                         " Left outer join transfertype dpt on  dpt.transfertypeid = cd.deptransferid  " & _
                         " and  dpt.companyid=cd.companyid " & _
                         " Left outer join country c   on  c.CountryID=cd.CountryID and  c.companyid=cd.companyid " & _
                         " left outer join RoomCategory rc on rc.companyid = cd.companyid and rc.RoomCategoryID = cd.RoomCategoryID " & _
                         " left outer join RoomType rt  on rt.companyid= cd.companyid and rt.RoomTypeID= cd.roomtypeid " & _
                         " left outer join MEalPlans mp on mp.companyid= cd.companyid and mp.MealID= cd.MealPlanID" & _
                         " left outer join Resort ars  on ars.companyid= cd.CompanyID And ars.ResortID =cd.ArrResortID" & _
                         " left outer join Resort drs  on drs.companyid= cd.CompanyID And drs.ResortID =cd.DepResortID" & _
                         " left outer join Resort rs on rs.companyid=cd.companyid and rs.ResortID=cd.ResortID where cd.companyid=" & _
                         intCompanyID & " and clientheaderid = '-1'")
                ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.None
                GridSettings()
            End If
            ' Runs in both modes, so in edit mode it takes focus away from the T/O combo that was
            ' focused earlier.
            txtNo.Focus()

            ' The user-activity snapshot is taken only after every control has been filled, so the
            ' recorded old values are the loaded ones rather than the defaults.
            objUserActivity.Init()
            objUserActivity.GetOldValues(Me)
            ' The key-press flag is cleared again after loading, as at the start.
            blnformkeypress = False
        Catch ex As Exception
            ' Every method in this form uses this pattern: write the exception to the event log,
            ' show the error, then close the form.
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lays out band 0 by position. Columns 0 to 17 are the display fields; columns 18 to 36 are
    ''' ids and status fields that stay in the row but are hidden. Reordering either SELECT list
    ''' would misplace every caption and the hidden range.
    ''' </summary>
    Public Sub GridSettings()
        Try

            Dim intLoop As Integer
            ' Columns 18 to 36 are ClientDetailID through persontypecode in the query order, so
            ' nineteen id and status columns are hidden.
            For intLoop = 18 To 36
                ugMasterGrid.DisplayLayout.Bands(0).Columns(intLoop).Hidden = True
            Next
            ' Gives every visible column a width of 100 first; the next three lines then widen
            ' only PaxName and the arrival and departure resort names to 200.
            For intLoop = 0 To 17
                ugMasterGrid.DisplayLayout.Bands(0).Columns(intLoop).Width = 100

            Next


            ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 200
            ugMasterGrid.DisplayLayout.Bands(0).Columns(13).Width = 200
            ugMasterGrid.DisplayLayout.Bands(0).Columns(14).Width = 200

            ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Resort"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Pax Name"
            ' The arrival and departure date cells (columns 2 and 5) are disabled, so they cannot
            ' be edited in the grid.
            ugMasterGrid.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
            ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Arrival Date"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Arrival Flight"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Arrival Transfer"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(5).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
            ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Departure Date"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Departure Flight"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Header.Caption = "Departure Transfer"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(8).Header.Caption = "Nationality"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(9).Header.Caption = "Room Category"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(10).Header.Caption = "Room Type"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(11).Header.Caption = "Meal Plan"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(12).Header.Caption = "# Rooms"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(13).Header.Caption = "Arrival Resort"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(14).Header.Caption = "Departure Resort"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(15).Header.Caption = "# Adults"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(16).Header.Caption = "# Child"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(17).Header.Caption = "# Infant"


            ' Guards the selection because the new-mode grid is bound with no rows, and Item(0)
            ' would fail on an empty collection.
            If ugMasterGrid.Rows.Count > 0 Then
                Me.ugMasterGrid.Rows.Item(0).Selected = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub lstTicket_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstTicket.Enter
        Try
            ' Panel 0 carries a hint for whichever control has focus; this one is shown when the
            ' ticket list is entered.
            StatusBar.Panels.Item(0).Text = "Is the client comes for ticket handling"
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True unless a check fails. Checks run in order and stop at the first failure: no T/O
    ''' selected (tested by SelectedIndex), then no pax rows in the grid. The T/O failure also moves
    ''' focus to the combo. If an exception occurs, the form is closed and the result keeps whatever
    ''' value it held when the exception was thrown.
    ''' </summary>
    Public Function MandatoryChk() As Boolean
        Try
            MandatoryChk = True
            If cmbTOName1.SelectedIndex <= -1 Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Select T/O Name", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                MandatoryChk = False
                cmbTOName1.Focus()
                Exit Function
            End If


            If Me.ugMasterGrid.Rows.Count < 1 Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter Pax Details.........", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                MandatoryChk = False
                Exit Function
            End If

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try

    End Function
    ''' <summary>
    ''' Makes the same two checks in the same order as MandatoryChk, but tests the combo's Text
    ''' rather than SelectedIndex. A combo with text but no selected item therefore passes here
    ''' while MandatoryChk rejects it.
    ''' </summary>
    Public Function MainMandatory() As Boolean

        Try
            MainMandatory = True

            If Me.cmbTOName1.Text = "" Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Select T/O Name", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                MainMandatory = False
                cmbTOName1.Focus()
                Exit Function
            End If

            If Me.ugMasterGrid.Rows.Count < 1 Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter Pax Details......", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                MainMandatory = False
                Exit Function
            End If

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try

    End Function

    ''' <summary>
    ''' Sets strClientNo to prefix plus next number. Example: prefix "CH", existing numbers CH1 and
    ''' CH15. The query strips two characters, converts the rest to int, and takes max 15, so
    ''' strClientNo becomes "CH16". With no matching headers, isnull yields "0" and the result is
    ''' "CH1".
    ''' </summary>
    Private Sub GenerateClientNo()
        Try
            Dim dr As SqlClient.SqlDataReader
            Dim intNextNo As Integer
            intNextNo = 0
            Dim strPrefix As String = ""
            ' The prefix is looked up per company and interface, and only the first row returned
            ' is used.
            dr = objClient.fnReturnRecordset("SELECT Prefix FROM Prefix WHERE CompanyID = " & intCompanyID & " AND InterfaceID = " & intInterfaceid)

            If dr.Read Then
                strPrefix = dr.GetValue(0)
                dr.Close()
                ' The maximum is taken over the integer conversion of the suffix, so ordering is
                ' numeric: CH10 beats CH9, where a text comparison would pick CH9.
                Me.strClientNo = objClient.fnReturnField("SELECT isnull(max(convert(int,right(ClientHandlingNo,len(ClientHandlingNo)-" & Len(strPrefix) & "))),0) FROM clientheader WHERE Companyid=" & intCompanyID & " and ClientHandlingNo like '" & Trim(strPrefix) & "%'")
            Else
                ' With no prefix row, strClientNo is not re-queried. The next number is then
                ' computed from whatever the field already held, and the result carries no prefix.
                dr.Close()
                strPrefix = Nothing
            End If

            ' "0" is the isnull default the query returns when no header has this prefix.
            If Me.strClientNo = "0" Then
                intNextNo = 1
            Else
                ' The counter is an Integer, matching the int conversion used in the query above.
                intNextNo = CInt(Val(Me.strClientNo) + 1)
            End If

            ' The number is appended without zero padding, so the length grows with the count: CH9
            ' is followed by CH10.
            Me.strClientNo = strPrefix & intNextNo
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub


End Class
