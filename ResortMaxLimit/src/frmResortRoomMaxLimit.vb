' Lets the user add or edit a maximum rate for a resort, market and room category, stored in the
' ResortRoomMaxLimit table for the current company. Load fills the combos, and in edit mode it
' copies values from the active row of the master form's grid. cmdOk_Click checks the entry, then
' inserts or updates the row and refreshes the master grid. Any typing or text change after load
' marks the form as changed, so FormClosing offers to save before it closes. The shared module
' supplies the mode, the company, the database helper and the master form.
Option Explicit On
Public Class frmResortRoomMaxLimit

#Region "Common declaration"

    ''' <summary>
    ''' Is True only while Load runs, so setting the resort there does not reload the room
    ''' categories.
    ''' </summary>
    Private blnfirst As Boolean
    Private dr As SqlClient.SqlDataReader
    ''' <summary>
    ''' Marks unsaved changes. It is set by a key press or by a text change after load, cleared
    ''' after a save, and read by FormClosing.
    ''' </summary>
    Public blnKeypress As Boolean = False
    ''' <summary>
    ''' Only cmdOk_Click sets this, and only when a save ends by closing the form. FormClosing reads
    ''' it after calling cmdOk_Click.
    ''' </summary>
    Private blnFormClosing As Boolean

#End Region

