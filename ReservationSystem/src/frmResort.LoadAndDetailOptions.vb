' Loads a resort record into the form and lets the user tick the room categories, meal plans and
' transfer types linked to it. On load the form checks two required columns, reads account and
' block-rights settings, fills the combos and, in edit mode, pulls the saved values. The three
' option buttons share the list view lstRoomcategory: each reloads it from its own table, then
' ticks items that match either the saved link rows or the child nodes of TreDetails (branch 0
' rooms, 1 meals, 2 transfers), which hold the current picks. The flags blnRoomEnterResort,
' blnMealsEnter and blnTransferEnter record which kind of data the list holds, while blnFirstTime,
' intMealFlag and intTransFlag switch later visits from database rows to tree nodes. Closing asks
' whether to save once any key has been pressed.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.EventArgs
Imports Microsoft.Office.Interop
Imports ClsResort
Imports ClsCommon
Imports ClsCaldanixGeneral

Partial Public Class frmResort
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load clears its text boxes through ClearTexboxes, so it acts as the container of the resort
    ''' detail fields.
    ''' </summary>
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents chkValidatePax As System.Windows.Forms.CheckBox
    Public WithEvents cboResAgent As System.Windows.Forms.ComboBox
    Public WithEvents txtNextNo As System.Windows.Forms.TextBox
    Public WithEvents txtPrefix As System.Windows.Forms.TextBox
    Public WithEvents txtComments As System.Windows.Forms.TextBox
    Public WithEvents txtNoofRooms As System.Windows.Forms.TextBox
    Public WithEvents txtAtoll As System.Windows.Forms.TextBox
    Public WithEvents txtWebSite As System.Windows.Forms.TextBox
    Public WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Public WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Public WithEvents txtTelePhone As System.Windows.Forms.TextBox
    Public WithEvents txtFaxNo As System.Windows.Forms.TextBox

    Private Function validateDayUseGrid() As Boolean

    End Function
    ''' <summary>
    ''' Resets every detail field, both combos, the three tree branches and the shared list, so
    ''' nothing from an earlier record is left. Load calls it before the record is read.
    ''' </summary>
    Private Sub clearNodes()
        txtCode.Text = ""
        txtName.Text = ""
        txtAddress1.Text = ""
        txtAtoll.Text = ""
        txtTelePhone.Text = ""
        txtFaxNo.Text = ""
        txtEmail.Text = ""
        txtWebSite.Text = ""
        txtContactPerson.Text = ""
        txtComments.Text = ""
        txtNoofRooms.Text = ""
        txtPrefix.Text = ""
        txtNextNo.Text = ""
        txtAddress2.Text = ""
        chkValidatePax.Checked = False
        chkBlockResort.Checked = False
        ' Both combos are set to the value -1 so that neither shows an agent or currency until a
        ' record is loaded.
        cboResAgent.SelectedValue = -1
        cboCurrency.SelectedValue = -1
        ' Only the children are cleared, so the three top-level nodes that the option handlers
        ' index as 0, 1 and 2 stay in place.
        TreDetails.Nodes(0).Nodes.Clear()
        TreDetails.Nodes(1).Nodes.Clear()
        TreDetails.Nodes(2).Nodes.Clear()
        lstRoomcategory.Items.Clear()
        txtCPersonemail1.Text = ""
        txtCpersonMob1.Text = ""
        txtCPersonDesig1.Text = ""
        txtContactPerson2.Text = ""
        txtCpersonMob2.Text = ""
        txtCPersonemail2.Text = ""
        txtCPersonDesig2.Text = ""
        txtContactPerson3.Text = ""
        txtCpersonMob3.Text = ""
        txtCPersonDesig3.Text = ""
        txtCPersonemail3.Text = ""
    End Sub


    ''' <summary>
    ''' The handler runs on both check and uncheck, but the list is only rebuilt when this option
    ''' becomes checked. The list view gets two columns: the description, and the ID read back later
    ''' as SubItems(1).
    ''' </summary>
    Private Sub OptRoomType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptRoomType.CheckedChanged
        If OptRoomType.Checked Then
            blnTransferEnter = False
            blnMealsEnter = False
            intPopup = 0
            objclscommRes.fnInsertListView(lstRoomcategory, "Select RoomCategoryDescription,RoomCategoryID from roomcategory rc where rc.companyid = " & intCompanyID & " order by RoomCategoryDescription ", 2)
            ' After the first edit-mode visit, blnFirstTime is set. From then on, ticks come from
            ' the tree nodes, whose Name holds the category ID, so the user's unsaved picks
            ' survive switching options.
            If blnFirstTime = True Then
                If TreDetails.Nodes(0).Nodes.Count > 0 Then
                    For i = 0 To TreDetails.Nodes(0).Nodes.Count - 1
                        intRoomCatId = TreDetails.Nodes(0).Nodes(i).Name
                        For j = 0 To lstRoomcategory.Items.Count - 1
                            ' With Option Strict Off, the ID and the column text are compared
                            ' after conversion. For example, a node named "12" ticks the row whose
                            ' ID column reads "12".
                            If intRoomCatId = lstRoomcategory.Items(j).SubItems.Item(1).Text Then
                                lstRoomcategory.Items(j).Checked = True
                            End If
                        Next
                    Next
                End If
            End If
            If strModeResort = "edit" Then
                ' Edit mode reads the categories already saved for the resort identified by
                ' MasterID.
                sql = "select RoomCategoryID from ResortRoomCategory where companyid=" & GintCompanyID & " and resortid= " & MasterID & ""
                dr = objclscommRes2.fnReturnRecordset(sql)
                If dr.HasRows Then
                    ' The body runs for the current row and then advances with Read, stopping when
                    ' no rows remain.
                    Do
                        For i = 0 To lstRoomcategory.Items.Count - 1
                            ' Once blnFirstTime is set, the database row is ignored and the tree
                            ' nodes decide the ticks instead. That pass is repeated once per
                            ' returned row with the same result.
                            If blnFirstTime Then
                                intRoomCatId = lstRoomcategory.Items(i).SubItems.Item(1).Text
                                For j = 0 To TreDetails.Nodes(0).Nodes.Count - 1
                                    If intRoomCatId = TreDetails.Nodes(0).Nodes(j).Name Then
                                        lstRoomcategory.Items(i).Checked = True
                                    End If
                                Next
                            Else
                                intRoomCatId = lstRoomcategory.Items(i).SubItems.Item(1).Text
                                If intRoomCatId = dr("RoomCategoryID") Then
                                    lstRoomcategory.Items(i).Checked = True
                                End If
                            End If
                        Next
                    Loop Until Not dr.Read
                End If
                ' Selects and focuses the first ticked item so the user sees a saved choice. Exit
                ' For stops after the first match.
                For i = 0 To lstRoomcategory.Items.Count - 1
                    If lstRoomcategory.Items(i).Checked = True Then
                        lstRoomcategory.Focus()
                        lstRoomcategory.Items(i).Selected = True
                        Exit For
                    End If
                Next
                ' Marks the database load as done, so the next visit takes the tree-node path
                ' above.
                blnFirstTime = True
            End If
            ' Tells the rest of the form that the list now holds room categories.
            blnRoomEnterResort = True
        End If
        ' These are set whether the option was checked or unchecked.
        intBtnFlag = 1
        If strModeResort = "edit" Then
            intPopup = 1
        End If

    End Sub

    ''' <summary>
    ''' Transfer types use tree branch 2. intTransFlag plays the part of blnFirstTime: Load resets
    ''' it to 0 in edit mode, so the first visit reads resorttransferTypes and later visits read the
    ''' tree.
    ''' </summary>
    Private Sub OptTransferType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptTransferType.CheckedChanged
        ' The edit button is disabled on every change of this option, including when it is
        ' unchecked.
        cmdEditRT.Enabled = False
        If OptTransferType.Checked Then
            blnMealsEnter = False
            blnMealsEnter = False
            blnRoomEnterResort = False
            ' Each entry is shown as code, hyphen, description; for example, a code "SP" with
            ' description "Speedboat" displays as "SP-Speedboat". The ID stays in the second
            ' column.
            objclscommRes.fnInsertListView(lstRoomcategory, "select Transfertypecode+'-'+ transferDescription,transfertypeid from TransferType where companyid =" & intCompanyID & " order by transferDescription ", 2)
            If TreDetails.Nodes(2).Nodes.Count > 0 Then
                For i = 0 To TreDetails.Nodes(2).Nodes.Count - 1
                    intRoomCatId = TreDetails.Nodes(2).Nodes(i).Name
                    For j = 0 To lstRoomcategory.Items.Count - 1
                        If intRoomCatId = lstRoomcategory.Items(j).SubItems.Item(1).Text Then
                            lstRoomcategory.Items(j).Checked = True
                        End If
                    Next
                Next
            End If
            If strModeResort = "edit" Then
                sql = "select transfertypeid from resorttransferTypes where companyid=" & GintCompanyID & " and resortid= " & MasterID & ""
                dr = objclscommRes.fnReturnRecordset(sql)
                If dr.HasRows Then
                    Do
                        For i = 0 To lstRoomcategory.Items.Count - 1
                            ' When intTransFlag is 1, the tree nodes decide the ticks; otherwise
                            ' the current saved row does.
                            If intTransFlag = 1 Then
                                intTransferId = lstRoomcategory.Items(i).SubItems.Item(1).Text
                                For j = 0 To TreDetails.Nodes(2).Nodes.Count - 1
                                    If intTransferId = TreDetails.Nodes(2).Nodes(j).Name Then
                                        lstRoomcategory.Items(i).Checked = True
                                    End If
                                Next
                            Else
                                intTransferId = lstRoomcategory.Items(i).SubItems.Item(1).Text
                                If intTransferId = dr("transfertypeid") Then
                                    lstRoomcategory.Items(i).Checked = True
                                End If
                            End If
                        Next
                    Loop Until Not dr.Read
                End If
                For i = 0 To lstRoomcategory.Items.Count - 1
                    If lstRoomcategory.Items(i).Checked = True Then
                        lstRoomcategory.Focus()
                        lstRoomcategory.Items(i).Selected = True
                        Exit For
                    End If
                Next
            End If
            ' Set on every checked visit, in new mode as well as edit mode.
            intTransFlag = 1
            blnTransferEnter = True
        End If
    End Sub

    ''' <summary>
    ''' Meal plans use tree branch 1 and intMealFlag, in the same pattern as transfers.
    ''' </summary>
    Private Sub OptMealPlan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptMealPlan.CheckedChanged
        cmdEditRT.Enabled = False
        If OptMealPlan.Checked Then
            blnTransferEnter = False
            blnRoomEnterResort = False
            blnMealsEnter = False
            ' Entries display as meal code, hyphen, description, with mealid in the second column.
            objclscommRes.fnInsertListView(lstRoomcategory, "select mealcode+'-'+mealdescription,mealid from mealplans where companyid =" & intCompanyID & " order by mealdescription ", 2)
            If TreDetails.Nodes(1).Nodes.Count > 0 Then
                For i = 0 To TreDetails.Nodes(1).Nodes.Count - 1
                    intRoomCatId = TreDetails.Nodes(1).Nodes(i).Name
                    For j = 0 To lstRoomcategory.Items.Count - 1
                        If intRoomCatId = lstRoomcategory.Items(j).SubItems.Item(1).Text Then
                            lstRoomcategory.Items(j).Checked = True
                        End If
                    Next
                Next
            End If
            If strModeResort = "edit" Then
                sql = "select mealid from resortmealplans where companyid=" & GintCompanyID & " and resortid= " & MasterID & ""
                dr = objclscommRes.fnReturnRecordset(sql)
                If dr.HasRows Then
                    Do
                        For i = 0 To lstRoomcategory.Items.Count - 1
                            ' When intMealFlag is 1, the ticks come from the tree nodes built
                            ' during this session rather than from resortmealplans.
                            If intMealFlag = 1 Then
                                intMealId = lstRoomcategory.Items(i).SubItems.Item(1).Text
                                For j = 0 To TreDetails.Nodes(1).Nodes.Count - 1
                                    If intMealId = TreDetails.Nodes(1).Nodes(j).Name Then
                                        lstRoomcategory.Items(i).Checked = True
                                    End If
                                Next
                            Else
                                intMealId = lstRoomcategory.Items(i).SubItems.Item(1).Text
                                If intMealId = dr("mealid") Then
                                    lstRoomcategory.Items(i).Checked = True
                                End If
                            End If
                        Next
                    Loop Until Not dr.Read
                End If
                For i = 0 To lstRoomcategory.Items.Count - 1
                    If lstRoomcategory.Items(i).Checked = True Then
                        lstRoomcategory.Focus()
                        lstRoomcategory.Items(i).Selected = True
                        Exit For
                    End If
                Next
                ' Unlike the transfer flag, this is set only in edit mode, so in new mode the flag
                ' keeps its earlier value.
                intMealFlag = 1
            End If
            ' Marks the list as holding meal plans for the code that reads it back.
            blnMealsEnter = True
        End If
    End Sub
    ''' <summary>
    ''' Each time the form is activated, focus returns to the code field.
    ''' </summary>
    Private Sub frmResort_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtCode.Focus()
    End Sub
    Private Sub frmResort_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        System.GC.Collect()
    End Sub
    Private Sub frmResort_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape is routed through the Cancel button's handler, so it behaves exactly like
        ' clicking Cancel.
        If Asc(e.KeyChar) = System.Windows.Forms.Keys.Escape Then
            Call cmdCancel_Click(cmdCancel, New System.EventArgs())
        End If
        ' Set for every key, Escape included. Once set, closing the form raises the save prompt.
        blnKeyPress = True


    End Sub
    ''' <summary>
    ''' The prompt appears only after a key press. Yes runs the OK handler, and the close is
    ''' cancelled if that handler leaves blnFormClosing False. Cancel keeps the form open and clears
    ''' blnCloseFlag. No lets the form close without saving.
    ''' </summary>
    Private Sub frmResort_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            If blnKeyPress = True Then
                Dim Rsp As DialogResult
                Rsp = CaldanixMessageBox.CaldanixMsgBox.Show("Do you want to save the changes?", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNoCancel, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Question)
                If Rsp = Windows.Forms.DialogResult.Yes Then
                    Call cmdOK_Click(cmdOK, New System.EventArgs())
                    If blnFormClosing = False Then
                        e.Cancel = True
                    End If
                End If
                If Rsp = Windows.Forms.DialogResult.Cancel Then
                    blnCloseFlag = False
                    e.Cancel = True
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sets up the form in a fixed order: it checks the required columns, clears the fields,
    ''' applies rights and account settings, fills the combos and grids, and then, in edit mode
    ''' only, loads the record.
    ''' </summary>
    Private Sub frmResort_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim intRoomcount As Integer
        Dim intDiscountAccId As Integer
        Dim strBlockResort As String
        Dim strAccSettings As String
        Dim blnresortAccflag As Boolean
        Try
            ' Serves as a check that the noofrooms column can be read. If the query throws, a stop
            ' message is shown and the form closes before any other setup.
            intRoomcount = Val(objclscommRes.fnReturnField("select noofrooms from ResortRoomCategory"))
        Catch ex As Exception
            CaldanixMessageBox.CaldanixMsgBox.Show("Number of rooms update is missing.Please contact CALDANIX support.Ticket no:HNK-543468", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Stop)
            Me.Close()
            Exit Sub
        End Try
        Call clearViewOrderGrid()
        Call clearNodes()
        Try
            ' Does the same check for TransDiscountAccId on the resort table, closing the form if
            ' it fails.
            intDiscountAccId = Val(objclscommRes.fnReturnField("select TransDiscountAccId from resort"))
        Catch ex As Exception
            CaldanixMessageBox.CaldanixMsgBox.Show("Discount account update is missing.Please contact CALDANIX support.Ticket no:GGI-162154", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Stop)
            Me.Close()
            Exit Sub
        End Try
        blnCloseFlag = True
        strAccSettings = ""
        strAccSettings = objclscommRes.fnReturnField("select IsNull(resortaccsettings,'') from settings where companyid=" & GintCompanyID & "")
        strBlockResort = objclscommRes.fnReturnField("select IsNull(functionrights,'') from specialrights where companyid=" & GintCompanyID & " and interfaceid=1835")
        ' Reads the special right for interface 1835. An empty value or "N" disables the block
        ' checkbox; any other value, such as "Y", enables it.
        If strBlockResort = "" Or strBlockResort = "N" Then
            chkBlockResort.Enabled = False
        Else
            chkBlockResort.Enabled = True
        End If
        If strAccSettings = "" Then
            blnresortAccflag = False
        Else
            ' With Option Strict Off, the stored text is converted to Boolean; for example, "True"
            ' or "1" enables the resort account group. An empty setting leaves the group disabled.
            blnresortAccflag = strAccSettings
        End If
        If blnresortAccflag = True Then
            groupResortAcc.Enabled = True
        Else
            groupResortAcc.Enabled = False
        End If
        Try
            If strModeResort = "new" Then
                ' A new resort uses MasterID 0, the value the edit-mode queries key on.
                MasterID = 0


            End If
            ugMasterTab.Tabs(0).Selected = True
            intdeleteFlag = 0
            objclscommGen.ClearTexboxes(Frame1)
            clearViewOrderGrid()
            blnRoomEnterResort = False
            ugMasterTab.Tabs(0).Selected = True
            intPopup = 0
            objclscommRes.PopulateCombo(cboResAgent, "Resortagent", "Name", "AgentId", "companyid =" & intCompanyID & " order by Name") 'get the Resort Agents
            objclscommAcc.PopulateCombo(cboCurrency, "currencymaster", "currencyName", "currencyID", " companyid =" & intCompanyID & " order by CurrencyName") ' get the currency from the select combo
            ' Lists accounts whose group has AccountType 'I', leaving out the fixed-asset and bank
            ' groups named in Settings. The same query fills all ten account-head combos below.
            sql = " select AccountID,AccountDesc from AccountMaster acc INNER JOIN Settings ss ON acc.GroupID<>ss.FixedAssetGroupID AND acc.GroupID <> ss.BankGroupID AND " & _
                  " Acc.CompanyID = ss.CompanyID INNER JOIN GroupMaster gm ON acc.GroupID=gm.GroupID AND gm.AccountType='I' AND acc.CompanyID=gm.CompanyID where acc.CompanyID=" & GintCompanyID & " ORDER BY AccountDesc"
            objclscommAcc.PopulateComboMultipleTable(cboAccAcHead, sql)
            objclscommAcc.PopulateComboMultipleTable(cboSupAcHead, sql)
            objclscommAcc.PopulateComboMultipleTable(cboTransAcHead, sql)
            objclscommAcc.PopulateComboMultipleTable(cboFacAcHead, sql)
            objclscommAcc.PopulateComboMultipleTable(cboHandlingAcHead, sql)
            objclscommAcc.PopulateComboMultipleTable(cboDisAcHead, sql)
            objclscommAcc.PopulateComboMultipleTable(cboTransdisAcc, sql)
            objclscommAcc.PopulateComboMultipleTable(cboSuppdisAcc, sql)
            objclscommAcc.PopulateComboMultipleTable(cboFacdisAcc, sql)
            objclscommAcc.PopulateComboMultipleTable(cboMiscdisAcc, sql)
            Call ResortUse()
            Call ViewOrder()
            ' All three options start unchecked, so the shared list stays empty until the user
            ' picks one.
            OptRoomType.Checked = False
            OptTransferType.Checked = False
            OptMealPlan.Checked = False
            ' Record values are loaded only after every combo is filled, so the saved IDs can be
            ' matched against their items.
            If strModeResort = "edit" Then
                Call retrieveValues()
                Call retrieveNodeValues()
                retrieveGridValues()
                ' Resetting these flags makes the first visit to the meal and transfer options
                ' read the saved link rows.
                intMealFlag = 0
                intTransFlag = 0
            End If
            UltraGridViewOrder.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
            UltraGridResortUse.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
            ' Hides the eighth column of the resort-use grid. This relies on ResortUse having
            ' already built the grid's columns.
            UltraGridResortUse.DisplayLayout.Bands(0).Columns(7).Hidden = True
            blnFirstKeyPress = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Runs even after a caught error, so the code field always ends up with focus.
        txtCode.Focus()


    End Sub
    Private Sub retrieveGridValues()

    End Sub


End Class
