' Dialog that picks a supplement and its type and writes them into a row of the supplements grid
' on the reservation details form. On load it fills the supplement list for the current company
' and, when Tag is "edit", preselects the values from grid row idx. OK checks the choices, rejects
' a supplement id already held by another row, logs the entry, then writes id, text, type and the
' supplement's SupType into the grid. In edit mode it overwrites row idx and closes; otherwise it
' fills the grid's last row, appends a new blank row and clears the fields for another entry.
Imports System.Data.SqlClient
Imports CommonModule
Imports FIESMessageBox

Friend Class frmSupp
	Inherits System.Windows.Forms.Form
	Dim lstitem As ListViewItem
	''' <summary>
	''' The caller must set this to the grid row before the form loads in edit mode, since both Load
	''' and OK read it.
	''' </summary>
	Public idx As Integer  'Used to hold Index of the Selected Rows
	Dim objDb As Object
	Dim objgen As Object
	''' <summary>
	''' Cell positions in each grid row: id at 0, supplement text at 1, type at 2 and the SupType
	''' lookup at 3.
	''' </summary>
	Private Const cSuppId As Short = 0
	Private Const cSupplement As Short = 1
	Private Const cType_Renamed As Short = 2
	Private Const CApply As Short = 3
	Dim intEFlag As Short
	Private Sub cboSupplements_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
	End Sub

	''' <summary>
	''' Enter here moves on to OK, ending the Enter chain from supplement to type to OK.
	''' </summary>
	Private Sub cboType_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboType.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = Keys.Enter Then

			cmdOK.Focus()
		End If
	End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
    End Sub

	''' <summary>
	''' Escape closes the form without the Close_Form log entry that the close button writes.
	''' </summary>
	Private Sub frmSupp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Dim KeyCode As Short = e.KeyCode
		If KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
	End Sub

	Private Sub frmSupp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
	End Sub

	Private Sub frmSupp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Call Supplement_Load()
		' Any Tag other than "edit" means add mode.
		If Me.Tag = "edit" Then
			'            Find the Selected Row and Populate the values
			cboSupplements.SelectedValue = objfrmReservationDetails1.UltraSupplmtts.Rows(idx).Cells(cSuppId).Value
			cboType.Text = objfrmReservationDetails1.UltraSupplmtts.Rows(idx).Cells(cType_Renamed).Value
		End If
	End Sub

    Sub Supplement_Load()
        Try
            ' Errors here are swallowed, so a failed query leaves an empty list and OK then stops
            ' at the SelectedIndex check.
            objclscommRes.PopulateComboMultipleTable(cboSupplements, "select Distinct SupplementID,SupplementDetails from Supplements where companyid = " & GintCompanyID)
        Catch exp As Exception
        End Try
    End Sub

	Private Sub txtNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtNo.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' OK is enabled here as well as focused.
		If KeyCode = Keys.Enter Then
			cmdOK.Enabled = True
			cmdOK.Focus()
		End If
	End Sub

	Private Sub txtNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNo.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Only the digits 1 to 9 and backspace pass; for example "0" or "a" beeps, is replaced by
		' a zero char and is marked handled so it never reaches the box.
		If InStr("123456789" & Chr(8), Chr(KeyAscii)) = 0 Then
			Beep()
			KeyAscii = 0
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub cmdOK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

		Dim j As Integer
		Dim rowcount As Integer
		Try
			' Both an unselected index and blank text stop the save, with the reason shown in the
			' status bar.
			If cboSupplements.SelectedIndex < 0 Then
				statubar1.Panels(0).Text = " Select the Supplement..."
				cboSupplements.Focus()
				Exit Sub
			End If
			If Trim(cboSupplements.Text) = vbNullString Then
				statubar1.Panels(0).Text = " Select the Supplement..."
				cboSupplements.Focus()
				Exit Sub
			End If
			If cboType.Text = vbNullString Then
				statubar1.Panels(0).Text = " Select the Supplement type..."
				cboType.Focus()
				Exit Sub

            End If
			If Me.Tag = "edit" Then

				' The loop stops at Count - 2, so the last row, which add mode fills, is never
				' compared; with 4 rows only rows 0 to 2 are checked, and row idx is skipped so an
				' edited row does not clash with itself.
				For j = 0 To objfrmReservationDetails1.UltraSupplmtts.Rows.Count - 2

					If cboSupplements.SelectedValue = Val(objfrmReservationDetails1.UltraSupplmtts.Rows(j).Cells(cSuppId).Value.ToString) And (j <> idx) Then
						statubar1.Panels(0).Text = "Duplicate entry in Supplements"
						cboSupplements.Focus()
						Exit Sub
					End If
				Next j
            Else
                For j = 0 To objfrmReservationDetails1.UltraSupplmtts.Rows.Count - 2
                    If cboSupplements.SelectedValue = Val(objfrmReservationDetails1.UltraSupplmtts.Rows(j).Cells(cSuppId).Value.ToString) Then
                        statubar1.Panels(0).Text = "Duplicate entry in Supplements"
                        cboSupplements.Focus()
                        Exit Sub
                    End If
                Next j

			End If
			' The count is taken before anything is written so add mode targets the current last
			' row, index rowcount - 1.
			rowcount = objfrmReservationDetails1.UltraSupplmtts.Rows.Count

			' Logging happens only after every check has passed.
			objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, CommonModule.ClsCommonDB.Activity.Txt_Entry, Me, "None", "None")
			If Me.Tag = "edit" Then
				objfrmReservationDetails1.UltraSupplmtts.Rows(idx).Cells(cSuppId).Value = CStr(cboSupplements.SelectedValue)
				objfrmReservationDetails1.UltraSupplmtts.Rows(idx).Cells(cSupplement).Value = cboSupplements.Text
				objfrmReservationDetails1.UltraSupplmtts.Rows(idx).Cells(cType_Renamed).Value = cboType.Text
				' SupType is read from the database by company and selected id rather than from
				' the combo.
				objfrmReservationDetails1.UltraSupplmtts.Rows(idx).Cells(3).Value = objclscommRes.fnReturnField("select SupType from   Supplements where  companyid = " & GintCompanyID & " and SupplementID = " & cboSupplements.SelectedValue)
				Me.Close()
			Else
				objfrmReservationDetails1.UltraSupplmtts.Rows(rowcount - 1).Cells(cSuppId).Value = CStr(cboSupplements.SelectedValue)
				objfrmReservationDetails1.UltraSupplmtts.Rows(rowcount - 1).Cells(cSupplement).Value = cboSupplements.Text
                objfrmReservationDetails1.UltraSupplmtts.Rows(rowcount - 1).Cells(cType_Renamed).Value = cboType.Text
				objfrmReservationDetails1.UltraSupplmtts.Rows(rowcount - 1).Cells(3).Value = objclscommRes.fnReturnField("select SupType from   Supplements where  companyid = " & GintCompanyID & " and SupplementID = " & cboSupplements.SelectedValue)
				' The new blank row becomes the target of the next add and is left out of the next
				' duplicate check.
				objfrmReservationDetails1.UltraSupplmtts.DisplayLayout.Bands(0).AddNew()
				cboSupplements.Text = ""
				cboType.Text = ""
				cboType.SelectedIndex = -1
				statubar1.Panels(0).Text = ""
				cboSupplements.Focus()
			End If
		Catch exp As Exception
			' Any failure while writing is shown to the user and the form stays open.
			MessageBox.Show(exp.Message)
		End Try
	End Sub

	Private Sub cmdClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
		objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, CommonModule.ClsCommonDB.Activity.Close_Form, Me, "None", "None")
		Me.Close()
	End Sub

	Private Sub cboType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboType.KeyPress
		obclscommGen.NoSingleQuotesValidation(e, Nothing)
		obclscommGen.NoSingleQuotesValidation(e, Nothing)
	End Sub

	Private Sub cboSupplements_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSupplements.KeyDown
		Dim KeyCode As Short = e.KeyCode
		Dim Shift As Short = e.KeyData \ &H10000
		If KeyCode = Keys.Enter Then
			' Enter moves from the supplement list to the type box.
			cboType.Focus()
			e.SuppressKeyPress = True ' Enter's key press would drop the pick in the list under Mono.
		End If
	End Sub

	Private Sub cboSupplements_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboSupplements.KeyPress
		obclscommGen.NoSingleQuotesValidation(e, Nothing)
		obclscommGen.NoSingleQuotesValidation(e, Nothing)
	End Sub
End Class
