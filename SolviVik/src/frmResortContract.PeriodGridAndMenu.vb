' Handles keyboard, mouse and context-menu input for the resort contract form's header fields and
' its period grid. It opens the shared period dialog objfrmperiods in "New" or "Edit" mode,
' passing the mode through its Tag. Header text changes and grid deletions set blnformkeypress.
' After every Delete-key or menu delete, the first cell of each remaining row is renumbered from
' 1. A new period can only be started from the date picker or from a double-click on an empty grid
' once a resort has been chosen.
Imports CommonModule.basCaldanixCommon
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports CaldanixMessageBox.CaldanixMsgBox
Imports VelraLia.WriteEventLog
Imports System.Data.SqlClient

Partial Friend Class frmResortContract
    Inherits System.Windows.Forms.Form

    Private Sub txtCreditLimit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCreditLimit.KeyPress
        ' Keystroke filtering for the credit limit is left to the shared helper, which gets the
        ' event args and can mark the key as handled.
        objclsComnGen.IsDataNumeric(e)
    End Sub

    Private Sub txtSignedBy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSignedBy.KeyDown
        ' Enter on an empty Signed By box is swallowed so focus stays there; otherwise Enter moves
        ' on like Tab.
        If e.KeyCode = Keys.Enter Then
            If txtSignedBy.Text = "" Then
                e.Handled = True
                Exit Sub
            Else
                SendKeys.Send("{TAB}")
            End If
        End If
    End Sub

    Private Sub dtpdate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpdate.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' When rows exist, Enter moves into the grid with the first row selected and active;
            ' when the grid is empty, it starts a new period instead, but only after a resort is
            ' chosen.
            If Me.ugPeriodDetails.Rows.Count > 0 Then
                ugPeriodDetails.Focus()
                ugPeriodDetails.Rows(0).Selected = True
                ugPeriodDetails.Rows(0).Activated = True
            Else
                If CboResortList.SelectedIndex <= -1 Then
                    CaldanixMessageBox.CaldanixMsgBox.Show("Select Resort Name", GStrMsgBoxCaption, CYButtons.OK, CYIcon.Information)
                    CboResortList.Focus()
                    Exit Sub
                End If
                objfrmperiods.Tag = "New"
                objfrmperiods.ShowDialog()
            End If
        End If

    End Sub

    Private Sub ugPeriodDetails_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugPeriodDetails.Enter
        StatusBarMessage("DoubleClick/Press Spacebar here to Enter Period.....................")
    End Sub

    Private Sub Gkeypress(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGeneralremarks.TextChanged, txtContractNo.TextChanged, CboResortList.TextChanged, txtSignedBy.TextChanged, txtRem.TextChanged, txtCreditLimit.TextChanged
        ' Text changes count as edits only while blnFirstTime is True.
        If blnFirstTime = True Then blnformkeypress = True
    End Sub

    Private Sub tabTOP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tabTOP.KeyDown
        ' Enter on the first tab reuses the grid double-click path, so the resort check applies
        ' and a dialog opens only if the grid is empty.
        If tabTOP.SelectedIndex = 0 Then
            If e.KeyCode = Keys.Enter Then
                ugPeriodDetails_DoubleClick(ugPeriodDetails, New System.EventArgs())
            End If
        End If
    End Sub

    Private Sub ugPeriodDetails_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugPeriodDetails.DoubleClick
        Try
            If CboResortList.SelectedIndex <= -1 Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Select Resort Name", GStrMsgBoxCaption, CYButtons.OK, CYIcon.Information)
                CboResortList.Focus()
                Exit Sub
            Else
                ' A double-click on a grid that already has rows does nothing here; double-clicks
                ' on a row go through DoubleClickRow instead.
                If Me.ugPeriodDetails.Rows.Count < 1 Then
                    objfrmperiods.Tag = "New"
                    objfrmperiods.ShowDialog()
                End If
            End If

        Catch ex As Exception
            ' Any failure is logged and shown, and then the form is closed.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()

        End Try
    End Sub

    Private Sub ugPeriodDetails_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugPeriodDetails.DoubleClickRow
        Open_PeriodsEntry(e)
    End Sub

    Private Sub ugPeriodDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugPeriodDetails.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Space Then
            ' Edit mode needs a selected row, so if none of the rows is selected, the first row is
            ' selected before the dialog opens.
            If Me.ugPeriodDetails.Rows.Count > 0 Then
                Dim NoRow As Boolean
                NoRow = False
                Dim FocusRow As Integer
                For FocusRow = 0 To Me.ugPeriodDetails.Rows.Count - 1
                    If ugPeriodDetails.Rows(FocusRow).Selected = True Then
                        NoRow = True
                        Exit For
                    End If
                Next
                If NoRow = False Then
                    Me.ugPeriodDetails.Rows(0).Selected = True
                End If

                objfrmperiods.Tag = "Edit"
                objfrmperiods.i = 0
                objfrmperiods.ShowDialog()
            Else
                objfrmperiods.Tag = "New"
                objfrmperiods.ShowDialog()
            End If

        End If

        ' Renumbering runs even when the answer is No; for example, rows 1,2,3 with row 2 deleted
        ' become 1,3 and are then rewritten as 1,2.
        If e.KeyCode = Keys.Delete Then
            If CaldanixMessageBox.CaldanixMsgBox.Show("Do you want to Delete this Row ?", GStrMsgBoxCaption, CYButtons.YesNo, CYIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If Me.ugPeriodDetails.ActiveRow IsNot Nothing Then
                    ' The False argument stops the grid from showing its own prompt, since the
                    ' user has already confirmed.
                    Me.ugPeriodDetails.ActiveRow.Delete(False)
                    blnformkeypress = True
                End If
            End If
            Dim i As Integer, RowId As Integer
            RowId = 1
            For i = 0 To Me.ugPeriodDetails.Rows.Count - 1
                Me.ugPeriodDetails.Rows(i).Cells(0).Value = RowId
                RowId = RowId + 1
            Next
        End If
    End Sub

    Private Sub ugPeriodDetails_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugPeriodDetails.InitializeLayout
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        objfrmperiods.Tag = "New"
        objfrmperiods.ShowDialog()
    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        If Me.ugPeriodDetails.Rows.Count > 0 Then
            ' Edit opens only when the active row is also selected.
            If Me.ugPeriodDetails.ActiveRow IsNot Nothing AndAlso Me.ugPeriodDetails.ActiveRow.Selected = True Then
                objfrmperiods.Tag = "Edit"
                objfrmperiods.ShowDialog()
            End If
        End If
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        ' Only the first selected row is deleted, even when several rows are selected.
        If ugPeriodDetails.Selected.Rows.Count = 0 Then Exit Sub
        If CaldanixMessageBox.CaldanixMsgBox.Show("Do you want to Delete this Row ?", GStrMsgBoxCaption, CYButtons.YesNo, CYIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Me.ugPeriodDetails.Selected.Rows(0).Delete(False)
            blnformkeypress = True
        End If
        ' Same renumbering as the Delete key, so the first column stays a gap-free sequence
        ' starting at 1.
        Dim i As Integer, RowId As Integer
        RowId = 1
        For i = 0 To Me.ugPeriodDetails.Rows.Count - 1
            Me.ugPeriodDetails.Rows(i).Cells(0).Value = RowId
            RowId = RowId + 1
        Next


    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

End Class
