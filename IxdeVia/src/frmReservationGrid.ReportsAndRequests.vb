' Opens the arrival and departure forecast reports, starts editing or amending the selected
' reservation, and builds request and confirmation emails for resorts and tour operators. The
' report handlers share form-level state. strReportName must be set before GetCompanyDetails,
' which creates a new objReport and loads that file into it. SetParameters and the selection
' formulas are then applied to that objReport, and LogonTOServer runs before the viewer gets it.
' The email handlers store the selected reservation id in the one-element GintReservationID array.
' They also store the recipient address in GstrresortAdr, and then call DirectGetMail, which reads
' GintReservationID(0) again to build the message.
#Region " Imports "
Imports CrystalDecisions.CrystalReports.Engine
Imports Email
Imports System.Data.SqlClient
Imports CaldanixMessageBox
Imports CommonModule
#End Region

Partial Friend Class frmReservationGrid
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the arrival forecast for the single product date dtmProductDateR, in a modal viewer
    ''' under a wait cursor.
    ''' </summary>
    Private Sub ArrivalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrivalToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mobjReport As ReportDocument
        Dim frm As New frmviewReport
        Dim Reportpath As String
        ' The template folder comes from the company's Settings.ReportTemplate value, placed under
        ' the application's Report\Reports directory.
        Reportpath = My.Application.Info.DirectoryPath & "\Report\Reports\" & objclscommRes.fnReturnField("select ReportTemplate from Settings where CompanyID= " & GintCompanyID)
        ' This must be assigned before GetCompanyDetails, because that method loads whatever file
        ' strReportName names.
        strReportName = Reportpath & "\rptArrivalForecastdt.rpt"
        GetCompanyDetails()
        SetParameters(GintCompanyID, "intCompanyId")
        ' From and to dates are both the product date, so the range covers exactly one day. The
        ' day/month/year format gives two-digit day and month.
        SetParameters(Format(dtmProductDateR, "dd/MM/yyyy"), "dtfromdate")
        SetParameters(Format(dtmProductDateR, "dd/MM/yyyy"), "dttodate")
        SetParameters(0, "intResortId")
        SetParameters(0, "intToid")
        ' date(yyyy,MM,dd) produces a Crystal date literal. With >= and <= on the same date, only
        ' arrivals on the product date match, and cancelled reservations are left out. The formula
        ' is also kept in mReservation.strSelectFormula.
        mReservation.strSelectFormula = "{vwToReplay.Companyid}=" & GintCompanyID & " and {vwToReplay.arrdate}  >=date(" & Format(dtmProductDateR, "yyyy,MM,dd") & ")  And  {vwToReplay.arrdate} <=   date(" & Format(dtmProductDateR, "yyyy,MM,dd") & ")  and {vwToReplay.cancelledbit}=false  "

        objReport.RecordSelectionFormula = mReservation.strSelectFormula
        ' The rptTosum subreport gets the same formula, so its totals cover the same rows as the
        ' main report.
        mobjReport = objReport.OpenSubreport("rptTosum")
        mobjReport.RecordSelectionFormula = mReservation.strSelectFormula
        ' Called only after the report is loaded and filtered, and before it becomes the viewer's
        ' source.
        LogonTOServer()
        frm.rprViewer.ReportSource = objReport
        frm.ShowDialog()
        ' The cursor returns to default only after the modal viewer closes.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Replaces objReport with a fresh ReportDocument on every call, and fills the shared company
    ''' and user strings used by the reports. The company name is uppercased. When the company or
    ''' user query returns no row, the matching strings keep their earlier values.
    ''' </summary>
    Public Sub GetCompanyDetails()
        Dim mrecord As SqlDataReader
        objReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        mrecord = objclscommRes.fnReturnRecordset("select companyname, companyaddress1,companyaddress2,companyaddress3 from company where companyid = " & GintCompanyID & "")

        If mrecord.HasRows = True Then

            strCompany = UCase(mrecord.Item("companyname"))
            strAddress1 = mrecord.Item("companyaddress1")
            strAddress2 = mrecord.Item("companyaddress2")
            strAddress3 = mrecord.Item("companyaddress3")

        End If

        ' The reader variable is reused for the user lookup, which matches on GintUserID alone.
        mrecord = objclscommRes.fnReturnRecordset("Select username from userheader where userid = " & GintUserID & "")
        If mrecord.HasRows = True Then
            strusername = mrecord.Item("username")
        End If

        ' The report file is loaded last, so callers must set strReportName first and apply
        ' parameters and formulas afterwards.
        objReport.Load(strReportName)

    End Sub

    ''' <summary>
    ''' Same flow as the arrival report, but filters on departure date and uses
    ''' rptDepForecastdt.rpt. Any exception is logged and shown instead of being raised.
    ''' </summary>
    Private Sub DepartureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepartureToolStripMenuItem.Click

        Dim Reportpath As String
        Dim frm As frmviewReport
        Dim mobjReport As ReportDocument

        Try
            frm = New frmviewReport
            Reportpath = My.Application.Info.DirectoryPath & "\Report\Reports\" & objclscommRes.fnReturnField("select ReportTemplate from Settings where CompanyID= " & GintCompanyID)

            ' The formula is built before the report loads, but it is only applied at the
            ' RecordSelectionFormula lines after GetCompanyDetails.
            mReservation.strSelectFormula = "{vwToReplay.Companyid}=" & GintCompanyID & " and {vwToReplay.depdate}  >=date(" & Format(dtmProductDateR, "yyyy,MM,dd") & ")  And  {vwToReplay.depdate} <=   date(" & Format(dtmProductDateR, "yyyy,MM,dd") & ")  and {vwToReplay.cancelledbit}= false"

            strReportName = Reportpath & "\rptDepForecastdt.rpt"

            GetCompanyDetails()
            SetParameters(GintCompanyID, "intCompanyId")
            SetParameters(Format(dtmProductDateR, "dd/MM/yyyy"), "dtfromdate")
            SetParameters(Format(dtmProductDateR, "dd/MM/yyyy"), "dttodate")
            SetParameters(0, "intToid")
            SetParameters(0, "intResortId")

            objReport.RecordSelectionFormula = mReservation.strSelectFormula

            mobjReport = objReport.OpenSubreport("rptTosum")
            mobjReport.RecordSelectionFormula = mReservation.strSelectFormula
            LogonTOServer()

            frm.rprViewer.ReportSource = objReport
            frm.rprViewer.Name = "FFF"
            frm.ShowDialog()

        Catch ex As Exception
            ' Logs the exception with the company, user and interface ids, then shows the message
            ' to the user.
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
        End Try


    End Sub

    ''' <summary>
    ''' Handles both the Amend button and its menu item. It sets blnAmend to True so the shared
    ''' Frm_Edit path runs in amend mode, and it always reloads the grid afterwards.
    ''' </summary>
    Private Sub cmdAmend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAmend.Click, ToolStripMenuItemAmend.Click
        Dim mrecord As SqlDataReader

        ' ActiveRow is checked for Nothing first; OrElse skips reading Index when there is no
        ' active row.
        If ugMasterGrid.ActiveRow Is Nothing OrElse ugMasterGrid.ActiveRow.Index < 0 Then
            'Show message if grid doesn't contain any row
            CaldanixMsgBox.Show("Please select a reservation", gstrMsgBoxCaption, CaldanixMsgBox.CYButtons.COK, CaldanixMsgBox.CYIcon.CINFORMATION)
            Exit Sub
        Else
            blnAmend = True
            mrecord = objclscommRes.fnReturnRecordset("select multipleresort from  settings where  companyid=" & GintCompanyID)
            ' Amending requires a Settings row for the company, since blnMresort is taken from its
            ' multipleresort column.
            If mrecord.HasRows = False Then
                CaldanixMsgBox.Show("Please enter Reservation Settings", gstrMsgBoxCaption, CaldanixMsgBox.CYButtons.COK, CaldanixMsgBox.CYIcon.CINFORMATION)
                Exit Sub
            Else
                blnMresort = mrecord.GetValue(0)
            End If

            objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, ClsCommonDB.Activity.EDIT, Me, "None", "None")
            ' The active row index is saved in intGridIndex before Frm_Edit and frm_Load run.
            intGridIndex = ugMasterGrid.ActiveRow.Index

            blnEditRightUser = True 'Set the value according to the edit right user

            'Call frm_edit() fucn in reservationgrid
            Frm_Edit()

            'Calling frmLoad() fn
            frm_Load()

        End If
    End Sub

    'EDIT
    Private Sub CmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEdit.Click

        ' The edit path mirrors cmdAmend_Click, with extra gates in front and a row refresh at the
        ' end.
        Dim mrecord As SqlDataReader

        Dim Mcount As Integer

        ' Stops here unless fnNoupdateMissing returns True.
        If fnNoupdateMissing() = False Then
            Exit Sub
        End If

        Try
            ' Counting PaxBit works as a probe for that column. If the query throws, the user is
            ' told the column is missing and the edit stops.
            Mcount = Val(objclscommRes.fnReturnField("select count(PaxBit) from Reservationheader where companyid =" & GintCompanyID & ""))
        Catch
            CaldanixMsgBox.Show("Column missing. Use the update of ticket BSE-326464.", gstrMsgBoxCaption, CaldanixMsgBox.CYButtons.COK, CaldanixMsgBox.CYIcon.CINFORMATION)

            Exit Sub
        End Try

        ' An empty grid ends the edit silently, without a message.
        If ugMasterGrid.Rows.Count = 0 Then
            Exit Sub

        ElseIf ugMasterGrid.ActiveRow.Index < 0 Then
            'Show message if grid doesn't contain any row
            CaldanixMsgBox.Show("Please select a reservation", gstrMsgBoxCaption, CaldanixMsgBox.CYButtons.COK, CaldanixMsgBox.CYIcon.CINFORMATION)
            Exit Sub
        Else
            ' False here is what separates a plain edit from an amend inside Frm_Edit.
            blnAmend = False
            mrecord = objclscommRes.fnReturnRecordset("select multipleresort from  settings where  companyid=" & GintCompanyID)
            If mrecord.HasRows = False Then
                CaldanixMsgBox.Show("Please enter Reservation Settings", gstrMsgBoxCaption, CaldanixMsgBox.CYButtons.COK, CaldanixMsgBox.CYIcon.CINFORMATION)
                Exit Sub
            Else
                blnMresort = mrecord.GetValue(0)
            End If

            objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, ClsCommonDB.Activity.EDIT, Me, "None", "None")
            intGridIndex = ugMasterGrid.ActiveRow.Index

            blnEditRightUser = True 'Set the value according to the edit right user

            'Call frm_edit() fucn in reservationgrid
            Frm_Edit()

            'Calling frmLoad() fn
            If ugMasterGrid.Rows.Count > 5 Then
                frm_Load()
            End If

            Dim rec As SqlDataReader
            ' Re-reads the arrival and departure dates for the reservation in cell 0 of the edited
            ' row, and writes them into cells 9 and 10 of that same row.
            rec = objclscommRes.fnReturnRecordset("select ArrDate,DepDate  from vwReservationAccomodationDetails where ReservationID =" & ugMasterGrid.Rows(intGridIndex).Cells(0).Value & "and CompanyID=" & GintCompanyID)
            If rec.HasRows = True Then
                ugMasterGrid.Rows(intGridIndex).Cells(9).Value = rec.GetValue(0)
                ugMasterGrid.Rows(intGridIndex).Cells(10).Value = rec.GetValue(1)
            End If

        End If

    End Sub

    Private Sub cmdSearch_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim objSearchreservation As New frmReservationSearch

        objSearchreservation.ShowDialog()

    End Sub

    ''' <summary>
    ''' Logs an AddAmend activity before opening the resort confirm-request dialog modally.
    ''' </summary>
    Private Sub cmdHotelAmend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHotelAmend.Click
        objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, ClsCommonDB.Activity.AddAmend, Me, "None", "None")

        Dim Objvarroom As New frmResortConfirmRequest
        Objvarroom.ShowDialog()

    End Sub

    ''' <summary>
    ''' Passes three sets of connection values, the product date, company, user, interface id and
    ''' caption to the chart launcher, then shows it without blocking this form.
    ''' </summary>
    Private Sub mnuChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChart.Click
        Dim objReser As New RelChart.ChartLauncher
        objReser.Dsnlogin = TDsnlogin
        objReser.DsnPassword = TDsnPassword
        objReser.server = TDsnServer
        objReser.database = TDsnDatabase
        objReser.userid = RUserID
        objReser.password = RPassword
        objReser.Rdatabase = ACCDatabase
        objReser.auserid = ACClogin
        objReser.apassword = ACCPassword
        objReser.dtmProductDate = dtmProductDateR
        objReser.intCompanyID = GintCompanyID
        objReser.intUserID = GintUserID
        objReser.intInterFaceIDs = 1505
        objReser.strMsgCaption = gstrMsgBoxCaption
        objReser.strProjectKey = "CALDANIX/VB/PROJ/002"
        objReser.Show()
    End Sub

    Private Sub UltraExpandableGroupBox1_ExpandedStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraExpandableGroupBox1.ExpandedStateChanged
        If UltraExpandableGroupBox1.Expanded = True Then
            cmdHotelAmend.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the mail viewer for one reservation chosen from the selected rows.
    ''' </summary>
    Private Sub t_ViewMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t_ViewMail.Click
        Dim objEmail As New EmailClient.Clsdatabase
        Dim ReservationId As Integer

        With ugMasterGrid.Selected
            ' ReservationId ends up as cell 0 of the last selected row that converts. With
            ' selected ids 12 and 40, 40 is used. A row whose value fails to convert is skipped
            ' and keeps the previous id.
            For Each item As Infragistics.Win.UltraWinGrid.UltraGridRow In .Rows
                Try
                    ReservationId = item.Cells(0).Value
                Catch ex As Exception
                End Try
            Next
        End With
        ' Zero means no selected row gave an id, so no mail window opens.
        If ReservationId = 0 Then Exit Sub

        objEmail.Companyid = GintCompanyID
        objEmail.Reservationid = ReservationId
        objEmail.Messageboxcaption = gstrMsgBoxCaption
        objEmail.Processdate = dtmProductDateR
        objEmail.Show()
    End Sub

    ''' <summary>
    ''' Sends a request for the first selected reservation to the resort agent when one is set,
    ''' otherwise to the resort itself. The grid is then reloaded. On any exception the error is
    ''' logged and this form closes.
    ''' </summary>
    Private Sub t_SendResortRequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t_SendResortRequest.Click

        Dim mrecord As SqlDataReader
        Dim ToEmailaddress As String
        Dim _AgentID As Integer
        Dim _resortid As Integer
        Dim reservationids() As Integer
        Dim Query As String

        Try

            objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, ClsCommonDB.Activity.SendMail, Me, "None", "None")

            ReDim reservationids(0)
            ' Only the first selected row is used. The id string is converted into the Integer
            ' element, and having no selection raises an exception that the Catch handles.
            reservationids(0) = ugMasterGrid.Selected.Rows(0).Cells(0).Value.ToString
            GintReservationID = reservationids


            Query = "select Resortid,Resortagentid from ReservationHeader where Reservationid=" & GintReservationID(0) & ""
            mrecord = objclscommRes.fnReturnRecordset(Query)
            _resortid = mrecord.Item(0)
            ' _AgentID keeps 0 when the agent column is NULL.
            If mrecord.IsDBNull(1) = False Then _AgentID = mrecord.Item(1)
            strmailtype = "Resort"

            ' OrElse stops the comparison with 0 from ever seeing a DBNull. A NULL or zero agent
            ' both route to the resort's own address.
            If mrecord.IsDBNull(1) = True OrElse mrecord.Item(1) = 0 Then
                mrecord = objclscommres1.fnReturnRecordset("select EmailID  from resort  where companyid=" & GintCompanyID & " and resortid =" & _resortid & "")
            Else
                mrecord = objclscommres1.fnReturnRecordset("select EmailID  from resortagent  where companyid=" & GintCompanyID & " and  agentid =" & _AgentID & "")
            End If
            If mrecord.HasRows = True Then
                ' A NULL EmailID fails the String conversion and is caught, so it is treated the
                ' same as an empty address.
                Try
                    ToEmailaddress = ""
                    ToEmailaddress = mrecord.GetValue(0)
                Catch ex As Exception
                    ToEmailaddress = ""
                End Try
                ' The address is kept in GstrresortAdr before DirectGetMail is called.
                GstrresortAdr = ToEmailaddress
                If ToEmailaddress <> "" Then
                    DirectGetMail(ToEmailaddress, "Resort", "Resort Request")
                Else
                    CaldanixMsgBox.Show("This Resort does not have a valid Email address.", gstrMsgBoxCaption, CaldanixMsgBox.CYButtons.COK, CaldanixMsgBox.CYIcon.CINFORMATION)
                    Exit Sub
                End If
            End If
            ' If no email row was found, no mail or message is shown, but the grid is still
            ' reloaded.
            frm_Load()

        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try


    End Sub


    ''' <summary>
    ''' Shows the current objReport in the voucher viewer. Callers must have loaded and set up
    ''' objReport first, and errors close this form.
    ''' </summary>
    Sub LoadReport()
        Try

            Dim frm As New frmReportVoucher

            frm.CrystalReportViewer1.ReportSource = objReport
            frm.ShowDialog()
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds a confirmation email to the tour operator of the first selected reservation,
    ''' following the same steps as t_SendResortRequest_Click.
    ''' </summary>
    Private Sub t_SendTOConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t_SendTOConfirm.Click
        Dim mrecord As SqlDataReader
        Dim ToEmailaddress As String
        Dim _toid As Integer

        Dim reservationids() As Integer
        Dim Query As String

        Try

            ReDim reservationids(0)
            reservationids(0) = ugMasterGrid.Selected.Rows(0).Cells(0).Value.ToString
            GintReservationID = reservationids

            Query = "select toid from ReservationHeader where companyid=" & GintCompanyID & " and Reservationid=" & GintReservationID(0) & ""
            ' The field value returned for toid is converted to Integer for the tour operator
            ' lookup.
            _toid = objclscommRes.fnReturnField(Query)
            strmailtype = "TO"
            ' IsNull in the query turns a NULL EmailID into an empty string, so the empty-address
            ' message below covers both cases.
            mrecord = objclscommRes.fnReturnRecordset("select IsNull(EmailID,'')  from TourOperator  where companyid=" & GintCompanyID & " and toid =" & _toid & "")

            If mrecord.HasRows = True Then
                ToEmailaddress = mrecord.GetValue(0)
                GstrresortAdr = ToEmailaddress
                If ToEmailaddress <> "" Then
                    DirectGetMail(ToEmailaddress, "TO", "Tour Operator Confirm")
                Else
                    CaldanixMsgBox.Show("This Tour Operator does not have a valid Email address.", gstrMsgBoxCaption, CaldanixMsgBox.CYButtons.COK, CaldanixMsgBox.CYIcon.CINFORMATION)
                    Exit Sub
                End If
            End If
            frm_Load()
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Fills an Email.Clsdatabase object and shows the HTML it produces. GintReservationID(0) must
    ''' already hold the reservation id. ToName becomes the recipient, and Type ("TO" or "Resort")
    ''' chooses where the contact person and fax come from.
    ''' </summary>
    Sub DirectGetMail(ByVal ToName As String, ByVal Type As String, ByVal Headnig As String)
        Dim Record As SqlDataReader
        Dim Record2 As SqlDataReader
        Dim _resortid As Integer
        Dim _AgentID As Integer
        Dim _toid As Integer
        Dim Query As String

        Try

            Dim objviewEmail As New Email.Clsdatabase
            objviewEmail.Companyid = GintCompanyID
            objviewEmail.reservationid = GintReservationID(0)

            Record = objclscommRes.fnReturnRecordset("select Email  from company  where companyId=" & GintCompanyID)

            ' The company must have a non-blank email to use as the sender. OrElse avoids calling
            ' Trim on DBNull, and Trim rejects an address made only of spaces.
            If Record.IsDBNull(0) = True OrElse Trim(Record.GetValue(0)) = "" Then
                CaldanixMsgBox.Show("This Company does not have a valid Email address.", gstrMsgBoxCaption, CaldanixMsgBox.CYButtons.COK, CaldanixMsgBox.CYIcon.CINFORMATION)
                Exit Sub
            End If


            objviewEmail.emailidfrom = Record.GetValue(0)
            objviewEmail.emailidto = ToName
            objviewEmail.heading = Headnig
            objviewEmail.emailtype = Type

            ' The resort and agent ids are read again here, because callers pass only the address
            ' and type.
            Query = "select Resortid,Resortagentid from ReservationHeader where Reservationid=" & GintReservationID(0)
            Record2 = objclscommRes.fnReturnRecordset(Query)
            _resortid = Record2.Item(0)
            If Record2.IsDBNull(1) = False Then _AgentID = Record2.Item(1)

            If Record2.IsDBNull(1) = True OrElse Record2.Item(1) = 0 Then
                ' For type "TO" both branches run the same tour operator lookup, so the agent test
                ' only matters for resort mail.
                If Type = "TO" Then
                    Query = "select toid from ReservationHeader where companyid=" & GintCompanyID & " and Reservationid=" & GintReservationID(0) & ""
                    _toid = objclscommRes.fnReturnField(Query)
                    Record = objclscommRes.fnReturnRecordset("select  ContactPerson,Faxno  from Touroperator  where companyId=" & GintCompanyID & " and Toid=" & _toid)
                    objviewEmail.contactperson = Record.GetValue(0)
                    ' ToString turns a NULL fax into an empty string.
                    objviewEmail.faxno = Record.GetValue(1).ToString
                Else

                    ' With no agent, the resort's contact person, fax and name fill the mail; the
                    ' name becomes the addressee.
                    Record = objclscommRes.fnReturnRecordset("select Name ,FaxNo,ContactPerson from  resort where companyId=" & GintCompanyID & "and ResortID=" & _resortid & "")
                    objviewEmail.contactperson = Record.Item("ContactPerson")
                    objviewEmail.faxno = Record.GetValue(1)
                    objviewEmail.toaddressinmail = Record.Item("Name")
                End If

            Else
                If Type = "TO" Then
                    Query = "select toid from ReservationHeader where companyid=" & GintCompanyID & " and Reservationid=" & GintReservationID(0) & ""
                    _toid = objclscommRes.fnReturnField(Query)
                    Record = objclscommRes.fnReturnRecordset("select  ContactPerson,Faxno  from Touroperator  where companyId=" & GintCompanyID & " and Toid=" & _toid)
                    objviewEmail.contactperson = Record.GetValue(0)
                    objviewEmail.faxno = Record.GetValue(1).ToString
                Else
                    ' With an agent set, the same three fields come from ResortAgent for that
                    ' agent id.
                    Record = objclscommRes.fnReturnRecordset("select Name ,FaxNo ,ContactPerson from ResortAgent where companyId=" & GintCompanyID & " and Agentid=" & _AgentID & "")
                    objviewEmail.contactperson = Record.Item("ContactPerson")
                    objviewEmail.faxno = Record.GetValue(1)
                    objviewEmail.toaddressinmail = Record.Item("Name")
                End If
            End If

            ' The sender name is the current user's UserName within this company, and the send
            ' date is the product date.
            objviewEmail.username = objclscommRes.fnReturnField("select UserName from  UserHeader where  UserId=" & GintUserID & " and CompanyId=" & GintCompanyID)
            objviewEmail.senddate = dtmProductDateR
            Dim frmvmail As New frmviewmail
            ' The HTML from getemail is rendered directly in the browser control.
            frmvmail.WebBrowser1.DocumentText = objviewEmail.getemail
            frmvmail.StartPosition = FormStartPosition.CenterScreen
            frmvmail.FormBorderStyle = FormBorderStyle.FixedDialog
            ' Show does not block, so the caller's frm_Load runs while the mail window is still
            ' open.
            frmvmail.Show()
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the resort confirm-request dialog modally, like cmdHotelAmend_Click but without
    ''' logging an activity.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ResortConfirmrequest As New frmResortConfirmRequest
        ResortConfirmrequest.ShowDialog()
    End Sub
End Class
