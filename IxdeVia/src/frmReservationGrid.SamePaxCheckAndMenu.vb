' Checks that the SamePaxBit column of ReservationAccomodationDetails exists and holds no nulls
' for the current company. It also sets the reservation grid's context menu from the clicked
' reservation's ConfirmChk flag. Both methods build their SQL from GintCompanyID and run it
' through objclscommRes.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports Infragistics.Win.UltraWinGrid
Imports IxdeVia.Occupancy
Imports FlightSchedule.frmFlightSchedule
Imports Infragistics.Win.UltraWinToolbars
Imports IxdeVia.Email
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabControl
Imports System.Data.SqlDbType
Imports VelraLia
Imports IxdeVia.EmailClient
Imports FiesMessageBox

Partial Class frmReservationGrid
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the column query succeeds and no row for the company has a null
    ''' SamePaxBit; on either failure it shows a stop message and falls through to the default
    ''' False.
    ''' </summary>
    Private Function fnNoupdateMissing() As Boolean
        Try
            Dim intSamePaxCount As Integer
            ' The count is only a probe: if this query throws, the column is treated as absent and
            ' the function exits.
            intSamePaxCount = Val(objclscommRes.fnReturnField("select count(SamePaxBit) from ReservationAccomodationDetails where companyid =" & GintCompanyID & ""))
        Catch ex As Exception
            FiesMsgBox.Show("Column missing. Use the update of ticket WDE-861639.", gstrMsgBoxCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYStop)
            Exit Function
        End Try

        Dim intNullCount As Integer
        intNullCount = Val(objclscommRes.fnReturnField("select count(Reservationid) from ReservationAccomodationDetails where SamePaxBit is null and companyid =" & GintCompanyID & ""))
        ' For example, one null row gives a count of 1, so the message is shown and the function
        ' returns False.
        If intNullCount > 0 Then
            FiesMsgBox.Show("Error due to Null value. Use the update of ticket WDE-861639.", gstrMsgBoxCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYStop)
        Else
            Return True
        End If
    End Function

    Private Sub ugMasterGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ugMasterGrid.MouseDown
        If ugMasterGrid.Rows.Count > 0 Then

            ' With no active row the whole menu is disabled, so the items below are only toggled
            ' for a real row.
            If ugMasterGrid.ActiveRow IsNot Nothing AndAlso ugMasterGrid.ActiveRow.Index > -1 Then
                ContextMenuStrip1.Enabled = True

                Dim rsConfirmChk As SqlDataReader
                ' Cell 0 of the active row supplies the ReservationID used in the query.
                rsConfirmChk = objclscommRes.fnReturnRecordset("Select ConfirmChk from ReservationHeader  where companyid=" & GintCompanyID & " and ReservationID=" & ugMasterGrid.Rows(ugMasterGrid.ActiveRow.Index).Cells(0).Value & "")
                ' A ConfirmChk that Val reads as zero disables both confirmation items; any other
                ' value enables them.
                If Val(rsConfirmChk!ConfirmChk) = 0 Then
                    t_SendTOConfirm.Enabled = False
                    TourOperatorToolStripMenuItem.Enabled = False
                Else
                    t_SendTOConfirm.Enabled = True
                    TourOperatorToolStripMenuItem.Enabled = True
                End If
                rsConfirmChk.Close()
            Else
                ContextMenuStrip1.Enabled = False
            End If
        Else
            ContextMenuStrip1.Enabled = False
        End If
    End Sub

End Class
