' Runs the outstanding-invoice report for the tour operator picked on the reservation form, and
' handles the form's smaller field behaviours. The invoiced button turns the picked operator into
' a customer code and finds the earliest arrival date. It then loads the company's report
' template, sets its parameters, logs on and shows the report in a modal viewer. Several fields
' turn Enter into Tab, remarks fields show a status-bar hint while focused, and picking an
' operator checks whether sales are stopped for it. A timer counts ticks in txttimer to show and
' then hide a message picture, and disableControlsinEditMode locks the status and request
' controls.
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Timers


Partial Friend Class frmReservationDetails
    Inherits System.Windows.Forms.Form
#Region "Declaration"
#End Region

    ''' <summary>
    ''' Builds the report inputs in a fixed order: customer code, range start, report file path,
    ''' parameters, server logon, then display. Any exception on the way goes to the single handler
    ''' below, so a failed lookup stops the report from opening at all.
    ''' </summary>
    Private Sub btnInvoiced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInvoiced.Click
        Dim lngCustomerCode As Integer
        Dim rsTemp As SqlDataReader
        Dim dtfirstService As Date
        Dim frmviewReport As frmviewReport
        Dim strReportPath As String
        Dim strReportFile As String
        Dim strFormula As String
        Dim strDatabaseName As String
        Try
            ' The customer code is the CustomerID of the customermaster row whose toid matches the
            ' operator picked in cmbTOName, read from the reader's first column.
            rsTemp = objclscommAcc.fnReturnRecordset("select CustomerID from customermaster where companyid = " & GintCompanyID & " and  toid =" & cmbTOName.SelectedValue)
            lngCustomerCode = rsTemp.GetValue(0)

            Cursor = Cursors.WaitCursor
            ' Start-date fallback is ten years before the product date, so a product date in year
            ' N gives the same day and month in year N-10.
            dtfirstService = dtmProductDateR.Date.AddYears(-10)
            ' Earliest arrival over every reservation that has accommodation rows, matched on both
            ' company and reservation id.
            rsTemp = objclscommRes.fnReturnRecordset(" select min(ArrDate) as ArrDate   from ReservationHeader rh,ReservationAccomodationDetails rha " & _
                                                       "  where rh.Companyid = rha.Companyid " & _
                                                       " and rh.reservationid=rha.reservationid")

            If rsTemp.HasRows AndAlso Not rsTemp.IsDBNull(0) Then
                ' When the query returns a non-null date, the earliest arrival date becomes the
                ' report's start date and replaces the ten-year fallback.
                dtfirstService = CDate(rsTemp.GetValue(0))
            End If

            frmviewReport = New frmviewReport
            ' The report folder is the application directory plus Report\Reports\ plus the
            ' ReportTemplate name stored in Settings for this company, so each company can use its
            ' own template folder.
            strReportPath = My.Application.Info.DirectoryPath & "\Report\Reports\" & objclscommRes.fnReturnField("select ReportTemplate from Settings where CompanyID= " & GintCompanyID)
            strReportFile = strReportPath + "\rptOutstandinginvoice.rpt"
            ' The report is kept in the form-level objReport and loaded before SetParameters is
            ' called, and the same object is later handed to the viewer.
            objReport = New ReportDocument
            objReport.Load(strReportFile)
            strFormula = "OutStandingInvoice"
            SetParameters(strFormula, "Title")
            SetParameters(GintUserID, "intUserID")
            ' The caption shows the date day-first, while the date parameters below use
            ' yyyy/MM/dd. The range runs from the first service date to the product date for the
            ' chosen customer.
            SetParameters("as on  " & Format(dtmProductDateR, "dd/MM/yyyy"), "FROMTODATES")
            SetParameters(GintCompanyID, "@intcompanyid")
            SetParameters(Format(dtfirstService, "yyyy/MM/dd"), "@strFromdate")
            SetParameters(Format(dtmProductDateR, "yyyy/MM/dd"), "@strTodate")
            SetParameters(lngCustomerCode, "@strCustomerid")

            ' Logon happens after the parameters are set and before the report becomes the
            ' viewer's source.
            LogonTOServer()
            frmviewReport.rprViewer.ReportSource = objReport
            ' ShowDialog blocks until the viewer closes, so the cursor reset and the return of
            ' focus to the operator combo happen only after that.
            frmviewReport.ShowDialog()
            Cursor = Cursors.Default
            cmbTOName.Focus()
        Catch ex As Exception
            ' On any failure the cursor is restored and the error message is shown.
            Cursor = Cursors.Default
            FiesMessageBox.FiesMsgBox.Show(ex.Message, gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Counts ticks in txttimer. While the count is not 3, each tick adds one and keeps the picture
    ''' shown; the tick that finds 3 stops the timer and hides the picture. Starting from 0, ticks
    ''' one to three show it and raise the count to 3, and the fourth tick hides it.
    ''' </summary>
    Private Sub Timer1_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        If Val(txttimer.Text) = 3 Then
            Timer1.Enabled = False
            Me.pictureBoxMessage.Visible = False
        Else
            txttimer.Text = Val(txttimer.Text) + 1
            Me.pictureBoxMessage.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Key character 13 is Enter, which jumps straight to cmdOK instead of the next control.
    ''' </summary>
    Private Sub dtpstatus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpstatus.KeyPress
        If Asc(e.KeyChar) = 13 Then
            cmdOK.Focus()
        End If
    End Sub
    Private Sub cboPayment_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyValue = Keys.Enter Then
            cboStatus.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter is replayed as Tab, so focus moves to the next control in tab order.
    ''' </summary>
    Private Sub txtSpecialRequest_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSpecialRequest.KeyDown
        Dim KeyCode As Short = CShort(e.KeyCode)
        Dim Shift As Short = CShort(e.KeyData \ &H10000)
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtSpecialRequest_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSpecialRequest.KeyPress
        obclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub cboPayment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPayment.KeyDown
        Dim KeyCode As Short = CShort(e.KeyCode)
        Dim Shift As Short = CShort(e.KeyData \ &H10000)
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.SuppressKeyPress = True ' Enter's key press would drop the pick in the list under Mono.
        End If
    End Sub

    Private Sub TxtResortRemarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtResortRemarks.KeyDown
        Dim KeyCode As Short = CShort(e.KeyCode)
        Dim Shift As Short = CShort(e.KeyData \ &H10000)
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtPaytoResort_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPaytoResort.KeyDown
        Dim KeyCode As Short = CShort(e.KeyCode)
        Dim Shift As Short = CShort(e.KeyData \ &H10000)
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' The status bar's second panel holds the field hint while this field has focus; the Leave
    ''' handler clears it.
    ''' </summary>
    Private Sub txtAccountsRemarks_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAccountsRemarks.Enter
        StatusBar1.Panels.Item(1).Text = " Enter Accounts Remarks"
    End Sub

    Private Sub txtAccountsRemarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAccountsRemarks.KeyDown
        Dim KeyCode As Short = CShort(e.KeyCode)
        Dim Shift As Short = CShort(e.KeyData \ &H10000)
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Same status-bar hint pattern as the accounts remarks field, cleared again on Leave.
    ''' </summary>
    Private Sub txtAirport_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAirport.Enter
        StatusBar1.Panels.Item(1).Text = " Enter Airport Remarks"
    End Sub

    Private Sub txtAirport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAirport.KeyDown
        Dim KeyCode As Short = CShort(e.KeyCode)
        Dim Shift As Short = CShort(e.KeyData \ &H10000)
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtAirport_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAirport.KeyPress
    End Sub

    Private Sub txtAirport_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAirport.Leave
        StatusBar1.Panels.Item(1).Text = ""
    End Sub

    Private Sub txtAccountsRemarks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAccountsRemarks.KeyPress
    End Sub

    Private Sub txtAccountsRemarks_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAccountsRemarks.Leave
        StatusBar1.Panels.Item(1).Text = ""
    End Sub

    Private Sub Frame3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Frame3.Enter

    End Sub

    Private Sub txtAirport_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAirport.TextChanged

    End Sub

    Private Sub txtSpecialRequest_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSpecialRequest.SelectedIndexChanged

    End Sub

    Private Sub Button1_Click_4(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox(lstDt.SelectedIndex)
    End Sub


    Private Sub cmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdView.Click

    End Sub

    ''' <summary>
    ''' The check runs only when blnFirst is False, and only for an entry past index 0 whose value
    ''' differs from intToid. The first list entry and the operator already held in intToid are
    ''' therefore never checked.
    ''' </summary>
    Private Sub cmbTOName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTOName.TextChanged
        If blnFirst = False Then
            If cmbTOName.SelectedIndex > 0 AndAlso cmbTOName.SelectedValue <> intToid Then
                Dim rsTemp As SqlDataReader
                ' isnull turns a missing StopSales into 0, which counts as not stopped.
                rsTemp = objclscommRes.fnReturnRecordset("select  isnull(StopSales,0) as stopsales from   TourOperator " & " where companyid=" & GintCompanyID & " and TOID=" & Val(cmbTOName.SelectedValue))
                If CBool(rsTemp.GetValue(0)) Then
                    FiesMessageBox.FiesMsgBox.Show("SALES HAS BEEN STOPPED FOR THIS TOUR OPERATOR." & vbCrLf & "Please contact the management for more details", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Error)
                    ' Clearing both the index and the text, then refocusing, makes the user choose
                    ' another operator.
                    cmbTOName.SelectedIndex = -1
                    cmbTOName.Text = Nothing
                    cmbTOName.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The numeric check sees the key before EnterKeyNavigate does.
    ''' </summary>
    Private Sub txtPaytoResort_KeyPress2(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPaytoResort.KeyPress
        objclscmmGen.IsDataNumeric(e)
        obclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub txtPaytoResort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPaytoResort.TextChanged

    End Sub

    Private Sub txtGroupName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGroupName.TextChanged
    End Sub

    Private Sub cboClienthandling_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboClienthandling.SelectedIndexChanged
    End Sub

    Private Sub UgpaxDetails_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UgpaxDetails.InitializeLayout

    End Sub

    Private Sub txtAccountsRemarks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAccountsRemarks.TextChanged

    End Sub

    Private Sub chkTOIN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTOIN.CheckedChanged

    End Sub



    Private Sub UltraSupplmtts_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraSupplmtts.InitializeLayout

    End Sub

    Private Sub ultraFecilites_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ultraFecilites.InitializeLayout

    End Sub

    Private Sub cmbResortName_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbResortName.SelectedValueChanged

    End Sub
    ''' <summary>
    ''' Locks the second tab control, the three status combos, the status date, the special request
    ''' field and the payment combo; nothing here enables them again.
    ''' </summary>
    Sub disableControlsinEditMode()
        Me.UltraTabControl2.Enabled = False
        Me.cboStatus.Enabled = False
        Me.cboToStatus.Enabled = False
        Me.cboResortStatus.Enabled = False
        Me.dtpstatus.Enabled = False
        Me.txtSpecialRequest.Enabled = False
        cboPayment.Enabled = False
    End Sub

End Class
