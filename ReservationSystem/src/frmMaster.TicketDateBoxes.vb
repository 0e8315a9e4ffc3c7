' Handles the arrival-date boxes and the edit button on the master form. Pressing Enter in the
' first box moves focus to the second. A complete, valid date in the first box reloads the grid.
' Pressing Enter in the second box reloads the grid, selects a row and gives focus to the grid.
' Any failure during edit is logged, shown to the user, and then closes the form.
Option Explicit On
Imports System.Data.SqlClient
Imports CommonModule
Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

    Private Sub ugMasterGrid_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugMasterGrid.InitializeLayout

    End Sub
    Private Sub btnticketEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnticketEdit.Click
        Try
            ' FilteredInRowCount counts only the rows that pass the grid's filter, so edit is
            ' skipped when filtering hides every row, even if data is loaded.
            If ugMasterGrid.Rows.FilteredInRowCount > 0 Then
                fnEdit()
            End If
        Catch ex As Exception
            Call objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub mskArr1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskArr1.KeyPress
        ' The typed character code is compared with Keys.Return (13), which is the carriage return
        ' the Enter key produces.
        If Asc(e.KeyChar) = Keys.Return Then
            mskArr2.Focus()
        End If
    End Sub

    Private Sub mskArr1_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mskArr1.MaskInputRejected

    End Sub

    ''' <summary>
    ''' The grid reloads only once the first arrival box is full and parses as a date, so partial input leaves
    ''' the rows as they are.
    ''' </summary>
    Private Sub mskArr1_ModifiedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskArr1.TextChanged
        If Not mskArr1.MaskFull OrElse Not IsDate(mskArr1.Text) Then

            Exit Sub
        Else
            ' Focus moves on before the reload, so the user can keep typing the second date while
            ' the grid refreshes.
            mskArr2.Focus()
            Call Load_grid()
        End If

    End Sub

    Private Sub mskArr2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskArr2.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            ' The grid is reloaded before selectrow so that the selection applies to the fresh
            ' rows, and focus goes to the grid last.
            Call Load_grid()
            Call selectrow()
            ugMasterGrid.Focus()
        End If
    End Sub

    Private Sub mskArr2_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mskArr2.MaskInputRejected
        If Not IsDate(mskArr2.Text) Then
            Exit Sub
        Else

        End If
    End Sub

End Class
