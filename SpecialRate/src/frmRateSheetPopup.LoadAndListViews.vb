' Loads the room categories, room types and meal plans linked to the current resort and company
' into three checkable lists when the form opens. When intAccoFlag is 2, it then pre-checks the
' entries already used by the active row of the rates grid on objfrmRates. Enter moves focus from
' category to type to meal plans and on to OK, and Shift+Enter steps back. The shared fields i and
' j are the loop counters for every method here, so one loop must not call another method that
' also uses them. Small helpers check items by ID, set all checks at once, or report whether
' anything is checked, and OK logs a Redo activity before calling fnCmdOk.
Partial Friend Class frmRateSheetPopup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the checks, fills the lists and then restores prior selections, in that order,
    ''' because fncheckLvw matches against items that exist only after the lists are filled.
    ''' </summary>
    Private Sub frmRateSheetPopup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            ' fncheckLvw compares grid cell back colours with this colour, and a meal column whose
            ' cell has it is not treated as selected.
            CellColor = System.Drawing.ColorTranslator.FromOle((RGB(239, 176, 173)))
            intCheck = 0
            intChkedFlag = 3
            Dim intResortId As Integer = resId
            lvwRoomCategory.Visible = True
            lvwRoomType.Visible = True
            lvwMealPlans.Visible = True
            For Me.i = 0 To lvwRoomCategory.Items.Count - 1
                lvwRoomCategory.Items(i).Checked = False
            Next
            For Me.i = 0 To lvwRoomType.Items.Count - 1
                lvwRoomType.Items(i).Checked = False
            Next
            For Me.i = 0 To lvwMealPlans.Items.Count - 1
                lvwMealPlans.Items(i).Checked = False
            Next
            ' Each query selects description, code and ID in that order; the ID ends up as
            ' SubItems(2), which fncheckLvw and CheckingListview compare against.
            objclsComnRes.fnInsertListView(lvwRoomCategory, "select rc.RoomCategoryDescription, rc.RoomCategoryCode, rc.RoomCategoryID " & _
                        " from RoomCategory rc (nolock),ResortRoomCategory rrc (nolock) where " & _
                        " rc.companyid=rrc.companyid and rc.RoomCategoryID = rrc.RoomCategoryID  and rrc.ResortID =  " & resId & _
                          "  and rrc.companyId= " & GintCompanyID & " And Active=1 order by rrc.dorder", 3)
            objclsComnRes.fnInsertListView(lvwRoomType, "select RoomDescription, RoomTypeCode, RoomTypeID " & _
                        "from RoomType (nolock) where companyId=" & GintCompanyID & " and RoomTypeID IN (Select RoomTypeID from ResortRoomType (nolock) Where ResortID=" & resId & _
                        " AND companyid=" & GintCompanyID & " )order by dorder", 3)
            objclsComnRes.fnInsertListView(lvwMealPlans, "select MealDescription,MealCode,MealID from MealPlans (nolock) where " & _
                        "companyId=" & GintCompanyID & " AND MealID IN(Select MealID from ResortMealPlans (nolock) Where ResortID=" & resId & _
                        " AND companyid=" & GintCompanyID & " )order by dorder", 3)

            ' intCheck becomes 1 only in the edit case, where intAccoFlag is 2.
            fncheckLvw()
            If intAccoFlag = 2 Then
                intCheck = 1
            End If
            ' Selecting the first category gives the Enter-key navigation a starting item.
            If lvwRoomCategory.Items.Count > 0 Then
                Me.lvwRoomCategory.Items(0).Selected = True
            End If
        Catch Exc As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", Exc, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
        ' Runs after the Try block, so it is reset even when loading fails.
        blnRateSheetPopupFirst = False

    End Sub
    ''' <summary>
    ''' Unchecks every list and then, in edit mode, checks what the active grid row's period already
    ''' uses.
    ''' </summary>
    Private Sub fncheckLvw()
        For Me.i = 0 To Me.lvwRoomCategory.Items.Count - 1
            lvwRoomCategory.Items(i).Checked = False
        Next
        For Me.i = 0 To lvwRoomType.Items.Count - 1
            lvwRoomType.Items(i).Checked = False
        Next
        For Me.i = 0 To lvwMealPlans.Items.Count - 1
            lvwMealPlans.Items(i).Checked = False
        Next
        If intAccoFlag = 2 Then
            intCheckID = -1
            ' Column 2 of the grid holds the period, and only rows of the same period as the
            ' active row are considered.
            strPeriod = CStr(objfrmRates.ugRoomRateMstr.ActiveRow.Cells(2).Value)
            intrcount = objfrmRates.ugRoomRateMstr.Rows.Count
            ' Column 0 holds the room category ID. intCheckID skips adjacent repeats: rows with
            ' categories 4, 4, 7 search the list only for 4 and then 7. A repeat that is not
            ' adjacent is searched again, which just re-checks the same item.
            For Me.i = 0 To intrcount - 1
                If strPeriod = objfrmRates.ugRoomRateMstr.Rows(i).Cells(2).Value Then
                    introomCatId = CInt(objfrmRates.ugRoomRateMstr.Rows(i).Cells(0).Value)
                    If introomCatId <> intCheckID Then
                        For Me.j = 0 To Me.lvwRoomCategory.Items.Count - 1
                            ' The integer is compared with the sub item's text, so the text is
                            ' converted to a number for the comparison.
                            If introomCatId = lvwRoomCategory.Items(j).SubItems.Item(2).Text Then
                                lvwRoomCategory.Items(j).Checked = True
                                Exit For
                            End If
                        Next
                        intCheckID = introomCatId
                    End If
                End If
                If i = intrcount - 1 Then
                    Exit For
                End If
            Next
            ' The same pass for room types, which reads column 1 of the grid.
            intCheckID = -1
            intrcount = objfrmRates.ugRoomRateMstr.Rows.Count
            For Me.i = 0 To intrcount - 1
                If strPeriod = objfrmRates.ugRoomRateMstr.Rows(i).Cells(2).Value Then
                    introomTypeId = CInt(objfrmRates.ugRoomRateMstr.Rows(i).Cells(1).Value)
                    If introomTypeId <> intCheckID Then
                        For Me.j = 0 To Me.lvwRoomType.Items.Count - 1
                            If introomTypeId = lvwRoomType.Items(j).SubItems.Item(2).Text Then
                                lvwRoomType.Items(j).Checked = True
                                Exit For
                            End If
                        Next
                        intCheckID = introomTypeId
                    End If
                End If
                If i = intrcount - 1 Then
                    Exit For
                End If
            Next
            Dim introw As Integer
            introw = objfrmRates.ugRoomRateMstr.ActiveRow.Index
            ' Meal columns run from index 5 up to three below the column count, which leaves out
            ' the last two columns. With 12 columns, columns 5 to 9 are examined.
            intrcount = objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count
            For Me.i = 5 To intrcount - 3
                If objfrmRates.ugRoomRateMstr.Rows(introw).Cells(i).Appearance.BackColor <> CellColor Then
                    ' The header caption is the meal code. It is turned into a description because
                    ' the meal list's visible text is the description.
                    strMealCode = objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(i).Header.Caption
                    If Not objfrmRates.ugRoomRateMstr.DisplayLayout.Bands(0).Columns(i).Hidden And objfrmRates.ugRoomRateMstr.ActiveRow.Cells(i).Appearance.BackColor <> CellColor Then
                        ' Single quotes in the code are doubled so that the value stays inside the
                        ' SQL string literal.
                        strMealDesc = objclsComnRes.fnReturnField("select mealdescription from mealplans where mealcode='" & Replace(strMealCode, "'", "''") & "' and companyid =" & GintCompanyID & "")
                        For Me.j = 0 To Me.lvwMealPlans.Items.Count - 1
                            If strMealDesc = lvwMealPlans.Items(j).Text Then
                                lvwMealPlans.Items(j).Checked = True
                                Exit For
                            End If
                        Next
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Checks every item, not only the first, whose trimmed third column equals the trimmed code.
    ''' Items that do not match keep their current check state.
    ''' </summary>
    Private Sub CheckingListview(ByRef lvwObject As System.Windows.Forms.ListView, ByRef StrCode As String)
        Dim intCounter As Short
        For intCounter = 0 To lvwObject.Items.Count - 1
            If Trim(lvwObject.Items(intCounter).SubItems(2).Text) = Trim(StrCode) Then
                lvwObject.Items.Item(intCounter).Checked = True
            End If
        Next
    End Sub
    Private Sub lvwMealPlans_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles lvwMealPlans.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division moves the modifier bits down. Shift alone (&H10000) gives 1, Ctrl gives
        ' 2 and Alt gives 4, so Shift = 1 holds only when Shift is the sole modifier.
        Dim Shift As Short = eventArgs.KeyData \ &H10000


        ' Enter leaves the last list by enabling OK and focusing it. Shift+Enter returns to room
        ' types.
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            If Shift = 1 Then
                lvwRoomType.Focus()
            Else
                cmdOK.Enabled = True
                cmdOK.Focus()
            End If
        End If
    End Sub
    Private Sub lvwMealPlans_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles lvwMealPlans.KeyPress
        ' Key characters pass through unchanged, and a character of code 0 is marked handled so
        ' the list ignores it.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


    Private Sub lvwRoomCategory_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles lvwRoomCategory.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Enter always moves forward to room types and selects the first type, when there is one.
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            lvwRoomType.Focus()
            If lvwRoomType.Items.Count > 0 Then
                Me.lvwRoomType.Items(0).Selected = True
            End If
        End If
    End Sub
    Private Sub lvwRoomCategory_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles lvwRoomCategory.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub lvwRoomType_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles lvwRoomType.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Shift+Enter goes back to categories. Plain Enter goes on to meal plans and selects its
        ' first entry.
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            If Shift = 1 Then
                lvwRoomCategory.Focus()
            Else
                lvwMealPlans.Focus()
                If lvwMealPlans.Items.Count > 0 Then
                    Me.lvwMealPlans.Items(0).Selected = True
                End If
            End If
        End If
    End Sub

    Private Sub lvwRoomType_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles lvwRoomType.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Sets every item to the same checked state. An empty list is left unchanged.
    ''' </summary>
    Private Sub ToCheckAllItemsinListView(ByRef lvwObject As System.Windows.Forms.ListView, ByRef blnCheck As Boolean)
        Dim intCounter As Short
        For intCounter = 0 To lvwObject.Items.Count - 1
            lvwObject.Items.Item(intCounter).Checked = blnCheck
        Next

    End Sub
    ''' <summary>
    ''' Returns False for an empty list or when nothing is checked.
    ''' </summary>
    Private Function fnListViewChecked(ByVal lvwObject As System.Windows.Forms.ListView) As Boolean
        Return lvwObject.CheckedItems.Count > 0
    End Function
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' The activity is logged before fnCmdOk runs, so it is recorded even if that call fails.
        objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceid, CommonModule.ClsCommonDB.[Activity].Redo, Me, "None", "None")
        fnCmdOk()
    End Sub

End Class