#Region "Form Events"

    Private Sub frmResortRoomMaxLimit_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        System.GC.Collect()
    End Sub

    ''' <summary>
    ''' When there are unsaved changes, Yes runs the same save as the OK button, Cancel keeps the
    ''' form open, and No closes it without saving.
    ''' </summary>
    Private Sub frmResortRoomMaxLimit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If blnKeypress = True Then
            Dim msg As DialogResult = FiesMessageBox.FiesMsgBox.Show("Dou you want to save the changes?", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNoCancel, FiesMessageBox.FiesMsgBox.CYIcon.QUESTION)
            If msg = System.Windows.Forms.DialogResult.Yes Then
                cmdOk_Click(cmdOk, New System.EventArgs)
                ' If the save did not close the form, the close is cancelled so the entries stay.
                ' This happens on a failed check, a duplicate rate, or a choice to continue with
                ' the same resort.
                If blnFormClosing = False Then
                    e.Cancel = True
                Else
                    blnKeypress = False
                End If
            ElseIf msg = System.Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frmResortRoomMaxLimit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        blnKeypress = True
    End Sub

    Private Sub frmResortRoomMaxLimit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnfirst = True
        ' Both lists are limited to the current company. Their values are resortid and marketid,
        ' which cmdOk_Click later puts into its SQL.
        objclsComnRes.PopulateCombo(cboResort, "Resort", "name", "resortid", "companyid=" & GintCompanyID & " order by name ")
        objclsComnRes.PopulateCombo(cboMarket, "Market", "marketname", "marketid", "companyid=" & GintCompanyID & "order by MarketCode")
        cboResort.Focus()
        ' Edit mode reads grid cells 5 (resort ID), 4 (market ID), 2 (category text) and 3 (rate).
        ' It then locks the key combos, so only the rate can change.
        If strMode = "edit" Then
            cboResort.SelectedValue = objFrmMaster.ugMasterGrid.ActiveRow.Cells(5).Value
            cboMarket.SelectedValue = objFrmMaster.ugMasterGrid.ActiveRow.Cells(4).Value
            cboRoomCategory.Text = CType(objFrmMaster.ugMasterGrid.ActiveRow.Cells(2).Value, String)
            txtMaxLimitRate.Text = CType(objFrmMaster.ugMasterGrid.ActiveRow.Cells(3).Value, String)
            cboResort.Enabled = False
            cboMarket.Enabled = False
            cboRoomCategory.Enabled = False
        End If
        If strMode = "new" Then
            cboResort.Enabled = True
            cboMarket.Enabled = True
            cboRoomCategory.Enabled = True
        End If
        blnfirst = False
        ' Clearing the shared flag lets fnCheckKeyPress start counting edits, so the values set
        ' above are not treated as changes.
        blnFirstTimeLoad = False
    End Sub

    ''' <summary>
    ''' Reloads the room categories that belong to the chosen resort, in that resort's dorder order.
    ''' </summary>
    Private Sub cboResort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboResort.SelectedIndexChanged
        If blnfirst = False Then
            objclsComnRes.PopulateComboMultipleTable(cboRoomCategory, "select rc.RoomCategoryID, rc.RoomCategoryDescription from  RoomCategory rc (nolock)" & _
                            "inner join ResortRoomCategory rrc (nolock) on rc.companyid=rrc.companyid and rc.RoomCategoryID =" & _
                            " rrc.RoomCategoryID and rrc.ResortID = " & cboResort.SelectedValue & " and rrc.companyId= " & GintCompanyID & " order by rrc.dorder")
        End If
    End Sub

#End Region

#Region "Commandbutton click"

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        blnFormClosing = False
        If strMode = "new" Then
            ' validateFields returns True when a check fails and has already shown its message, so
            ' True means stop.
            If validateFields() = True Then
                Exit Sub
            End If
        ElseIf strMode = "edit" AndAlso txtMaxLimitRate.Text = "" Then
            FiesMessageBox.FiesMsgBox.Show("Enter the Maximum Limit Rate", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.INFORMATION)
            txtMaxLimitRate.Focus()
            Exit Sub
        End If

        If strMode = "new" Then
            Dim intCount As Integer
            ' Reads the rates already stored for the same market, resort, room category and
            ' company.
            dr = objclsComnRes.fnReturnRecordset("Select MaximumRate from ResortRoomMaxLimit where MarketID = " & cboMarket.SelectedValue & _
                                                 " and ResortID = " & cboResort.SelectedValue & " and RoomCatID = " & cboRoomCategory.SelectedValue & _
                                                 " and CompanyID = " & GintCompanyID)
            If dr.HasRows = True Then
                Do
                    ' Only an equal rate blocks the save. If 100 is stored, entering "100" is
                    ' rejected, while "120" adds a second row.
                    If dr("MaximumRate") = Val(txtMaxLimitRate.Text) Then
                        FiesMessageBox.FiesMsgBox.Show("Same Max Limit for resort, Room category Already Set.", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.INFORMATION)
                        dr.Close()
                        Exit Sub
                    End If
                Loop While dr.Read = True
            End If
            dr.Close()
            intCount = objclsComnRes.fnGetNextMaxNo("ResortRoomMaxLimit", "MaxLimitID", "companyid=" & GintCompanyID)
            ' This is a positional insert of company, new ID, market, resort, room category and
            ' rate, so it relies on the table's column order. Val turns "125.50" into 125.5 and
            ' non-numeric text into 0.
            objclsComnRes.fnUpdateSelectedRecord("Insert into ResortRoomMaxLimit Values (" & GintCompanyID & "," & intCount & _
                                                 "," & cboMarket.SelectedValue & "," & cboResort.SelectedValue & "," & cboRoomCategory.SelectedValue & _
                                                 "," & Val(txtMaxLimitRate.Text) & ")")
            objFrmMaster.populateGrid()
            ' Yes keeps the resort and market and clears the category and rate for the next entry.
            ' blnFormClosing stays False in that case.
            If FiesMessageBox.FiesMsgBox.Show("Continue with same Resort ?", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYYESNO, FiesMessageBox.FiesMsgBox.CYIcon.QUESTION) = System.Windows.Forms.DialogResult.Yes Then
                txtMaxLimitRate.Text = ""
                cboRoomCategory.SelectedIndex = -1
                cboRoomCategory.Focus()
                Exit Sub
            Else
                blnFormClosing = True
                blnKeypress = False
                Me.Close()
            End If
        ElseIf strMode = "edit" Then
            ' Changes only the rate of the row whose MaxLimitID is in cell 7 of the active grid
            ' row.
            objclsComnRes.fnUpdateSelectedRecord("Update ResortRoomMaxLimit Set MaximumRate = " & (Val(txtMaxLimitRate.Text)) & _
                                                 " where CompanyID =" & GintCompanyID & " and MaxLimitID=" & _
                                                 (objFrmMaster.ugMasterGrid.ActiveRow.Cells(7).Value))
            objFrmMaster.populateGrid()
            blnKeypress = False
            blnFormClosing = True
            Me.Close()
        End If
    End Sub

#End Region

#Region "Validation"

    ''' <summary>
    ''' Checks the resort, market, category and rate in that order and focuses the first missing
    ''' one. If all are present, it reaches the end and returns the default False.
    ''' </summary>
    Private Function validateFields() As Boolean
        If cboResort.SelectedIndex = -1 Then
            FiesMessageBox.FiesMsgBox.Show("Select the Resort", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.INFORMATION)
            cboResort.Focus()
            Return True
        End If
        If cboMarket.SelectedIndex = -1 Then
            FiesMessageBox.FiesMsgBox.Show("Select the Market", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.INFORMATION)
            cboMarket.Focus()
            Return True
        End If
        If cboRoomCategory.SelectedIndex = -1 Then
            FiesMessageBox.FiesMsgBox.Show("Select the RoomCategory", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.INFORMATION)
            cboRoomCategory.Focus()
            Return True
        End If
        If txtMaxLimitRate.Text = "" Then
            FiesMessageBox.FiesMsgBox.Show("Enter the Maximum Limit Rate", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.INFORMATION)
            txtMaxLimitRate.Focus()
            Return True
        End If

    End Function

#End Region

    ''' <summary>
    ''' Ignores text changes until Load clears blnFirstTimeLoad, so filling the controls in code is
    ''' not taken as an edit.
    ''' </summary>
    Private Sub fnCheckKeyPress(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaxLimitRate.TextChanged, cboRoomCategory.TextChanged, cboMarket.TextChanged, cboResort.TextChanged
        If blnFirstTimeLoad = False Then
            blnKeypress = True
        End If
    End Sub

End Class
