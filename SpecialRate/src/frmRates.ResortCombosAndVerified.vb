' Event handlers for the rates form's resort combos, verified checkbox and close button. Picking a
' resort in cboResort prefills the rate code and description for new records. Choosing a resort in
' cboToResort clears the tour operator grid and list, stores the resort in resId and reloads
' through fillGrids. For rate sheets, the list is then refilled from the grid's first row. The
' verified checkbox locks or unlocks the period and rate editing controls, and the close button
' logs the action before closing.
Option Strict Off
Option Explicit On
Imports VelraLia
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form


    Private Sub cboResort_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboResort.KeyPress
        ' Enter moves focus on with a Tab only while fraNewPeriod is enabled, and otherwise keeps
        ' its code. Every other key is uppercased, so 'a' (97) becomes 'A' (65). A resulting code
        ' of 0 marks the key as handled, which suppresses it.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
                If fraNewPeriod.Enabled = True Then
                    System.Windows.Forms.SendKeys.Send("{tab}")
                End If
        Else
            KeyAscii = Asc(UCase(Chr(KeyAscii)))
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub cboResort_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        objgen.MatchComboItem(cboResort, KeyCode)
    End Sub

    Private Sub cboResort_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboResort.Leave
        ' With no selected item, the typed text and intResort are left unchanged.
        If cboResort.SelectedIndex <> -1 Then
            cboResort.Text = VB6.GetItemString(cboResort, cboResort.SelectedIndex)
            intResort = VB6.GetItemData(cboResort, cboResort.SelectedIndex)
            ' Only new records ("N") whose resort differs from the Tag get a prefilled code. A
            ' resort code of ABC yields "ABC-" in both the rate code and description boxes.
            If StrNewEditFlag = "N" Then
                If cboResort.Tag <> cboResort.Text Then
                    objdata.strTableName = "resort"
                    txtRateCode.Text = objdata.fnReturnField("ResortCode", "ResortID= " & intResort & " AND CompanyID= " & GintCompanyID) & "-"
                    txtDesc.Text = txtRateCode.Text
                End If
            End If
        End If
    End Sub

    Private Sub cboToResort_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboToResort.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' An empty resort keeps focus here, so Enter cannot skip past it.
            If cboToResort.Text = "" Then
                cboToResort.Focus()
            Else
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End If
        End If

    End Sub

    Private Sub cboToResort_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboToResort.LostFocus
        ' Text that matches no item leaves the grid unbound and the tour operator list empty.
        If cboToResort.SelectedIndex = -1 Then
            ugTourOprator.DisplayLayout.Bands(0).Reset()
            If lvwTOperator.Items.Count > 0 Then
                lvwTOperator.Items.Clear()
            End If
            ugTourOprator.DataSource = Nothing
        Else

        End If
    End Sub

    Private Sub cboToResort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboToResort.SelectedIndexChanged
        ' While blnLoadFirst is set, index changes are ignored.
        If blnLoadFirst = False Then
            If ugTourOprator.Rows.Count > 0 Then
                ugTourOprator.DisplayLayout.Bands(0).Reset()
                ugTourOprator.DataSource = Nothing
            End If
            If lvwTOperator.Items.Count > 0 Then
                lvwTOperator.Items.Clear()
            End If
            ' resId is assigned before fillGrids runs.
            resId = cboToResort.SelectedValue
            fillGrids()
            ' For rate sheets, the list is rebuilt from the first grid row. Cell 0 supplies RefNo
            ' and cell 5 supplies RateCodePeriodID, and only operators with toid above 0 in the
            ' current company are listed, sorted by name.
            If blnRateSheetType Then
                lvwTOperator.Items.Clear()
                If ugTourOprator.Rows.Count > 0 Then

                    objclsComnRes.fnInsertListView(objfrmRates.lvwTOperator, "select  Toname,toid from touroperator where toid  in (select toid from ratesheetheader rh left outer join ratesheetdetail rd on rh.CompanyId= rd.CompanyID and rh.RateSheetId= rd.RateSheetID   where RefNo= " & ugTourOprator.Rows(0).Cells(0).Value & "  and sprate=" & intSpRate & " and rh.companyid = " & GintCompanyID & "and RateCodePeriodID= " & ugTourOprator.Rows(0).Cells(5).Value & " ) and toid >  0 and companyid = " & GintCompanyID & " order by toname", 2)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' A user pick raises this event as well as SelectedIndexChanged. This handler reloads without
    ''' clearing first and without checking blnLoadFirst.
    ''' </summary>
    Private Sub cboToResort_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboToResort.SelectionChangeCommitted
        resId = cboToResort.SelectedValue
        fillGrids()
        If blnRateSheetType Then
            lvwTOperator.Items.Clear()
            If ugTourOprator.Rows.Count > 0 Then

                objclsComnRes.fnInsertListView(objfrmRates.lvwTOperator, "select  Toname,toid from touroperator where toid  in (select toid from ratesheetheader rh left outer join ratesheetdetail rd on rh.CompanyId= rd.CompanyID and rh.RateSheetId= rd.RateSheetID   where RefNo= " & ugTourOprator.Rows(0).Cells(0).Value & "  and sprate=" & intSpRate & " and rh.companyid = " & GintCompanyID & "and RateCodePeriodID= " & ugTourOprator.Rows(0).Cells(5).Value & " ) and toid >  0 and companyid = " & GintCompanyID & " order by toname", 2)
            End If

        End If
    End Sub

    Private Sub chkVerified_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkVerified.CheckStateChanged
        ' Only unchecking in tour operator edit mode asks for confirmation, and only when
        ' intUsedResId is nonzero.
        If strSelectedMode = "Tour Operator" And Strmode = "edit" And chkVerified.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            If intUsedResId <> Nothing Then
                If CaldanixMessageBox.CaldanixMsgBox.Show("This Selling Rate is already used in a Reservation.Do you want to continue ?", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.cyYesno, CaldanixMessageBox.CaldanixMsgBox.CYIcon.cyCritical) = Windows.Forms.DialogResult.No Then
                    ' Re-checking raises this event again with the box checked, which runs the
                    ' locking branch below.
                    chkVerified.Checked = True
                    Exit Sub
                End If
            End If
        End If

        ' A checked box sets intChkedFlag, applies gridSettings and disables the period, infant
        ' rate, date and currency controls.
        If chkVerified.CheckState = System.Windows.Forms.CheckState.Checked Then
            intChkedFlag = 1
            gridSettings()
            cmdPeriod.Enabled = False
            EditGridPeriod.Enabled = False
            txtInfentRate.Enabled = False
            dtpFrmDt.Enabled = False
            dtpToDt.Enabled = False
            cboCrrency.Enabled = False
            DuplicateGridPeriod.Enabled = False
            DeleteGridPeriod.Enabled = False
            ChangeGridPeriod.Enabled = False

        Else
            ' An unchecked box applies the tour operator grid layout, sets StrCheckMode to "false"
            ' and re-enables those controls. OK is enabled only in edit mode.
            gridSettingsForToOp()
            StrCheckMode = "false"
            cmdPeriod.Enabled = True
            EditGridPeriod.Enabled = True
            dtpFrmDt.Enabled = True
            dtpToDt.Enabled = True
            DuplicateGridPeriod.Enabled = True
            DeleteGridPeriod.Enabled = True
            ChangeGridPeriod.Enabled = True
            txtInfentRate.Enabled = True
            cboCrrency.Enabled = True
            If Strmode = "edit" Then
                cmdOk.Enabled = True
            End If

        End If
    End Sub

    Private Sub chkVerified_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkVerified.KeyPress

        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub chkVerified_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkVerified.Leave


    End Sub

    Private Sub CmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdClose.Click

        ' The close is logged for the current company, user and interface before the form closes.
        objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceid, CommonModule.ClsCommonDB.Activity.act_Close, Me, "None", "None")
        Me.Close()
    End Sub
End Class
