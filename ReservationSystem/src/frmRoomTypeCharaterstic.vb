' Lets the user choose which room types, loaded from the roomtype table for the current company,
' belong to a room category on the parent resort form, and writes that choice back into the
' parent's tree. Load fills and pre-ticks the list, OK rebuilds the category's room-type child
' nodes, and Cancel rolls back a category that was just added. The global strModeResort ("new" or
' "edit") and intCheckBox pick the path. When intCheckBox is 1, an existing category is being
' edited through intRoomCatSelectedNode, which Load sets and OK reads. blnFirst gates the in-use
' check that runs when an item is unticked.
Imports CommonModule

Public Class frmRoomTypeCharaterstic
    Dim strRoomCatTxt As String
    ''' <summary>
    ''' Category id, read as text from the second column of the parent's selected list item.
    ''' </summary>
    Dim intRoomCatId As String
    Dim intRoomTypeId As Integer
    ''' <summary>
    ''' Form-level loop counters. Load and the reverse removal in OK use these rather than locals.
    ''' </summary>
    Dim i As Integer
    Dim j As Integer
    Dim k As Integer
    ''' <summary>
    ''' When True, unticking a list item runs the in-use check. It is lowered around programmatic
    ''' tick changes so the handler lets them through.
    ''' </summary>
    Dim blnFirst As Boolean
    ''' <summary>
    ''' Count of category nodes under the tree root. The last one, at intNodeCount - 1, is treated
    ''' as the category just added.
    ''' </summary>
    Dim intNodeCount As Integer

    Private Sub frmRoomTypeCharaterstic_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = e.KeyCode
        ' Escape closes the form without logging or rollback, unlike Cancel.
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmRoomTypeCharaterstic_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strQuery As String

        Try
            ' Loads two columns: the description becomes the item text and roomtypeid becomes
            ' SubItems(1), which every later lookup uses as the id.
            objclscommRes.fnInsertListView(lstRoomType, "Select roomDescription,roomtypeid  from roomtype where companyid= " & GintCompanyID & "  order by roomDescription", 2)
            For k = 0 To lstRoomType.Items.Count - 1
                lstRoomType.Items(k).Checked = False
            Next
            ' In edit mode the in-use check is armed before the user touches any box.
            If strModeResort = "edit" Then
                blnFirst = True
            End If
            Me.Text = "Room Cateogry-" & objfrmResorts.lstRoomcategory.SelectedItems(0).Text
            If intCheckBox = 1 Then
                strRoomCatTxt = objfrmResorts.lstRoomcategory.SelectedItems(0).Text
                intRoomCatId = objfrmResorts.lstRoomcategory.SelectedItems(0).SubItems(1).Text
                ' Finds the category node whose text matches the selected category and keeps its
                ' index in intRoomCatSelectedNode, so OK can rebuild the same node. Room-type
                ' nodes sit under that node's first child, and each node's Name holds a room type
                ' id that is compared with column 1 to tick the list. For example, a node named 7
                ' ticks the row whose second column is 7.
                For i = 0 To objfrmResorts.TreDetails.Nodes(0).Nodes.Count - 1
                    If strRoomCatTxt = objfrmResorts.TreDetails.Nodes(0).Nodes(i).Text Then
                        intRoomCatSelectedNode = i
                        For j = 0 To objfrmResorts.TreDetails.Nodes(0).Nodes(i).Nodes(0).Nodes.Count - 1
                            intRoomTypeId = CInt(objfrmResorts.TreDetails.Nodes(0).Nodes(i).Nodes(0).Nodes(j).Name)
                            For k = 0 To lstRoomType.Items.Count - 1
                                If intRoomTypeId = lstRoomType.Items(k).SubItems(1).Text Then
                                    ' blnFirst is lowered while ticking so the ItemChecked handler
                                    ' ignores the change, then raised again. It therefore ends
                                    ' True after any match, whatever the mode.
                                    blnFirst = False
                                    lstRoomType.Items(k).Checked = True
                                    blnFirst = True
                                End If
                            Next
                        Next
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim intRoomTypeId As Integer
        Dim strRoomType As String
        Dim i As Integer

        Try
            objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, ClsCommonDB.Activity.Clicked_OK_Button, Me, "None", "None")

            ' At least one room type is required. With none ticked, a message is shown and the
            ' form stays open.
            If lstRoomType.CheckedItems.Count = 0 Then
                FiesMessageBox.FiesMsgBox.Show("Select" & " Room Type(s)", GStrMsgBoxCaption, , )
                Exit Sub
            End If

            ' New or edit mode with intCheckBox other than 1: ticked types are appended, keyed by
            ' room type id, under the first child of the last category node. Existing children are
            ' not cleared first.
            If strModeResort = "new" And intCheckBox <> 1 Then
                intNodeCount = objfrmResorts.TreDetails.Nodes(0).Nodes.Count
                For i = 0 To lstRoomType.Items.Count - 1
                    If lstRoomType.Items(i).Checked = True Then
                        strRoomType = lstRoomType.Items(i).Text
                        intRoomTypeId = lstRoomType.Items(i).SubItems(1).Text
                        objfrmResorts.TreDetails.Nodes(0).Nodes(intNodeCount - 1).Nodes(0).Nodes.Add(intRoomTypeId, strRoomType)
                    End If
                Next
                objfrmResorts.TreDetails.Nodes(0).ExpandAll()
            End If
            If strModeResort = "edit" And intCheckBox <> 1 Then
                intNodeCount = objfrmResorts.TreDetails.Nodes(0).Nodes.Count
                For i = 0 To lstRoomType.Items.Count - 1
                    If lstRoomType.Items(i).Checked = True Then
                        strRoomType = lstRoomType.Items(i).Text
                        intRoomTypeId = lstRoomType.Items(i).SubItems(1).Text
                        objfrmResorts.TreDetails.Nodes(0).Nodes(intNodeCount - 1).Nodes(0).Nodes.Add(intRoomTypeId, strRoomType)
                    End If
                Next
                objfrmResorts.TreDetails.Nodes(0).ExpandAll()
            End If


            If intCheckBox = 1 Then
                ' Removes the selected category's existing room types from last to first, because
                ' removing a node shifts the indices of those after it. The ticked ones are then
                ' added back, so the node ends up matching the list exactly.
                For Me.i = objfrmResorts.TreDetails.Nodes(0).Nodes(intRoomCatSelectedNode).Nodes(0).Nodes.Count - 1 To 0 Step -1
                    objfrmResorts.TreDetails.Nodes(0).Nodes(intRoomCatSelectedNode).Nodes(0).Nodes(Me.i).Remove()
                Next
                For i = 0 To lstRoomType.Items.Count - 1
                    If lstRoomType.Items(i).Checked = True Then
                        strRoomType = lstRoomType.Items(i).Text
                        intRoomTypeId = lstRoomType.Items(i).SubItems(1).Text
                        objfrmResorts.TreDetails.Nodes(0).Nodes(intRoomCatSelectedNode).Nodes(0).Nodes.Add(intRoomTypeId, strRoomType)
                    End If
                Next
                objfrmResorts.TreDetails.Nodes(0).ExpandAll()
            End If
            ' Shared flag raised on every successful OK, just before the form closes.
            blnFirstTime = True
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Dim intRoomCatId As Integer
        Dim intRowCnt As Integer

        Try
            objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, ClsCommonDB.Activity.Clicked_Cancel_Button, Me, "None", "None")

            ' Cancel on a newly added category rolls it back. It reads the category id from the
            ' last node's Name, removes that node, deletes the last row of UltraGridViewOrder, and
            ' unticks the ticked entry with that id in the parent's category list.
            If (strModeResort = "new" Or strModeResort = "edit") And intCheckBox <> 1 Then
                intNodeCount = objfrmResorts.TreDetails.Nodes(0).Nodes.Count
                intRoomCatId = CInt(objfrmResorts.TreDetails.Nodes(0).Nodes(intNodeCount - 1).Name)
                objfrmResorts.TreDetails.Nodes(0).Nodes(intNodeCount - 1).Remove()
                intRowCnt = objfrmResorts.UltraGridViewOrder.Rows.Count
                objfrmResorts.UltraGridViewOrder.Rows(intRowCnt - 1).Delete(False)
                For i = 0 To objfrmResorts.lstRoomcategory.Items.Count - 1
                    If objfrmResorts.lstRoomcategory.Items(i).Checked = True Then
                        If CDbl(objfrmResorts.lstRoomcategory.Items(i).SubItems(1).Text) = intRoomCatId Then
                            ' blnDeleteResort is True only while this programmatic untick runs.
                            blnDeleteResort = True
                            objfrmResorts.lstRoomcategory.Items(i).Checked = False
                            blnDeleteResort = False
                            ' The form closes only from inside a match. If no ticked category has
                            ' that id, it stays open.
                            Me.Close()
                        End If
                    End If
                Next i
            Else
                ' When intCheckBox is 1 there is nothing to roll back, so Cancel just closes.
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub lstRoomType_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lstRoomType.ItemChecked
        ' Only an untick is tested. If checkUsage reports the room type as used for MasterID and
        ' intCmnRoomCatID, the tick is restored with blnFirst lowered, so the restore is not
        ' tested again.
        If blnFirst = True Then
            If e.Item.Checked = False Then
                If objfrmResorts.checkUsage(MasterID, CInt(e.Item.SubItems(1).Text), "RoomType", intCmnRoomCatID) = True Then
                    FiesMessageBox.FiesMsgBox.Show("Data in use. Can't uncheck.", GStrMsgBoxCaption, , )
                    blnFirst = False
                    e.Item.Checked = True
                    blnFirst = True
                    Exit Sub
                End If
            End If
        End If

    End Sub

    Private Sub lstRoomType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstRoomType.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the list moves focus to OK rather than confirming directly.
            cmdOK.Focus()
        End If
    End Sub

    'NOTHING BELOW THIS LINE *********************************************************************************************
End Class
