' Tracks edits to the market combo: Enter saves its text in Tag, and Leave snaps the text to the
' selected item, stores that item's data in intMarketid and sets GblnSave if the text changed. The
' Enter key moves focus onward, and key releases go to objgen.MatchComboItem.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmRates
	Inherits System.Windows.Forms.Form

    Private WithEvents stsBar As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Public WithEvents lblCancelPolicy As System.Windows.Forms.Label
    Public WithEvents lblCurrency As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblTariffIssueDate As System.Windows.Forms.Label

    Private Sub cbomarket_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbomarket.Enter
        cbomarket.Tag = cbomarket.Text
    End Sub

    Private Sub cbomarket_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division by &H10000 leaves only the modifier bits, so Shift alone gives 1 while
        ' Ctrl+Shift gives 3 and falls through to the Tab branch.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Return Then
            If Shift = 1 Then
                If fraNewPeriod.Enabled = True Then
                    cboResort.Focus()
                End If
            Else
                ' Enter with anything other than Shift alone acts like Tab and moves to the next
                ' control.
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End If
        End If
    End Sub

    Private Sub cbomarket_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Call objgen.MatchComboItem(cbomarket, KeyCode)
    End Sub

    Private Sub cbomarket_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbomarket.Leave
        ' An index of -1 means no item is selected, so intMarketid keeps its earlier value.
        If Not cbomarket.SelectedIndex = -1 Then
            cbomarket.Text = VB6.GetItemString(cbomarket, cbomarket.SelectedIndex)
            intMarketid = VB6.GetItemData(cbomarket, cbomarket.SelectedIndex)
        End If
        ' Tag holds the text captured on Enter, so GblnSave is set only when the text actually
        ' changed.
        If cbomarket.Tag <> cbomarket.Text Then
            GblnSave = True
        End If
    End Sub

    Private Sub cboResort_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboResort.Enter
        cboResort.Tag = cboResort.Text
    End Sub
End Class
