' Button handlers for the reservation grid form. Closing records a Closed entry in the activity
' log for the current company, user and reservation interface, then shuts the form. The remarks
' button opens a separate remarks form as a modal dialog.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Convert
Imports System.Type

Partial Friend Class frmReservationGrid
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

#End Region

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdClose.Click
        ''Write To ActivityLog
        objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, ClsCommonDB.Activity.Closed, Me, "None", "None")

        Me.Close()
    End Sub


    Private Sub CmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error GoTo L0
L0:
        MsgBox(Err.Description, MsgBoxStyle.Information, gstrMsgBoxCaption)
    End Sub


    Private Sub cmdReInstate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub


    Private Sub cmdRemarks_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim objRemarks As New frmRemarks
        objRemarks.ShowDialog()
        ' ShowDialog blocks until the remarks form closes. A form shown modally is not disposed
        ' when it closes, so it is disposed here.
        objRemarks.Dispose()
    End Sub


    Private Sub cmdView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

End Class
