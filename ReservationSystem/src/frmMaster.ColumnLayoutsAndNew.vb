' Sets up column layouts of the shared master grid ugMasterGrid for each kind of master data, and
' opens the matching entry dialog for a new record. Each LoadXxxGrid method hides column 0 of band
' 0 and sets captions and widths by column position, so the grid must already be bound to a source
' whose columns come in that order. fnNew picks a dialog by the form's Tag, after setting
' strModeResort to "new", then sets that dialog's Tag, title and icon and shows it modally. fnEdit
' either expands an active row that has child rows or passes control to LoadDetailFromGrid.
' cmdNew_Click wraps fnNew, logging any exception and then closing the form.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CommonModule.clsCommon
Imports VelraLia.clsEventLog
Imports Infragistics.Win.UltraWinChart
Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Room type layout uses four columns, so the bound source needs at least indexes 0 to 3.
    ''' Column 0 is hidden, and the three visible widths add up to 950.
    ''' </summary>
    Public Sub LoadRoomtypeGrid()
        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Room Type Code"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Room Description"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "No of Pax"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 150
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 700
        ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Width = 100
    End Sub
    ''' <summary>
    ''' Payment layout has only two visible columns, widths 850 + 100 = 950, which matches the total
    ''' used by most other two-column layouts here.
    ''' </summary>
    Public Sub LoadPaymentGrid()
        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Payment Mode"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Show in Voucher"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 850
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 100

    End Sub
    ''' <summary>
    ''' Meal plan layout follows the common two-column pattern: a 100-wide code column and an
    ''' 850-wide description column.
    ''' </summary>
    Public Sub LoadMealsGrid()
        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Meal Code"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Meal Description"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 850
    End Sub
    ''' <summary>
    ''' Transfer type layout uses the same 100 / 850 split as meals, supplements, room categories
    ''' and markets.
    ''' </summary>
    Public Sub LoadTransfertypeGrid()
        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Transfer Type Code"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Transfer Type Description"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 850
    End Sub
    ''' <summary>
    ''' Sales person layout gives the name column 650 and the target type 350, for a total of 1000.
    ''' </summary>
    Public Sub LoadSalesPersonGrid()
        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Sales Person Name"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Target Type"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 650
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 350
    End Sub
    ''' <summary>
    ''' Supplement layout uses the same 100 / 850 code and details split.
    ''' </summary>
    Public Sub LoadSupplimentGrid()
        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Supplement Code"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Supplement Details"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 850
    End Sub
    ''' <summary>
    ''' Room category layout uses the 100 / 850 split, with a plain "Description" caption on column
    ''' 2.
    ''' </summary>
    Public Sub LoadRoomGrid()
        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Room Category Code"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Description"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 850
    End Sub
    ''' <summary>
    ''' Market layout uses the 100 / 850 split for market code and market name.
    ''' </summary>
    Public Sub LoadMarketGrid()
        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Market Code"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Market Name"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 850
    End Sub
    ''' <summary>
    ''' Country layout captions columns 1 to 5 but sets widths only for 1 to 4. Column 5
    ''' (Nationality) keeps whatever width the grid gives it by default.
    ''' </summary>
    Public Sub LoadCountryGrid()
        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Market Code"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Country Code"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Country Name"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Telephone Code"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Nationality"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 200
        ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Width = 270
        ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Width = 270
    End Sub
    ''' <summary>
    ''' City layout captions columns 1 to 6 but sets widths only on 1, 2 and 4. Columns 3, 5 and 6
    ''' keep the grid's default widths.
    ''' </summary>
    Public Sub LoadCityGrid()
        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Country Code"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "City Code"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "City Name"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Area Code"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Zip Code From"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Zip Code To"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 270
        ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Width = 270
    End Sub
    ''' <summary>
    ''' Person layout uses a 100-wide code column and an 830-wide details column, 20 narrower than
    ''' the usual 850.
    ''' </summary>
    Public Sub LoadPersonGrid()
        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Person Code"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Person Details"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 830
    End Sub
    ''' <summary>
    ''' Contacts layout sets a width on column 3 without giving it a caption. Its header therefore
    ''' shows whatever the grid takes from the bound source column.
    ''' </summary>
    Public Sub LoadContactsGrid()
        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Contact Name"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Email"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 75
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 200
        ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Width = 100

    End Sub
    ''' <summary>
    ''' Tag values are matched exactly as written here, for example lower-case "country" but
    ''' capitalised "City". A Tag with no matching case opens nothing, though strModeResort has
    ''' still been changed.
    ''' </summary>
    Sub fnNew()

        ' Set before the Select Case, so it reads "new" whatever the Tag turns out to be.
        strModeResort = "new"
        Select Case Me.Tag
            Case "Market"
                ' Each dialog gets its own Tag string, and the spelling differs between kinds
                ' ("NewMarket", "newplan", "RoomTypenew", "newopretor"). When adding or changing a
                ' case, keep the exact value paired with its dialog.
                objfrmmarket.Tag = "NewMarket"
                objfrmmarket.Text = "New Market "
                objfrmmarket.Icon = My.Resources.market2
                ' ShowDialog is modal, so fnNew, and the click handler that called it, return only
                ' after the user closes this dialog.
                objfrmmarket.ShowDialog()
            Case "country"
                objfrmCountry.Tag = "NewCountry"
                objfrmCountry.Text = "New Country"
                objfrmCountry.Icon = My.Resources.contracts1
                objfrmCountry.ShowDialog()
            Case "City"
                objfrmcity.Tag = "NewCity"
                objfrmcity.Text = "New City"
                objfrmcity.Icon = My.Resources.city1
                objfrmcity.ShowDialog()
            Case "Person"
                objfrmperson.Tag = "NewPerson"
                objfrmperson.Text = "New Person Type"
                objfrmperson.Icon = My.Resources.Person1
                objfrmperson.ShowDialog()
            Case "RoomCategory"
                objfrmRoom.Tag = "NewRoomCategory"
                objfrmRoom.Text = "New Room Category"
                objfrmRoom.Icon = My.Resources.roomCategory1
                objfrmRoom.ShowDialog()
            ' Case labels are matched as typed, so this one is lower-case "roomtype" while the
            ' room category case above uses "RoomCategory".
            Case "roomtype"
                objfrmRoomtype.Tag = "RoomTypenew"
                objfrmRoomtype.Text = "New Room Type"
                objfrmRoomtype.Icon = My.Resources.roomtype1
                objfrmRoomtype.ShowDialog()
            Case "MealsPlan"
                objfrmMealsPlan.Tag = "newplan"
                objfrmMealsPlan.Text = "New Meal Plan"
                objfrmMealsPlan.Icon = My.Resources.mealplan1
                objfrmMealsPlan.ShowDialog()
            Case "TransferType"
                objfrmtransfertype.Tag = "NewTransferType"
                objfrmtransfertype.Text = "New Transfer Type"
                objfrmtransfertype.Icon = My.Resources.Transfer1
                objfrmtransfertype.ShowDialog()
            Case "SalesPerson"
                objfrmsalesperson.Tag = "NewSalesPerson"
                objfrmsalesperson.Text = "New Sales Person"
                objfrmsalesperson.Icon = My.Resources.salesperson1
                objfrmsalesperson.ShowDialog()
            ' The supplement case relabels an option control on its dialog before showing it. The
            ' ampersand in "&General" makes G the access key.
            Case "suppliment"

                objfrmSuppliment.optinfant.Text = "&General"
                objfrmSuppliment.Tag = "newsuppliment"
                objfrmSuppliment.Text = "New Supplement"
                objfrmSuppliment.Icon = My.Resources.supplements1
                objfrmSuppliment.ShowDialog()
            Case "Payment"
                objfrmpayment.Tag = "newpayment"
                objfrmpayment.Text = "New Payment Mode"
                objfrmpayment.Icon = My.Resources.payment1
                objfrmpayment.ShowDialog()
            ' The resort agent dialog and the resort dialog below both receive the same Tag,
            ' "newresort", but they are separate dialog objects.
            Case "Resortagent"
                objfrmReortAgent.Tag = "newresort"
                objfrmReortAgent.Text = "New Resort Agent"
                objfrmReortAgent.Icon = My.Resources.R_agent
                objfrmReortAgent.ShowDialog()
            Case "resort"
                objfrmResorts.Tag = "newresort"
                objfrmResorts.Text = "New Resort"
                objfrmResorts.Icon = My.Resources.Resort1
                ' Both key-press flags are reset every time a new resort is started, so values
                ' left over from an earlier showing of this dialog do not carry into the new
                ' entry.
                objfrmResorts.blnFirstKeyPress = True
                objfrmResorts.blnKeyPress = False

                objfrmResorts.ShowDialog()
            Case "fecilities"
                objfrmfecilties.Tag = "newfecilities"
                objfrmfecilties.Text = "New Facility"
                objfrmfecilties.Icon = My.Resources.facilities1
                objfrmfecilties.ShowDialog()
            Case "specialRequest"
                objfrmspecialRequest.Tag = "newspecialRequest"
                objfrmspecialRequest.Text = "New Special Request"
                objfrmspecialRequest.Icon = My.Resources.specialReq1
                objfrmspecialRequest.ShowDialog()
            ' The case label "tooroprator" must match the form's Tag spelling exactly, as written.
            Case "tooroprator"
                objfrmTourOprator.Tag = "newopretor"
                objfrmTourOprator.Text = "New Tour Operator"
                objfrmTourOprator.Icon = My.Resources.boat1
                objfrmTourOprator.ShowDialog()
            Case "Contact"
                objfrmContacts.Tag = "NewContacts"
                objfrmContacts.Text = "New Contact"
                objfrmContacts.Icon = My.Resources.contracts1
                objfrmContacts.ShowDialog()
        End Select

    End Sub
    ''' <summary>
    ''' If the grid has child bands, the active row is expanded instead of being edited. Otherwise
    ''' the selected row's details are loaded.
    ''' </summary>
    Private Sub fnEdit()

        With ugMasterGrid
            ' FilteredInRowCount is an integer used as a Boolean: any non-zero count is True. So
            ' the body runs only when at least one row passes the grid's current filter.
            If .Rows.FilteredInRowCount Then

                ' Rows that show an expansion indicator have child rows. Those are opened in
                ' place, and only rows without one go on to LoadDetailFromGrid.
                If Not (ugMasterGrid.ActiveRow.HasExpansionIndicator) Then
                    If .Rows.FilteredInRowCount < 1 Then
                        CaldanixMessageBox.CaldanixMsgBox.Show("No items available for editing", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information)
                        Exit Sub
                    End If
                    ' Rows without children are passed to LoadDetailFromGrid for editing.
                    Call LoadDetailFromGrid()

                Else

                    ' Expanding the row shows its child rows in the grid itself and opens no
                    ' dialog.
                    ugMasterGrid.ActiveRow.Expanded = True
                End If

            End If

        End With

    End Sub

    ''' <summary>
    ''' Entry point for the New button. Any exception raised while preparing or showing a dialog is
    ''' caught here.
    ''' </summary>
    Private Sub cmdNew_Click(ByVal sender As System.Object, _
               ByVal e As System.EventArgs) Handles cmdNew.Click
        Try
            Call fnNew()
        Catch ex As Exception
            ' The log entry records the company, user and interface ids along with this form's
            ' Tag, so the failing master kind can be identified.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            ' The master form is closed after any failure in fnNew, including one thrown from
            ' inside the modal dialog.
            Me.Close()
        End Try
    End Sub


End Class
