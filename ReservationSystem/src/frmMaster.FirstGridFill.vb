' Loads the form's master grid with the rows of the lookup table named by the form's Tag, and sets
' which actions the current user may take. FirstGridFill picks a query by Tag, binds the returned
' table to ugMasterGrid, reselects a row through selectrow and then hands column layout to a
' per-table Load routine; the ticket handling case lays out its columns itself and hides the New
' and Delete controls instead. userRightst reads one rights string per interface and switches the
' New, Edit and Delete buttons, menu items and toolbar items to match. selectrow and FirstGridFill
' share the form-level index intIntialindex, which carries the selected row from one refill to the
' next.
Imports System.Data.SqlClient
Imports CommonModule
Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads FunctionRights for company GintCompanyID, user intUserID and the given interface id.
    ''' Each letter N, E or D found anywhere in that string turns on one action group; a missing
    ''' letter turns it off. Example: "NE" enables New and Edit and disables Delete. The reader is
    ''' closed in Finally whether or not the read succeeds.
    ''' </summary>
    Sub userRightst(ByVal id As Integer)
        Dim objrs As SqlClient.SqlDataReader
        Dim strRights As String = Nothing
        ' Only column 0 of the reader's current row is used.
        objrs = objclscommRes.fnReturnRecordset("select FunctionRights from userrightsdetails where (companyid = " & GintCompanyID & " )and (userid = " & intUserID & ") and (interfaceid = " & id & " )")
        Try
            ' Any failure reading the value is swallowed and strRights stays Nothing. InStr then
            ' returns 0 for every letter, so all three actions end up disabled rather than left in
            ' their designer state.
            strRights = objrs.GetValue(0)

        Catch ex As Exception

        Finally
            If objrs IsNot Nothing Then
                objrs.Close()
            End If
        End Try

        ' InStr is 1-based and returns 0 when the letter is absent, so any non-zero position
        ' counts as a granted right.
        If InStr(1, strRights, "N") <> 0 Then
            cmdNew.Enabled = True
            Me.TpNew.Enabled = True
            ' Toolbar items are addressed by position: 0 for New, 1 for Edit and 3 for Delete.
            ' Reordering the toolbar changes which button each branch switches.
            Me.ToolStrip1.Items(0).Enabled = True
        Else
            cmdNew.Enabled = False
            Me.TpNew.Enabled = False
            Me.ToolStrip1.Items(0).Enabled = False
        End If
        If InStr(1, strRights, "E") <> 0 Then
            cmdEdit.Enabled = True
            Me.TEdit.Enabled = True

            Me.ToolStrip1.Items(1).Enabled = True
        Else
            cmdEdit.Enabled = False
            Me.TEdit.Enabled = False
            Me.ToolStrip1.Items(1).Enabled = False
        End If
        If InStr(1, strRights, "D") <> 0 Then
            cmdDelete.Enabled = True
            Me.TDelete.Enabled = True
            Me.ToolStrip1.Items(3).Enabled = True
        Else
            cmdDelete.Enabled = False
            Me.TDelete.Enabled = False
            Me.ToolStrip1.Items(3).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' An empty grid returns at once. Because strID starts as Nothing, row 0 is selected and its
    ''' first-cell value becomes the ID searched for. The loop then selects the first row whose
    ''' column 0 equals that ID. If Val yields 0, for example from a non-numeric cell, the loop is
    ''' skipped and only row 0 stays selected.
    ''' </summary>
    Private Sub GridNumber()
        Dim j As Integer
        Dim strID As String = Nothing
        If Me.ugMasterGrid.Rows.Count = 0 Then
            Exit Sub
        End If
        If strID = Nothing Then
            Me.ugMasterGrid.Rows(0).Selected = True
            strID = Val(Me.ugMasterGrid.Rows(0).Cells(0).Value)
        End If
        j = 0
        ' Only positive IDs are searched for.
        If strID > 0 Then
            For j = 0 To Me.ugMasterGrid.Rows.Count - 1
                If CInt(Me.ugMasterGrid.Rows(j).Cells(0).Value) = Val(strID) Then
                    Me.ugMasterGrid.Rows(j).Selected = True
                    Exit For
                End If
            Next j
        End If
    End Sub
    Private Sub selectrow()
        ' After a delete the grid may hold fewer rows than the last edited row's index; the
        ' last row is reselected then.
        If Me.ugMasterGrid.Rows.Count > 0 Then
            ' Example: intIntialindex is 7 and the refilled grid has 5 rows, so Min(7, 4) gives 4
            ' and the last row is chosen.
            intIntialindex = Math.Min(intIntialindex, ugMasterGrid.Rows.Count - 1)
            ugMasterGrid.Rows(intIntialindex).Selected = True
            ' Setting Activated as well as Selected makes this the grid's active row, not only a
            ' highlighted one.
            ugMasterGrid.Rows(intIntialindex).Activated = True
        End If
    End Sub
    ''' <summary>
    ''' Clears the search box, then dispatches on Tag. Each table case creates its detail form in a
    ''' form-level field and binds rows filtered by intCompanyID, newest first by ID descending. It
    ''' then calls selectrow before the table's Load routine. A Tag matching no case leaves the grid
    ''' as it was, with only the search text cleared.
    ''' </summary>
    Public Sub FirstGridFill()
        Dim strTblName As String
        Dim strForiegn1 As String
        Dim strsqlString As String
        Dim strsqlString1 As String

        txtsearch.Text = ""


        ' The callers must set Tag to one of these case labels; the spellings differ in letter
        ' case, as in "country" and "City".
        Select Case Me.Tag
            Case "Market"
                ' frmPersonType is also created for RoomCategory, fecilities and specialRequest,
                ' each stored in its own field.
                objfrmmarket = New frmPersonType()
                ' Every query here puts the row ID in column 0, which is the column GridNumber
                ' reads.
                ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("select MarketID,MarketCode,MarketName" & " from Market " & " where companyID=" & intCompanyID & " and CompanyID= " & intCompanyID & "order by MarketID desc")
                ' selectrow runs against the row count of the table just bound, so the clamp uses
                ' the new data.
                selectrow()
                LoadMarketGrid()
                ' ResizeAllColumns makes the columns share the grid's visible width instead of
                ' scrolling sideways.
                ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns

            Case "country"
                objfrmCountry = New frmCountry()
                strTblName = "Country "
                strForiegn1 = "Market"

                ' The join is written in the WHERE clause, so a country whose MarketID has no
                ' Market row in the same company is left out. MarketCode is shown in place of the
                ' market ID.
                ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select countryID,Market.MarketCode,countrycode,countryname, CountryTelePhoneCode, Nationality" & " from " & strTblName & "," & strForiegn1 & " where " & strTblName & ".MarketID =" & strForiegn1 & ".MarketID and " & strTblName & ".companyId=" & intCompanyID & " and " & strForiegn1 & ".companyid = " & intCompanyID & " order by countryID desc")
                selectrow()
                LoadCountryGrid()
                ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns

            Case "City"
                objfrmcity = New frmcity()
                strTblName = "City"
                strForiegn1 = "Country"
                ' City and Country are matched on both company and country ID. CountryCode takes
                ' the place of the country ID in the grid.
                ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select cityid,CountryCode,citycode,cityname,areacode,zipcodefrom,zipcodeto" & " from " & strTblName & "," & strForiegn1 & " where " & strTblName & ".companyid =" & strForiegn1 & ".companyID and " & strTblName & ".countryID =" & strForiegn1 & ".countryID and " & strTblName & ".companyId=" & intCompanyID & " order by cityid desc ")
                selectrow()
                LoadCityGrid()
                ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns

            Case "Person"
                objfrmperson = New frmPerson()
                strTblName = "PersonType"
                ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select PersonTypeID, PersonTypeCode, PersonTypeDetails" & " from " & strTblName & " where companyID=" & intCompanyID & " order by PersonTypeID desc")
                selectrow()
                LoadPersonGrid()
                ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns

            Case "RoomCategory"
                objfrmRoom = New frmPersonType()
                strTblName = "RoomCategory"
                ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select RoomCategoryID, RoomCategoryCode, RoomCategoryDescription" & " from " & strTblName & " where companyID=" & intCompanyID & " order by RoomCategoryID desc ")
                selectrow()
                LoadRoomGrid()
                ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
            Case "roomtype"
                objfrmRoomtype = New frmRoomType()
                strTblName = "RoomType"
                ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select RoomTypeID, roomtypecode,roomdescription, Noofpax" & " from " & strTblName & " where companyid = " & intCompanyID & " order by roomtypeid desc ")

                selectrow()
                LoadRoomtypeGrid()
                ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
            Case "MealsPlan"
                objfrmMealsPlan = New MealsPlan()
                strTblName = "MealPlans"
                ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select MealID, MealCode, MealDescription" & " from " & strTblName & " where companyID=" & intCompanyID & " order by MealID desc")

                selectrow()
                LoadMealsGrid()
                ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
            Case "TransferType"
                objfrmtransfertype = New frmtransferType()
                strTblName = "TransferType"
                ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select TransfertypeID, TransfertypeCode, TransferDescription" & " from " & strTblName & " where companyID=" & intCompanyID & " order by TransfertypeID desc")
                selectrow()
                LoadTransfertypeGrid()
                ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
            Case "SalesPerson"
                objfrmsalesperson = New frmSalesPerson()
                strTblName = "SalespersonDetails"
                ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select SalespersonID, SalesPersonName, TargetType" & " from " & strTblName & " where companyID=" & intCompanyID & " order by SalespersonID desc")
                selectrow()
                LoadSalesPersonGrid()
                ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
            Case "suppliment"
                objfrmSuppliment = New frmPerson()
                strTblName = "Supplements"
                ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select supplementID,supplementcode , supplementdetails" & " from " & strTblName & " where companyId=" & intCompanyID & " order by supplementID desc")
                selectrow()
                LoadSupplimentGrid()
                ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
            Case "Payment"
                objfrmpayment = New frmPayment()
                strTblName = "PaymentMode"
                strsqlString1 = "Select ModeId, PaymentMode, case ShowinVoucher when 0 then 'No' else  'Yes' end  ShowinVoucher" & " from " & strTblName & " where companyID=" & intCompanyID & " order by ModeId desc"
                ' The CASE shows 'No' only when ShowinVoucher is 0. Any other value, including
                ' NULL, falls to ELSE and shows 'Yes'.
                ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select ModeId, PaymentMode, case ShowinVoucher when 0 then 'No' else  'Yes' end  ShowinVoucher" & " from " & strTblName & " where companyID=" & intCompanyID & " order by ModeId desc")
                selectrow()
                LoadPaymentGrid()
                ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
            Case "Resortagent"
                objfrmReortAgent = New frmResortAgent()
                strTblName = "ResortAgent"
                ' This case, resort and tooroprator leave AutoFitStyle as it already stands on the
                ' grid.
                ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select Agentid, Agentcode,Name,Atoll,PhoneNo,FaxNo,EmailID,ContactPerson" & " from " & strTblName & " where companyID=" & intCompanyID & " order by AgentId desc")
                selectrow()
                LoadResortAgentGrid()
            Case "resort"
                objfrmResorts = New frmResort
                strTblName = "Resort"
                ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select ResortID,ResortCode,Name,Atoll,PhoneNo,FaxNo,EmailID,ContactPerson" & " from " & strTblName & " where companyid = " & intCompanyID & " order by resortid desc")
                selectrow()
                LoadResort()

            Case "fecilities"
                objfrmfecilties = New frmPersonType()
                strTblName = "Facilities"
                ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select FSID, FSCode, FSDescription" & " from " & strTblName & " where companyID=" & intCompanyID & " order by FSID desc")
                selectrow()
                LoadResortGrid()
                ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns

            Case "specialRequest"
                objfrmspecialRequest = New frmPersonType()
                strTblName = "SpecialRequest"
                ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select SpecialRequestID, SpecialRequestCode, SpecialRequestDescription" & " from " & strTblName & " where companyID=" & intCompanyID & " order by SpecialRequestID desc")
                selectrow()
                LoadspecialRequestGrid()
                ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
            Case "tooroprator"
                objfrmTourOprator = New frmTourOperatorDetails()
                ' Both left outer joins keep tour operators that have no matching city or country
                ' row; Cityname is then NULL.
                ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select TOID,TOCode,TOName,Ct.Cityname,PhoneNo,FaxNo,EmailID,ContactPerson" & " from  TourOperator T " & " left outer join City Ct on T.cityid = ct.cityid and t.companyid=ct.companyid " & " left outer join country C on T.countryid = C.countryid and  T.companyid=c.companyid" & " Where  T.companyid = " & intCompanyID & " order by TOID desc")
                selectrow()
                LoadsToorGrid()
            Case "TikerHandle"
                Me.Text = "Ticket Handling"
                ' Unions two sources of tickets. The first takes reservation tickets with no
                ' ClientHeaderID and keeps them while the confirm date, or the departure date when
                ' that is NULL, is on or after gdtProcessDate. The second takes client-handling
                ' tickets with no ReservationID, using detail row 1 of each client header. The
                ' outer SELECT orders the union by arrdate ascending, unlike the descending ID
                ' order elsewhere. Column positions 0 to 6 are relied on below.
                strsqlString = "select * from  (Select rth.THID,rh.reservationno,isnull(ContactPerson,rpd.PaxName)  PaxName  ,rad.arrdate,isnull(TicketConfirmDate,rad.depdate)  depdate,rth.reservationid,rth.ClientHeaderID from " & " ReservationTicketHandling rth,ReservationPaxDetails rpd ,ReservationAccomodationDetails rad, " & "   reservationheader rh where rh.companyid=rth.companyid and rh.reservationid=rth.reservationid  and rh.reservationID =  rad.reservationid and rh.companyid=rad.companyid" & " and   isnull(TicketConfirmDate,rad.depdate) >= '" & Format(gdtProcessDate, "yyyy/MM/dd") & "'  and rth.PaxID = rpd.PaxId and rth.companyID = rpd.companyID and  rth.reservationid = rpd.reservationid and rpd.resaccid = rad.resaccid" & " and rth.companyid=" & intCompanyID & " and  ClientHeaderID is null " & _
                " union all  " & _
                " Select rth.THID,ch.ClientHandlingNo reservationno, rth.ContactPerson PaxName  ,cd.ArrivalDate arrdate , rth.TicketConfirmDate depdate,rth.reservationid,rth.ClientHeaderID  from  ReservationTicketHandling rth , ClientDetails cd, " & _
                " ClientHeader ch  Where ch.companyid = rth.companyid And ch.ClientHeaderID = rth.ClientHeaderID  and ch.ClientHeaderID =  cd.ClientHeaderID and ch.companyid=cd.companyid and " & _
                " TicketConfirmDate  >= '" & Format(gdtProcessDate, "yyyy/MM/dd") & "' and cd.ClientDetailID=1 and  rth.companyid = " & intCompanyID & " " & _
                " And rth.ReservationID Is Null ) rth order by  arrdate "

                ' In the second branch, a NULL TicketConfirmDate fails the date test, so such rows
                ' never appear.
                ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable(strsqlString)
                selectrow()

                ' Toolbar items 0, 2, 3 and 5 and one separator are hidden. Item 1, the edit
                ' button, stays visible, together with btnticketEdit and tickerGroup.
                Me.ToolStrip1.Items(0).Visible = False
                Me.ToolStrip1.Items(2).Visible = False
                Me.ToolStrip1.Items(3).Visible = False
                Me.ToolStripSeparator6.Visible = False
                Me.ToolStrip1.Items(5).Visible = False
                Me.TpNew.Visible = False
                Me.TDelete.Visible = False
                cmdNew.Visible = False
                cmdDelete.Visible = False
                tickerGroup.Visible = True
                btnticketEdit.Visible = True

                cmdEdit.Visible = False
                If Me.cmdEdit.Location.X = 646 Then
                End If
                ' Hides THID, reservationid and ClientHeaderID by their position in the SELECT, so
                ' changing the query's column order changes which columns these lines hide.
                Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
                Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Hidden = True
                Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Hidden = True
                Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Reservation No."
                Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Pax Name"
                Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Arrival Date"
                Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Departure Date"

                ' These widths act as starting proportions, 120:420:200:200. ResizeAllColumns
                ' below scales them to fill the grid.
                Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 120
                Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 420
                Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Width = 200
                Me.ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Width = 200

                ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns

                ' Only the ticket case rebuilds the search combo here, with four entries for the
                ' visible ticket columns.
                cboSearch.Items.Clear()
                cboSearch.Items.Add("Reservation No")
                cboSearch.Items.Add("PaxName")
                cboSearch.Items.Add("ArrDate")
                cboSearch.Items.Add("DepDate")
            Case "Contact"
                objfrmContacts = New frmContacts()
                strTblName = "contactMaster"
                ' Contacts bind nine columns with ContactId first, the same ID-first layout as the
                ' other tables.
                ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select ContactId, ContactName, EmailID, Title, BusinessPhone, HomePhone, Mobile, Address, Notes" & " from " & strTblName & " where companyID=" & intCompanyID & " order by contactid desc")
                selectrow()
                LoadContactsGrid()
                ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        End Select

    End Sub
End Class
