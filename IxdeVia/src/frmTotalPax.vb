''' <summary>
''' Collects the reservation's total passenger and child counts, checks them, writes both to
''' reservationheader for the row matching inttempReservationid and GintCompanyID, then copies them
''' into dblTotalPax and dblTotalChild and closes.
''' </summary>
Public Class frmTotalPax

    Private Sub btnSavePax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavePax.Click
        Try
            ' Val gives 0 for blank or non-numeric text, so an empty box is rejected here.
            If Val(txtTotalnoOfpax.Text) < 1 Then
                FiesMessageBox.FiesMsgBox.Show("Enter Pax number", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.Information)
                Exit Sub
            End If
            ' Blank child text gives 0 and passes, while "1.5" fails because Int returns 1.
            If Val(txtTotalnoOfchild.Text) < 0 OrElse Val(txtTotalnoOfchild.Text) <> Int(Val(txtTotalnoOfchild.Text)) Then
                FiesMessageBox.FiesMsgBox.Show("Enter Child number", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.Information)
                Exit Sub
            End If
            ' If this update throws, the Catch shows the message and the form stays open with both
            ' global totals unchanged.
            objclscommRes.fnUpdateSelectedRecord("update reservationheader set totalpax=" & Val(txtTotalnoOfpax.Text) & ",totalchild= " & Val(txtTotalnoOfchild.Text) & "  where reservationid=" & inttempReservationid & " and companyid =" & GintCompanyID)
            dblTotalPax = Val(txtTotalnoOfpax.Text)
            dblTotalChild = Val(txtTotalnoOfchild.Text)
            Me.Close()
        Catch ex As Exception
            FiesMessageBox.FiesMsgBox.Show(ex.Message, gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.Failure)
        End Try
    End Sub

    Private Sub txtTotalnoOfpax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalnoOfpax.KeyPress
        ' Each key press goes through both helper checks, in this order.
        obclscommGen.NoSingleQuotesValidation(e, Nothing)
        obclscommGen.IsDataNumeric(e)
    End Sub

    Private Sub txtTotalnoOfpax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalnoOfpax.TextChanged

    End Sub
End Class
