' Handles option-button changes and keyboard shortcuts on the master form. Choosing the resort
' option clears blnSellingRate and puts intGridIndex back to 0. In the grid, Enter opens the
' editor through editGrid, and the left and right arrows send focus to cmdnew. Enter on the search
' box or the resort option moves to the next control. The max-limit button opens frmMaxLimitMaster
' modally.
Partial Friend Class frmMaster
    Inherits System.Windows.Forms.Form

    Private Sub optResort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optResort.CheckedChanged
        blnSellingRate = False
        intGridIndex = 0
       
    End Sub
    Private Sub ugMasterGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugMasterGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            editGrid()
        End If
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then
            cmdnew.Focus()
        End If
        ' With rows present but no active row, Down or Enter activates and selects row 0. Enter
        ' has already called editGrid above before this check runs.
        If (e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter) AndAlso (ugMasterGrid.ActiveRow Is Nothing OrElse ugMasterGrid.ActiveRow.Index = -1) AndAlso ugMasterGrid.Rows.Count > 0 Then
            ugMasterGrid.Rows(0).Activated = True
            ugMasterGrid.Rows(0).Selected = True
        End If
    End Sub
    Private Sub cmdMaxLimit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMaxLimit.Click
        ' A fresh form is made on each click, and ShowDialog blocks until it closes.
        objfrmMaxLimit = New frmMaxLimitMaster
        objfrmMaxLimit.ShowDialog()
    End Sub

    Private Sub cboSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Sending Tab moves focus to the next control in tab order, so Enter acts like Tab
            ' here.
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub optResort_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles optResort.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
        End If
    End Sub
    Private Sub optTo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles optTo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on this option skips ahead straight to the new button.
            cmdnew.Focus()
        End If
    End Sub

    Private Sub ugMasterGrid_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugMasterGrid.InitializeLayout

    End Sub

    Private Sub frmMaster_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

    End Sub
End Class
