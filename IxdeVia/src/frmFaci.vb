' Lets the user pick a facility, enter a count and invoice and bill rates, and writes them into a
' row of the ultraFecilites grid on objfrmReservationDetails1. On load it fills the facility combo
' from the Facilities table for the current company, and when Tag is "edit" it copies grid row idx
' into the controls. OK checks that a facility is selected, that the count is non-zero, and that
' the facility ID is not already in the grid. In edit mode it then overwrites row idx and closes;
' otherwise it fills the grid's last row, appends a new row and resets the form for another entry.
' The caller must set Tag and idx before the form loads.
Option Strict Off
Option Explicit On
Imports CommonModule
Friend Class frmFaci
	Inherits System.Windows.Forms.Form
    Dim objDb As Object
    Dim objgen As Object
    ''' <summary>
    ''' Cell indices into each grid row, shared by the load and save paths, so both read and write
    ''' the same columns.
    ''' </summary>
    Const cFacId As Short = 0
    Const cFacility As Short = 1
    Const cNo As Short = 2
    Const cIRate As Short = 3
    Const cBRate As Short = 4
    Dim intEFlag As Short
    ''' <summary>
    ''' Grid row being edited; it is only read when Tag is "edit", both to prefill the controls and
    ''' as the row exempt from the duplicate check.
    ''' </summary>
    Public idx As Integer
    Private Sub cboFacilities_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        obclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub
	Private Sub cboFacilities_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = Keys.Enter Then
			txtNo.Enabled = True
			txtNo.Focus()
			Exit Sub
		End If
	End Sub
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Me.Close()
	End Sub

	Private Sub Clear()
		txtNo.Text = ""
		txtInvRate.Text = ""
        txtBillRate.Text = ""
    End Sub
    Private Sub frmFaci_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short
        Dim Shift As Integer
        KeyCode = e.KeyCode
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
            Exit Sub
        End If
    End Sub
    Private Sub frmFaci_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The combo is filled before the edit values are assigned, because SelectedValue can only
        ' select an item that is already in the list. Clear runs first, so in add mode the text
        ' boxes start empty.
        Facility_Load()
        Clear()
        If Me.Tag = "edit" Then
            ' Val turns the stored ID text into a number to match the combo's values. The rates
            ' are reformatted to two decimals, so a stored "12.5" shows as "12.50".
            cboFacilities.SelectedValue = Val(objfrmReservationDetails1.ultraFecilites.Rows(idx).Cells(cFacId).Value)
            cboFacilities.Text = objfrmReservationDetails1.ultraFecilites.Rows(idx).Cells(cFacility).Value
            txtNo.Text = objfrmReservationDetails1.ultraFecilites.Rows(idx).Cells(cNo).Value
            txtInvRate.Text = Format(Val(objfrmReservationDetails1.ultraFecilites.Rows(idx).Cells(cIRate).Value), "0.00")
            txtBillRate.Text = Format(Val(objfrmReservationDetails1.ultraFecilites.Rows(idx).Cells(cBRate).Value), "0.00")
        End If
    End Sub
    Public Sub Facility_Load()
        ' GintCompanyID is concatenated into the query, so the combo lists only the current
        ' company's facilities.
        objclscommRes.PopulateComboMultipleTable(cboFacilities, "select  Distinct FsID, FsDescription from Facilities where  companyid = " & GintCompanyID)
    End Sub
    Private Sub txtBillRate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtBillRate.KeyDown
        Dim KeyCode As Integer = eventArgs.KeyCode
        Dim Shift As Integer = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Enter on the last field moves focus straight to OK instead of tabbing.
            cmdOK.Focus()
        End If
    End Sub
    Private Sub txtBillRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBillRate.KeyPress
        obclscommGen.NoSingleQuotesValidation(eventArgs, Nothing)
        obclscommGen.IsDataNumeric(eventArgs)
    End Sub
    Private Sub txtInvRate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtInvRate.KeyDown
        Dim KeyCode As Integer = eventArgs.KeyCode
        Dim Shift As Integer = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
        End If
    End Sub
    Private Sub txtInvRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtInvRate.KeyPress
        obclscommGen.NoSingleQuotesValidation(eventArgs, Nothing)
        obclscommGen.IsDataNumeric(eventArgs)
    End Sub
    Private Sub txtNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNo.TextChanged
        ' The tooltip mirrors the text, so a value too long for the box can still be read.
        ToolTip1.SetToolTip(txtNo, txtNo.Text)
    End Sub
    Private Sub txtNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtNo.KeyDown
        Dim KeyCode As Integer = eventArgs.KeyCode
        Dim Shift As Integer = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then

            ' Enter on an empty count keeps focus here; any other value tabs on to the next
            ' control in tab order.
            If txtNo.Text = "" Then
                txtNo.Focus() : Exit Sub
            End If
            System.Windows.Forms.SendKeys.Send("{Tab}")

        End If
    End Sub
    Private Sub txtNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNo.KeyPress
        obclscommGen.NoSingleQuotesValidation(eventArgs, Nothing)
        obclscommGen.IsDataNumeric(eventArgs)
    End Sub
    Private Sub Fillrate()
    End Sub
    Private Sub cmdClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub cmdOK_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim Cnt As Integer, ind As Integer

        Cnt = 0
        ind = 0
        ' A negative SelectedIndex means no list item is chosen, for example when free text that
        ' is not in the list was typed. The message goes to the status bar and the grid is left
        ' untouched.
        If cboFacilities.SelectedIndex < 0 Then
            statusbar.Panels.Item(0).Text = " Select the Facility..."
            cboFacilities.Focus()
            Exit Sub
        End If

        ' Val returns 0 for empty or non-numeric text, so "" and "abc" are both rejected, while
        ' "3" passes.
        If Val(txtNo.Text) = 0 Then
            statusbar.Panels.Item(0).Text = " Enter the number of Events..."
            txtNo.Focus()
            Exit Sub
        End If

        If Me.Tag = "edit" Then
            ' The loop stops at Count - 2, so the grid's last row is never compared. In edit mode
            ' row idx is also skipped, so saving a row with its own facility is not a duplicate.
            ' For example, with 4 rows and idx = 1, only rows 0 and 2 are checked.
            For ind = 0 To objfrmReservationDetails1.ultraFecilites.Rows.Count - 2
                If cboFacilities.SelectedValue = Val(objfrmReservationDetails1.ultraFecilites.Rows(ind).Cells(cFacId).Value.ToString) And idx <> ind Then
                    statusbar.Panels.Item(0).Text = "Duplicate entry in Facilities"
                    cboFacilities.Focus()
                    Exit Sub
                End If
            Next
        Else
            ' In add mode every row except the last is checked, because the last row is the one
            ' about to be filled.
            For ind = 0 To objfrmReservationDetails1.ultraFecilites.Rows.Count - 2
                If cboFacilities.SelectedValue = Val(objfrmReservationDetails1.ultraFecilites.Rows(ind).Cells(cFacId).Value.ToString) Then
                    statusbar.Panels.Item(0).Text = "Duplicate entry in Facilities"
                    cboFacilities.Focus()
                    Exit Sub
                End If
            Next
        End If

        ' Cnt addresses the grid's last row, which is the target of the add branch.
        Cnt = objfrmReservationDetails1.ultraFecilites.Rows.Count
        If Me.Tag = "edit" Then
            ' Edit mode overwrites row idx in place, stores the ID as text, and closes the form
            ' after saving.
            objfrmReservationDetails1.ultraFecilites.Rows(idx).Cells(cFacId).Value = CStr(cboFacilities.SelectedValue)
            objfrmReservationDetails1.ultraFecilites.Rows(idx).Cells(cFacility).Value = cboFacilities.Text
            objfrmReservationDetails1.ultraFecilites.Rows(idx).Cells(cNo).Value = txtNo.Text
            objfrmReservationDetails1.ultraFecilites.Rows(idx).Cells(cIRate).Value = Format(Val(txtInvRate.Text), "0.00")
            objfrmReservationDetails1.ultraFecilites.Rows(idx).Cells(cBRate).Value = Format(Val(txtBillRate.Text), "0.00")
            Me.Close()
        Else
            ' Add mode fills the last row, then AddNew appends a fresh row so the next add again
            ' has an empty last row. The form stays open with its fields reset and focus back on
            ' the combo, ready for another entry.
            objfrmReservationDetails1.ultraFecilites.Rows(Cnt - 1).Cells(cFacId).Value = CStr(cboFacilities.SelectedValue)
            objfrmReservationDetails1.ultraFecilites.Rows(Cnt - 1).Cells(cFacility).Value = cboFacilities.Text
            objfrmReservationDetails1.ultraFecilites.Rows(Cnt - 1).Cells(cNo).Value = txtNo.Text
            objfrmReservationDetails1.ultraFecilites.Rows(Cnt - 1).Cells(cIRate).Value = Format(Val(txtInvRate.Text), "0.00")
            objfrmReservationDetails1.ultraFecilites.Rows(Cnt - 1).Cells(cBRate).Value = Format(Val(txtBillRate.Text), "0.00")
            objfrmReservationDetails1.ultraFecilites.DisplayLayout.Bands(0).AddNew()
            cboFacilities.SelectedIndex = -1
            txtNo.Text = ""
            txtInvRate.Text = ""
            txtInvRate.Text = ""
            txtBillRate.Text = ""
            statusbar.Panels.Item(0).Text = ""
            cboFacilities.Focus()
        End If

        ' The activity is logged only after a successful save in either mode. Every validation
        ' failure exits earlier without logging.
        objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, ClsCommonDB.Activity.ADD_FACILITIES, Me, "None", "None")

    End Sub
    ''' <summary>
    ''' Cancel is logged before closing, so it is recorded even though nothing is written to the
    ''' grid.
    ''' </summary>
    Private Sub cmdClose_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        'Log User Activity
        objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, ClsCommonDB.Activity.CANCEL, Me, "None", "None") '3 - Cancel
        Me.Close()
    End Sub
    Private Sub cboFacilities_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboFacilities.KeyDown
        Dim KeyCode As Integer = e.KeyCode
        Dim Shift As Integer = e.KeyData \ &H10000
        If KeyCode = Keys.Enter Then

            ' Enter with an empty combo keeps focus on it; otherwise it tabs to the count field.
            If cboFacilities.Text = "" Then
                cboFacilities.Focus() : Exit Sub
            End If
            System.Windows.Forms.SendKeys.Send("{Tab}")

        End If
    End Sub
    Private Sub cboFacilities_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboFacilities.KeyPress
    End Sub
    Private Sub cboFacilities_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFacilities.SelectedIndexChanged
        Fillrate()
    End Sub
End Class
