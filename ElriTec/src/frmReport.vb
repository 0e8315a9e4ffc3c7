Imports CrystalDecisions.CrystalReports.Engine
''' <summary>
''' Shows the contract report for the contract whose id is in T_masterid, for the current company.
''' The form is created once and shown again for each preview, so the report is set up each time
''' the form becomes visible.
''' </summary>
Friend Class frmReport
    Dim rpt As ReportDocument
    Private objLog As New VelraLia.WriteEventLog

    Public Sub reportload()
        Try
            rpt = New ReportDocument
            rpt.Load(My.Application.Info.DirectoryPath & "\Reports\rptTOContract.rpt")
            rpt.RecordSelectionFormula = "{TOContractHeader.CompanyID}=" & GintCompanyID & " and {TOContractHeader.TOContractID}=" & T_masterid & ""
            rpt.SetDatabaseLogon(T_login, T_Password, T_Server, T_Database)
            CrystalReportViewer.ReportSource = rpt
            rpt.Refresh()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
        End Try
    End Sub

    Private Sub frmReport_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Asc(e.KeyChar) = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmReport_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then Call reportload()
    End Sub
End Class
