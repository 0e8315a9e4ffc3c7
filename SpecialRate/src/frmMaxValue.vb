' Edits the maximum limit rate for one resort, market and room category combination, working
' against the grid on objfrmMaxLimit. Strmode picks the path: "new" validates, rejects a rate
' identical to one already stored for the combination and inserts a row, while "edit" fills the
' fields from the grid's active row, locks the key combos and updates only the rate. After either
' save the owner grid is repopulated. blnKeypress records unsaved edits, and FormClosing uses it
' to offer a save, running cmdOk_Click and then reading blnFormClosing to learn whether the save
' finished.
Imports System.Data.SqlClient
Public Class frmMaxValue

    ''' <summary>
    ''' While True during Load, cboResort_SelectedIndexChanged does not reload room categories as
    ''' the combos are filled and edit values are assigned.
    ''' </summary>
    Dim blnfirst As Boolean
    Dim dr As SqlDataReader
    Public blnKeypress As Boolean = False
    ''' <summary>
    ''' Set True by cmdOk_Click only when a save has completed and the form is closing; FormClosing
    ''' reads it after calling cmdOk_Click to decide whether to cancel the close.
    ''' </summary>
    Dim blnFormClosing As Boolean

    Private Sub frmMaxValue_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmMaxValue_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If blnKeypress = True Then
            ' Yes tries to save, No lets the form close and discards the edits, and Cancel keeps
            ' the form open.
            Dim result As DialogResult = FiesMessageBox.FiesMsgBox.Show("Dou you want to save the changes?", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYesNoCancel, FiesMessageBox.FiesMsgBox.CYIcon.CIQuestio)
            If result = Windows.Forms.DialogResult.Yes Then
                cmdOk_Click(cmdOk, New System.EventArgs)
                ' If validation or the duplicate check stopped the save, blnFormClosing is still
                ' False, so the close is cancelled and the user can correct the input.
                If blnFormClosing = False Then
                    e.Cancel = True
                    Exit Sub
                Else
                    blnKeypress = False
                End If
            ElseIf result = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    Private Sub frmMaxValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        blnKeypress = True
    End Sub

    Private Sub frmMaxValue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If GintMode = 0 Then
            Me.Icon = My.Resources.rates1
        Else
            Me.Icon = My.Resources.special_rate
        End If
        blnfirst = True
        ' The last argument is a filter that restricts each list to the current company and sets
        ' its order.
        objclsComnRes.PopulateCombo(cboResort, "Resort", "name", "resortid", "companyid=" & GintCompanyID & " order by name ")
        objclsComnRes.PopulateCombo(cboMarket, "Market", "marketname", "marketid", "companyid=" & GintCompanyID & "order by MarketCode")
        cboResort.Focus()
        ' In edit mode the active grid row supplies the values: cell 5 the resort id, cell 4 the
        ' market id, cell 2 the room category text and cell 3 the rate. Because blnfirst is still
        ' True, setting the resort does not reload cboRoomCategory, so the category is shown by
        ' text only, and the key combos are disabled so only the rate can change.
        If Strmode = "edit" Then
            cboResort.SelectedValue = objfrmMaxLimit.ugMasterGrid.ActiveRow.Cells(5).Value
            cboMarket.SelectedValue = objfrmMaxLimit.ugMasterGrid.ActiveRow.Cells(4).Value
            cboRoomCategory.Text = objfrmMaxLimit.ugMasterGrid.ActiveRow.Cells(2).Value
            txtMaxLimitRate.Text = objfrmMaxLimit.ugMasterGrid.ActiveRow.Cells(3).Value
            cboResort.Enabled = False
            cboMarket.Enabled = False
            cboRoomCategory.Enabled = False
        End If
        If Strmode = "new" Then
            cboResort.Enabled = True
            cboMarket.Enabled = True
            cboRoomCategory.Enabled = True
        End If
        blnfirst = False
        ' From here on, TextChanged in fnCheckKeyPress counts as a user edit; the values assigned
        ' above do not mark the form as changed.
        blnFirstTimeLoad = False
    End Sub

    Private Sub cboResort_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboResort.KeyDown
        If e.KeyCode = Keys.Enter Then
            If cboResort.Text = "" Then
                cboResort.Focus()
            Else
                cboMarket.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reloads the room categories linked to the chosen resort, ordered by rrc.dorder, with the
    ''' resort id concatenated into the query text.
    ''' </summary>
    Private Sub cboResort_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboResort.SelectedIndexChanged
        If blnfirst = False Then
            objclsComnRes.PopulateComboMultipleTable(cboRoomCategory, "select rc.RoomCategoryID, rc.RoomCategoryDescription from  RoomCategory rc (nolock)" & _
                            "inner join ResortRoomCategory rrc (nolock) on rc.companyid=rrc.companyid and rc.RoomCategoryID = rrc.RoomCategoryID and rrc.ResortID = " & cboResort.SelectedValue & " and rrc.companyId= " & GintCompanyID & " order by rrc.dorder")
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim intResult As Integer
        Dim intNextNo As Integer
        ' Reset on each call so the caller sees True only when this call closes the form.
        blnFormClosing = False
        ' Only new mode is validated; edit mode relies on the values loaded from the grid.
        If Strmode = "new" Then
            If validateFields() = True Then
                Exit Sub
            End If
        End If

        If Strmode = "new" Then
            dr = objclsComnRes.fnReturnRecordset("Select MaximumRate from ResortRoomMaxLimit where MarketID = " & cboMarket.SelectedValue & " and ResortID = " & cboResort.SelectedValue & " and RoomCatID = " & cboRoomCategory.SelectedValue & " and CompanyID = " & GintCompanyID)

            ' Blocks only an identical rate: if 500 is stored and 500 is entered, the message
            ' shows and nothing is saved; entering 600 passes and inserts another row. Val
            ' converts the text, so an empty box gives 0.
            If dr.HasRows Then
                Do While dr.Read()
                    If dr("MaximumRate") = Val(txtMaxLimitRate.Text) Then
                        FiesMessageBox.FiesMsgBox.Show("Same Max Limit for resort, Room category Already Set.", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.COK, FiesMessageBox.FiesMsgBox.CYIcon.CIExclam)
                        Exit Sub
                    End If
                Loop
            End If

            intNextNo = objclsComnRes.fnGetNextMaxNo("ResortRoomMaxLimit", "MaxLimitID", "companyid=" & GintCompanyID)
            ' The values are positional (company, id, market, resort, category, rate), so their
            ' order must match the table's column order.
            objclsComnRes.fnUpdateSelectedRecord("Insert into ResortRoomMaxLimit Values (" & GintCompanyID & "," & intNextNo & "," & cboMarket.SelectedValue & "," & cboResort.SelectedValue & "," & cboRoomCategory.SelectedValue & "," & Val(txtMaxLimitRate.Text) & ")")
            objfrmMaxLimit.populateGrid()
            intResult = FiesMessageBox.FiesMsgBox.Show("Continue with same Resort ?", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYesNo, FiesMessageBox.FiesMsgBox.CYIcon.CIQuestio)
            ' Yes keeps the resort and market for the next category. Clearing the fields fires
            ' TextChanged, so blnKeypress stays True.
            If intResult = vbYes Then
                txtMaxLimitRate.Text = ""
                cboRoomCategory.SelectedIndex = -1
                cboRoomCategory.Focus()
            Else
                ' blnKeypress is cleared before Close so that the FormClosing handler, which runs
                ' again, skips the save prompt.
                blnFormClosing = True
                blnKeypress = False
                Me.Close()
            End If

        ElseIf Strmode = "edit" Then
            ' The row is found by the MaxLimitID in cell 7 of the active grid row, and only
            ' MaximumRate changes.
            objclsComnRes.fnUpdateSelectedRecord("Update ResortRoomMaxLimit Set MaximumRate = " & Val(txtMaxLimitRate.Text) & " where CompanyID =" & GintCompanyID & " and MaxLimitID=" & objfrmMaxLimit.ugMasterGrid.ActiveRow.Cells(7).Value)
            objfrmMaxLimit.populateGrid()
            blnKeypress = False
            blnFormClosing = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns True after showing a message and moving focus to the first missing field, which
    ''' tells the caller to stop; if nothing is missing it falls through and returns the default
    ''' False. Fields are checked in the order resort, market, category, rate.
    ''' </summary>
    Private Function validateFields() As Boolean
        If cboResort.SelectedIndex = -1 Then
            FiesMessageBox.FiesMsgBox.Show("Select the Resort", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.COK, FiesMessageBox.FiesMsgBox.CYIcon.CIExclam)
            cboResort.Focus()
            Return True
        End If
        If cboMarket.SelectedIndex = -1 Then
            FiesMessageBox.FiesMsgBox.Show("Select the Market", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.COK, FiesMessageBox.FiesMsgBox.CYIcon.CIExclam)
            cboMarket.Focus()
            Return True
        End If
        If cboRoomCategory.SelectedIndex = -1 Then
            FiesMessageBox.FiesMsgBox.Show("Select the RoomCategory", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.COK, FiesMessageBox.FiesMsgBox.CYIcon.CIExclam)
            cboRoomCategory.Focus()
            Return True
        End If
        If txtMaxLimitRate.Text = "" Then
            FiesMessageBox.FiesMsgBox.Show("Enter the Maximum Limit Rate", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.COK, FiesMessageBox.FiesMsgBox.CYIcon.CIExclam)
            txtMaxLimitRate.Focus()
            Return True
        End If

    End Function


    ''' <summary>
    ''' Enter moves focus forward only when the combo has text, continuing the resort, market,
    ''' category, rate, OK chain.
    ''' </summary>
    Private Sub cboMarket_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMarket.KeyDown
        If e.KeyCode = Keys.Enter Then
            If cboMarket.Text = "" Then
                cboMarket.Focus()
            Else
                cboRoomCategory.Focus()
            End If
        End If
    End Sub


    Private Sub cboRoomCategory_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboRoomCategory.KeyDown
        If e.KeyCode = Keys.Enter Then
            If cboRoomCategory.Text = "" Then
                cboRoomCategory.Focus()
            Else
                txtMaxLimitRate.Focus()
            End If
        End If
    End Sub

    Private Sub txtMaxLimitRate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMaxLimitRate.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdOk.Focus()
        End If
    End Sub

    ''' <summary>
    ''' One TextChanged handler for all four inputs marks the form as changed once loading has
    ''' finished.
    ''' </summary>
    Private Sub fnCheckKeyPress(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaxLimitRate.TextChanged, cboRoomCategory.TextChanged, cboResort.TextChanged, cboMarket.TextChanged
        If blnFirstTimeLoad = False Then
            blnKeypress = True
        End If
    End Sub
End Class
