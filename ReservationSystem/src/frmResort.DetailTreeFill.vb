' Keeps the detail tree TreDetails in step with the checked items of one shared ListView, which
' shows room categories, meal plans or transfer types depending on which option button is checked.
' The ItemChecked handler sends each change to a fill routine for branch 0, 1 or 2 of the tree.
' Each routine first looks for an unchecked item that still has a node, asks for confirmation and
' removes the node or re-checks the item, then adds nodes for checked items missing from the
' branch. Room categories also maintain UltraGridViewOrder rows with sequential serial numbers and
' open frmRoomTypeCharaterstic. The routines share form-level counters and flags, and
' blnDeleteResort is raised while an item is re-checked in code so that the handler's room-type
' branch does not run again.
Imports System.Data.SqlClient
Imports CaldanixMessageBox.CaldanixMsgBox
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmResort
    Inherits System.Windows.Forms.Form
#Region "Variables"

#End Region

    'Form level enable disable for item selectionchanged event: i, j and intNodeCnt are declared in frmResort.vb

    Public WithEvents lstRoomcategory As System.Windows.Forms.ListView
    ''' <summary>
    ''' Mode switches: whichever of these is checked decides which tree branch the ItemChecked
    ''' handler rebuilds from lstRoomcategory.
    ''' </summary>
    Public WithEvents OptRoomType As System.Windows.Forms.RadioButton
    Public WithEvents OptMealPlan As System.Windows.Forms.RadioButton
    Public WithEvents OptTransferType As System.Windows.Forms.RadioButton

    Private Sub lstRoomcategory_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRoomcategory.GotFocus
        Try
            Dim RoomseFlag As Boolean
            ' Only reads the room-type option; any exception raised here is shown in a message
            ' box.
            RoomseFlag = OptRoomType.Checked

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Enables cmdEditRT when any item is both checked and selected, only once intBtnFlag is 1 and
    ''' in room type mode. The counter i here is local, apart from the form field used by loops
    ''' that change the selection.
    ''' </summary>
    Private Sub lstRoomcategory_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lstRoomcategory.ItemSelectionChanged
        Try
            If intBtnFlag = 1 Then
                If OptRoomType.Checked = True Then
                    ' The button ends up set by the last item examined. The first item that is
                    ' both checked and selected enables it and stops the loop, and each miss
                    ' before that disables it, so with an empty list the button keeps its previous
                    ' state.
                    For i As Integer = 0 To lstRoomcategory.Items.Count - 1
                        If lstRoomcategory.Items(i).Checked = True And lstRoomcategory.Items(i).Selected = True Then
                            cmdEditRT.Enabled = True
                            Exit For
                        Else
                            cmdEditRT.Enabled = False
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs for every check-box change, including those made in code by the fill routines. It
    ''' updates the edit button first, then rebuilds whichever tree branch matches the current mode,
    ''' with each branch gated by its own enter flag.
    ''' </summary>
    Private Sub lstRoomcategory_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lstRoomcategory.ItemChecked
        ' The edit button follows only the item whose box just changed. Checking any item enables
        ' it and unchecking any item disables it, even when other items stay checked.
        If OptRoomType.Checked = True Then
            If blnRoomEnterResort = True Then
                If e.Item.Checked = True Then
                    cmdEditRT.Enabled = True
                Else
                    cmdEditRT.Enabled = False
                End If
            End If
        End If
        If OptRoomType.Checked = True Then
            If blnRoomEnterResort = True Then
                ' blnDeleteResort is True only while a fill routine re-checks an item it refused
                ' to remove. Leaving here keeps the room tree from being rebuilt inside itself,
                ' and because this is Exit Sub it also skips the transfer and meal branches below.
                If blnDeleteResort = True Then Exit Sub
                fillRoomCategory_Tree()
            End If
        End If
        ' The transfer and meal branches are not gated by blnDeleteResort, so a re-check done
        ' inside their fill routines raises this handler again and runs that routine once more
        ' with the item checked.
        If blnTransferEnter = True Then
            If OptTransferType.Checked = True Then
                fillTransferTree()
            End If
        End If

        If blnMealsEnter = True Then
            If OptMealPlan.Checked = True Then
                fillMealPlanTree()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Syncs branch 1 of TreDetails with the meal plan items. Nodes are added with the item's
    ''' second-column text as key and the item text as label, so node Name and SubItems(1) form the
    ''' match key. For example, an item with text "A" and second column "3" becomes a node named
    ''' "3".
    ''' </summary>
    Private Sub fillMealPlanTree()
        ' False compares equal to 0, so the test against 1 below starts cleared.
        intDelFlag = False
        intNodeCnt = TreDetails.Nodes(1).Nodes.Count()
        If intNodeCnt > 0 Then
            ' Removal pass: an unchecked item whose ID still has a node has just been unchecked by
            ' the user, and its node goes only after confirmation.
            For intItemcnt = 0 To lstRoomcategory.Items.Count - 1
                If lstRoomcategory.Items(intItemcnt).Checked = False Then
                    strMealtxt = lstRoomcategory.Items(intItemcnt).Text
                    intMealId = lstRoomcategory.Items(intItemcnt).SubItems(1).Text
                    For j = 0 To intNodeCnt - 1
                        intMealNodeId = TreDetails.Nodes(1).Nodes(j).Name
                        If intMealId = intMealNodeId Then
                            intDelFlag = 1
                            Dim msgbx As DialogResult
                            msgbx = CaldanixMessageBox.CaldanixMsgBox.Show("Are you sure you want to remove the selected record ?", GStrMsgBoxCaption, CYButtons.YesNo, CYIcon.Warning)
                            If msgbx = Windows.Forms.DialogResult.Yes Then
                                ' A True result from checkUsage is treated as in use. The item is
                                ' re-checked under blnDeleteResort and the routine stops before
                                ' the add pass.
                                If checkUsage(MasterID, intMealId, "MealPlan", 0) = True Then
                                    MessageBox.Show("Data in use. Can't uncheck.", GStrMsgBoxCaption)
                                    blnDeleteResort = True
                                    lstRoomcategory.Items(intItemcnt).Checked = True
                                    blnDeleteResort = False
                                    Exit Sub
                                Else
                                    ' Leaving the node loop right after removal matters, because
                                    ' intNodeCnt is now one larger than the branch and continuing
                                    ' could index past its end.
                                    TreDetails.Nodes(1).Nodes(j).Remove()
                                    blnDeleteResort = False
                                End If
                                Exit For
                            Else
                                ' Declining restores the check mark. The flag is raised only
                                ' around that assignment because setting Checked raises
                                ' ItemChecked again.
                                blnDeleteResort = True
                                lstRoomcategory.Items(intItemcnt).Checked = True
                                blnDeleteResort = False
                                Exit Sub
                            End If
                        End If
                    Next
                End If
                ' Stops the scan after the first removal, so at most one node leaves the branch
                ' per call.
                If intDelFlag = 1 Then Exit For
            Next
        End If
        ' Add pass: it also runs after a removal, and adds a node for each checked item whose ID
        ' is not yet in the branch.
        For intItemcnt = 0 To lstRoomcategory.Items.Count - 1
            If lstRoomcategory.Items(intItemcnt).Checked = True Then

                strMealtxt = lstRoomcategory.Items(intItemcnt).Text
                intMealId = lstRoomcategory.Items(intItemcnt).SubItems(1).Text
                ' Recounted for each item because earlier iterations may have added nodes.
                intNodeCnt = TreDetails.Nodes(1).Nodes.Count()
                If intNodeCnt > 0 Then
                    For j = 0 To intNodeCnt - 1
                        intMealNodeId = TreDetails.Nodes(1).Nodes(j).Name
                        ' intFlag ends at 0 only when a node with this ID is found, since the loop
                        ' exits on the match; otherwise the last mismatch leaves it at 1. Example:
                        ' with nodes "2" and "5", item "5" gives 0 and item "7" gives 1.
                        If intMealId = intMealNodeId Then
                            intFlag = 0
                            Exit For
                        Else
                            intFlag = 1
                        End If
                    Next
                    If intFlag = 1 Then
                        TreDetails.Nodes(1).Nodes.Add(intMealId, strMealtxt)
                    End If
                Else
                    ' An empty branch cannot hold the ID, so the node is added without a scan.
                    TreDetails.Nodes(1).Nodes.Add(intMealId, strMealtxt)

                End If
            End If
        Next intItemcnt
        TreDetails.Nodes(1).Expand()
    End Sub

    ''' <summary>
    ''' Uses the same two-pass sync as the meal routine, for branch 2 of TreDetails and the transfer
    ''' items. A confirmed removal here depends only on the user's answer and runs no usage check.
    ''' </summary>
    Private Sub fillTransferTree()
        intDelFlag = False
        intNodeCnt = TreDetails.Nodes(2).Nodes.Count()
        If intNodeCnt > 0 Then
            For intItemcnt = 0 To lstRoomcategory.Items.Count - 1
                If lstRoomcategory.Items(intItemcnt).Checked = False Then
                    strTransferTxt = lstRoomcategory.Items(intItemcnt).Text
                    intTransferId = lstRoomcategory.Items(intItemcnt).SubItems(1).Text
                    For j = 0 To intNodeCnt - 1
                        intTransferNodeId = TreDetails.Nodes(2).Nodes(j).Name
                        If intTransferId = intTransferNodeId Then
                            intDelFlag = 1
                            Dim msgbx As DialogResult
                            msgbx = CaldanixMessageBox.CaldanixMsgBox.Show("Are you sure you want to remove the selected record?", GStrMsgBoxCaption, CYButtons.YesNo, CYIcon.Warning)
                            If msgbx = Windows.Forms.DialogResult.Yes Then
                                TreDetails.Nodes(2).Nodes(j).Remove()
                                blnDeleteResort = False
                                Exit For
                            Else
                                blnDeleteResort = True
                                lstRoomcategory.Items(intItemcnt).Checked = True
                                blnDeleteResort = False
                                Exit Sub
                            End If
                        End If
                    Next
                End If
                ' Stops the scan after the first removal, as in the meal routine.
                If intDelFlag = 1 Then Exit For
            Next
        End If
        For intItemcnt = 0 To lstRoomcategory.Items.Count - 1
            If lstRoomcategory.Items(intItemcnt).Checked = True Then
                strTransferTxt = lstRoomcategory.Items(intItemcnt).Text
                intTransferId = lstRoomcategory.Items(intItemcnt).SubItems(1).Text
                ' Recounted per item because nodes added earlier in this loop change the count.
                intNodeCnt = TreDetails.Nodes(2).Nodes.Count()
                If intNodeCnt > 0 Then
                    For j = 0 To intNodeCnt - 1
                        intTransferNodeId = TreDetails.Nodes(2).Nodes(j).Name
                        If intTransferId = intTransferNodeId Then
                            intFlag = 0
                            Exit For
                        Else
                            intFlag = 1
                        End If
                    Next
                    ' intFlag is 1 only when the scan ended without a match, so existing transfers
                    ' are never added twice.
                    If intFlag = 1 Then
                        TreDetails.Nodes(2).Nodes.Add(intTransferId, strTransferTxt)
                    End If
                Else
                    TreDetails.Nodes(2).Nodes.Add(intTransferId, strTransferTxt)

                End If
            End If
        Next intItemcnt
        TreDetails.Nodes(2).Expand()
    End Sub

    ''' <summary>
    ''' Syncs branch 0 of TreDetails (room categories) together with UltraGridViewOrder, where cell
    ''' 0 holds the category ID, cell 1 a 1-based serial number and cell 2 the text. The removal
    ''' pass runs only when blnFirstTime is True, and a removal skips the add pass for this call.
    ''' </summary>
    Private Sub fillRoomCategory_Tree()
        ' intCheckBox stays 0 unless a removal is refused because the category is in use; in that
        ' case it is set to 1 before the characteristic dialog opens.
        intCheckBox = 0
        ' The dialog form is created on every call but shown only in the in-use case or when
        ' intPopup is 1 after the add pass.
        Dim objfrmRoomTypeCharaterstic As New ReservationSystem.frmRoomTypeCharaterstic
        intFlag = 0
        intDelFlag = 0
        If blnFirstTime = True Then
            For intItemcnt = 0 To lstRoomcategory.Items.Count - 1
                If lstRoomcategory.Items(intItemcnt).Checked = False Then
                    strRoomCatTxt = lstRoomcategory.Items(intItemcnt).Text
                    intRoomCatId = lstRoomcategory.Items(intItemcnt).SubItems(1).Text
                    ' Unlike the meal and transfer routines, the count is read for each unchecked
                    ' item.
                    intNodeCnt = TreDetails.Nodes(0).Nodes.Count()
                    If intNodeCnt > 0 Then
                        For j = 0 To intNodeCnt - 1
                            intRoomCatNodeId = TreDetails.Nodes(0).Nodes(j).Name
                            If intRoomCatId = intRoomCatNodeId Then
                                intDelFlag = 1
                                ' Records the ID of the category being unchecked before the user
                                ' answers, whatever the answer turns out to be.
                                intCmnRoomCatID = intRoomCatId
                                Dim msgbx As DialogResult
                                msgbx = CaldanixMessageBox.CaldanixMsgBox.Show("Are you sure you want to remove the selected record?", GStrMsgBoxCaption, CYButtons.YesNo, CYIcon.Warning)
                                If msgbx = Windows.Forms.DialogResult.Yes Then

                                    ' In use: the item is re-checked under blnDeleteResort,
                                    ' intCheckBox is set, the characteristic dialog is shown and
                                    ' the routine ends.
                                    If checkUsage(MasterID, intRoomCatId, "RoomCategory", 0) = True Then
                                        CaldanixMessageBox.CaldanixMsgBox.Show("Data in use. Can't uncheck.", GStrMsgBoxCaption, CYButtons.OK, CYIcon.Stop)
                                        blnDeleteResort = True
                                        lstRoomcategory.Items(intItemcnt).Checked = True
                                        blnDeleteResort = False
                                        intCheckBox = 1
                                        objfrmRoomTypeCharaterstic.ShowDialog()
                                        Exit Sub
                                    Else
                                        TreDetails.Nodes(0).Nodes(j).Remove()
                                        ' The unchecked item is deselected and the first
                                        ' still-checked item is selected and focused. This raises
                                        ' ItemSelectionChanged, which updates cmdEditRT when
                                        ' intBtnFlag is 1.
                                        lstRoomcategory.Items(intItemcnt).Selected = False
                                        For i = 0 To lstRoomcategory.Items.Count - 1
                                            If lstRoomcategory.Items(i).Checked = True Then
                                                lstRoomcategory.Items(i).Selected = True
                                                lstRoomcategory.Items(i).Focused = True
                                                Exit For
                                            End If
                                        Next i
                                        ' Deletes at most one grid row: the first whose cell 0
                                        ' equals the removed category ID.
                                        intRowCnt = UltraGridViewOrder.Rows.Count
                                        For k = 0 To intRowCnt - 1
                                            If UltraGridViewOrder.Rows(k).Cells(0).Value = intRoomCatId Then
                                                UltraGridViewOrder.Rows(k).Delete(False)
                                                Exit For
                                            End If
                                        Next
                                        ' Renumbers serials so they stay 1..n with no gap. For
                                        ' example, rows numbered 1, 2, 3 that lose row 2 become 1,
                                        ' 2. Any blank cell 3 is set to 0 along the way.
                                        intSlno = 0
                                        intRowCnt = UltraGridViewOrder.Rows.Count
                                        For k = 0 To intRowCnt - 1
                                            intSlno = intSlno + 1
                                            UltraGridViewOrder.Rows(k).Cells(1).Value = intSlno
                                            If UltraGridViewOrder.Rows(k).Cells(3).Text = "" Then

                                                UltraGridViewOrder.Rows(k).Cells(3).Value = 0
                                            End If
                                        Next
                                        blnDeleteResort = False
                                        Exit For
                                    End If
                                Else
                                    blnDeleteResort = True
                                    lstRoomcategory.Items(intItemcnt).Checked = True
                                    blnDeleteResort = False
                                    Exit Sub
                                End If
                            Else
                                ' A non-matching node resets the flag, so after the loop it is 1
                                ' only when a removal ended the loop, because the refused paths
                                ' leave the routine.
                                intDelFlag = 0
                            End If
                        Next
                    Else
                        ' With no category nodes nothing can be removed, so the whole scan ends
                        ' here.
                        intDelFlag = 0
                        Exit For
                    End If
                End If
                ' Stops after the first removal, which also keeps the add pass below from running.
                If intDelFlag = 1 Then Exit For
            Next intItemcnt
        End If
        intFlag = 0
        ' The add pass runs only when nothing was removed; False compares equal to 0 here.
        If intDelFlag = False Then
            For intItemcnt = 0 To lstRoomcategory.Items.Count - 1
                If lstRoomcategory.Items(intItemcnt).Checked = True Then
                    strRoomCatTxt = lstRoomcategory.Items(intItemcnt).Text
                    intRoomCatId = lstRoomcategory.Items(intItemcnt).SubItems(1).Text
                    ' Recounted for each item because this pass appends nodes.
                    intNodeCnt = TreDetails.Nodes(0).Nodes.Count()
                    If intNodeCnt > 0 Then
                        For j = 0 To intNodeCnt - 1
                            intRoomCatNodeId = TreDetails.Nodes(0).Nodes(j).Name
                            If intRoomCatId = intRoomCatNodeId Then
                                intFlag = 0
                                Exit For
                            Else
                                intFlag = 1
                            End If
                        Next
                        If intFlag = 1 Then
                            ' The new node is appended, so its index is the count taken before
                            ' adding. Each category node gets a "Room Types" child.
                            TreDetails.Nodes(0).Nodes.Add(intRoomCatId, strRoomCatTxt)
                            TreDetails.Nodes(0).Nodes(intNodeCnt).Nodes.Add("Room Types")
                            ' Clears every selection and selects only the newly added category,
                            ' which feeds ItemSelectionChanged.
                            For i = 0 To lstRoomcategory.Items.Count - 1
                                lstRoomcategory.Items(i).Selected = False
                            Next
                            lstRoomcategory.Items(intItemcnt).Selected = True
                            ' AddNew appends a row at the old row count, so that index is the new
                            ' row. For example, with two rows present the new row is index 2 and
                            ' gets serial 3. Cell 4 is set to 1, and a blank cell 3 becomes 0.
                            intRowCnt = UltraGridViewOrder.Rows.Count
                            UltraGridViewOrder.DisplayLayout.Bands(0).AddNew()
                            UltraGridViewOrder.Rows(intRowCnt).Cells(0).Value = intRoomCatId
                            UltraGridViewOrder.Rows(intRowCnt).Cells(1).Value = intRowCnt + 1
                            UltraGridViewOrder.Rows(intRowCnt).Cells(2).Value = strRoomCatTxt
                            UltraGridViewOrder.Rows(intRowCnt).Cells(4).Value = 1

                            If UltraGridViewOrder.Rows(intRowCnt).Cells(3).Text = "" Then

                                UltraGridViewOrder.Rows(intRowCnt).Cells(3).Value = 0
                            End If
                            ' Leaving here adds at most one missing category per call through this
                            ' path, and skips the intPopup line for this item.
                            Exit For
                        End If
                    Else
                        ' With an empty branch the first node goes at index 0 and grid row 0 gets
                        ' serial 1, so this path expects the grid to be empty whenever the branch
                        ' is. The loop continues, and later checked items take the path above.
                        TreDetails.Nodes(0).Nodes.Add(intRoomCatId, strRoomCatTxt)
                        TreDetails.Nodes(0).Nodes(intNodeCnt).Nodes.Add("Room Types")
                        For i = 0 To lstRoomcategory.Items.Count - 1
                            lstRoomcategory.Items(i).Selected = False
                        Next i
                        lstRoomcategory.Items(intItemcnt).Selected = True
                        UltraGridViewOrder.DisplayLayout.Bands(0).AddNew()
                        UltraGridViewOrder.Rows(0).Cells(0).Value = intRoomCatId
                        UltraGridViewOrder.Rows(0).Cells(1).Value = 1
                        UltraGridViewOrder.Rows(0).Cells(2).Value = strRoomCatTxt
                        UltraGridViewOrder.Rows(intRowCnt).Cells(4).Value = 1

                        If UltraGridViewOrder.Rows(0).Cells(3).Text = "" Then
                            UltraGridViewOrder.Rows(0).Cells(3).Value = 0
                        End If
                    End If
                End If
                ' intPopup is a form field set to 1 in new mode on each iteration that reaches
                ' this line. It is not cleared in this routine, so a 1 left by an earlier call
                ' also opens the dialog.
                If strModeResort = "new" Then intPopup = 1
            Next
            If intPopup = 1 Then
                objfrmRoomTypeCharaterstic.ShowDialog()
            End If
            ' The branch is expanded only in new mode.
            If strModeResort = "new" Then
                TreDetails.Nodes(0).Expand()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Variant of the room category sync with the same removal pass but a different add pass. It
    ''' neither changes the list selection nor sets grid cell 4, and it does not stop after the
    ''' first added category.
    ''' </summary>
    Private Sub fillRoomCategoryTree()
        intCheckBox = 0
        Dim objfrmRoomTypeCharaterstic As New ReservationSystem.frmRoomTypeCharaterstic
        intFlag = 0
        intDelFlag = 0
        ' Local, so it starts at 0 on each call.
        Dim intShowPopup As Integer
        If blnFirstTime = True Then
            For intItemcnt = 0 To lstRoomcategory.Items.Count - 1
                If lstRoomcategory.Items(intItemcnt).Checked = False Then
                    strRoomCatTxt = lstRoomcategory.Items(intItemcnt).Text
                    intRoomCatId = lstRoomcategory.Items(intItemcnt).SubItems(1).Text
                    intNodeCnt = TreDetails.Nodes(0).Nodes.Count()
                    If intNodeCnt > 0 Then
                        For j = 0 To intNodeCnt - 1
                            intRoomCatNodeId = TreDetails.Nodes(0).Nodes(j).Name
                            If intRoomCatId = intRoomCatNodeId Then
                                intDelFlag = 1
                                intCmnRoomCatID = intRoomCatId
                                Dim msgbx As DialogResult
                                ' Same confirmation flow as fillRoomCategory_Tree, but after a
                                ' removal the list selection is left unchanged.
                                msgbx = CaldanixMessageBox.CaldanixMsgBox.Show("Are you sure you want to delete this record?", GStrMsgBoxCaption, CYButtons.YesNo, CYIcon.Warning)
                                If msgbx = Windows.Forms.DialogResult.Yes Then
                                    If checkUsage(MasterID, intRoomCatId, "RoomCategory", 0) = True Then
                                        CaldanixMessageBox.CaldanixMsgBox.Show("Data in use. Can't uncheck.", GStrMsgBoxCaption, CYButtons.OK, CYIcon.Stop)
                                        blnDeleteResort = True
                                        lstRoomcategory.Items(intItemcnt).Checked = True
                                        blnDeleteResort = False
                                        intCheckBox = 1
                                        objfrmRoomTypeCharaterstic.ShowDialog()
                                        Exit Sub
                                    Else
                                        TreDetails.Nodes(0).Nodes(j).Remove()
                                        intRowCnt = UltraGridViewOrder.Rows.Count
                                        For k = 0 To intRowCnt - 1
                                            ' Deletes at most one grid row, the first whose ID
                                            ' cell matches, then renumbers the remaining rows from
                                            ' 1.
                                            If UltraGridViewOrder.Rows(k).Cells(0).Value = intRoomCatId Then
                                                UltraGridViewOrder.Rows(k).Delete(False)
                                                Exit For
                                            End If
                                        Next
                                        intSlno = 0
                                        intRowCnt = UltraGridViewOrder.Rows.Count
                                        For k = 0 To intRowCnt - 1
                                            intSlno = intSlno + 1
                                            UltraGridViewOrder.Rows(k).Cells(1).Value = intSlno
                                            If UltraGridViewOrder.Rows(k).Cells(3).Text = "" Then
                                                UltraGridViewOrder.Rows(k).Cells(3).Value = 0
                                            End If
                                        Next
                                        blnDeleteResort = False
                                        Exit For
                                    End If
                                Else
                                    blnDeleteResort = True
                                    lstRoomcategory.Items(intItemcnt).Checked = True
                                    blnDeleteResort = False
                                    Exit Sub
                                End If
                            Else
                                intDelFlag = 0
                            End If
                        Next
                    Else
                        intDelFlag = 0
                        Exit For
                    End If
                End If
                If intDelFlag = 1 Then Exit For
            Next intItemcnt
        End If
        intFlag = 0
        ' Skipped whenever the removal pass removed a category.
        If intDelFlag = 0 Then
            For intItemcnt = 0 To lstRoomcategory.Items.Count - 1
                If lstRoomcategory.Items(intItemcnt).Checked = True Then
                    strRoomCatTxt = lstRoomcategory.Items(intItemcnt).Text
                    intRoomCatId = lstRoomcategory.Items(intItemcnt).SubItems(1).Text
                    intNodeCnt = TreDetails.Nodes(0).Nodes.Count()
                    If intNodeCnt > 0 Then
                        For j = 0 To intNodeCnt - 1
                            intRoomCatNodeId = TreDetails.Nodes(0).Nodes(j).Name
                            If intRoomCatId = intRoomCatNodeId Then
                                intFlag = 0
                                Exit For
                            Else
                                intFlag = 1
                            End If
                        Next
                        If intFlag = 1 Then
                            TreDetails.Nodes(0).Nodes.Add(intRoomCatId, strRoomCatTxt)
                            TreDetails.Nodes(0).Nodes(intNodeCnt).Nodes.Add("Room Types")
                            ' The new grid row sits at the old row count, so its serial is that
                            ' count plus one.
                            intRowCnt = UltraGridViewOrder.Rows.Count
                            UltraGridViewOrder.DisplayLayout.Bands(0).AddNew()
                            UltraGridViewOrder.Rows(intRowCnt).Cells(0).Value = intRoomCatId
                            UltraGridViewOrder.Rows(intRowCnt).Cells(1).Value = intRowCnt + 1
                            UltraGridViewOrder.Rows(intRowCnt).Cells(2).Value = strRoomCatTxt
                            If UltraGridViewOrder.Rows(intRowCnt).Cells(3).Text = "" Then
                                UltraGridViewOrder.Rows(intRowCnt).Cells(3).Value = 0
                            End If
                        End If
                    Else
                        ' Writes grid row 0 directly, relying on the grid being empty while the
                        ' category branch is empty.
                        TreDetails.Nodes(0).Nodes.Add(intRoomCatId, strRoomCatTxt)
                        TreDetails.Nodes(0).Nodes(intNodeCnt).Nodes.Add("Room Types")
                        UltraGridViewOrder.DisplayLayout.Bands(0).AddNew()
                        UltraGridViewOrder.Rows(0).Cells(0).Value = intRoomCatId
                        UltraGridViewOrder.Rows(0).Cells(1).Value = 1
                        UltraGridViewOrder.Rows(0).Cells(2).Value = strRoomCatTxt
                        If UltraGridViewOrder.Rows(0).Cells(3).Text = "" Then
                            UltraGridViewOrder.Rows(0).Cells(3).Value = 0
                        End If
                    End If
                    ' The dialog opens for each checked item, including ones already in the tree.
                    ' For the first checked item it opens only in new mode; for later items it
                    ' opens in any mode, because intShowPopup is set to 1 unconditionally below.
                    ' Example: in edit mode with three checked items it opens twice.
                    If strModeResort = "new" Then intShowPopup = 1
                    If intShowPopup = 1 Then
                        objfrmRoomTypeCharaterstic.ShowDialog()
                    End If
                    intShowPopup = 1
                    ' In new mode the branch is expanded once for each checked item.
                    If strModeResort = "new" Then
                        TreDetails.Nodes(0).Expand()
                    End If
                End If
            Next intItemcnt
        End If
    End Sub

End Class
