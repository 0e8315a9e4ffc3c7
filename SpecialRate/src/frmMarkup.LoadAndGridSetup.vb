' Sets up the tour operator markup form when it loads. In Tour Operator mode it first resizes and
' moves the rate grids, depending on the rate sheet type and a per-company meal plan setting. It
' then picks the reference number. It fills the tour operator list with operators that have no
' rate sheet header yet for that reference, mode and company, and ticks the ones that already have
' rate sheets. ugTourGridSettings adds the grid columns before fillsubGrids runs. Last, each
' grid's first row is activated. blnCellUpdate stays False for the whole load and is set True only
' at the end.
Option Strict Off
Option Explicit On

Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Partial Friend Class frmMarkup
    Inherits System.Windows.Forms.Form

#Region "Variable Declartion"

#End Region

    ''' <summary>
    ''' The order matters: layout first, then the reference number, the list, the columns, the data,
    ''' and activation last.
    ''' </summary>
    Private Sub frmMarkup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Used as the list item index in the loop that ticks operators already on rate sheets.
        Dim i As Integer
        Try
            ' Only Tour Operator mode changes the layout. The meal plan flag is read from the
            ' company's settings row, and Option Strict Off lets the returned field go into a
            ' Boolean implicitly.
            If strSelectedMode = "Tour Operator" Then
                blnMealPlan = objclsComnRes.fnReturnField("select seperateMealPlanMarkup from settings where companyid=" & CStr(GintCompanyID) & "")
                ' With the rate sheet type set, the meal plan grid stays visible unless the
                ' company keeps no separate meal plan markup. In that case the six rate grids
                ' shrink to width 312 and stack at x 456.
                If blnRateSheetType = True Then
                    ugMealPlanMarkup.Visible = True
                    If blnMealPlan = False Then
                        ugTourRoomRate.Width = 312
                        ugTourRoomRateChild.Width = 312
                        ugTourTransRate.Width = 312
                        ugTourTransChildRate.Width = 312
                        ugTourFacilityRate.Width = 312
                        ugTourSuppRate.Width = 312

                        ugTourRoomRate.Location = New System.Drawing.Point(456, 46)
                        ugTourRoomRateChild.Location = New System.Drawing.Point(456, 139)
                        ugTourTransRate.Location = New System.Drawing.Point(456, 233)
                        ugTourTransChildRate.Location = New System.Drawing.Point(456, 325)
                        ugTourFacilityRate.Location = New System.Drawing.Point(456, 417)
                        ugTourSuppRate.Location = New System.Drawing.Point(456, 509)
                        ugMealPlanMarkup.Visible = False
                    End If
                Else
                    ' Without the rate sheet type, the meal plan grid is always hidden. The six
                    ' grids stack at x 456 with tops at 46, 139, 233, 325, 417 and 509, so the
                    ' gaps are 93, 94, 92, 92 and 92 pixels.
                    ugTourRoomRate.Width = 312
                    ugTourRoomRateChild.Width = 312
                    ugTourTransRate.Width = 312
                    ugTourTransChildRate.Width = 312
                    ugTourFacilityRate.Width = 312
                    ugTourSuppRate.Width = 312

                    ugTourRoomRate.Location = New System.Drawing.Point(456, 46)
                    ugTourRoomRateChild.Location = New System.Drawing.Point(456, 139)
                    ugTourTransRate.Location = New System.Drawing.Point(456, 233)
                    ugTourTransChildRate.Location = New System.Drawing.Point(456, 325)
                    ugTourFacilityRate.Location = New System.Drawing.Point(456, 417)
                    ugTourSuppRate.Location = New System.Drawing.Point(456, 509)
                    ugMealPlanMarkup.Visible = False
                End If
            End If
            ' GintMode 0 shows the rates icon, and any other value shows the special rate icon.
            If GintMode = 0 Then
                Me.Icon = My.Resources.rates1
            Else
                Me.Icon = My.Resources.special_rate
            End If
            ' Held False until the load finishes, so any code that tests it during loading sees
            ' False.
            blnCellUpdate = False
            ' intSprate is the sprate filter value in every rate sheet query below.
            intSprate = GintMode
            ' In duplicate mode the reference comes from intTourOpID. Otherwise it is cell 0 of
            ' the first selected row in the rates form's tour operator grid. With no selected row,
            ' Rows(0) throws and the Catch below handles it.
            If Strmode = "duplicate" Then
                intRefno = intTourOpID
                Me.Text = "Tour Operator List"
            Else
                Me.Text = "Tour Operator Markup"
                intRefno = objfrmRates.ugTourOprator.Selected.Rows(0).Cells(0).Value
            End If
            ' Clears the grids before they are filled again.
            clearGrids()
            If blnRateSheetType = True Then
                If objfrmMarkup.Width = 457 Then
                    ' When the markup form's width is 457, operators are filtered only by
                    ' reference, sprate and company. The toid > 0 test drops ids of zero and
                    ' below, and the 2 asks for two list columns: name and toid.
                    objclsComnRes.fnInsertListView(lvwTourOp, "select Toname, toid from Touroperator where toid not in (select toid from  ratesheetheader where RefNo= " & intRefno & " and sprate=" & intSprate & "  and companyid = " & GintCompanyID & " ) and toid > 0 and companyid= " & GintCompanyID & "order by toname", 2)
                Else
                    ' In any other width, the filter also matches RateCodePeriodID from cell 5 of
                    ' the selected rates row. Single quotes are doubled so the value stays inside
                    ' its SQL string literal.
                    objclsComnRes.fnInsertListView(lvwTourOp, "select Toname,toid from Touroperator where toid not in (select toid from ratesheetheader rh left outer join ratesheetdetail rd on rh.CompanyId= rd.CompanyID and rh.RateSheetId= rd.RateSheetID   where RefNo= " & intRefno & "  and sprate=" & intSprate & " and rh.companyid = " & GintCompanyID & "   and RateCodePeriodID= '" & Replace(Convert.ToString(objfrmRates.ugTourOprator.Selected.Rows(0).Cells(5).Value), "'", "''") & "' ) and toid >  0 and companyid = " & GintCompanyID & " order by toname  ", 2)
                End If

                ' Reads every toid on rate sheets for this reference and sprate. This query is not
                ' limited by rate code period.
                dr = objclsComnRes.fnReturnRecordset("select toid from ratesheetheader rh left outer join ratesheetdetail rd on rh.CompanyId= rd.CompanyID and rh.RateSheetId= rd.RateSheetID   where RefNo= " & intRefno & "  and sprate=" & intSprate & " and rh.companyid = " & GintCompanyID)
                i = 0
                If dr.HasRows Then
                    ' For each toid row, every list item whose second column equals that toid is
                    ' ticked. The loop ends when Read returns False.
                    Do While 1 = 1
                        For i = 0 To lvwTourOp.Items.Count - 1
                            If lvwTourOp.Items(i).SubItems(1).Text = dr.Item("toid") Then
                                lvwTourOp.Items(i).Checked = True
                            End If
                        Next
                        If dr.Read = False Then Exit Do
                    Loop
                End If
            Else
                ' Without the rate sheet type, only operators with no header are listed, and none
                ' are ticked.
                objclsComnRes.fnInsertListView(lvwTourOp, "select Toname, toid from Touroperator where toid not in (select toid from  ratesheetheader where RefNo= " & intRefno & " and sprate=" & intSprate & "  and companyid = " & GintCompanyID & " ) and toid > 0 and companyid= " & GintCompanyID & "order by toname", 2)
            End If
            ' The unbound columns must exist before fillsubGrids puts rows into these grids.
            ugTourGridSettings()
            fillsubGrids()

            ' Only the room grid gets focus. Its first row's Maxlimit Rate cell (index 2) is
            ' activated.
            If ugTourRoomRate.Rows.Count > 0 Then


                ugTourRoomRate.Focus()
                ugTourRoomRate.Rows(0).Activated = True
                ugTourRoomRate.Rows(0).Cells(2).Activated = True


                ' Queues an F2 key press, which puts the active cell into edit mode once the
                ' message is processed.
                SendKeys.Send("{F2}")
            End If

            ' The other grids only activate their first row and do not take focus. An empty grid
            ' is skipped.
            If ugTourRoomRateChild.Rows.Count > 0 Then
                ugTourRoomRateChild.Rows(0).Activated = True

            End If
            If ugTourTransRate.Rows.Count > 0 Then
                ugTourTransRate.Rows(0).Activated = True

            End If
            If ugTourTransChildRate.Rows.Count > 0 Then
                ugTourTransChildRate.Rows(0).Activated = True

            End If
            If ugTourFacilityRate.Rows.Count > 0 Then
                ugTourFacilityRate.Rows(0).Activated = True

            End If
            If ugTourSuppRate.Rows.Count > 0 Then
                ugTourSuppRate.Rows(0).Activated = True

            End If
            If ugMealPlanMarkup.Rows.Count > 0 Then
                ugMealPlanMarkup.Rows(0).Activated = True

            End If

            ' The list view takes focus last, and its first item is focused and selected.
            If lvwTourOp.Items.Count > 0 Then
                lvwTourOp.Focus()
                lvwTourOp.Items.Item((0)).Focused = True
                lvwTourOp.Items.Item((0)).Selected = True

            End If
            ' blnMarkupFirstTime is set False here to mark that the first load has finished.
            blnCellUpdate = True
            blnMarkupFirstTime = False

        Catch ex As Exception
            ' Any failure is logged with the company, user and interface ids, then shown with the
            ' standard message box caption.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    ''' <summary>
    ''' Adds unbound columns keyed "0", "1", and so on, to each grid. Column 0 holds the id and
    ''' column 1 the read-only name. The markup columns take masked input, and clicking a cell
    ''' starts editing with its text selected.
    ''' </summary>
    Private Sub ugTourGridSettings()

        Try
            'room setting

            ugTourRoomRate.DisplayLayout.Bands(0).Columns.Add(CStr(0), "catId")
            ugTourRoomRate.DisplayLayout.Bands(0).Columns.Add(CStr(1), "Room Category")
            ugTourRoomRate.DisplayLayout.Bands(0).Columns.Add(CStr(2), "Maxlimit Rate")
            ugTourRoomRate.DisplayLayout.Bands(0).Columns.Add(CStr(3), "Room Markup")

            ugTourRoomRate.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            ugTourRoomRate.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
            ' The mask 999999.99 allows up to six whole digits and two decimals, so 123456.78 fits
            ' but a seven-digit amount does not.
            ugTourRoomRate.DisplayLayout.Bands(0).Columns(3).MaskInput = "999999.99"
            ugTourRoomRate.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None


            'room Child setting
            ugTourRoomRateChild.DisplayLayout.Bands(0).Columns.Add(CStr(0), "catId")
            ugTourRoomRateChild.DisplayLayout.Bands(0).Columns.Add(CStr(1), "Room Category")
            ugTourRoomRateChild.DisplayLayout.Bands(0).Columns.Add(CStr(2), "Child Markup")

            ugTourRoomRateChild.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            ugTourRoomRateChild.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
            ugTourRoomRateChild.DisplayLayout.Bands(0).Columns(2).MaskInput = "999999.99"
            ugTourRoomRateChild.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None

            'transfer


            ugTourTransRate.DisplayLayout.Bands(0).Columns.Add(CStr(0), "TransID")
            ugTourTransRate.DisplayLayout.Bands(0).Columns.Add(CStr(1), "Transfer")
            ugTourTransRate.DisplayLayout.Bands(0).Columns.Add(CStr(2), "Markup")

            ugTourTransRate.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            ugTourTransRate.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
            ugTourTransRate.DisplayLayout.Bands(0).Columns(2).MaskInput = "999999.99"
            ugTourTransRate.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None

            'transfer child setting
            ugTourTransChildRate.DisplayLayout.Bands(0).Columns.Add(CStr(0), "TransID")
            ugTourTransChildRate.DisplayLayout.Bands(0).Columns.Add(CStr(1), "Transfer")
            ugTourTransChildRate.DisplayLayout.Bands(0).Columns.Add(CStr(2), "Child Markup")
            ' Transfer child rows have two editable amounts, child and infant, and both use the
            ' same mask.
            ugTourTransChildRate.DisplayLayout.Bands(0).Columns.Add(CStr(3), "Infant Markup")
            ugTourTransChildRate.DisplayLayout.Bands(0).Columns(3).MaskInput = "999999.99"

            ugTourTransChildRate.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            ugTourTransChildRate.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
            ugTourTransChildRate.DisplayLayout.Bands(0).Columns(2).MaskInput = "999999.99"
            ugTourTransChildRate.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None

            'Facility setting
            ugTourFacilityRate.DisplayLayout.Bands(0).Columns.Add(CStr(0), "FacID")
            ugTourFacilityRate.DisplayLayout.Bands(0).Columns.Add(CStr(1), "Facility")
            ugTourFacilityRate.DisplayLayout.Bands(0).Columns.Add(CStr(2), "Markup")

            ugTourFacilityRate.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            ugTourFacilityRate.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
            ugTourFacilityRate.DisplayLayout.Bands(0).Columns(2).MaskInput = "999999.99"
            ugTourFacilityRate.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None

            'supplement
            ugTourSuppRate.DisplayLayout.Bands(0).Columns.Add(CStr(0), "SupID")
            ugTourSuppRate.DisplayLayout.Bands(0).Columns.Add(CStr(1), "Supplement")
            ugTourSuppRate.DisplayLayout.Bands(0).Columns.Add(CStr(2), "Markup")

            ugTourSuppRate.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            ugTourSuppRate.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
            ugTourSuppRate.DisplayLayout.Bands(0).Columns(2).MaskInput = "999999.99"
            ugTourSuppRate.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None


            'Meal Plan 
            ugMealPlanMarkup.DisplayLayout.Bands(0).Columns.Add(CStr(0), "MealPlanID")
            ugMealPlanMarkup.DisplayLayout.Bands(0).Columns.Add(CStr(1), "Meal Plan")
            ugMealPlanMarkup.DisplayLayout.Bands(0).Columns.Add(CStr(2), "Markup in value Per Pax")
            ' Only the meal plan grid hides its id column here. Its name column is also set to 135
            ' pixels wide.
            ugMealPlanMarkup.DisplayLayout.Bands(0).Columns(0).Hidden = True
            ugMealPlanMarkup.DisplayLayout.Bands(0).Columns(1).Width = 135
            ugMealPlanMarkup.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            ugMealPlanMarkup.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
            ugMealPlanMarkup.DisplayLayout.Bands(0).Columns(2).MaskInput = "999999.99"
            ugMealPlanMarkup.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None

        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try

    End Sub

End Class
