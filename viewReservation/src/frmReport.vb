' Builds and shows a booking report for the current reservation in a Crystal Reports viewer. On
' load, reportload looks up the company name, the report template folder and the user name. It
' then loads rptViewBooking.rpt from that folder, fills the formula fields, limits the records to
' the current company and reservation, applies the T_ logon set by clsReservationMain, and binds
' the result to the viewer. Closing the form releases the document and creates a new one in its
' place.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class frmReport
    Dim rpt As ReportDocument = New ReportDocument

    Public Sub reportload()

        Try
            Dim strCompany As String
            Dim strRptpath As String
            Dim strtemplate As String
            Dim strUsername As String
            Dim strTotalBednights As String

            strCompany = objclsComnRes.fnReturnField("select name from accounts.dbo.companymaster where CompanyID= " & GintCompanyID)
            strtemplate = objclsComnRes.fnReturnField("select ReportTemplate from Settings where CompanyID= " & GintCompanyID)
            ' The template name doubles as a subfolder, for example <app
            ' dir>\Report\Reports\Template3\rptViewBooking.rpt.
            strRptpath = My.Application.Info.DirectoryPath & "\Report\Reports\" & objclsComnRes.fnReturnField("select ReportTemplate from Settings where CompanyID= " & GintCompanyID)
            rpt.Load(strRptpath & "\rptViewBooking.rpt")
            strUsername = objclsComnRes.fnReturnField("select username from UserHeader where userid=" & GintUserID & " and companyid=" & GintCompanyID)
            If strtemplate = "Template3" Then
                ' Bed nights are the days between the earliest arrival and the earliest departure.
                ' For example, an arrival on the 10th and a departure on the 13th give 3. Val
                ' turns non-numeric text into 0.
                strTotalBednights = Val(objclsComnRes.fnReturnField("select( datediff(day,min(arrdate), min(depdate))) from reservationaccomodationdetails where reservationid=" & GintReservationID))
                ' Each value is wrapped in double quotes so the report reads it as a string
                ' literal.
                rpt.DataDefinition.FormulaFields("totalbednights").Text = """" & strTotalBednights & """"
                rpt.DataDefinition.FormulaFields("username").Text = """" & strUsername & """"
                rpt.DataDefinition.FormulaFields("endDate").Text = """" & objFormView.txtDepDate.Text & """"
                rpt.DataDefinition.FormulaFields("company").Text = """" & strCompany & """"
            Else
                rpt.DataDefinition.FormulaFields("username").Text = """" & strUsername & """"
                rpt.DataDefinition.FormulaFields("endDate").Text = """" & objFormView.txtDepDate.Text & """"
                ' Other templates take bed nights from the edit form's text box instead of the
                ' database.
                rpt.DataDefinition.FormulaFields("totalbednights").Text = """" & objFormView.txtBednights.Text & """"
                rpt.DataDefinition.FormulaFields("company").Text = """" & strCompany & """"
            End If
            rpt.RecordSelectionFormula = "{vwBookingList.CompanyID}=" & GintCompanyID & " and {vwBookingList.ReservationID}=" & GintReservationID & ""
            rpt.SetDatabaseLogon(T_login, T_Password, T_Server, T_Database)
            ' Logon is set both on every table and on the first data source connection. A report
            ' with no connection throws here and is handled by the Catch.
            rpt.DataSourceConnections.Item(0).SetLogon(T_login, T_Password)
            CrystalReportViewer.ReportSource = rpt
            rpt.Refresh()

        Catch ex As Exception
            ' Errors are logged with the current company, user and interface, then shown to the
            ' user.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
        End Try
    End Sub
    Private Sub frmReport_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Pressing Escape (character code 27) closes the form.
        If Asc(e.KeyChar) = Keys.Escape Then Me.Close()
    End Sub
    Private Sub frmReport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The viewer is detached before the document is closed and disposed.
        CrystalReportViewer.ReportSource = Nothing
        rpt.Close()
        rpt.Dispose()
        ' A new document means the field never holds a disposed one if the form is loaded again.
        rpt = New ReportDocument
    End Sub
    Private Sub frmReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Exceptions are logged and shown here as well as in reportload's own handler.
            Call reportload()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
        End Try
    End Sub

End Class
