' Handles keys and selection on the rates form's cancellation grid and its cancel and currency
' combo boxes. Typing a digit in the grid calls changeRowColour, which treats columns 3 and 4, and
' columns 9 and 10, as pairs where only one cell may hold a value. Enter moves on from either
' combo box only when it has text. A currency change recalculates amounts unless blnFillCombo is
' True.
Option Strict Off
Option Explicit On


Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Methods"
    ''' <summary>
    ''' Runs only outside "Tour Operator" mode and only with an active row. The active cell of a
    ''' pair turns white, and its partner is emptied and painted PeachPuff. For example, typing in
    ''' cell 9 blanks cell 10.
    ''' </summary>
    Private Sub changeRowColour()
        'code to change the back colour of a cell on change of another cell
        If strSelectedMode <> "Tour Operator" AndAlso ugCancellationGrid.ActiveRow IsNot Nothing Then
            If ugCancellationGrid.ActiveRow.Cells(3).IsActiveCell = True Then
                ugCancellationGrid.ActiveRow.Cells(4).Value = Nothing
                ugCancellationGrid.ActiveRow.Cells(4).Appearance.BackColor = System.Drawing.Color.PeachPuff
                ugCancellationGrid.ActiveRow.Cells(3).Appearance.BackColor = System.Drawing.Color.White
            End If
            If ugCancellationGrid.ActiveRow.Cells(4).IsActiveCell = True Then
                ugCancellationGrid.ActiveRow.Cells(3).Value = Nothing
                ugCancellationGrid.ActiveRow.Cells(3).Appearance.BackColor = System.Drawing.Color.PeachPuff
                ugCancellationGrid.ActiveRow.Cells(4).Appearance.BackColor = System.Drawing.Color.White
            End If

            If ugCancellationGrid.ActiveRow.Cells(9).IsActiveCell = True Then
                ugCancellationGrid.ActiveRow.Cells(10).Value = Nothing
                ugCancellationGrid.ActiveRow.Cells(10).Appearance.BackColor = System.Drawing.Color.PeachPuff
                ugCancellationGrid.ActiveRow.Cells(9).Appearance.BackColor = System.Drawing.Color.White
            End If
            If ugCancellationGrid.ActiveRow.Cells(10).IsActiveCell = True Then
                ugCancellationGrid.ActiveRow.Cells(9).Value = Nothing
                ugCancellationGrid.ActiveRow.Cells(9).Appearance.BackColor = System.Drawing.Color.PeachPuff
                ugCancellationGrid.ActiveRow.Cells(10).Appearance.BackColor = System.Drawing.Color.White
            End If
        End If
    End Sub
#End Region

    Private Sub ugCancellationGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugCancellationGrid.KeyPress
        ' Codes 48 to 57 are the characters 0 to 9, so only digit keys reach changeRowColour.
        ' Other keys leave the colours unchanged.
        If Asc(e.KeyChar) > 47 And Asc(e.KeyChar) < 58 Then changeRowColour()
    End Sub

    Private Sub cboCancel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCancel.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Blank text keeps focus on the combo, so Enter cannot skip past an empty cancellation
            ' choice.
            If cboCancel.Text <> "" Then
                txtInfentRate.Focus()
            Else
                cboCancel.Focus()
            End If
        End If
    End Sub
    Private Sub cboCrrency_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCrrency.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The Tab keystroke moves focus to the next control in tab order, but only once a
            ' currency is shown.
            If cboCrrency.Text <> "" Then
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub

    Private Sub cboCrrency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCrrency.SelectedIndexChanged
        ' While blnFillCombo is True, index changes are ignored and CalculateAmount does not run.
        If blnFillCombo = False Then
            CalculateAmount(cboCrrency.SelectedValue)
        End If
    End Sub

    Private Sub ugSuppleDetails_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ugSuppleDetails.MouseClick
    End Sub
    Private Sub chkVerified_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVerified.CheckedChanged
    End Sub

End Class
