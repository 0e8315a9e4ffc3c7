' Loads one resort's saved settings into the frmResort form and lays out its two grids. The resort
' key is the shared MasterID and the company key is GintCompanyID; every query filters on both.
' retrieveValues fills the text boxes, check boxes and account combos. retrieveNodeValues builds
' the meal plan, transfer type and room category branches of TreDetails, and fills the view-order
' and resort-use grids. ResortUse and ViewOrder set up those grids, and two event handlers deal
' with editing room categories and deleting resort-use rows.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports System.Reflection.Assembly
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CaldanixMessageBox
Imports CaldanixMessageBox.CaldanixMsgBox
Partial Public Class frmResort
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills TreDetails and both grids from four query sections that run in order, all through the
    ''' shared reader variables dr and dr2. An exception anywhere is shown in a message box, and
    ''' every section after the failing one is skipped.
    ''' </summary>
    Private Sub retrieveNodeValues()
        Try

            'Meal Plans-----------------------------------------------

            sql = "select mp.mealcode+'-'+mp.mealdescription,mp.mealid from mealplans mp inner join resortmealplans rmp on rmp.mealid=mp.mealid and rmp.companyid=mp.companyid where rmp.resortid=" & MasterID & " and rmp.companyid=" & GintCompanyID & " order by mp.mealcode"
            dr = objclscommRes.fnReturnRecordset(sql)
            If (dr.HasRows) Then
                ' Each loop reads the current row before it calls Read, so it relies on
                ' fnReturnRecordset returning a reader already on the first row; HasRows guards
                ' the empty case. Each child node takes the id as its key and "code-description"
                ' as its text.
                Do
                    TreDetails.Nodes(1).Nodes.Add(dr.GetValue(1), dr.GetValue(0))
                Loop While dr.Read()
            End If

            'Transfer Types------------------------------------------------------------

            sql = "select tt.transfertypecode+'-'+tt.transferdescription,tt.transfertypeid from transferType tt inner join resorttransferTypes rtt on rtt.transfertypeid=tt.transfertypeid and rtt.companyid=tt.companyid where rtt.resortid=" & MasterID & "  and rtt.companyid=" & GintCompanyID & " order by tt.transfertypecode"
            dr = objclscommRes.fnReturnRecordset(sql)
            If (dr.HasRows) Then
                Do
                    TreDetails.Nodes(2).Nodes.Add(dr.GetValue(1), dr.GetValue(0))
                Loop While dr.Read()
            End If

            'Room Category - Room Types----------------------------------------------------

            sql = "select rc.roomcategorydescription,rc.roomcategoryid,rrc.dorder,rrc.Active,rrc.noofrooms,rrc.RRCID from roomcategory rc inner join ResortRoomCategory rrc on rrc.roomcategoryid=rc.roomcategoryid and rrc.companyid=rc.companyid where rrc.resortid=" & MasterID & " and rrc.companyid=" & GintCompanyID & " order by rrc.dorder"
            dr = objclscommRes.fnReturnRecordset(sql)
            ' Each category listed gets the room types stored under its own RRCID (column 5).
            intNodeCnt = 0
            If (dr.HasRows) Then
                ' A grid row is added before the first category and again only after Read
                ' succeeds. For three categories this gives rows 0, 1 and 2, with no empty
                ' trailing row.
                UltraGridViewOrder.DisplayLayout.Bands(0).AddNew()
                Do
                    TreDetails.Nodes(0).Nodes.Add(dr.GetValue(1), dr.GetValue(0))
                    TreDetails.Nodes(0).Nodes(intNodeCnt).Nodes.Add("Room Types")
                    UltraGridViewOrder.Rows(intNodeCnt).Cells(0).Value = dr.GetValue(1)
                    ' Cell 1 is a 1-based position taken from the loop count, not the stored
                    ' dorder. The stored dorder goes to cell 3.
                    UltraGridViewOrder.Rows(intNodeCnt).Cells(1).Value = intNodeCnt + 1
                    UltraGridViewOrder.Rows(intNodeCnt).Cells(2).Value = dr.GetValue(0)
                    UltraGridViewOrder.Rows(intNodeCnt).Cells(3).Value = dr.GetValue(2)
                    ' The Active value becomes 1 only when it compares equal to "True", and 0
                    ' otherwise. This 1/0 value feeds the check-box column that ViewOrder sets up.
                    If (dr.GetValue(3) = "True") Then
                        UltraGridViewOrder.Rows(intNodeCnt).Cells(4).Value = 1
                    Else
                        UltraGridViewOrder.Rows(intNodeCnt).Cells(4).Value = 0
                    End If
                    UltraGridViewOrder.Rows(intNodeCnt).Cells(5).Value = dr.GetValue(4)

                    ' The inner query runs through objclscommRes2 into dr2 while dr is still being
                    ' walked row by row. It is keyed on this category's RRCID and ordered by the
                    ' room type's own dorder.
                    sql = "select rt.roomdescription,rt.roomtypeid from roomtype rt inner join ResortRoomtype rrt on rt.roomtypeid=rrt.roomtypeid and rt.companyid=rrt.companyid inner join ResortRoomCategory rrc on rrt.resortid=rrc.resortid and rrt.RRCID=rrc.RRCID and rrc.companyid=rrt.companyid where rrc.RRCID =" & dr.GetValue(5) & " and rrt.resortid = " & MasterID & " and rrt.companyid = " & GintCompanyID & " order by rt.dorder"
                    dr2 = objclscommRes2.fnReturnRecordset(sql)
                    If (dr2.HasRows) Then
                        Do
                            TreDetails.Nodes(0).Nodes(intNodeCnt).Nodes(0).Nodes.Add(dr2.GetValue(1), dr2.GetValue(0))
                        Loop While dr2.Read()
                    End If
                    ' The loop is left here, before intNodeCnt is increased and a new grid row is
                    ' added. This is what prevents a blank last row.
                    If Not dr.Read() Then
                        Exit Do
                    End If
                    intNodeCnt = intNodeCnt + 1
                    UltraGridViewOrder.DisplayLayout.Bands(0).AddNew()
                Loop
            End If

            'Resort Use-------------------------------------------------------------------------------------

            sql = "select * from resortdayuserate where companyid=" & GintCompanyID & " and resortid=" & MasterID & " order by dayuseid"
            ' This section writes straight into Rows(0) without adding it first. The grid must
            ' therefore already hold a first row, as ResortUse creates.
            dr = objclscommRes2.fnReturnRecordset(sql)
            If (dr.HasRows) Then
                ' i is the 0-based grid row index. j is the 1-based sequence number shown in cell
                ' 0.
                i = 0
                j = 1
                Do
                    ' Source columns 5, 7 and 6 map to grid cells 2, 4 and 6 as "Y"/"N". Note that
                    ' the column order is not the cell order.
                    If (dr.GetValue(5) = "True") Then
                        UltraGridResortUse.Rows(i).Cells(2).Value = "Y"
                    Else
                        UltraGridResortUse.Rows(i).Cells(2).Value = "N"
                    End If
                    If (dr.GetValue(7) = "True") Then
                        UltraGridResortUse.Rows(i).Cells(4).Value = "Y"
                    Else
                        UltraGridResortUse.Rows(i).Cells(4).Value = "N"
                    End If
                    If (dr.GetValue(6) = "True") Then
                        UltraGridResortUse.Rows(i).Cells(6).Value = "Y"
                    Else
                        UltraGridResortUse.Rows(i).Cells(6).Value = "N"
                    End If
                    UltraGridResortUse.Rows(i).Cells(0).Value = j
                    UltraGridResortUse.Rows(i).Cells(1).Value = dr.GetValue(3)
                    UltraGridResortUse.Rows(i).Cells(3).Value = dr.GetValue(4)
                    UltraGridResortUse.Rows(i).Cells(5).Value = dr.GetValue(8)
                    UltraGridResortUse.Rows(i).Cells(7).Value = dr.GetValue(0)
                    ' As in the category loop, a new grid row is added only after another record
                    ' has been read.
                    If Not dr.Read() Then
                        Exit Do
                    End If
                    i = i + 1
                    j = j + 1
                    UltraGridResortUse.DisplayLayout.Bands(0).AddNew()
                Loop
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the resort record, its vendor record and up to three contact persons into the form
    ''' controls. There is no error handling here, so a failure propagates to the caller. If a query
    ''' returns no rows, that part of the form is left unchanged.
    ''' </summary>
    Private Sub retrieveValues()

        dr = objclscommRes.fnReturnRecordset("select * from resort where resortid=" & MasterID & " and companyid=" & GintCompanyID & "")
        If (dr.HasRows()) Then
            txtCode.Text = dr("resortcode").ToString()
            txtName.Text = dr("name").ToString()
            txtAddress1.Text = dr("address1").ToString()
            txtAtoll.Text = dr("atoll").ToString()
            txtTelePhone.Text = dr("phoneno").ToString()
            txtFaxNo.Text = dr("faxno").ToString()
            txtEmail.Text = dr("emailid").ToString()
            txtWebSite.Text = dr("website").ToString()
            txtContactPerson.Text = dr("contactperson").ToString()
            txtComments.Text = dr("comments").ToString()
            txtNoofRooms.Text = dr("noofrooms").ToString()
            txtPrefix.Text = dr("prefix").ToString()
            txtNextNo.Text = dr("prelastnumber").ToString()

            ' A NULL flag is treated the same as False, so the box ends up unchecked.
            If (Not IsDBNull(dr("validatepax")) AndAlso dr("validatepax") = True) Then
                chkValidatePax.Checked = True
            Else
                chkValidatePax.Checked = False
            End If

            If (Not IsDBNull(dr("BlockResort")) AndAlso dr("BlockResort") = True) Then
                chkBlockResort.Checked = True
            Else
                chkBlockResort.Checked = False
            End If



            ' Each account combo is cleared with SelectedIndex -1 when its column is NULL.
            ' Otherwise the stored account id is matched against the combo's values.
            If (IsDBNull(dr("AccomodationAccid"))) Then
                cboAccAcHead.SelectedIndex = -1
            Else
                cboAccAcHead.SelectedValue = dr("AccomodationAccid")
            End If

            If (IsDBNull(dr("FacilityAccid"))) Then
                cboFacAcHead.SelectedIndex = -1
            Else
                cboFacAcHead.SelectedValue = dr("FacilityAccid")
            End If

            If (IsDBNull(dr("SupplementAccid"))) Then
                cboSupAcHead.SelectedIndex = -1
            Else
                cboSupAcHead.SelectedValue = dr("SupplementAccid")
            End If

            If (IsDBNull(dr("TransferAccid"))) Then
                cboTransAcHead.SelectedIndex = -1
            Else
                cboTransAcHead.SelectedValue = dr("TransferAccid")
            End If

            If (IsDBNull(dr("HandlingAccid"))) Then
                cboHandlingAcHead.SelectedIndex = -1
            Else
                cboHandlingAcHead.SelectedValue = dr("HandlingAccid")
            End If
            If (IsDBNull(dr("DiscountAccid"))) Then
                cboDisAcHead.SelectedIndex = -1
            Else
                cboDisAcHead.SelectedValue = dr("DiscountAccid")
            End If
            If (IsDBNull(dr("TransDiscountAccId"))) Then
                cboTransdisAcc.SelectedIndex = -1
            Else
                cboTransdisAcc.SelectedValue = dr("TransDiscountAccId")
            End If

            If (IsDBNull(dr("SuppDiscountAccId"))) Then
                cboSuppdisAcc.SelectedIndex = -1
            Else
                cboSuppdisAcc.SelectedValue = dr("SuppDiscountAccId")
            End If

            If (IsDBNull(dr("FacDiscountAccId"))) Then
                cboFacdisAcc.SelectedIndex = -1
            Else
                cboFacdisAcc.SelectedValue = dr("FacDiscountAccId")
            End If

            If (IsDBNull(dr("MiscDiscountAccId"))) Then
                cboMiscdisAcc.SelectedIndex = -1
            Else
                cboMiscdisAcc.SelectedValue = dr("MiscDiscountAccId")
            End If


        End If

        ' The vendor record is read through objclscommAcc rather than objclscommRes. Only its
        ' first row is used.
        dr = objclscommAcc.fnReturnRecordset("select * from vendormaster where resortid=" & MasterID & " and companyid=" & GintCompanyID & "")
        If (dr.HasRows()) Then
            txtAddress2.Text = dr("address2")
            cboResAgent.SelectedValue = dr("agentid")
            cboCurrency.SelectedValue = dr("currencyid")
        End If

        dr = objclscommRes.fnReturnRecordset("select * from resortContactPerson where resortid=" & MasterID & " and companyid=" & GintCompanyID & "")
        If (dr.HasRows()) Then
            Do
                ' Only personid values 1, 2 and 3 fill controls; any other value is ignored.
                ' Person 1 overwrites txtContactPerson, which was set from the resort record
                ' above, so the order of these two sections decides which value is shown.
                Select Case dr("personid")
                    Case 1
                        txtContactPerson.Text = dr("name")
                        txtCPersonemail1.Text = dr("email")
                        txtCpersonMob1.Text = dr("mobile")
                        txtCPersonDesig1.Text = dr("designation")

                    Case 2
                        txtContactPerson2.Text = dr("name")
                        txtCPersonemail2.Text = dr("email")
                        txtCpersonMob2.Text = dr("mobile")
                        txtCPersonDesig2.Text = dr("designation")
                    Case 3
                        txtContactPerson3.Text = dr("name")
                        txtCPersonemail3.Text = dr("email")
                        txtCpersonMob3.Text = dr("mobile")
                        txtCPersonDesig3.Text = dr("designation")
                End Select
            Loop While dr.Read
        End If
    End Sub

    ''' <summary>
    ''' Prepares the resort-use grid with one starting row whose sequence (cell 0) and cell 7 are
    ''' both 1. retrieveNodeValues overwrites this row when saved data exists.
    ''' </summary>
    Private Sub ResortUse()
        UltraGridResortUse.DisplayLayout.Bands(0).AddNew()
        UltraGridResortUse.Rows(0).Cells(0).Value = 1
        UltraGridResortUse.Rows(0).Cells(7).Value = 1

        ' The sequence column is generated by the code, so users cannot edit it.
        UltraGridResortUse.DisplayLayout.Bands(0).Columns(0).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        ' Columns 3 and 5 accept at most three integer digits and two decimals, for example
        ' 125.50.
        UltraGridResortUse.DisplayLayout.Bands(0).Columns(3).MaskInput = "999.99"
        UltraGridResortUse.DisplayLayout.Bands(0).Columns(5).MaskInput = "999.99"

        ' A click goes straight into edit mode with the text selected, so typing replaces the
        ' value.
        UltraGridResortUse.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
    End Sub

    ''' <summary>
    ''' Lays out the view-order grid. Column 0 holds the hidden category id; columns 0–2 are
    ''' read-only and column 4 shows the 1/0 Active value as a check box.
    ''' </summary>
    Private Sub ViewOrder()
        UltraGridViewOrder.DisplayLayout.Bands(0).Columns(0).Hidden = True
        UltraGridViewOrder.DisplayLayout.Bands(0).Columns(1).Width = 100
        UltraGridViewOrder.DisplayLayout.Bands(0).Columns(2).Width = 200
        UltraGridViewOrder.DisplayLayout.Bands(0).Columns(3).Width = 100
        UltraGridViewOrder.DisplayLayout.Bands(0).Columns(4).Width = 50
        UltraGridViewOrder.DisplayLayout.Bands(0).Columns(5).Width = 75
        UltraGridViewOrder.DisplayLayout.Bands(0).Columns(0).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        UltraGridViewOrder.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        UltraGridViewOrder.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        UltraGridViewOrder.DisplayLayout.Bands(0).Columns(4).Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
        ' The order value in column 3 is limited to two characters, so at most 99.
        UltraGridViewOrder.DisplayLayout.Bands(0).Columns(3).MaxLength = 2
    End Sub

    ''' <summary>
    ''' Opens the room type characteristic dialog modally, but only when a room category is selected
    ''' in lstRoomcategory. Otherwise the user gets an information message and nothing opens.
    ''' </summary>
    Private Sub cmdEditRT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditRT.Click
        If lstRoomcategory.SelectedItems.Count = 0 Then
            CaldanixMsgBox.Show("Please select any Room Category to Edit", GStrMsgBoxCaption, CYButtons.OK, CYIcon.Information)
            Exit Sub
        End If

        Dim objfrmRoomTypeChar As New frmRoomTypeCharaterstic
        ' The shared flag intCheckBox is set to 1 just before the dialog opens.
        intCheckBox = 1
        objfrmRoomTypeChar.ShowDialog()

    End Sub


    ''' <summary>
    ''' Runs after resort-use rows are deleted, and only while intdeleteFlag is 0. If rows remain,
    ''' focus moves to cell 1 of the last row.
    ''' </summary>
    Private Sub UltraGridResortUse_AfterRowsDeleted(ByVal sender As Object, ByVal e As System.EventArgs) Handles UltraGridResortUse.AfterRowsDeleted
        If intdeleteFlag = 0 Then
            If UltraGridResortUse.Rows.Count > 0 Then
                UltraGridResortUse.Focus()
                UltraGridResortUse.Rows(UltraGridResortUse.Rows.Count - 1).Cells(1).Activated = True
                ' F2 is sent to put the activated cell into edit mode. SendKeys targets whichever
                ' window is active, so this depends on the grid having just taken focus.
                SendKeys.Send("{F2}")
            Else
                ' When the grid is left empty, focus moves to cmdOK instead.
                cmdOK.Focus()
            End If
        End If
    End Sub

End Class
