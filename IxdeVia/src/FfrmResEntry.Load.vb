' Sets up a reservation line-entry form from the reservation details form held in
' objfrmReservationDetails1. It takes the arrival and departure dates, loads the lookup combos and
' grids, and fills the ugItemDetails grid. If the details form's master grid already has lines,
' each line is copied into ugItemDetails and mirrored into ugdummy, and bed nights are totalled.
' Otherwise only the first detail row is seeded with the picker dates. Room_Category_Load fills
' CmbRoomCategory for the selected resort, and LoadRoom refills the shared strCategoryVL list with
' room types for the chosen category.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports FiesMessageBox
Partial Friend Class FfrmResEntry
	Inherits System.Windows.Forms.Form


    Private Sub FfrmResEntry_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim lngCount As Integer


        ' Per-form flags are reset on every load, so values left by an earlier opening of this
        ' form do not carry over into this one.
        blndayuse = False

        blnLostFocus = True
        blnErr = True

        Dim strTypeVL As ValueList
        blnFirstTime = True
        blnOkClick = True
        objfrmReservationDetails1.flagResfous = True
        intComboFlag = 0
        Me.openflag = False
        strHistory = ""

        ' A Date compared with Nothing is compared with the default Date value. An unset arrival
        ' therefore falls back to dtmProductDateR and is written back to the details form.
        If objfrmReservationDetails1.ArvDate <> Nothing Then
            Me.DTPArrDate.Value = objfrmReservationDetails1.ArvDate.Date
        Else
            Me.DTPArrDate.Value = dtmProductDateR.Date
            objfrmReservationDetails1.ArvDate = dtmProductDateR
        End If

        ' The default departure is one day after dtmProductDateR, a one-night stay, and it is also
        ' written back to the details form.
        If objfrmReservationDetails1.DprDate <> Nothing Then
            Me.DTPDepDate.Value = objfrmReservationDetails1.DprDate.Date
        Else
            Me.DTPDepDate.Value = dtmProductDateR.AddDays(1).Date
            objfrmReservationDetails1.DprDate = dtmProductDateR.AddDays(1)
        End If
        ' For a multiple-resort booking, the dates come from the details form's MarrDate and
        ' MDepDate and the pickers are locked, overriding both defaults above.
        If blnMresort = True Then
            Me.DTPArrDate.Value = objfrmReservationDetails1.MarrDate
            Me.DTPDepDate.Value = objfrmReservationDetails1.MDepDate
            Me.DTPArrDate.Enabled = False
            Me.DTPDepDate.Enabled = False
        End If
        Dim strSQLJR As String = "SELECT     RoomCategoryID, RoomCategoryCode     FROM RoomCategory WHERE CompanyID = " & _
            CStr(GintCompanyID) & "  and rrt.resortid = " & objfrmReservationDetails1.cmbResortName.SelectedValue


        ' The grid is formatted and its table created before any cell is written, because later
        ' steps index ugItemDetails rows and named columns such as "Same Pax".
        objSupplierItemsGrid = Me.ugItemDetails
        FormatGrid(objSupplierItemsGrid)
        CrateteDataTable()

        Room_Category_Load()




        MealPlanLoad()
        ' Dayuse_Loads runs before cboDayuse.SelectedValue is set below, so the stored day-use id
        ' is applied to a populated combo.
        Dayuse_Loads()
        ' With no master lines, only row 0 is seeded: it gets the picker dates, and Same Pax is
        ' set to True.
        If objfrmReservationDetails1.ugMasterGrid.Rows.Count = 0 Then
            Me.ugItemDetails.Rows(0).Cells("Arr Date").Value = Me.DTPArrDate.Value
            Me.ugItemDetails.Rows(0).Cells("Dep Date").Value = Me.DTPDepDate.Value
            Me.ugItemDetails.Rows(0).Cells("Same Pax").Value = True
        End If
        ' A day-use id of 0 or less leaves the combo selection as loaded.
        If objfrmReservationDetails1.intdayuseId > 0 Then
            cboDayuse.SelectedValue = objfrmReservationDetails1.intdayuseId
        End If
        ' Any exception inside this copy shows a message and abandons the rest of it. Loading then
        ' continues after End Try with the flag and visibility settings.
        If objfrmReservationDetails1.ugMasterGrid.Rows.Count > 0 Then

            Try

                txtTotalPax.Text = dblTotalPax
                txtTotalchild.Text = dblTotalChild
                txtTotalInfant.Text = dblTotalInfant
                ' The pickers start from the first master line's dates. The departure is then
                ' overwritten for each line in the loop, so it ends with the last line's value.
                DTPArrDate.Value = CDate(objfrmReservationDetails1.ugMasterGrid.Rows(0).Cells(8).Value)
                DTPDepDate.Value = CDate(objfrmReservationDetails1.ugMasterGrid.Rows(0).Cells(9).Value)

                Dim bednights As Integer
                bednights = 0
                For lngCount = 0 To objfrmReservationDetails1.ugMasterGrid.Rows.Count - 1
                    ' Each line adds column 4 × (column 10 − column 11), using Val so blanks count
                    ' as 0. For example, 2 × (5 − 1) adds 8.
                    bednights = bednights + Val(objfrmReservationDetails1.ugMasterGrid.Rows(lngCount).Cells(4).Value) * (Val(objfrmReservationDetails1.ugMasterGrid.Rows(lngCount).Cells(10).Value) - Val(objfrmReservationDetails1.ugMasterGrid.Rows(lngCount).Cells(11).Value))
                Next
                LblBedNights.Text = bednights
                ' The off-days box shows only the first master line's column 11.
                TxtOffDays.Text = objfrmReservationDetails1.ugMasterGrid.Rows(0).Cells(11).Value
                For lngporow As Integer = 0 To objfrmReservationDetails1.ugMasterGrid.Rows.Count - 1
                    Me.ugItemDetails.Rows(lngporow).Cells(0).Value = lngporow + 1
                    Me.ugItemDetails.Rows(lngporow).Cells(1).Value = objfrmReservationDetails1.ugMasterGrid.Rows(lngporow).Cells(1).Value.ToString
                    strTypeVL = New ValueList
                    ' RoomType builds the type list from the text of master column 1 before that
                    ' cell is replaced by column 13 below.
                    strTypeVL = RoomType(objfrmReservationDetails1.ugMasterGrid.Rows(lngporow).Cells(1).Text)
                    Me.ugItemDetails.Rows(lngporow).Cells(3).Value = objfrmReservationDetails1.ugMasterGrid.Rows(lngporow).Cells(3).Value.ToString
                    Me.ugItemDetails.Rows(lngporow).Cells(4).Value = objfrmReservationDetails1.ugMasterGrid.Rows(lngporow).Cells(4).Value.ToString
                    ' Cell 5 holds the sum of master columns 5, 6 and 7, for example 2 + 1 + 0 =
                    ' 3. Cells 6 to 8 keep the three parts.
                    Me.ugItemDetails.Rows(lngporow).Cells(5).Value = Val(objfrmReservationDetails1.ugMasterGrid.Rows(lngporow).Cells(5).Value) + Val(objfrmReservationDetails1.ugMasterGrid.Rows(lngporow).Cells(6).Value) + Val(objfrmReservationDetails1.ugMasterGrid.Rows(lngporow).Cells(7).Value)
                    Me.ugItemDetails.Rows(lngporow).Cells(6).Value = objfrmReservationDetails1.ugMasterGrid.Rows(lngporow).Cells(5).Value
                    Me.ugItemDetails.Rows(lngporow).Cells(7).Value = objfrmReservationDetails1.ugMasterGrid.Rows(lngporow).Cells(6).Value
                    Me.ugItemDetails.Rows(lngporow).Cells(8).Value = objfrmReservationDetails1.ugMasterGrid.Rows(lngporow).Cells(7).Value
                    ' Cell 3 ends with master column 15, replacing the column 3 value written a
                    ' few steps earlier.
                    Me.ugItemDetails.Rows(lngporow).Cells(3).Value = objfrmReservationDetails1.ugMasterGrid.Rows(lngporow).Cells(15).Value

                    Me.ugItemDetails.Rows(lngporow).Cells(9).Value = objfrmReservationDetails1.ugMasterGrid.Rows(lngporow).Cells(8).Value
                    Me.ugItemDetails.Rows(lngporow).Cells(10).Value = objfrmReservationDetails1.ugMasterGrid.Rows(lngporow).Cells(9).Value
                    DTPDepDate.Value = CDate(objfrmReservationDetails1.ugMasterGrid.Rows(lngporow).Cells(9).Value)
                    Me.ugItemDetails.Rows(lngporow).Cells(11).Value = objfrmReservationDetails1.ugMasterGrid.Rows(lngporow).Cells(11).Value
                    Me.ugItemDetails.Rows(lngporow).Cells(1).Value = objfrmReservationDetails1.ugMasterGrid.Rows(lngporow).Cells(13).Value
                    ' The row's value list is attached before its value is set, so the stored type
                    ' id is shown against that row's own list.
                    Me.ugItemDetails.Rows(lngporow).Cells(2).ValueList = strTypeVL
                    Me.ugItemDetails.Rows(lngporow).Cells(2).Value = objfrmReservationDetails1.ugMasterGrid.Rows(lngporow).Cells(14).Value

                    ' TL (cell 12) is copied only when OptG is checked on the details form.
                    If objfrmReservationDetails1.OptG.Checked = True Then
                        Me.ugItemDetails.Rows(lngporow).Cells(12).Value = objfrmReservationDetails1.ugMasterGrid.Rows(lngporow).Cells(16).Value
                    End If
                    If Not IsDBNull(objfrmReservationDetails1.ugMasterGrid.Rows(lngporow).Cells(17).Value) Then
                        ' A stored flag of 1 marks Same Pax True only on the first line and False
                        ' on all later lines. Any other value, or a null, gives True.
                        If objfrmReservationDetails1.ugMasterGrid.Rows(lngporow).Cells(17).Value = 1 Then
                            If lngporow = 0 Then
                                Me.ugItemDetails.Rows(lngporow).Cells("Same Pax").Value = True
                            Else
                                Me.ugItemDetails.Rows(lngporow).Cells("Same Pax").Value = False
                            End If

                        Else
                            Me.ugItemDetails.Rows(lngporow).Cells("Same Pax").Value = True

                        End If
                    Else
                        Me.ugItemDetails.Rows(lngporow).Cells("Same Pax").Value = True

                    End If
                    ' A new row is added after each line, so the next pass has a row at index
                    ' lngporow. This leaves one extra row after the last line.
                    Me.ugItemDetails.DisplayLayout.Bands(0).AddNew()
                Next
                ' The trailing row from the final AddNew is removed when its cell 1 is empty.
                ' False suppresses the grid's delete prompt.
                If Me.ugItemDetails.Rows(Me.ugItemDetails.Rows.Count - 1).Cells(1).Value = Nothing Then
                    Me.ugItemDetails.Rows(Me.ugItemDetails.Rows.Count - 1).Delete(False)
                End If
                ' intComboFlag is still 0 here; it is set to 1 only after this copy, so column 1
                ' is made editable only during a load that copied master lines.
                If (intComboFlag = 0) AndAlso (objfrmReservationDetails1.ugMasterGrid.Rows.Count > 0) Then
                    Me.ugItemDetails.DisplayLayout.Bands(0).Columns(1).CellActivation = Activation.AllowEdit
                End If
                blnFirstTime = False
                keyprv = False
                ' ugdummy gets one row per master line. Its columns are added on the first pass,
                ' right after the first row exists, and later passes only fill cells.
                For i As Integer = 0 To objfrmReservationDetails1.ugMasterGrid.Rows.Count - 1
                    Me.ugdummy.DisplayLayout.Bands(0).AddNew()
                    If i = 0 Then

                        Me.ugdummy.DisplayLayout.Bands(0).Columns.Add("Room Catageory")
                        Me.ugdummy.DisplayLayout.Bands(0).Columns.Add("Room Type")
                        Me.ugdummy.DisplayLayout.Bands(0).Columns.Add("Meal Plan")
                        Me.ugdummy.DisplayLayout.Bands(0).Columns.Add("Rooms")
                        Me.ugdummy.DisplayLayout.Bands(0).Columns.Add("Total Pax")
                        Me.ugdummy.DisplayLayout.Bands(0).Columns.Add("Adult")
                        Me.ugdummy.DisplayLayout.Bands(0).Columns.Add("Child")
                        Me.ugdummy.DisplayLayout.Bands(0).Columns.Add("Infant")
                        Me.ugdummy.DisplayLayout.Bands(0).Columns.Add("Arr Date")
                        Me.ugdummy.DisplayLayout.Bands(0).Columns.Add("Dep Date")
                        Me.ugdummy.DisplayLayout.Bands(0).Columns.Add("Free Nights")
                        Me.ugdummy.DisplayLayout.Bands(0).Columns.Add("SamePax")
                        Me.ugdummy.DisplayLayout.Bands(0).Columns.Add("TL")



                    End If
                    Me.ugdummy.Rows(i).Cells(0).Value = objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(1).Value
                    Me.ugdummy.Rows(i).Cells(1).Value = objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(2).Value
                    Me.ugdummy.Rows(i).Cells(2).Value = objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(3).Value
                    Me.ugdummy.Rows(i).Cells(3).Value = objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(4).Value
                    Me.ugdummy.Rows(i).Cells(4).Value = objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(10).Value
                    Me.ugdummy.Rows(i).Cells(5).Value = objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(5).Value
                    Me.ugdummy.Rows(i).Cells(6).Value = objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(6).Value
                    Me.ugdummy.Rows(i).Cells(7).Value = objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(7).Value
                    Me.ugdummy.Rows(i).Cells(8).Value = objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(8).Value
                    Me.ugdummy.Rows(i).Cells(9).Value = objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(9).Value


                    Me.ugdummy.Rows(i).Cells(10).Value = objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(11).Value
                    ' ugdummy stores Same Pax as 1 or 0, and the detail cell is rewritten with the
                    ' same Boolean.
                    If Me.ugItemDetails.Rows(i).Cells("Same Pax").Value = True Then
                        Me.ugdummy.Rows(i).Cells(11).Value = 1
                        Me.ugItemDetails.Rows(i).Cells("Same Pax").Value = True


                    Else
                        Me.ugdummy.Rows(i).Cells(11).Value = 0
                        Me.ugItemDetails.Rows(i).Cells("Same Pax").Value = False

                    End If
                    ' A null TL on a master line sets TL to 0 on its own detail row. It also
                    ' stores 0 back, so the copy below gets 0 rather than null.
                    If IsDBNull(objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(16).Value) Then
                        Me.ugItemDetails.Rows(i).Cells("TL").Value = 0
                        objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(16).Value = 0
                    End If


                    ' TL is copied after a null was replaced with 0, so ugdummy never receives a
                    ' null TL.
                    Me.ugdummy.Rows(i).Cells("TL").Value = objfrmReservationDetails1.ugMasterGrid.Rows(i).Cells(16).Value

                Next
                ' strdayuse keeps the day-use text as it stands once loading has finished.
                strdayuse = cboDayuse.Text
            Catch ex As Exception
                FiesMsgBox.Show(ex.Message, gstrMsgBoxCaption, FiesMsgBox.CYButtons.TYPEOKONLY, FiesMsgBox.CYIcon.TYPEERROR)


            End Try
        End If
        ' The flag is set to 1 only after all rows are loaded, marking the end of the initial
        ' fill.
        intComboFlag = 1
        ' The separate adult, child and infant totals are shown only when blnseperatePaxEntry is
        ' set.
        If blnseperatePaxEntry = True Then
            lblTotalPax.Visible = True
            txtTotalPax.Visible = True
            lblTotalchild.Visible = True
            txtTotalchild.Visible = True
            lblTotalInfant.Visible = True
            txtTotalInfant.Visible = True
        Else
            lblTotalPax.Visible = False
            txtTotalPax.Visible = False
            lblTotalchild.Visible = False
            txtTotalchild.Visible = False
            lblTotalInfant.Visible = False
            txtTotalInfant.Visible = False

        End If
        Me.isArrDate = False
        ' depDate keeps the departure the pickers hold after loading, which is the last master
        ' line's date when lines were copied.
        Me.depDate = DTPDepDate.Value
        If blnMresort = True Then
            ' In VB an empty string equals Nothing, so only non-empty totals from the
            ' multiple-resort form replace the values already in the boxes.
            If mReservation.objfrmmultipleresort.TxtTotalAdult.Text <> Nothing Then
                txtTotalPax.Text = mReservation.objfrmmultipleresort.TxtTotalAdult.Text
            End If
            If mReservation.objfrmmultipleresort.TxtTotalChild.Text <> Nothing Then
                txtTotalchild.Text = mReservation.objfrmmultipleresort.TxtTotalChild.Text
            End If
            If mReservation.objfrmmultipleresort.TxtTotalInfant.Text <> Nothing Then
                txtTotalInfant.Text = mReservation.objfrmmultipleresort.TxtTotalInfant.Text
            End If
        End If

        If ugItemDetails.Rows.Count > 0 Then
            ' The first detail row's Same Pax cell is always disabled.
            ugItemDetails.Rows(0).Cells("Same Pax").Activation = Activation.Disabled
        End If


    End Sub

    ''' <summary>
    ''' Fills CmbRoomCategory with the categories linked to the selected resort for the current
    ''' company, in the resort's Dorder order. Company and resort ids are concatenated directly into
    ''' the SQL text. Any failure is shown in a message box and the combo is left as the helper left
    ''' it.
    ''' </summary>
    Sub Room_Category_Load()
        Try
            Dim strSQL1 As String
            strSQL1 = "SELECT rc.RoomCategoryID,RoomCategoryCode FROM         RoomCategory rc, resortroomcategory rrc " & _
             " WHERE  rc.companyid = rrc.companyid and rc.roomcategoryid = rrc.roomcategoryid  and " & _
             " (rc.CompanyID =" & GintCompanyID & " ) AND (rrc.ResortID = " & objfrmReservationDetails1.cmbResortName.SelectedValue & ")" & _
             "order by rrc.Dorder "
            objclscommRes.PopulateComboMultipleTable(Me.CmbRoomCategory, strSQL1)

        Catch Excp As Exception
            FiesMsgBox.Show(Excp.Message, gstrMsgBoxCaption, FiesMsgBox.CYButtons.TYPEOKONLY, FiesMsgBox.CYIcon.TYPEERROR)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the shared strCategoryVL list with the room types that belong to the selected
    ''' category at the selected resort. Each item has the numeric type id as its value and the type
    ''' code as its text.
    ''' </summary>
    Private Sub LoadRoom()
        Dim Rec As SqlDataReader = Nothing

        Try
            Dim strSQLRODR As String

            strSQLRODR = "SELECT distinct  rt.RoomTypeID, rt.RoomTypeCode, rt.dorder, rt.Companyid, rrc.RoomCategoryId FROM " & _
             "  RoomType rt,   dbo.ResortRoomType rrt, resortroomcategory rrc  WHERE " & _
             " rrt.companyid =   rrc.companyid and rrt.rrcid = rrc.rrcid and rt.companyid = rrt.companyid and " & _
             "rt.roomtypeid = rrt.roomtypeid and   (rt.Companyid = " & GintCompanyID & ") AND " & _
             "(rrc.RoomCategoryId = " & Val(Me.CmbRoomCategory.SelectedValue) & " ) and rrt.resortid = " & _
             objfrmReservationDetails1.cmbResortName.SelectedValue & " order by rt.Dorder  "

            Rec = objclscommRes.fnReturnRecordset(strSQLRODR)
            ' The list is cleared before reading, so types from a previously chosen category do
            ' not remain even when the new query returns no rows.
            strCategoryVL.ValueListItems.Clear()
            ' The reader already stands on the first row, so the body runs before Read.
            If Rec.HasRows Then
                Do
                    strCategoryVL.ValueListItems.Add(Val(Rec.GetValue(0)), CStr(Rec.GetValue(1)))
                Loop While Rec.Read
            End If
        Catch Excp As Exception
            FiesMsgBox.Show(Excp.Message, gstrMsgBoxCaption, FiesMsgBox.CYButtons.TYPEOKONLY, FiesMsgBox.CYIcon.TYPEERROR)
        Finally
            ' The reader is closed in Finally so it is released after a failed query or read too;
            ' the Nothing check covers a failure before it was assigned.
            If Rec IsNot Nothing Then
                Rec.Close()
            End If
        End Try

    End Sub


End Class
