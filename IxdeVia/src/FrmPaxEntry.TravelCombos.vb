' Keeps the arrival and departure pickers of the passenger entry form mutually exclusive and moves
' the keyboard cursor along them. For each leg, choosing a flight number clears and locks the
' resort combo, and choosing a resort does the same to the flight combo. Emptying either one
' unlocks the other again through the TextChanged, SelectedIndexChanged and LostFocus handlers.
' Enter or Right arrow enables and focuses the next field, so entry runs from the Tour Leader box
' to the name, arrival flight, arrival transfer, then arrival resort or departure flight, and from
' country to remarks or OK.
Option Strict Off
Option Explicit On
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Partial Friend Class FrmPaxEntry
	Inherits System.Windows.Forms.Form

	Public WithEvents Remakrs As System.Windows.Forms.Label
	''' <summary>
	''' cmbCountry's key handler sends focus here when this box is visible, and otherwise to cmdOK.
	''' </summary>
	Public WithEvents txtPRemarks As System.Windows.Forms.TextBox

#Region " OFS Source "

	Private Sub chkTL_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTL.GotFocus
		statusbar.Panels(0).Text = "Tour Leader"
	End Sub
	
	''' <summary>
	''' The name box is enabled before Focus is called, because a disabled control cannot take
	''' focus.
	''' </summary>
	Private Sub chkTL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles chkTL.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' Shift holds the modifier flags scaled down to small numbers: Shift+Enter is &H1000D, and
		' &H1000D \ &H10000 gives 1, while Ctrl gives 2 and Alt gives 4.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = Keys.Enter Then
            TxtPaxName.Enabled = True
            TxtPaxName.Focus()
		End If
	End Sub
	
	Private Sub cmbArrFlightNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbArrFlightNo.GotFocus
		statusbar.Panels(0).Text = "Select Arrival Flight"
	End Sub
	
	Private Sub cmbArrFlightNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbArrFlightNo.KeyPress
	End Sub
	
	''' <summary>
	''' Only the highlighted part of the edit text is tested, so while any text is selected the
	''' resort is cleared and locked, and once nothing is highlighted it is unlocked again.
	''' </summary>
	Private Sub cmbArrFlightNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbArrFlightNo.TextChanged
		If cmbArrFlightNo.SelectedText <> "" Then
			CmbArrResort.SelectedIndex = -1
			CmbArrResort.Enabled = False
		Else
			CmbArrResort.Enabled = True
		End If
	End Sub
	
	''' <summary>
	''' Any list pick, meaning index 0 or higher, locks the resort. Index -1, as set by the resort
	''' handlers, unlocks it.
	''' </summary>
	Private Sub cmbArrFlightNo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbArrFlightNo.SelectedIndexChanged
		If cmbArrFlightNo.SelectedIndex > -1 Then
			CmbArrResort.SelectedIndex = -1
			CmbArrResort.Enabled = False
		Else
			CmbArrResort.Enabled = True
		End If
	End Sub
	
	Private Sub cmbArrFlightNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbArrFlightNo.Enter
	End Sub
	
	Private Sub cmbArrFlightNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmbArrFlightNo.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' The transfer combo is shown and enabled before it is focused, because it may still be
		' hidden or disabled at this point.
		If KeyCode = Keys.Right Or KeyCode = Keys.Enter Then
			eventArgs.SuppressKeyPress = (KeyCode = Keys.Enter) ' Enter's key press would drop the pick in the list under Mono.
			' VB treats vbNullString as equal to an empty string, so text of only spaces counts as
			' blank. A blank flight leaves the resort usable, so the transfer step can pass focus
			' to it.
			If Trim(cmbArrFlightNo.Text) <> vbNullString Then
				CmbArrResort.Enabled = False
			End If
			CmbArrTransfer.Visible = True
			CmbArrTransfer.Enabled = True
			CmbArrTransfer.Focus()
		End If
	End Sub
	
	Private Sub cmbArrFlightNo_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmbArrFlightNo.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
	End Sub

	''' <summary>
	''' If the flight is left blank while a resort is already typed, the flight combo is locked
	''' instead. Any flight text locks the resort.
	''' </summary>
	Private Sub cmbArrFlightNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbArrFlightNo.Leave
		statusbar.Panels(0).Text = ""
		If Trim(cmbArrFlightNo.Text) = vbNullString Then
			If Trim(CmbArrResort.Text) <> vbNullString Then
				cmbArrFlightNo.Enabled = False
			End If
		Else
			CmbArrResort.Enabled = False
		End If
		' A flight picked from the list always wins, so a resort selection left over from before
		' is dropped.
		If cmbArrFlightNo.SelectedIndex > -1 Then
			CmbArrResort.SelectedIndex = -1
		End If
	End Sub
	''' <summary>
	''' Leaving the resort empty gives the user the flight combo back, undoing the lock set when a
	''' resort was chosen.
	''' </summary>
	Private Sub CmbArrResort_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbArrResort.LostFocus
		If CmbArrResort.Text = "" Then
			cmbArrFlightNo.Enabled = True
		End If

	End Sub
	''' <summary>
	''' Mirrors the flight combo's TextChanged logic, locking the arrival flight while resort text
	''' is highlighted.
	''' </summary>
	Private Sub CmbArrResort_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If CmbArrResort.SelectedText <> "" Then
            cmbArrFlightNo.SelectedIndex = -1
            cmbArrFlightNo.Enabled = False
        Else
            cmbArrFlightNo.Enabled = True
        End If
	End Sub
	''' <summary>
	''' Setting the flight index to -1 raises the flight combo's own change handler only if its
	''' index actually changes, and that handler re-enables the resort. This handler then locks the
	''' flight.
	''' </summary>
	Private Sub CmbArrResort_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If CmbArrResort.SelectedIndex > -1 Then
			cmbArrFlightNo.SelectedIndex = -1
			cmbArrFlightNo.Enabled = False
		Else
            cmbArrFlightNo.Enabled = True
		End If
	End Sub
	Private Sub CmbArrResort_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbArrResort.Enter
		' Selects from the caret to the end of the text, which is the whole text when the caret is
		' at the start, so typing replaces the earlier choice. Empty text gives a length of 0 and
		' selects nothing.
		CmbArrResort.SelectionLength = Len(CmbArrResort.Text)
	End Sub
	Private Sub CmbArrResort_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' The resort comes after the arrival transfer in the entry order, so from here focus jumps
		' straight to the departure flight.
		If KeyCode = Keys.Right Or KeyCode = Keys.Enter Then
			cmbDepFlightNo.Visible = True
			cmbDepFlightNo.Enabled = True
			cmbDepFlightNo.Focus()
		End If
	End Sub
	Private Sub CmbArrResort_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CmbArrResort.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
	End Sub
	Private Sub CmbArrResort_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If CmbArrResort.SelectedIndex > -1 Then
			cmbArrFlightNo.SelectedIndex = -1
		End If
	End Sub
	Private Sub cmbArrTransfer_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbArrTransfer.Enter
		CmbArrTransfer.SelectionLength = Len(CmbArrTransfer.Text)

	End Sub
	Private Sub CmbArrTransfer_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = Keys.Right Or KeyCode = Keys.Enter Then
			If Not IsNothing(Trim(CmbArrTransfer.Text)) Then
				' The resort is still enabled only when no arrival flight has locked it, so focus
				' goes there, and otherwise it moves on to the departure leg.
				If CmbArrResort.Enabled Then
					CmbArrResort.Focus()
				Else
					cmbDepFlightNo.Enabled = True
					cmbDepFlightNo.Focus()
				End If
			End If
		End If
	End Sub
	Private Sub CmbArrTransfer_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CmbArrTransfer.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
	End Sub
	Private Sub CmbArrTransfer_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' Runs the same routing as the key handler each time focus leaves the transfer combo, so
		' leaving by Tab or mouse also continues the entry order.
		If Not IsNothing(Trim(CmbArrTransfer.Text)) Then
			If CmbArrResort.Enabled Then
				CmbArrResort.Focus()
			Else
				cmbDepFlightNo.Enabled = True
				cmbDepFlightNo.Focus()
			End If

		End If
	End Sub
	Private Sub cmbCountry_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbCountry.Enter
		cmbCountry.SelectionLength = Len(cmbCountry.Text)
	End Sub
	Private Sub cmbCountry_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = Keys.Right Or KeyCode = Keys.Enter Then
			If Not IsNothing(Trim(cmbCountry.Text)) Then
				' Remarks comes before OK only when its box is shown, and OK is enabled here so it
				' can take focus.
				If txtPRemarks.Visible = True Then
					txtPRemarks.Enabled = True
					txtPRemarks.Focus()
				Else
					cmdOK.Enabled = True
					cmdOK.Focus()
				End If


			End If
		End If
	End Sub
	Private Sub cmbCountry_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmbCountry.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
	End Sub
	''' <summary>
	''' An empty departure flight frees the departure resort, matching CmbArrResort_LostFocus on the
	''' arrival side.
	''' </summary>
	Private Sub cmbDepFlightNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
		If cmbDepFlightNo.Text = "" Then
			CmbDepResort.Enabled = True
		End If
	End Sub

	''' <summary>
	''' Departure mirror of the arrival flight's TextChanged rule: highlighted text locks and clears
	''' the departure resort.
	''' </summary>
	Private Sub cmbDepFlightNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If cmbDepFlightNo.SelectedText <> "" Then
			CmbDepResort.SelectedIndex = -1
			CmbDepResort.Enabled = False
		Else
            CmbDepResort.Enabled = True
		End If
	End Sub
	''' <summary>
	''' A departure flight picked from the list locks the departure resort, and index -1 unlocks it.
	''' </summary>
	Private Sub cmbDepFlightNo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If cmbDepFlightNo.SelectedIndex > -1 Then
			CmbDepResort.SelectedIndex = -1
			CmbDepResort.Enabled = False

		Else
            CmbDepResort.Enabled = True

		End If
	End Sub
	Private Sub cmbDepFlightNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbDepFlightNo.Enter
		    cmbDepFlightNo.SelectionLength = Len(cmbDepFlightNo.Text)
	End Sub
	Private Sub cmbDepFlightNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' Enter or Right moves focus to the departure transfer combo, which is shown and enabled
		' first.
		If KeyCode = Keys.Right Or KeyCode = Keys.Enter Then
			If Not IsNothing(Trim(cmbDepFlightNo.Text)) Then
				CmbDepResort.Enabled = False
			End If
			CmbDepTransfer.Visible = True
			CmbDepTransfer.Enabled = True
			CmbDepTransfer.Focus()
		End If
	End Sub

	Private Sub cmbDepFlightNo_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmbDepFlightNo.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
	End Sub
	''' <summary>
	''' Unlike the arrival flight's Leave, this handler does not clear the status bar. It only drops
	''' the resort selection when a flight is picked.
	''' </summary>
	Private Sub cmbDepFlightNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If cmbDepFlightNo.SelectedIndex > -1 Then
			CmbDepResort.SelectedIndex = -1
		End If


	End Sub
	Private Sub CmbDepResort_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

		' An empty departure resort hands the departure flight combo back to the user.
		If CmbDepResort.Text = "" Then
			cmbDepFlightNo.Enabled = True
		End If
	End Sub

	Private Sub CmbDepResort_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' Highlighted resort text clears the departure flight and locks it; with no highlight the
		' flight is unlocked.
		If CmbDepResort.SelectedText <> "" Then
			cmbDepFlightNo.SelectedIndex = -1
			cmbDepFlightNo.Enabled = False
        Else
            cmbDepFlightNo.Enabled = True
		End If
	End Sub

#End Region
	
End Class
