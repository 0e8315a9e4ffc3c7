' Handles confirmation of the rate sheet popup. It first checks that a room category, a room type
' and a meal plan are ticked. It then either hands the work to fnInsertAccomodation or adds one
' date period of rows across seven grids on objfrmRates: room rates, child rates, tour leader,
' transfers, supplements, facilities and cancellation. The first call, while Strmode is "new
' period", defines every grid's columns, including one column per listed meal plan, and fills the
' first period. It then switches Strmode to "Next new period", so each later call appends rows
' after the row counts it saves before filling. The date pickers on objfrmRates supply each
' period's bounds and are moved forward afterwards, and the popup then closes itself.
Option Strict Off
Option Explicit On


Imports Microsoft.VisualBasic.Compatibility

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports FiesMessageBox

Partial Friend Class frmRateSheetPopup
    Inherits System.Windows.Forms.Form
#Region "ROOM RATE SHEET POPUP FORM"
    ''' <summary>
    ''' Runs the whole OK action inside one Try block. Any exception from a lookup, a grid index or
    ''' a cast is logged and shown by the Catch, which leaves the grids as far as they were built
    ''' and the popup open. The order of steps matters. Columns must exist before value lists, masks
    ''' and sort indicators are attached to them. Meal-plan columns must be added before rows are
    ''' filled, because cell positions for the meal plans and the date columns are worked out from
    ''' the meal-plan count.
    ''' </summary>
    Private Sub fnCmdOk()
        Dim vSupList As Infragistics.Win.ValueList
        Dim vFaclList As Infragistics.Win.ValueList
        Dim rcnt As Integer
        Dim intPeriodCnt As Integer
        Dim intChildCnt As Integer
        Dim intMealIdx, intColIdx As Integer
        Dim intPos As Integer
        Try

            ' Stays False on every early return and on failure. It becomes True only just before
            ' Close at the end, so a True value marks a run that finished.
            Me.blnFormClosing = False

            ' Each of the three lists needs at least one checked item. The first list for which
            ' fnListViewChecked returns False gets a prompt and the focus, and the method returns
            ' before any grid is touched.
            If fnListViewChecked(lvwRoomCategory) = False Then
                FiesMSGBox.Show("Select roomCategory", GStrMsgBoxCaption, FiesMSGBox.CYButtons.OK, FiesMSGBox.CYIcon.Information)
                lvwRoomCategory.Focus()
                Exit Sub
            ElseIf fnListViewChecked(lvwRoomType) = False Then
                FiesMSGBox.Show("Select room type", GStrMsgBoxCaption, FiesMSGBox.CYButtons.OK, FiesMSGBox.CYIcon.Information)
                lvwRoomType.Focus()
                Exit Sub
            ElseIf fnListViewChecked(lvwMealPlans) = False Then
                FiesMSGBox.Show("Select meal plan", GStrMsgBoxCaption, FiesMSGBox.CYButtons.OK, FiesMSGBox.CYIcon.Information)
                lvwMealPlans.Focus()
                Exit Sub
            End If
            ' With intAccoFlag equal to 2, only fnInsertAccomodation runs and the whole
            ' period-building block is skipped. The click actions, masks and sort indicators set
            ' after that block still run, so they expect the grids to hold their columns already.
            If intAccoFlag = 2 Then
                Call fnInsertAccomodation()
            End If

            If intAccoFlag <> 2 Then
                ' Only the first period defines the grid layouts. The numbers given to Columns.Add
                ' here equal each column's position in add order, and later code reaches cells by
                ' those positions. In the room grid, positions 0 to 4 are fixed and meal plans
                ' start at 5.
                If Strmode = "new period" Then
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Add(0, "RoomCateID")
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Add(1, "RoomTypeID")
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Add(2, "Period")
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Add(3, "Room Category")
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Add(4, "Room Type")
                    ' The two ID columns stay hidden and all five fixed columns are read-only, so
                    ' editable cells are left to the meal-plan columns added later.
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(0).Hidden = True
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(1).Hidden = True
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(2).Width = 150
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(3).Width = 150
                    intPeriodCnt = 0
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(4).Width = 100
                    ' Rows of one period carry the same period text, and MergedCellStyle.Never
                    ' keeps each row's cell separate instead of merging equal neighbours.
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(2).MergedCellStyle = MergedCellStyle.Never
                    objfrmRates.ugRoomRateMstr.DisplayLayout.BorderStyle = UIElementBorderStyle.None
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(0).CellActivation = Activation.NoEdit
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(1).CellActivation = Activation.NoEdit
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(2).CellActivation = Activation.NoEdit
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(3).CellActivation = Activation.NoEdit
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(4).CellActivation = Activation.NoEdit
                    objfrmRates.ugRoomRateMstr.DisplayLayout.BorderStyle = UIElementBorderStyle.None

                    ' Unlike the room grid, this grid gets a row before its columns exist. The
                    ' category loop later writes into row childrowcnt and adds one more row each
                    ' time, which leaves one blank trailing row that is deleted once the first
                    ' period is filled.
                    objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).AddNew()
                    ' Child rates have three fixed columns, a hidden category ID, the period text
                    ' and the category text, so the child grid's meal-plan columns start at
                    ' position 3 rather than 5.
                    objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns.Add(0, "RoomCateId")
                    objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns.Add(1, "Period")
                    objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns.Add(2, "Room Category")
                    objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(0).Hidden = True
                    objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(1).Width = 150
                    objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(2).Width = 150
                    objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(1).MergedCellStyle = MergedCellStyle.Never
                    objfrmRates.ugChildRateMstr.DisplayLayout.BorderStyle = UIElementBorderStyle.None
                    objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(0).CellActivation = Activation.NoEdit
                    objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(1).CellActivation = Activation.NoEdit
                    objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(2).CellActivation = Activation.NoEdit

                    ' Holds one row per period: a read-only period caption, an editable rate, and
                    ' two hidden cells holding the period bounds in day/month form.
                    objfrmRates.ugTourLeader.DisplayLayout.Bands(0).AddNew()
                    objfrmRates.ugTourLeader.DisplayLayout.Bands(0).Columns.Add(0, "Period")
                    objfrmRates.ugTourLeader.DisplayLayout.Bands(0).Columns.Add(1, "Tour Leader Rate")
                    objfrmRates.ugTourLeader.DisplayLayout.Bands(0).Columns.Add(2, "Start Date")
                    objfrmRates.ugTourLeader.DisplayLayout.Bands(0).Columns.Add(3, "End Date")
                    objfrmRates.ugTourLeader.DisplayLayout.Bands(0).Columns(2).Hidden = True
                    objfrmRates.ugTourLeader.DisplayLayout.Bands(0).Columns(3).Hidden = True
                    objfrmRates.ugTourLeader.DisplayLayout.Bands(0).Columns(0).CellActivation = Activation.NoEdit
                    objfrmRates.ugTourLeader.DisplayLayout.BorderStyle = UIElementBorderStyle.None
                    objfrmRates.ugTourLeader.DisplayLayout.Bands(0).Columns(0).Width = 150
                    objfrmRates.ugTourLeader.DisplayLayout.Bands(0).Columns(1).Width = 100

                    ' The transfer, supplement and facility grids share one layout: a hidden ID,
                    ' read-only period text, a drop-down column filled from the database below,
                    ' rate columns, and hidden start and end dates. Their first row comes from
                    ' this AddNew and gets its period text later. Each later period adds one row
                    ' to each of them.
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).AddNew()
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns.Add(0, "TransId")
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns.Add(1, "Period")
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns.Add(2, "Transfer Type")
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns.Add(3, "Adult Rate")
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns.Add(4, "Child Rate")
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns.Add(5, "Start Date")
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns.Add(6, "End Date")
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns.Add(7, "Infant Rate")
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns(0).Hidden = True
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns(5).Hidden = True
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns(6).Hidden = True
                    objfrmRates.ugTransferDetails.DisplayLayout.BorderStyle = UIElementBorderStyle.None
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns(1).CellActivation = Activation.NoEdit
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns(1).MergedCellStyle = MergedCellStyle.Never
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns(1).Width = 150
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns(2).Width = 150
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns(3).Width = 75
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns(4).Width = 75
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns(7).Width = 75

                    objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).AddNew()
                    objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns.Add(0, "SuppId")
                    objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns.Add(1, "Period")
                    objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns.Add(2, "Supplements")
                    objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns.Add(3, "Rate")
                    objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns.Add(4, "Start Date")
                    objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns.Add(5, "End Date")
                    objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns(0).Hidden = True
                    objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns(4).Hidden = True
                    objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns(5).Hidden = True
                    objfrmRates.ugSuppleDetails.DisplayLayout.BorderStyle = UIElementBorderStyle.None
                    objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns(1).CellActivation = Activation.NoEdit
                    objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns(1).MergedCellStyle = MergedCellStyle.Never
                    objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns(1).Width = 150
                    objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns(2).Width = 150
                    objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns(3).Width = 75
                    objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns(4).Width = 75
                    objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns(5).Width = 75

                    objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).AddNew()
                    objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns.Add(0, "FacID")
                    objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns.Add(1, "Period")
                    objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns.Add(2, "Facitily")
                    objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns.Add(3, "Rate")
                    objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns.Add(4, "Start Date")
                    objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns.Add(5, "End Date")
                    objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns(0).Hidden = True
                    objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns(4).Hidden = True
                    objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns(5).Hidden = True
                    objfrmRates.ugFacilityDetails.DisplayLayout.BorderStyle = UIElementBorderStyle.None
                    objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns(1).CellActivation = Activation.NoEdit
                    objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns(1).MergedCellStyle = MergedCellStyle.Never
                    objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns(1).Width = 150
                    objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns(2).Width = 150
                    objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns(3).Width = 75
                    objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns(4).Width = 75
                    objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns(5).Width = 75

                    ' Holds one row per period with day ranges, percentages and extra amounts.
                    ' Column 11 is a hidden running period number, 1 for the first period and the
                    ' previous row's number plus one afterwards. Columns 12 and 13 are the hidden
                    ' period bounds.
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).AddNew()
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(0, "Period")
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(1, "From Day")
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(2, "To Day")
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(3, "Acc %")
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(4, "Acc Days")
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(5, "Transfer")
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(6, "Transfer %")
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(7, "Supplement %")
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(8, "Facility %")
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(9, "Extra %")
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(10, "Extra Amount")
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(11, "PeriodId")
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(12, "StartDate")
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns.Add(13, "End Date")
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(11).Hidden = True
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(12).Hidden = True
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(13).Hidden = True
                    objfrmRates.ugCancellationGrid.DisplayLayout.BorderStyle = UIElementBorderStyle.None
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(0).CellActivation = Activation.NoEdit
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(0).MergedCellStyle = MergedCellStyle.Never
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(0).Width = 150
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(1).Width = 75
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(2).Width = 75
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(3).Width = 75
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(4).Width = 75
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(5).Width = 75
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(6).Width = 75
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(7).Width = 75
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(8).Width = 75
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(9).Width = 75
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(10).Width = 75
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(11).Width = 50
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(12).Width = 50
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(13).Width = 50

                    ' The masks limit entry size. Day columns take up to three digits, percentage
                    ' columns up to 999.99, and the two extra columns up to 9999.99. Column 5 gets
                    ' no mask because it becomes a drop-down further down.
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(1).MaskInput = "999"
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(2).MaskInput = "999"
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(3).MaskInput = "999.99"
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(4).MaskInput = "999"
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(6).MaskInput = "999.99"
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(7).MaskInput = "999.99"
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(8).MaskInput = "999.99"
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(9).MaskInput = "9999.99"
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(10).MaskInput = "9999.99"

                    ' Acc Days and Extra Amount get a distinct background from the other
                    ' cancellation columns.
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(4).CellAppearance.BackColor = System.Drawing.Color.PeachPuff
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(10).CellAppearance.BackColor = System.Drawing.Color.PeachPuff
                End If

                ' Value lists are rebuilt on every call, for the first and later periods alike, so
                ' the drop-downs follow the current database rows. Each item stores the ID as its
                ' data value and shows the description.
                Dim vTransferList As Infragistics.Win.ValueList
                vTransferList = New ValueList
                objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns(2).Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
                vTransferList.ValueListItems.Clear()
                ' Only transfer types linked to the current resort (resId) and company are
                ' offered. The join matches on both the type ID and the company ID.
                dr = objclsComnRes.fnReturnRecordset(" select tr.transferdescription,tr.transfertypeid from TransferType tr inner join resorttransferTypes rt " & _
                    " on rt.transfertypeid=tr.transfertypeid and rt.companyid=tr.companyid where rt.resortid=" & resId & " and rt.companyid=" & GintCompanyID & "")

                ' The loop reads fields before it first calls Read, so it relies on the reader
                ' from fnReturnRecordset already being positioned on its first record. HasRows
                ' keeps an empty result from touching fields; the column still becomes a
                ' drop-down, just with no items.
                If dr.HasRows = True Then
                    Do
                        vTransferList.ValueListItems.Add(dr!TransferTypeID, dr!TransferDescription)
                    Loop While dr.Read
                End If
                objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns(2).ValueList = vTransferList

                vSupList = New ValueList
                ' The reader dr is shared by all three lists and must be closed before
                ' fnReturnRecordset is called for the next one. The Catch also closes it if an
                ' exception leaves it open.
                dr.Close()
                objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns(2).Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
                vSupList.ValueListItems.Clear()
                ' Supplements, and facilities further down, are taken for the whole company rather
                ' than per resort. Supplements are ordered by their code and facilities by their
                ' description.
                dr = objclsComnRes.fnReturnRecordset("select SupplementDetails,SupplementID from Supplements where CompanyId= " & GintCompanyID & " order by SupplementCode")

                If dr.HasRows = True Then
                    Do
                        vSupList.ValueListItems.Add(dr!SupplementID, dr!SupplementDetails)
                    Loop While dr.Read
                End If
                objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns(2).ValueList = vSupList


                vFaclList = New ValueList
                dr.Close()
                objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns(2).Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
                vFaclList.ValueListItems.Clear()
                dr = objclsComnRes.fnReturnRecordset("select FsDescription,FsID from Facilities where CompanyId= " & GintCompanyID & " order by FsDescription")

                If dr.HasRows = True Then
                    Do
                        vFaclList.ValueListItems.Add(dr!FsID, dr!FsDescription)
                    Loop While dr.Read
                End If
                objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns(2).ValueList = vFaclList
                dr.Close()

                ' The cancellation Transfer column stores 0, 1 or 2 and shows a blank, one-way or
                ' two-way choice.
                objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(5).Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
                Dim VLcomb As ValueList
                VLcomb = New ValueList
                VLcomb.ValueListItems.Add(0, " ")
                VLcomb.ValueListItems.Add(1, "1 Way")
                VLcomb.ValueListItems.Add(2, "2 Way")
                objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(5).ValueList = VLcomb
                i = 6
                j = 5
                k = 4
                l = 3
                ' intCnt and intChildCnt start one below the first meal-plan position and are
                ' bumped before each Add. With three plans, the room grid gets meal columns at
                ' positions 5, 6 and 7 and the child grid at 3, 4 and 5. intMealCnt and
                ' intMealCntCh track the same positions for the hide step.
                intMealCnt = 5
                intMealCntCh = 3
                intCnt = 4
                intChildCnt = 2
                ' Every listed meal plan is handled, ticked or not. Quotes in a description are
                ' doubled so it fits inside the SQL string literal.
                For rcount = 0 To lvwMealPlans.Items.Count - 1
                    intCnt = intCnt + 1
                    intChildCnt = intChildCnt + 1
                    mlplanText = lvwMealPlans.Items(rcount).Text
                    mealplan = objclsComnRes.fnReturnField("select mealcode from MealPlans where mealdescription='" & Replace(mlplanText, "'", "''") & "' and companyId=" & GintCompanyID & "")

                    If Strmode = "new period" Then
                        ' The column caption is the plan's meal code looked up from its
                        ' description. All later matching between list items and columns compares
                        ' against that caption, not the list text.
                        objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Add(intCnt, mealplan)

                        objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns.Add(intChildCnt, mealplan)

                        ' Unticked plans still get a column, only hidden, so a later period can
                        ' reveal it without shifting column positions. For example, three plans
                        ' with the second unticked give room columns 5, 6 and 7 with 6 hidden, and
                        ' child columns 3, 4 and 5 with 4 hidden.
                        If lvwMealPlans.Items(rcount).Checked = True Then
                            objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(intMealCnt).Hidden = False
                            objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(intMealCntCh).Hidden = False
                        Else
                            objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(intMealCnt).Hidden = True
                            objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(intMealCntCh).Hidden = True
                        End If
                        i = i + 1
                        j = j + 1
                        k = k + 1
                        l = l + 1
                        intMealCnt = intMealCnt + 1
                        intMealCntCh = intMealCntCh + 1
                    End If

                    'Next period flag for Insertion of hide columns
                    If Strmode = "Next new period" Then

                        intCnt = 5
                        ' Later periods add no columns. Instead every room meal-plan column is
                        ' scanned for the one whose caption equals this plan's code, and that
                        ' column is shown when the plan is ticked. Both branches end the same way,
                        ' so here columns are only shown, never hidden: a plan unticked now keeps
                        ' a column that an earlier period showed.
                        For intCnt = 5 To 5 + lvwMealPlans.Items.Count - 1
                            mlplanText = lvwMealPlans.Items(rcount).Text
                            mealplan = objclsComnRes.fnReturnField("select mealcode from MealPlans where mealdescription='" & Replace(mlplanText, "'", "''") & "' and companyId=" & GintCompanyID & "")

                            If mealplan = objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(intCnt).Header.Caption And objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(intCnt).Hidden = True Then
                                If lvwMealPlans.Items(rcount).Checked = True Then
                                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(intCnt).Hidden = False
                                End If
                            Else
                                If lvwMealPlans.Items(rcount).Checked = True Then
                                    If mealplan = objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(intCnt).Header.Caption Then
                                        objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(intCnt).Hidden = False
                                    End If
                                End If
                            End If
                        Next
                        intCnt = 3
                        ' The same scan for the child grid, whose meal-plan columns run from
                        ' position 3 to 2 plus the plan count.
                        For intCnt = 3 To 3 + lvwMealPlans.Items.Count - 1
                            mlplanText = lvwMealPlans.Items(rcount).Text
                            mealplan = objclsComnRes.fnReturnField("select mealcode from MealPlans where mealdescription='" & Replace(mlplanText, "'", "''") & "' and companyId=" & GintCompanyID & "")

                            If mealplan = objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(intCnt).Header.Caption And objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(intCnt).Hidden = True Then
                                If lvwMealPlans.Items(rcount).Checked = True Then
                                    objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(intCnt).Hidden = False
                                End If
                            Else
                                If lvwMealPlans.Items(rcount).Checked = True Then
                                    If mealplan = objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(intCnt).Header.Caption Then
                                        objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(intCnt).Hidden = False
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next

                If Strmode = "new period" Then
                    'to insert  blank rows and delete later
                    rcnt = 0
                ElseIf Strmode = "Next new period" Then
                    ' Room rows for the new period are appended after the existing ones, so rcnt
                    ' starts at the current row count. The counts saved here let the date stamping
                    ' further down touch only the rows added by this call, leaving earlier
                    ' periods' dates alone.
                    rcnt = objfrmRates.ugRoomRateMstr.Rows.Count
                    intOldRowCount = objfrmRates.ugRoomRateMstr.Rows.Count
                    intoldChildRowCnt = objfrmRates.ugChildRateMstr.Rows.Count
                    intOldTransferRowCnt = objfrmRates.ugTransferDetails.Rows.Count
                    intOldFaclRowCnt = objfrmRates.ugFacilityDetails.Rows.Count
                    intOldSpecRowCnt = objfrmRates.ugSuppleDetails.Rows.Count
                End If
                'if its a new period already one row exists and then insert only one row
                If Strmode = "new period" Then
                    childrowcnt = 0
                ElseIf Strmode = "Next new period" Then
                    ' Child rows are appended the same way, so each AddNew in the category loop
                    ' creates exactly the row that is then filled.
                    childrowcnt = objfrmRates.ugChildRateMstr.Rows.Count
                End If
                'Inserting and updating Rate info
                For rcount = 0 To lvwRoomCategory.CheckedItems.Count - 1
                    ' Get the Text of the RoomCategory at index 
                    roomCategoryText = lvwRoomCategory.CheckedItems(rcount).Text
                    ' The user sees only the category description, so its code and ID are looked
                    ' up from it. Val turns an empty or non-numeric result into 0 before CInt, so
                    ' a category that cannot be found gives ID 0 rather than an exception.
                    roomCategory = objclsComnRes.fnReturnField("select roomcategorycode from RoomCategory where roomcategorydescription='" & Replace(roomCategoryText, "'", "''") & "'")
                    RoomCatID = CInt(Val(objclsComnRes.fnReturnField("select roomcategoryId from RoomCategory where roomcategorydescription='" & Replace(roomCategoryText, "'", "''") & "'and companyId=" & GintCompanyID & "")))

                    ' Adds one child row per checked category. In the first period with two
                    ' categories, the setup AddNew made row 0. The first pass adds row 1 and fills
                    ' row 0, and the second adds row 2 and fills row 1, leaving row 2 blank for
                    ' the later Delete.
                    objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).AddNew()
                    objfrmRates.ugChildRateMstr.Rows(childrowcnt).Cells(0).Value = RoomCatID
                    objfrmRates.ugChildRateMstr.Rows(childrowcnt).Cells(1).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MMM/yyy") & " to " & Format(objfrmRates.dtpToDt.Value, "dd/MMM/yyy")
                    objfrmRates.ugChildRateMstr.Rows(childrowcnt).Cells(2).Value = roomCategoryText
                    'blocking cells for mealplan
                    For intMealIdx = 0 To lvwMealPlans.Items.Count - 1
                        If lvwMealPlans.Items(intMealIdx).Checked = False Then
                            For intColIdx = 3 To 3 + lvwMealPlans.Items.Count - 1
                                mlplanText = lvwMealPlans.Items(intMealIdx).Text
                                mealplan = objclsComnRes.fnReturnField("select mealcode from MealPlans where mealdescription='" & Replace(mlplanText, "'", "''") & "' and companyId=" & GintCompanyID & "")

                                If mealplan = objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(intColIdx).Header.Caption Then
                                    objfrmRates.ugChildRateMstr.Rows(childrowcnt).Cells(intColIdx).Appearance.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(239, 176, 173))
                                    objfrmRates.lblBlockedCells.Visible = True
                                    objfrmRates.PictureBoxColor.Visible = True
                                End If
                            Next
                        End If
                    Next

                    ' A second pass tints every cell in a meal-plan column that is currently
                    ' hidden, whichever period hid it, so hidden and blocked columns share the
                    ' same colour.
                    For intColIdx = 3 To 3 + lvwMealPlans.Items.Count - 1
                        If objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(intColIdx).Hidden = True Then
                            objfrmRates.ugChildRateMstr.Rows(childrowcnt).Cells(intColIdx).Appearance.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(239, 176, 173))
                        End If
                    Next
                    childrowcnt = childrowcnt + 1
                    ' Inside each category, one room row is made per checked room type, so the
                    ' room grid gains categories times types rows. Two categories and three types
                    ' give six room rows but only two child rows. rcnt keeps counting across
                    ' categories and is not reset per category.
                    For roomTypeIndex = 0 To lvwRoomType.CheckedItems.Count - 1
                        roomTypeText = lvwRoomType.CheckedItems(roomTypeIndex).Text
                        roomType = objclsComnRes.fnReturnField("select roomtypecode from RoomType where roomdescription='" & Replace(roomTypeText, "'", "''") & "' and companyId=" & GintCompanyID & "")
                        RoomCatID = CInt(Val(objclsComnRes.fnReturnField("select roomcategoryId from RoomCategory where roomcategorydescription='" & Replace(roomCategoryText, "'", "''") & "'and companyId=" & GintCompanyID & "")))

                        ' The type ID goes through CInt without Val. A lookup result that is not
                        ' numeric therefore raises an exception, which the Catch reports, and the
                        ' build stops with the rows added so far.
                        RoomTypeID = CInt(objclsComnRes.fnReturnField("select roomtypeid from RoomType where roomdescription='" & Replace(roomTypeText, "'", "''") & "' and companyId=" & GintCompanyID & ""))

                        ' The room grid gets no AddNew during setup, so each AddNew here creates
                        ' the row at index rcnt before it is filled. Columns 0 and 1 carry the
                        ' hidden category and type IDs next to their visible texts.
                        objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).AddNew()
                        objfrmRates.ugRoomRateMstr.Rows(rcnt).Cells(0).Value = RoomCatID
                        objfrmRates.ugRoomRateMstr.Rows(rcnt).Cells(1).Value = RoomTypeID
                        objfrmRates.ugRoomRateMstr.Rows(rcnt).Cells(2).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MMM/yyy") & " to " & Format(objfrmRates.dtpToDt.Value, "dd/MMM/yyy")
                        objfrmRates.ugRoomRateMstr.Rows(rcnt).Cells(3).Value = roomCategoryText
                        objfrmRates.ugRoomRateMstr.Rows(rcnt).Cells(4).Value = roomTypeText
                        'blocking cells for mealplan
                        For intMealIdx = 0 To lvwMealPlans.Items.Count - 1
                            If lvwMealPlans.Items(intMealIdx).Checked = False Then
                                ' The same blocking as in the child grid, over room meal-plan
                                ' columns from position 5. Here the blocked cell also gets
                                ' IgnoreRowColActivation set, which the child grid's blocking does
                                ' not do.
                                For intColIdx = 5 To 5 + lvwMealPlans.Items.Count - 1
                                    mlplanText = lvwMealPlans.Items(intMealIdx).Text
                                    mealplan = objclsComnRes.fnReturnField("select mealcode from MealPlans where mealdescription='" & Replace(mlplanText, "'", "''") & "' and companyId=" & GintCompanyID & "")

                                    If mealplan = objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(intColIdx).Header.Caption Then
                                        objfrmRates.ugRoomRateMstr.Rows(rcnt).Cells(intColIdx).Appearance.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(239, 176, 173))
                                        objfrmRates.ugRoomRateMstr.Rows(rcnt).Cells(intColIdx).IgnoreRowColActivation = True
                                    End If
                                Next
                            End If
                        Next

                        For intColIdx = 5 To 5 + lvwMealPlans.Items.Count - 1
                            If objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(intColIdx).Hidden = True Then
                                objfrmRates.ugRoomRateMstr.Rows(rcnt).Cells(intColIdx).Appearance.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(239, 176, 173))
                            End If
                        Next

                        rcnt = rcnt + 1
                        If roomTypeIndex = lvwRoomType.CheckedItems.Count - 1 Then Exit For
                    Next
                    If rcount = lvwRoomCategory.CheckedItems.Count - 1 Then
                        Exit For
                    End If
                Next
                'For First Period Add This Code
                If Strmode = "new period" Then
                    ' The date columns go after the meal plans. With N plans, the room grid places
                    ' them at positions 5+N and 6+N, so for N = 3 they sit at positions 8 and 9.
                    intCnt = lvwMealPlans.Items.Count
                    intPos = 4 + intCnt
                    'Add Start Date & End Date at Visible False
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Add(intPos + 1, "Start Date")
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Add(intPos + 2, "End Date")
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(intPos + 1).Hidden = True
                    objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(intPos + 2).Hidden = True

                    ' For the child grid, three fixed columns plus N meal columns take positions 0
                    ' to 2+N, so its two date columns land at positions 3+N and 4+N. Those are the
                    ' positions hidden just below.
                    intPos = 3 + intCnt
                    'Add Start Date & End Date at Visible False
                    objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns.Add(intPos + 1, "Start Date")
                    objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns.Add(intPos + 2, "End Date")
                    objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(intPos).Hidden = True
                    objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(intPos + 1).Hidden = True

                    ' These counts are kept in fields. The last two columns of both rate grids are
                    ' the hidden dates, so Count−2 and Count−1 address them. For example, N = 3
                    ' gives ten room columns with dates at 8 and 9, and eight child columns with
                    ' dates at 6 and 7.
                    intugChildColCount = objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count
                    intugChildRowCount = objfrmRates.ugChildRateMstr.Rows.Count
                    intugRateColCount = objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count
                    intugRateRowCount = objfrmRates.ugRoomRateMstr.Rows.Count
                    intugTransferRowCount = objfrmRates.ugTransferDetails.Rows.Count
                    intugFaclRowCount = objfrmRates.ugFacilityDetails.Rows.Count
                    intugSuplRowCount = objfrmRates.ugSuppleDetails.Rows.Count

                    ' In the first period every row belongs to it, so all rows get their hidden
                    ' bounds. The hidden cells use the numeric-month form, while the visible
                    ' period texts use the abbreviated-month form.
                    For i = 0 To intugRateRowCount - 1
                        objfrmRates.ugRoomRateMstr.Rows(i).Cells(intugRateColCount - 2).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MM/yyy")
                        objfrmRates.ugRoomRateMstr.Rows(i).Cells(intugRateColCount - 1).Value = Format(objfrmRates.dtpToDt.Value, "dd/MM/yyy")
                    Next
                    For i = 0 To intugChildRowCount - 1
                        objfrmRates.ugChildRateMstr.Rows(i).Cells(intugChildColCount - 2).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MM/yyy")
                        objfrmRates.ugChildRateMstr.Rows(i).Cells(intugChildColCount - 1).Value = Format(objfrmRates.dtpToDt.Value, "dd/MM/yyy")
                    Next
                    ' The transfer, facility and supplement rows created during setup get the
                    ' visible period text in column 1 and the hidden bounds in their last two date
                    ' columns.
                    For i = 0 To intugTransferRowCount - 1
                        objfrmRates.ugTransferDetails.Rows(i).Cells(1).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MMM/yyy") & "to" & Format(objfrmRates.dtpToDt.Value, "dd/MMM/yyy")
                        objfrmRates.ugTransferDetails.Rows(i).Cells(5).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MM/yyy")
                        objfrmRates.ugTransferDetails.Rows(i).Cells(6).Value = Format(objfrmRates.dtpToDt.Value, "dd/MM/yyy")
                    Next
                    For i = 0 To intugFaclRowCount - 1
                        objfrmRates.ugFacilityDetails.Rows(i).Cells(1).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MMM/yyy") & "to" & Format(objfrmRates.dtpToDt.Value, "dd/MMM/yyy")
                        objfrmRates.ugFacilityDetails.Rows(i).Cells(4).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MM/yyy")
                        objfrmRates.ugFacilityDetails.Rows(i).Cells(5).Value = Format(objfrmRates.dtpToDt.Value, "dd/MM/yyy")
                    Next
                    For i = 0 To intugSuplRowCount - 1
                        objfrmRates.ugSuppleDetails.Rows(i).Cells(1).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MMM/yyy") & "to" & Format(objfrmRates.dtpToDt.Value, "dd/MMM/yyy")
                        objfrmRates.ugSuppleDetails.Rows(i).Cells(4).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MM/yyy")
                        objfrmRates.ugSuppleDetails.Rows(i).Cells(5).Value = Format(objfrmRates.dtpToDt.Value, "dd/MM/yyy")
                    Next
                    ' Row 0 of the cancellation grid is the row added during setup, and its period
                    ' number starts at 1.
                    objfrmRates.ugCancellationGrid.Rows(0).Cells(0).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MMM/yyy") & "to" & Format(objfrmRates.dtpToDt.Value, "dd/MMM/yyy")
                    objfrmRates.ugCancellationGrid.Rows(0).Cells(12).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MM/yyy")
                    objfrmRates.ugCancellationGrid.Rows(0).Cells(13).Value = Format(objfrmRates.dtpToDt.Value, "dd/MM/yyy")
                    objfrmRates.ugCancellationGrid.Rows(0).Cells(11).Value = 1
                End If
                '2nd Period


                If Strmode = "Next new period" Then
                    ' Each later period adds one row to each of these four grids. The counts saved
                    ' before the category loop mark where the new rows begin, so only those rows
                    ' are stamped with the new dates.
                    objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).AddNew()
                    objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).AddNew()
                    objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).AddNew()
                    objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).AddNew()
                    intugChildColCount = objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count
                    intugChildRowCount = objfrmRates.ugChildRateMstr.Rows.Count
                    intugRateColCount = objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count
                    intugRateRowCount = objfrmRates.ugRoomRateMstr.Rows.Count
                    intugTransferRowCount = objfrmRates.ugTransferDetails.Rows.Count
                    intugFaclRowCount = objfrmRates.ugFacilityDetails.Rows.Count
                    intugSuplRowCount = objfrmRates.ugSuppleDetails.Rows.Count
                    ' Starts from the saved count, so rows of earlier periods keep their own start
                    ' and end dates.
                    For i = intOldRowCount To intugRateRowCount - 1
                        objfrmRates.ugRoomRateMstr.Rows(i).Cells(intugRateColCount - 2).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MM/yyy")
                        objfrmRates.ugRoomRateMstr.Rows(i).Cells(intugRateColCount - 1).Value = Format(objfrmRates.dtpToDt.Value, "dd/MM/yyy")
                    Next
                    For i = intoldChildRowCnt To intugChildRowCount - 1
                        objfrmRates.ugChildRateMstr.Rows(i).Cells(intugChildColCount - 2).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MM/yyy")
                        objfrmRates.ugChildRateMstr.Rows(i).Cells(intugChildColCount - 1).Value = Format(objfrmRates.dtpToDt.Value, "dd/MM/yyy")
                    Next
                    For i = intOldTransferRowCnt To intugTransferRowCount - 1
                        objfrmRates.ugTransferDetails.Rows(i).Cells(1).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MMM/yyy") & "to" & Format(objfrmRates.dtpToDt.Value, "dd/MMM/yyy")
                        objfrmRates.ugTransferDetails.Rows(i).Cells(5).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MM/yyy")
                        objfrmRates.ugTransferDetails.Rows(i).Cells(6).Value = Format(objfrmRates.dtpToDt.Value, "dd/MM/yyy")
                    Next
                    For i = intOldFaclRowCnt To intugFaclRowCount - 1
                        objfrmRates.ugFacilityDetails.Rows(i).Cells(1).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MMM/yyy") & "to" & Format(objfrmRates.dtpToDt.Value, "dd/MMM/yyy")
                        objfrmRates.ugFacilityDetails.Rows(i).Cells(4).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MM/yyy")
                        objfrmRates.ugFacilityDetails.Rows(i).Cells(5).Value = Format(objfrmRates.dtpToDt.Value, "dd/MM/yyy")
                    Next
                    For i = intOldSpecRowCnt To intugSuplRowCount - 1
                        objfrmRates.ugSuppleDetails.Rows(i).Cells(1).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MMM/yyy") & "to" & Format(objfrmRates.dtpToDt.Value, "dd/MMM/yyy")
                        objfrmRates.ugSuppleDetails.Rows(i).Cells(4).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MM/yyy")
                        objfrmRates.ugSuppleDetails.Rows(i).Cells(5).Value = Format(objfrmRates.dtpToDt.Value, "dd/MM/yyy")
                    Next
                    ' The new cancellation row is the last one, and its period number is the
                    ' previous row's number plus one: rows numbered 1 and 2 give 3. This needs an
                    ' earlier row, which the first period's setup row provides.
                    objfrmRates.ugCancellationGrid.Rows(objfrmRates.ugCancellationGrid.Rows.Count - 1).Cells(0).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MMM/yyy") & "to" & Format(objfrmRates.dtpToDt.Value, "dd/MMM/yyy")
                    objfrmRates.ugCancellationGrid.Rows(objfrmRates.ugCancellationGrid.Rows.Count - 1).Cells(12).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MM/yyy")
                    objfrmRates.ugCancellationGrid.Rows(objfrmRates.ugCancellationGrid.Rows.Count - 1).Cells(13).Value = Format(objfrmRates.dtpToDt.Value, "dd/MM/yyy")
                    objfrmRates.ugCancellationGrid.Rows(objfrmRates.ugCancellationGrid.Rows.Count - 1).Cells(11).Value = objfrmRates.ugCancellationGrid.Rows(objfrmRates.ugCancellationGrid.Rows.Count - 2).Cells(11).Value + 1

                End If

                'Tour Leade for new Period
                If Strmode = "new period" Then
                    ' The first period fills the tour leader row created during setup. It then
                    ' deletes the last child row, the blank one left by the child row loop;
                    ' intugChildRowCount was counted before this delete.
                    objfrmRates.ugTourLeader.Rows(0).Cells(0).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MMM/yyy") & "to" & Format(objfrmRates.dtpToDt.Value, "dd/MMM/yyy")
                    objfrmRates.ugTourLeader.Rows(0).Cells(2).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MM/yyy")
                    objfrmRates.ugTourLeader.Rows(0).Cells(3).Value = Format(objfrmRates.dtpToDt.Value, "dd/MM/yyy")
                    objfrmRates.ugChildRateMstr.Rows(intugChildRowCount - 1).Delete(False)
                ElseIf Strmode = "Next new period" Then
                    ' Later periods append a tour leader row at an index equal to the old row
                    ' count, which is where AddNew puts it.
                    rcount = objfrmRates.ugTourLeader.Rows.Count
                    objfrmRates.ugTourLeader.DisplayLayout.Bands(0).AddNew()
                    objfrmRates.ugTourLeader.Rows(rcount).Cells(0).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MMM/yyy") & "to" & Format(objfrmRates.dtpToDt.Value, "dd/MMM/yyy")
                    objfrmRates.ugTourLeader.Rows(rcount).Cells(2).Value = Format(objfrmRates.dtpFrmDt.Value, "dd/MM/yyy")
                    objfrmRates.ugTourLeader.Rows(rcount).Cells(3).Value = Format(objfrmRates.dtpToDt.Value, "dd/MM/yyy")
                End If
                'For Period
                Strmode = "Next new period"
                strStartDat_EndDat = Format(objfrmRates.dtpFrmDt.Value, "dd/MMM/yyy") & "to" & Format(objfrmRates.dtpToDt.Value, "dd/MMM/yyy")
                strStartDat = Format(objfrmRates.dtpFrmDt.Value, "dd/MM/yyy")
                strEndDat = Format(objfrmRates.dtpToDt.Value, "dd/MM/yyy")
                ' The pickers move on for the next period. From becomes the old To plus one day,
                ' and To becomes the old To plus one month, because it is read before it changes.
                ' For example, 01 Mar–15 Mar becomes 16 Mar–15 Apr. AddMonths clamps to the end of
                ' the month, so a To of 31 Jan becomes the last day of February.
                objfrmRates.dtpFrmDt.Value = objfrmRates.dtpToDt.Value.AddDays(1)
                objfrmRates.dtpToDt.Value = objfrmRates.dtpToDt.Value.AddMonths(1)
                If objfrmRates.ugRoomRateMstr.Rows.Count > 0 Then
                    Dim intColCnt As Integer
                    Dim intRowCnt As Integer
                    intColCnt = objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count
                    intRowCnt = objfrmRates.ugRoomRateMstr.Rows.Count
                    ' The summary labels show the start date of the first room row and the end
                    ' date of the last, which is the whole span covered so far when periods are
                    ' added in date order.
                    objfrmRates.lblFromDate.Text = objfrmRates.ugRoomRateMstr.Rows(0).Cells(intColCnt - 2).Value
                    objfrmRates.lblToDate.Text = objfrmRates.ugRoomRateMstr.Rows(intRowCnt - 1).Cells(intColCnt - 1).Value
                End If
            End If ' end of not accomo

            ' This and everything below runs on both paths, the accommodation path included, and
            ' applies to every row of each grid.
            objfrmRates.ugRoomRateMstr.DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText
            objfrmRates.ugChildRateMstr.DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText
            objfrmRates.ugTourLeader.DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText
            objfrmRates.ugSuppleDetails.DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText
            objfrmRates.ugTransferDetails.DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText
            objfrmRates.ugFacilityDetails.DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText
            objfrmRates.ugCancellationGrid.DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText
            'limits the rows entered becos of the symbol per person entered becos of 6 digits and 2 decimals are specified in the limit...

            For i = 5 To objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count - 3
                ' The range stops at Count−3, so the two trailing date columns get no mask. With
                ' three plans, room columns 5–7 and child columns 3–5 accept up to six digits and
                ' two decimals.
                objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(i).MaskInput = "999999.99"
            Next
            For i = 3 To objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count - 3
                objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(i).MaskInput = "999999.99"
            Next
            ' Rate columns in the other grids get the same six-digit, two-decimal limit.
            objfrmRates.ugTourLeader.DisplayLayout.Bands(0).Columns(1).MaskInput = "999999.99"
            objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns(3).MaskInput = "999999.99"
            objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns(4).MaskInput = "999999.99"
            objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns(7).MaskInput = "999999.99"
            objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns(3).MaskInput = "999999.99"
            objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns(3).MaskInput = "999999.99"
            'Sorting in Grids
            For i = 0 To objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count - 1
                ' Every column of every grid shows a descending sort indicator, including the
                ' hidden ones.
                objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(i).SortIndicator = SortIndicator.Descending
            Next
            For i = 0 To objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns.Count - 1
                objfrmRates.ugChildRateMstr.DisplayLayout.Bands(0).Columns(i).SortIndicator = SortIndicator.Descending
            Next
            For i = 0 To objfrmRates.ugTourLeader.DisplayLayout.Bands(0).Columns.Count - 1
                objfrmRates.ugTourLeader.DisplayLayout.Bands(0).Columns(i).SortIndicator = SortIndicator.Descending
            Next
            For i = 0 To objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns.Count - 1
                objfrmRates.ugTransferDetails.DisplayLayout.Bands(0).Columns(i).SortIndicator = SortIndicator.Descending
            Next
            For i = 0 To objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns.Count - 1
                objfrmRates.ugFacilityDetails.DisplayLayout.Bands(0).Columns(i).SortIndicator = SortIndicator.Descending
            Next
            For i = 0 To objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns.Count - 1
                objfrmRates.ugSuppleDetails.DisplayLayout.Bands(0).Columns(i).SortIndicator = SortIndicator.Descending
            Next
            For i = 0 To objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns.Count - 1
                objfrmRates.ugCancellationGrid.DisplayLayout.Bands(0).Columns(i).SortIndicator = SortIndicator.Descending
            Next

            ' The period commands on objfrmRates are enabled once either path has completed
            ' without an exception.
            objfrmRates.EditGridPeriod.Enabled = True
            objfrmRates.DuplicateGridPeriod.Enabled = True
            objfrmRates.DeleteGridPeriod.Enabled = True
            objfrmRates.ChangeGridPeriod.Enabled = True

            ' These flags are reset only on success. The Catch leaves them, and blnFormClosing, as
            ' they were.
            objfrmRates.blnFillCombo = False
            blnFromKeypress = False
            Me.blnFormClosing = True
            Close()


        Catch ex As Exception
            ' Failures are logged with the company, user and interface IDs and shown to the user.
            ' The popup stays open because Close is never reached.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            ' The shared reader can still be open if the exception came while a value list was
            ' being read, so it is closed here when present.
            If Not dr Is Nothing AndAlso Not dr.IsClosed Then dr.Close()
        End Try
    End Sub
#End Region

End Class
