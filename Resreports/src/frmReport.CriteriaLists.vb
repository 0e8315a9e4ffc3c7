' Refills the report form's criteria controls from the database when the user picks a resort or
' tour operator, or switches the arrival-statistics option. The current report's text in
' strselectedtext, or its key in strselectedKey, decides which query runs. blnfirst holds back the
' refills while it is True. Rate-sheet choices go to cboFlight, while reservation and
' room-category lists go to lstRoomcategory, whose check handler keeps chkAllCategory in step and
' ignores checks raised while blnFstlstRoomcat is False during a fill. Queries go through
' objclsres and are built by joining the company id, control values and dates formatted as
' yyyy/MM/dd.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refills the criteria that depend on the chosen resort. Nothing happens when no resort is
    ''' selected or while blnfirst is True. Otherwise the Select on strselectedtext picks the query,
    ''' and afterwards cboRoomcategory, if visible, gets that resort's room categories.
    ''' </summary>
    Private Sub cboresortname_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboresortname.SelectedIndexChanged
        ' Empty table bound to cboFlight to clear it when a rate-sheet case has nothing to query.
        Dim db As New DataTable

        '----------------------------------
        If cboresortname.SelectedIndex <> -1 Then
            If blnfirst = False Then
                Dim strRoomCatSql As String
                '------------------------
                Select Case strselectedtext
                    ' The four rate-sheet cases differ only in the tobit and sprate flags: Resort
                    ' Rates 0/0, Special Offer from Resort 0/1, T/O Rates 1/0, Special Offer to
                    ' Operator 1/1. Each fills cboFlight with ratesheetid and RateSheetCode.
                    Case "Resort Rates"
                        If cboresortname.SelectedIndex > -1 Then
                            objclsres.PopulateComboMultipleTable(cboFlight, " select DISTINCT ratesheetid,RateSheetCode from ratesheetheader where Companyid=" & Gintcompanyid & " and tobit = 0 and sprate=0 and resortid =" & cboresortname.SelectedValue & "")
                        Else
                            Me.cboFlight.DataSource = db
                        End If
                    Case "Special Offer from Resort"
                        If cboresortname.SelectedIndex > -1 Then
                            objclsres.PopulateComboMultipleTable(cboFlight, " select DISTINCT ratesheetid,RateSheetCode from ratesheetheader where Companyid=" & Gintcompanyid & " and tobit = 0 and sprate=1 and resortid =" & cboresortname.SelectedValue & "")
                        Else
                            Me.cboFlight.DataSource = db
                        End If
                    ' Operator rates need a tour operator. The resort filter is added only when a
                    ' resort is also chosen, and cboTouroperator_SelectedIndexChanged runs the
                    ' same queries, so a change in either combo refreshes the list.
                    Case "T/O Rates"
                        If cboTouroperator.SelectedIndex > -1 Then
                            If cboresortname.SelectedIndex > -1 Then
                                objclsres.PopulateComboMultipleTable(cboFlight, " select DISTINCT ratesheetid,RateSheetCode from ratesheetheader where Companyid=" & Gintcompanyid & " and tobit = 1 and sprate=0 and resortid =" & cboresortname.SelectedValue & " and toid=" & cboTouroperator.SelectedValue & "")
                            Else
                                objclsres.PopulateComboMultipleTable(cboFlight, " select DISTINCT ratesheetid,RateSheetCode from ratesheetheader where Companyid=" & Gintcompanyid & " and tobit = 1 and sprate=0  and toid=" & cboTouroperator.SelectedValue & "")
                            End If
                        Else
                            Me.cboFlight.DataSource = db
                        End If
                    ' Lists non-cancelled reservations at this resort whose arrival date lies
                    ' between dtpFrom and dtpTo, both ends included. Each line comes from an
                    ' accommodation row of the lead passenger (paxid 1).
                    Case "Rooming List ", "Accounts & Airport Remarks"
                        If cboresortname.SelectedIndex > -1 Then
                            lstRoomcategory.Items.Clear()
                            lstRoomcategory.Visible = True
                            lstRoomcategory.Enabled = True
                            ' Group bookings (GroupChk other than 0) show the group name in place
                            ' of the lead passenger's name.
                            Sq = "select case  rh.GroupChk  when  0 then  rpd.PaxName else rh.GroupName end  as paxname ,rad.ArrDate,rh.reservationid, rh.reservationno ,vw.noofrooms,vw.NoOfAdults , vw.NoOfChild, vw.NoOfInfants , t.tocode,t.toname from " & _
                                 "reservationheader rh, reservationpaxdetails  rpd, ReservationAccomodationDetails rad , vwNofPax vw,  touroperator t " & _
                                 "Where rh.companyid =" & Gintcompanyid & " and rh.reservationid=rad.reservationid  and rh.companyid=rad.companyid And rpd.companyid =rad.companyid and  " & _
                                 "rpd.ReservationID = rad.ReservationID and rpd.resaccid=rad.resaccid and   t.companyid=rh.companyid and t.toid=rh.toid and  " & _
                                 "Rh.CancelledBit<>1 and vw.companyid = rh.companyid And vw.reservationid =  rh.reservationid and rpd.paxid=1  and  rad.ArrDate  " & _
                                  "Between '" & Format(dtpFrom.Value, "yyyy/MM/dd") & "' and '" & Format(dtpTo.Value, "yyyy/MM/dd") & "' and " & _
                                  "rh.resortid = " & cboresortname.SelectedValue & "  Order by rh.ReservationID"
                            dr = objclsres.fnReturnRecordset(Sq)
                            If dr.HasRows = True Then
                                ' The body reads the current row before calling Read, so the
                                ' reader must come back already on its first row. HasRows keeps an
                                ' empty result from reaching the body.
                                Do
                                    ' Visible text is reservation number, name, arrival as
                                    ' dd/MM/yyyy, room count and operator name, joined with " - ".
                                    lstitem = lstRoomcategory.Items.Add("" & dr("reservationno") & " - " & dr("paxname") & " - " & Format(dr("arrdate"), "dd/MM/yyyy") & " - " & dr("noofrooms") & " - " & dr("toname"))
                                    ' The reservation id goes into a sub-item, so each row carries
                                    ' its id apart from the display text.
                                    lstitem.SubItems.Add(Val(dr("reservationid")))
                                Loop While dr.Read
                            End If
                        End If
                    ' Room-category reports list the resort's categories in lstRoomcategory.
                    ' blnFstlstRoomcat is False during the fill so lstRoomcategory_ItemChecked
                    ' ignores check events the fill raises, and it is set True once the list is
                    ' loaded.
                    Case "Occupancy Forecast Resort wise ", "Room Status Resort wise ", "Occupancy forecast Tour Operator wise ", "Operator Confirmation ", "Room Status Operator wise ", "Company Room Status "
                        blnFstlstRoomcat = False
                        objclsres.fnInsertListView(lstRoomcategory, "select rc.RoomCategoryDescription,rc.RoomCategoryID " & _
                                                                    "from Roomcategory Rc, ResortRoomcategory rrc " & _
                                                                    "where rc.companyid = " & Gintcompanyid & " And rrc.resortid = " & Val(cboresortname.SelectedValue) & _
                                                                    " And rc.companyid = rrc.companyid And rc.roomcategoryid = rrc.roomcategoryid", 2)
                        blnFstlstRoomcat = True
                    Case "Resort Request "
                        If cboresortname.SelectedIndex > -1 Then
                            lstRoomcategory.Items.Clear()
                            lstRoomcategory.Visible = True
                            lstRoomcategory.Enabled = True
                            ' Same reservation list as the rooming list, but limited to
                            ' Resortstatus 'Confirm'. It shows the passenger name without the
                            ' group substitution and ends each line with the operator code instead
                            ' of its name.
                            Sq = "  select rpd.PaxName,rad.ArrDate,  rh.reservationid, rh.reservationno ,vw.noofrooms,vw.NoOfAdults , vw.NoOfChild, vw.NoOfInfants , t.tocode,t.toname  from " & _
                                "reservationheader rh, reservationpaxdetails  rpd, ReservationAccomodationDetails rad , vwNofPax vw,  touroperator t " & _
                                "Where rh.companyid =" & Gintcompanyid & " and rh.reservationid=rad.reservationid " & _
                                " and rh.companyid=rad.companyid And rpd.companyid =rad.companyid and " & _
                                 " rpd.ReservationID = rad.ReservationID and rpd.resaccid=rad.resaccid and  " & _
                                 " t.companyid=rh.companyid and t.toid=rh.toid   and " & _
                                 " Rh.CancelledBit<>1 and vw.companyid = rh.companyid And vw.reservationid = " & _
                                 " rh.reservationid and rpd.paxid=1  and  rad.ArrDate  Between '" & Format(dtpFrom.Value, "yyyy/MM/dd") & _
                                 "' and '" & Format(dtpTo.Value, "yyyy/MM/dd") & "' and rh.resortid = " & cboresortname.SelectedValue & " and Resortstatus='Confirm' Order by rh.ReservationID"
                            dr = objclsres.fnReturnRecordset(Sq)
                            lstRoomcategory.Items.Clear()
                            If dr.HasRows = True Then
                                Do
                                    lstitem = lstRoomcategory.Items.Add("" & dr("reservationno") & " - " & dr("paxname") & " - " & Format(dr("arrdate"), "dd/MM/yyyy") & " - " & dr("noofrooms") & " - " & dr("tocode"))
                                    lstitem.SubItems.Add(Val(dr("reservationid")))
                                Loop While dr.Read
                            End If
                        End If
                    Case "Special Offer to Operator"
                        If cboTouroperator.SelectedIndex > -1 Then
                            If cboresortname.SelectedIndex > -1 Then
                                objclsres.PopulateComboMultipleTable(cboFlight, " select DISTINCT ratesheetid,RateSheetCode from ratesheetheader where Companyid=" & Gintcompanyid & " and tobit = 1 and sprate=1 and resortid =" & cboresortname.SelectedValue & " and toid=" & cboTouroperator.SelectedValue & "")
                            Else
                                objclsres.PopulateComboMultipleTable(cboFlight, " select DISTINCT ratesheetid,RateSheetCode from ratesheetheader where Companyid=" & Gintcompanyid & " and tobit = 1 and sprate=1  and toid=" & cboTouroperator.SelectedValue & "")
                            End If
                        Else
                            Me.cboFlight.DataSource = db
                        End If
                End Select
                ' Runs after the Select for every report type, so the room-category combo follows
                ' the chosen resort whenever it is shown.
                If cboresortname.SelectedIndex <> -1 Then
                    If cboRoomcategory.Visible = True Then
                        strRoomCatSql = "select rs.RoomCategoryID,RoomCategoryDescription from resort inner join ResortRoomCategory rs on resort.resortid=rs.resortid " & _
                            " inner join roomcategory r on rs.roomcategoryid=r.roomcategoryid " & _
                            " where resort.Companyid=" & Gintcompanyid & " and resort.ResortID=" & cboresortname.SelectedValue & ""
                        objclsres.PopulateComboMultipleTable(cboRoomcategory, strRoomCatSql)
                    End If
                End If
            End If
        End If
        '------------------------------------

    End Sub

    ''' <summary>
    ''' Switches to arrival statistics by date. For the cUnabletoConfirm key only the resort combo
    ''' and its label are hidden. For other reports the frame title changes and the operator, resort
    ''' and condition controls are hidden.
    ''' </summary>
    Private Sub optArrDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optArrDate.Click
        If strselectedKey = "cUnabletoConfirm" Then
            lblresName.Visible = False
            cboresortname.Visible = False
        Else
            fraResOccupancy.Text = "Arrival Statistics By Date"
            lblToName.Visible = False
            cboTouroperator.Visible = False
            lblresName.Visible = False
            cboresortname.Visible = False
            fraCondition.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Switches to the by-agent view. For cUnabletoConfirm the resort combo is relabelled and
    ''' refilled with resort agents, valued by Agentid. Otherwise it is refilled with resorts but
    ''' hidden, and the tour-operator combo and condition frame are shown.
    ''' </summary>
    Private Sub optArrTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optArrTo.Click
        If strselectedKey = "cUnabletoConfirm" Then
            lblresName.Text = "Resort Agent"
            lblresName.Visible = True
            cboresortname.Visible = True
            objclsres.PopulateCombo(Me.cboresortname, "ResortAgent", "Name", "Agentid", "Companyid=" & Gintcompanyid & "")
        Else
            objclsres.PopulateCombo(Me.cboresortname, "Resort", "Name", "Resortid", "Companyid=" & Gintcompanyid & "")
            fraResOccupancy.Text = "Arrival Statistics By Agent"
            lblresName.Visible = False
            cboresortname.Visible = False
            lblToName.Visible = True
            cboTouroperator.Visible = True
            ' With the selection cleared, cboTouroperator_SelectedIndexChanged has nothing to do,
            ' because it returns when no operator is selected.
            cboTouroperator.SelectedIndex = -1
            fraCondition.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Lists the chosen operator's rate sheets whose validity period overlaps dtptoratefrom to
    ''' dtptorateto, ordered by start date. It first stops with a message if no operator is chosen
    ''' or the from date is after the to date.
    ''' </summary>
    Private Sub dtptorateto_Change()
        If cbotoratesto.SelectedIndex < 0 Then
            FiesMessageBox.FiesMsgBox.Show("Select Tour operator", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYInformation)
            cbotoratesto.Focus()
            Exit Sub
        End If
        If dtptoratefrom.Value > dtptorateto.Value Then
            FiesMessageBox.FiesMsgBox.Show("From Date can not be greater than todate", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYInformation)
            dtptorateto.Focus()
            Exit Sub
        End If
        ' A period matches when its start or end falls inside the range, or when it starts before
        ' the range and ends after it. For a range of days 10 to 20, periods 15–30, 5–12 and 5–25
        ' match, while 1–8 does not.
        objclsres.fnInsertListView(Me.lstoratesheets, " select rsh.ratesheetdesc, rsh.ratesheetid from ratesheetheader rsh, vwratesheetperiod vw " & _
                               "where vw.companyid = rsh.companyid and vw.ratesheetid = rsh.ratesheetid and " & _
                               " rsh.companyid = " & Gintcompanyid & " " & _
                               " and rsh.toid = " & cbotoratesto.SelectedValue & " and ((vw.startdate between '" & Format(Me.dtptoratefrom.Value, "yyyy/MM/dd") & _
                               "' and '" & Format(Me.dtptorateto.Value, "yyyy/MM/dd") & "') or  " & _
                               "(vw.enddate between '" & Format(Me.dtptoratefrom.Value, "yyyy/MM/dd") & "' and '" & Format(Me.dtptorateto.Value, "yyyy/MM/dd") & "') or " & _
                               "(vw.startdate<'" & Format(Me.dtptoratefrom.Value, "yyyy/MM/dd") & "' and vw.enddate>'" & _
                           Format(Me.dtptorateto.Value, "yyyy/MM/dd") & "')) order by vw.startdate asc", 2)

    End Sub
    Private Sub dtpFromdate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFromdate.TextChanged, dtpFromdate.ValueChanged
    End Sub

    ''' <summary>
    ''' Mirrors checked rate sheets into lstrates by description. Checking adds the text and
    ''' unchecking removes it by text, so two sheets with the same description act on the same
    ''' entry. When lstoratesheets is empty, lstrates is cleared.
    ''' </summary>
    Private Sub lstoratesheets_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lstoratesheets.ItemChecked
        If lstoratesheets.Items.Count = 0 Then
            If lstrates.Items.Count > 0 Then
                lstrates.Items.Clear()
            End If

        Else
            If e.Item.Checked Then
                lstrates.Items.Add(e.Item.Text)
            Else
                lstrates.Items.Remove(e.Item.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps chkAllCategory in step with lstRoomcategory: checking any item clears it, and
    ''' unchecking the last checked item sets it again. For example, with items A and B where only A
    ''' is checked, unchecking A finds none checked and sets chkAllCategory. Events are ignored
    ''' during a fill (blnFstlstRoomcat False) and for the cResortRequest key.
    ''' </summary>
    Private Sub lstRoomcategory_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lstRoomcategory.ItemChecked
        If blnFstlstRoomcat = True Then
            If strselectedKey = "cResortRequest" Then
            Else
                If lstRoomcategory.Items.Count > 0 Then
                    If e.Item.Checked = True Then
                        chkAllCategory.Checked = False
                    Else
                        ' Starts True and turns False if any item is still checked after this
                        ' uncheck.
                        Dim blnAllchecked As Boolean = True
                        For i As Integer = 0 To lstRoomcategory.Items.Count - 1
                            If lstRoomcategory.Items(i).Checked = True Then
                                blnAllchecked = False
                            End If
                        Next
                        If blnAllchecked = True Then
                            chkAllCategory.Checked = True
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Refills the criteria that depend on the tour operator when one is chosen; skipped while
    ''' blnfirst is True.
    ''' </summary>
    Private Sub cboTouroperator_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTouroperator.SelectedIndexChanged
        Dim db As New DataTable
        If cboTouroperator.SelectedIndex <> -1 Then
            If blnfirst = False Then
                Select Case strselectedtext
                    Case "Operator Confirmation "
                        If cboTouroperator.SelectedIndex > -1 Then
                            lstRoomcategory.Items.Clear()
                            lstRoomcategory.Visible = True
                            lstRoomcategory.Enabled = True
                            ' Lists non-cancelled reservations for this operator arriving in the
                            ' date range at any resort. The join to Resort supplies each resort's
                            ' code.
                            Sq = " select rpd.PaxName,rad.ArrDate,vw.noofrooms,vw.NoOfAdults ,  vw.NoOfChild, vw.NoOfInfants ," & _
                                 " rh.reservationid,rh.resortrequestbit,rh.Amend,  rh.reservationno,ResortCode  from reservationheader rh,reservationpaxdetails  rpd , ReservationAccomodationDetails rad , vwNofPax vw, Resort Where " & _
                                 " rh.reservationid=rad.reservationid and rh.companyid=rad.companyid and rpd.companyid = rad.companyid And rpd.ReservationID = rad.ReservationID  And rpd.paxid = 1 and" & _
                                 " rpd.resaccid=rad.resaccid and  rh.companyid= " & Gintcompanyid & " And vw.companyid=rh.companyid and vw.reservationid=rh.reservationid " & _
                                 " and  Rh.CancelledBit<>1  and resort.resortid=rh.resortid and resort.companyid= " & _
                                 " rh.companyid and  rh.toid =" & cboTouroperator.SelectedValue & " and  rad.ArrDate between '" & Format(dtpFrom.Value, "yyyy/MM/dd") & _
                                 "' and '" & Format(dtpTo.Value, "yyyy/MM/dd") & "' Order by rh.ReservationID"
                            dr = objclsres.fnReturnRecordset(Sq)
                            If dr.HasRows = True Then
                                Do
                                    ' Lines end with the room count, the word Rms and the resort
                                    ' code, so the resort shows when the list spans several.
                                    lstitem = lstRoomcategory.Items.Add("" & dr("reservationno") & " - " & dr("paxname") & " - " & Format(dr("arrdate"), "dd/MM/yyyy") & " - " & dr("noofrooms") & " Rms - " & dr("ResortCode"))
                                    lstitem.SubItems.Add(Val(dr("reservationid")))
                                Loop While dr.Read
                            End If
                        End If
                    ' Same rate-sheet filters as in cboresortname_SelectedIndexChanged, so
                    ' cboFlight stays in step whichever of the two combos changes.
                    Case "T/O Rates"
                        If cboTouroperator.SelectedIndex > -1 Then
                            If cboresortname.SelectedIndex > -1 Then
                                objclsres.PopulateComboMultipleTable(cboFlight, " select DISTINCT ratesheetid,RateSheetCode from ratesheetheader where Companyid=" & Gintcompanyid & " and tobit = 1 and sprate=0 and resortid =" & cboresortname.SelectedValue & " and toid=" & cboTouroperator.SelectedValue & "")
                            Else
                                objclsres.PopulateComboMultipleTable(cboFlight, " select DISTINCT ratesheetid,RateSheetCode from ratesheetheader where Companyid=" & Gintcompanyid & " and tobit = 1 and sprate=0 and toid=" & cboTouroperator.SelectedValue & "")
                            End If
                        Else
                            Me.cboFlight.DataSource = db
                        End If
                    Case "Special Offer to Operator"
                        If cboTouroperator.SelectedIndex > -1 Then
                            If cboresortname.SelectedIndex > -1 Then
                                objclsres.PopulateComboMultipleTable(cboFlight, " select DISTINCT ratesheetid,RateSheetCode from ratesheetheader where Companyid=" & Gintcompanyid & " and tobit = 1 and sprate=1 and resortid =" & cboresortname.SelectedValue & " and toid=" & cboTouroperator.SelectedValue & "")
                            Else
                                objclsres.PopulateComboMultipleTable(cboFlight, " select DISTINCT ratesheetid,RateSheetCode from ratesheetheader where Companyid=" & Gintcompanyid & " and tobit = 1 and sprate=1 and toid=" & cboTouroperator.SelectedValue & "")
                            End If
                        Else
                            Me.cboFlight.DataSource = db
                        End If
                End Select
            End If
        End If
    End Sub

End Class
