Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
''' <summary>
''' Rate sheet preview: rptRates for the current company and MasterID, loaded from the report path
''' and logon that clsSpecialRate keeps in the T_ globals.
''' </summary>
Public Class frmReport
    Dim rpt As ReportDocument = New ReportDocument

    Public Sub reportload()
        Try
            rpt = New ReportDocument
            rpt.Load(T_Reportpath)
            rpt.RecordSelectionFormula = "{RateSheetHeader.CompanyId}=" & GintCompanyID & " and {RateSheetHeader.RateSheetId}=" & MasterID & ""
            rpt.SetDatabaseLogon(T_login, T_Password, T_Server, T_Database)
            CrystalReportViewer.ReportSource = rpt
            rpt.Refresh()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub
    Private Sub frmReport_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Asc(e.KeyChar) = 27 Then Me.Close()
    End Sub
    Private Sub frmReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call reportload()
    End Sub

End Class
