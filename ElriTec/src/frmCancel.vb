''' <summary>
''' Asks for the reason a contract is cancelled. OK puts the text in strcancelreason; Close leaves
''' it empty, which the caller reads as "do not cancel".
''' </summary>
Friend Class frmCancel
    Private objLog As New VelraLia.WriteEventLog

    Private Sub frmCancel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtReason.Text = ""
    End Sub

    Private Sub frmCancel_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtReason.Focus()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            If Trim(txtReason.Text) = "" Then
                FiesMessageBox.FiesMsgBox.Show("Enter reason for cancellation", GMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.CYExclam)
                txtReason.Focus()
                Exit Sub
            End If
            strcancelreason = txtReason.Text
            txtReason.Text = ""
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        strcancelreason = ""
        txtReason.Text = ""
        Me.Close()
    End Sub

    Private Sub txtReason_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReason.KeyPress
        ' A quote would end the SQL literal the reason is written into.
        If e.KeyChar = "'"c Then e.Handled = True
    End Sub
End Class
