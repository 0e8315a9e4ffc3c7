' Fills the master grid with one kind of master record, chosen by the form's Tag string, and
' adjusts the grid's layout for it. GridFill builds a SQL query for that table, filtered to
' intCompanyID, and binds the DataTable from objclscommRes.fnReturnDataTable to ugMasterGrid. It
' then calls selectrow, and for the ticket-handling list it also hides toolbar items and key
' columns and refills the search choices. The Load subs below hide column 0 and set captions and
' widths by column position. They therefore rely on a data source whose columns come in the
' matching select order already being bound.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each branch replaces the grid's data source wholesale. Most branches order by descending ID,
    ''' so the highest ID appears first; the ticket list is the exception and sorts by arrival date.
    ''' </summary>
    Sub GridFill()
        ' The table names are only spliced into the SQL text; they are not passed as parameters.
        Dim stTable1, stTable2, stQuery As String
        With Me

            ' Cleared before every reload, so a new list never opens with search text left over
            ' from the previous one.
            txtsearch.Text = ""

            ' Tag must equal one of these literals exactly as spelled, e.g. "suppliment" or
            ' "tooroprator". With no Case Else, an unmatched Tag leaves the previous data source
            ' bound, with only the search box cleared.
            Select Case Tag
                Case "Market"
                    ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("select MarketID,MarketCode,MarketName from Market  where companyID=" & intCompanyID & " and CompanyID= " & intCompanyID & "order by MarketID desc")
                    selectrow()

                Case "country"
                    stTable1 = "Country "
                    stTable2 = "Market"
                    ' Inner join on MarketID, both sides limited to the company, so the grid shows
                    ' MarketCode instead of the raw ID. A country with no matching market row in
                    ' the same company is not listed.
                    ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select countryID,Market.MarketCode,countrycode,countryname, CountryTelePhoneCode, Nationality from " & stTable1 & "," & stTable2 & " where " & stTable1 & ".MarketID =" & stTable2 & ".MarketID and " & stTable1 & ".companyId=" & intCompanyID & " and " & stTable2 & ".companyid = " & intCompanyID & " order by countryID desc")
                    selectrow()
                Case "City"
                    stTable1 = "City"
                    stTable2 = "Country"
                    ' Joins City to Country on both companyid and countryID to show CountryCode.
                    ' Cities whose country row is missing for that company drop out of the list.
                    ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select cityid,CountryCode,citycode,cityname,areacode,zipcodefrom,zipcodeto from " & stTable1 & "," & stTable2 & " where " & stTable1 & ".companyid =" & stTable2 & ".companyID and " & stTable1 & ".countryID =" & stTable2 & ".countryID and " & stTable1 & ".companyId=" & intCompanyID & " order by cityid desc ")
                    selectrow()
                Case "Person"
                    stTable1 = "PersonType"
                    ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select PersonTypeID, PersonTypeCode, PersonTypeDetails from " & stTable1 & " where companyID=" & intCompanyID & " order by PersonTypeID desc")
                    selectrow()
                Case "RoomCategory"
                    stTable1 = "RoomCategory"
                    ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select RoomCategoryID, RoomCategoryCode, RoomCategoryDescription from " & stTable1 & " where companyID=" & intCompanyID & " order by RoomCategoryID desc ")
                    selectrow()
                Case "roomtype"
                    stTable1 = "RoomType"
                    ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select RoomTypeID, roomtypecode,roomdescription, Noofpax from " & stTable1 & " where companyid = " & intCompanyID & " order by roomtypeid desc ")
                    selectrow()
                Case "MealsPlan"
                    stTable1 = "MealPlans"
                    ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select MealID, MealCode, MealDescription from " & stTable1 & " where companyID=" & intCompanyID & " order by MealID desc")
                    selectrow()
                Case "TransferType"
                    stTable1 = "TransferType"
                    ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select TransfertypeID, TransfertypeCode, TransferDescription from " & stTable1 & " where companyID=" & intCompanyID & " order by TransfertypeID desc")
                    selectrow()
                Case "SalesPerson"
                    stTable1 = "SalespersonDetails"
                    ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select SalespersonID, SalesPersonName, TargetType from " & stTable1 & " where companyID=" & intCompanyID & " order by SalespersonID desc")
                    selectrow()
                Case "suppliment"
                    stTable1 = "Supplements"
                    ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select supplementID,supplementcode , supplementdetails from " & stTable1 & " where companyId=" & intCompanyID & " order by supplementID desc")
                    selectrow()
                Case "Payment"
                    stTable1 = "PaymentMode"
                    stQuery = "Select ModeId, PaymentMode, case ShowinVoucher when 0 then 'No' else  'Yes' end  ShowinVoucher from " & stTable1 & " where companyID=" & intCompanyID & " order by ModeId desc"
                    ' The CASE turns the stored flag into text: 0 gives 'No', and any other value
                    ' gives 'Yes'. For example, 1 gives 'Yes', and NULL also gives 'Yes' because
                    ' NULL never equals 0 and so falls to the ELSE.
                    ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select ModeId, PaymentMode, case ShowinVoucher when 0 then 'No' else  'Yes' end  ShowinVoucher from " & stTable1 & " where companyID=" & intCompanyID & " order by ModeId desc")
                    selectrow()
                Case "Resortagent"
                    stTable1 = "ResortAgent"
                    ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select Agentid, Agentcode,Name,Atoll,PhoneNo,FaxNo,EmailID,ContactPerson from " & stTable1 & " where companyID=" & intCompanyID & " order by AgentId desc")
                    selectrow()
                Case "resort"
                    stTable1 = "Resort"
                    ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select ResortID,ResortCode,Name,Atoll,PhoneNo,FaxNo,EmailID,ContactPerson from " & stTable1 & " where companyid = " & intCompanyID & " order by resortid desc")
                    selectrow()
                Case "fecilities"
                    stTable1 = "Facilities"
                    ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select FSID, FSCode, FSDescription from " & stTable1 & " where companyID=" & intCompanyID & " order by FSID desc")
                    selectrow()

                Case "specialRequest"
                    stTable1 = "SpecialRequest"
                    ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select SpecialRequestID, SpecialRequestCode, SpecialRequestDescription from " & stTable1 & " where companyID=" & intCompanyID & " order by SpecialRequestID desc")
                    selectrow()
                Case "tooroprator"
                    ' Left outer joins keep every tour operator of the company, even one with no
                    ' matching city, in which case Cityname is null. The country join contributes
                    ' no selected column. The column order TOID, TOCode, TOName, Cityname, … is
                    ' the one LoadsToorGrid indexes.
                    ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select TOID,TOCode,TOName,Ct.Cityname,PhoneNo,FaxNo,EmailID,ContactPerson from  TourOperator T " & _
                                                                              " left outer join City Ct on T.cityid = ct.cityid and t.companyid=ct.companyid " & _
                                                                              " left outer join country C on T.countryid = C.countryid and  T.companyid=c.companyid" & _
                                                                              " Where  T.companyid = " & intCompanyID & " order by TOID desc")
                    selectrow()


                Case "TikerHandle"

                    ' Unlike the other branches, this one changes the window caption and the
                    ' visible controls as well as the data.
                    Me.Text = "Ticket Handling"
                    ' Unions two sources of ticket-handling rows. The first covers rows tied to a
                    ' reservation (ClientHeaderID null): it takes ContactPerson or else the pax
                    ' name, and TicketConfirmDate or else the departure date. The second covers
                    ' rows tied to a client header (ReservationID null): it uses ClientHandlingNo
                    ' as the number and only detail row 1. Both keep only rows dated on or after
                    ' gdtProcessDate, formatted as a yyyy/MM/dd string literal. The outer select
                    ' lets the ORDER BY arrdate apply to the combined rows.
                    ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable(" select * from  (Select rth.THID,rh.reservationno,isnull(ContactPerson,rpd.PaxName)  PaxName  ,rad.arrdate,isnull(TicketConfirmDate,rad.depdate)  depdate,rth.reservationid,rth.ClientHeaderID from  ReservationTicketHandling rth,ReservationPaxDetails rpd ,ReservationAccomodationDetails rad,    reservationheader rh where rh.companyid=rth.companyid and rh.reservationid=rth.reservationid  and rh.reservationID =  rad.reservationid and rh.companyid=rad.companyid and   isnull(TicketConfirmDate,rad.depdate) >= '" & Format(gdtProcessDate, "yyyy/MM/dd") & "' and rth.PaxID = rpd.PaxId and rth.companyID = rpd.companyID and  rth.reservationid = rpd.reservationid and rpd.resaccid = rad.resaccid and rth.companyid=" & intCompanyID & " and  ClientHeaderID is null " & _
                     " union all   Select rth.THID,ch.ClientHandlingNo reservationno, rth.ContactPerson PaxName  ,cd.ArrivalDate arrdate , rth.TicketConfirmDate depdate,rth.reservationid,rth.ClientHeaderID  from  ReservationTicketHandling rth , ClientDetails cd,  ClientHeader ch  Where ch.companyid = rth.companyid And ch.ClientHeaderID = rth.ClientHeaderID  and ch.ClientHeaderID =  cd.ClientHeaderID and ch.companyid=cd.companyid and  TicketConfirmDate  >= '" & Format(gdtProcessDate, "yyyy/MM/dd") & "' and cd.ClientDetailID=1 and  rth.companyid = " & intCompanyID & "  And rth.ReservationID Is Null ) rth order by  arrdate ")

                    ' selectrow runs before the columns below are hidden and renamed.
                    selectrow()
                    ' Items are addressed by index, so this depends on the toolbar's item order.
                    ' Items 1 and 4 stay visible, and together with hiding the new and delete
                    ' controls this leaves the list for viewing and editing only.
                    ToolStrip1.Items.Item(0).Visible = False
                    ToolStrip1.Items.Item(2).Visible = False
                    ToolStrip1.Items.Item(3).Visible = False
                    ToolStrip1.Items.Item(5).Visible = False
                    TpNew.Visible = False
                    TDelete.Visible = False
                    cmdNew.Visible = False
                    cmdDelete.Visible = False
                    ' Shifts the edit button 90 pixels right into the space left by the hidden new
                    ' and delete buttons. The 688 test stops repeated calls from moving it
                    ' further, but only when the shift lands exactly there. For example, a Left of
                    ' 598 becomes 688 on the first call and stays put afterwards.
                    If cmdEdit.Location.X <> 688 Then
                        cmdEdit.Left = cmdEdit.Left + 90
                    End If


                    ' Positions follow the outer select: 0 THID, 1 reservationno, 2 PaxName, 3
                    ' arrdate, 4 depdate, 5 reservationid and 6 ClientHeaderID. This hides the
                    ' three ID columns and keeps the four display columns.
                    ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
                    ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Hidden = True
                    ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Hidden = True


                    ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Reservation No"
                    ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Pax Name"
                    ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Arrival Date"
                    ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Departure Date"


                    ' Clearing first means repeated loads do not stack duplicate search choices.
                    ' These entries are the only choices offered for this list.
                    cboSearch.Items.Clear()
                    cboSearch.Items.Add("Reservation No")
                    cboSearch.Items.Add("PaxName")
                    cboSearch.Items.Add("ArrDate")
                    cboSearch.Items.Add("DepDate")
                Case "Contact"

                    ' A fresh frmContacts is created on each Contacts load, replacing whatever
                    ' objfrmContacts referred to before. LoadContactsGrid runs only after the grid
                    ' has data and selectrow has been called.
                    objfrmContacts = New frmContacts
                    stTable1 = "contactMaster"
                    ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("Select ContactId, ContactName, EmailID, Title, BusinessPhone, HomePhone, Mobile, Address, Notes from " & stTable1 & " where companyID=" & intCompanyID & " order by contactid desc")
                    selectrow()
                    LoadContactsGrid()

            End Select
        End With
    End Sub


    ''' <summary>
    ''' Lays out eight columns in select order: ID, code, name, atoll, phone, fax, email and
    ''' contact. The widths total 1275 pixels, and AutoFitStyle.None keeps them fixed instead of
    ''' squeezing them into the grid's width.
    ''' </summary>
    Sub LoadResort()

        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Resort Code"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Name"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Atoll"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Phone No"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Fax No"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Email Id"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Header.Caption = "Contact Person"

        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 400
        ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Width = 75
        ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Width = 300
        ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Width = 200
        ugMasterGrid.DisplayLayout.AutoFitStyle = AutoFitStyle.None
    End Sub

    ''' <summary>
    ''' Applies the same captions and widths as LoadResort but leaves AutoFitStyle as it already is,
    ''' so any auto-fit still active resizes these widths.
    ''' </summary>
    Sub LoadResortAgentGrid()

        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Agent Code"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Name"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Atoll"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Phone No"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Fax No"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Email Id"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Header.Caption = "Contact Person"

        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 400
        ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Width = 75
        ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Width = 300
        ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Width = 200

    End Sub

    ''' <summary>
    ''' Matches the tour-operator query's column order, with column 3 being the joined Cityname. The
    ''' widths total 1125 pixels and are kept fixed by turning auto-fit off.
    ''' </summary>
    Sub LoadsToorGrid()

        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "TO Code"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "TO Name"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "City Name"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Phone No"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Fax No"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Email Id"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Header.Caption = "Contact Person"

        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 75
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 300
        ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Width = 200
        ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Width = 250
        ugMasterGrid.DisplayLayout.AutoFitStyle = AutoFitStyle.None
    End Sub


    ''' <summary>
    ''' Handles a three-column result of ID, code and description. It hides the ID and gives the
    ''' description 850 of the 950 pixels set.
    ''' </summary>
    Sub LoadspecialRequestGrid()

        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Special Request Code"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Special Request Description"

        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 850

    End Sub
    ''' <summary>
    ''' Despite its name, this sets facility captions, matching the FSID, FSCode, FSDescription
    ''' order of the facilities query. The widths are the same as those for special requests.
    ''' </summary>
    Sub LoadResortGrid()

        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Facility Code"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Facility Description"

        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 850


    End Sub


End Class
