Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
''' <summary>
''' Lists reservations for a tour operator, lets the user tick some of them, and either marks them
''' as sent or prints a reply report for them and then offers to mark them. List_Loads is the one
''' place that fills lvwresDetails. It picks one of four queries from the operator combo and the
''' reservation number box, and it adds date and "Confirmed" filters through strLDQry. Each row
''' keeps its reservation id in subitem cResid (6). cmdMark and cmdPrint read the ids of the checked
''' rows from there, set confirmprintbit = 1 for them and call List_Loads again. With "Confirmed"
''' on, List_Loads keeps only rows whose confirmprintbit is 0, so marked reservations drop out of
''' the list.
''' </summary>
Friend Class frmTOConfirm
    Inherits System.Windows.Forms.Form

    '_______________________________________________________________________________
    ' Variable declarations
    '_______________________________________________________________________________

    Dim strLDQry As String
    Dim blnCancelEvent As Boolean
    Dim lngToid As Integer
    ''' <summary>
    ''' Typing text that matches no entry leaves SelectedIndex at -1, so the rows loaded for the
    ''' previously selected operator are cleared.
    ''' </summary>
    Private Sub cmbTOName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTOName.TextChanged
        If cmbTOName.SelectedIndex = -1 Then
            lvwresDetails.Items.Clear()
        End If
    End Sub
    Private Sub cmbTOName_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTOName.SelectedIndexChanged

    End Sub
    Private Sub cmbTOName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTOName.Enter

    End Sub
    Private Sub cmbTOName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmbTOName.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData keeps the modifier flags above the key code (Shift &H10000, Control &H20000, Alt
        ' &H40000), so dividing by &H10000 leaves only the modifiers. For example, Shift+Enter is
        ' &H10000 + 13 = 65549, and 65549 \ 65536 = 1. Shift = 1 therefore means Shift alone.
        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = System.Windows.Forms.Keys.Enter Then
            If Shift = 1 Then
                System.Windows.Forms.SendKeys.Send("+{Tab}")
            Else
                ' Enter moves to the input that the chosen search option needs: the reservation
                ' number box, or the arrival field. Without a selected operator it just tabs on.
                If cmbTOName.SelectedIndex > -1 Then
                    If optRes.Checked = True Then
                        txtResNo.Enabled = True
                        txtResNo.Focus()
                    ElseIf optArrival.Checked = True Then
                        meArrival.Enabled = True
                        meDeparture.Enabled = True
                        meArrival.Focus()
                    End If
                Else
                    System.Windows.Forms.SendKeys.Send("{Tab}")
                End If
            End If
        End If
    End Sub
    Private Sub cmbTOName_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmbTOName.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
    End Sub
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub cmdMark_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMark.Click

        objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, ClsCommonDB.Activity.Marked_as_Processed, Me, "None", "None")
        Dim iList As Short
        Dim iText As String = Nothing
        ' Val turns each id into a number, so the list is numeric. For example, ids 12 and 15 give
        ' "12 , 15 , ".
        For iList = 0 To lvwresDetails.Items.Count - 1
            If lvwresDetails.Items.Item(iList).Checked = True Then
                iText = iText & Val(lvwresDetails.Items.Item(iList).SubItems(cResid).Text) & " , "

            End If
        Next
        ' InStrRev finds where the last " , " starts, and Left keeps the text up to and including
        ' its leading space. "12 , 15 , " gives position 8, so the result is "12 , 15 ". With
        ' nothing checked iText is Nothing, InStrRev returns 0, and the result is "", so no update
        ' runs.
        iText = LTrim(Microsoft.VisualBasic.Left(iText, InStrRev(iText, " , ")))

        If iText <> "" Then

            ' Reloading after the update lets the "Confirmed" filter (confirmprintbit = 0) drop
            ' the rows that were just marked.
            objclscommRes.fnUpdateSelectedRecord("Update reservationheader set confirmprintbit =1 where companyid = " & GintCompanyID & " and reservationid in ( " & iText & ")")
            List_Loads()
        End If
    End Sub
    Private Sub cmdprint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub
    Public Sub List_Loads()
        Dim itmx As ListViewItem
        Dim rsResort1, rsResort2 As SqlDataReader
        Dim intPaxCount As Integer
        Dim i As Integer
        Dim ii As Integer
        Dim strsql As String
        ' strLDQry is rebuilt from nothing on every call, so filters from an earlier call never
        ' carry over.
        strLDQry = ""
        lvwresDetails.Items.Clear()
        ' With no valid date and no reservation number there is nothing to search on, and the list
        ' stays empty.
        If IsDate(meArrival.Text) = False And IsDate(meDeparture.Text) = False And txtResNo.Text = "" Then
            Exit Sub
        End If
        If optConfirmed.Checked = True Then
            strLDQry = "  and rh.ConfirmChk =1 and rh.confirmprintbit= 0 "
        End If
        ' Both date fields bound rad.arrdate. meArrival sets the earliest arrival and meDeparture
        ' the latest arrival. Either one may be left out.
        If IsDate(meArrival.Text) = True Then
            strLDQry = strLDQry & " and rad.arrdate >= '" & Format(CDate(meArrival.Text), "yyyy/MM/dd") & "'"
        End If
        If IsDate(meDeparture.Text) = True Then
            strLDQry = strLDQry & " and rad.arrdate <= '" & Format(CDate(meDeparture.Text), "yyyy/MM/dd") & "'"
        End If

        ' Four cases are handled. An operator plus a number looks up that exact reservation for
        ' the operator. An operator alone applies strLDQry and resortrequestbit = 1. A number
        ' alone looks up that reservation for any operator. Neither of them shows a prompt and
        ' exits. The number lookups ignore strLDQry.
        If cmbTOName.SelectedIndex > -1 Then
            If Trim(txtResNo.Text) <> "" Then
                ' Single quotes in the typed number are doubled so they stay inside the SQL string
                ' literal. rpd.paxid = 1 joins only the lead passenger, which gives one name per
                ' reservation row.
                strsql = "select distinct rh.ReservationID, ReservationNo, ReservationStatus, r.resortcode, rpd.PaxName, rad.arrDate , rad.depDate, t.tocode" & " from reservationheader rh,  ReservationAccomodationDetails rad, ReservationPaxDetails rpd, touroperator t, Resort r" & " Where rh.companyid = rad.companyid And rh.reservationid = rad.reservationid " & " and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1 " & " and rh.companyid = t.companyid and rh.toid = t.toid" & " and rh.companyid = r.companyid and rh.resortid = r.resortid " & " and rh.companyid = " & GintCompanyID & " and rh.reservationno = '" & Replace(Trim(txtResNo.Text), "'", "''") & "' and rh.toid = " & cmbTOName.SelectedValue & " Order by rad.arrdate"
            Else
                ' stuff writes ReservationNo over the start of a six-space string, so shorter
                ' numbers are padded with spaces on the right. For example, "1234" becomes "1234
                ' ".
                strsql = "select distinct rh.ReservationID, stuff('      ',1,len(ReservationNo),ReservationNo) ReservationNo, ReservationStatus,r.resortcode, rpd.PaxName, rad.arrDate , rad.depDate, t.tocode" & " from reservationheader rh, reservationaccomodationdetails rad,reservationpaxdetails rpd, resort r, touroperator t " & " Where rh.companyid = rad.companyid And rh.reservationid = rad.reservationid " & " and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1 " & " and rh.companyid = t.companyid and rh.toid = t.toid" & " and rh.companyid = r.companyid and rh.resortid = r.resortid and rh.resortrequestbit = 1  " & " and rh.companyid=" & GintCompanyID & strLDQry & " and rh.toid = " & cmbTOName.SelectedValue & " order by rad.arrdate"
            End If
        Else
            If Trim(txtResNo.Text) <> "" Then
                strsql = "select distinct rh.ReservationID, ReservationNo, ReservationStatus, r.resortcode, rpd.PaxName, rad.arrDate , rad.depDate, t.tocode" & " from reservationheader rh,  ReservationAccomodationDetails rad, ReservationPaxDetails rpd, touroperator t, Resort r" & " Where rh.companyid = rad.companyid And rh.reservationid = rad.reservationid " & " and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1 " & " and rh.companyid = t.companyid and rh.toid = t.toid" & " and rh.companyid = r.companyid and rh.resortid = r.resortid " & " and rh.companyid = " & GintCompanyID & " and rh.reservationno = '" & Replace(Trim(txtResNo.Text), "'", "''") & "'" & " Order by rad.arrdate"
            Else
                MsgBox("Select Touroperator", MsgBoxStyle.Information)
                cmbTOName.Focus()
                Exit Sub
            End If
        End If
        i = 1
        With lvwresDetails
            .Items.Clear()
            Dim DS As New DataTable
            rsResort1 = objclscommRes2.fnReturnRecordset(strsql)
            ' The loop body reads the current row before any Read call here, so it needs
            ' fnReturnRecordset to return a reader that already stands on its first row. Read then
            ' moves to each later row until it returns False.
            If rsResort1.HasRows Then
                Do

                    ' This is a separate count query for every listed reservation, giving the
                    ' total number of its passenger rows, not only the lead one.
                    rsResort2 = objclscommRes.fnReturnRecordset("select count(*) as [pp] from Reservationpaxdetails where companyid = " & GintCompanyID & " and reservationid = " & rsResort1("REservationid"))
                    intPaxCount = rsResort2.GetValue(0)
                    ' The columns are filled in a fixed order: number (0), arrival (1), departure
                    ' (2), pax count (3), resort code (4), name with count (5) and reservation id
                    ' (6). cResid relies on this order.
                    itmx = lvwresDetails.Items.Add(CStr(rsResort1("ReservationNo")))
                    Try
                        itmx.SubItems.Add(Format(rsResort1("arrDate"), "dd-MM-yyyy"))
                    Catch ex As Exception
                    End Try
                    Try
                        itmx.SubItems.Add(Format(rsResort1("depDate"), "dd-MM-yyyy"))
                    Catch ex As Exception
                    End Try
                    itmx.SubItems.Add(intPaxCount)
                    itmx.SubItems.Add(rsResort1("resortcode"))
                    itmx.SubItems.Add(rsResort1("PaxName") & " - --" & intPaxCount)
                    itmx.SubItems.Add(rsResort1("REservationid"))
                    i = i + 1
                Loop While rsResort1.Read()
            End If
            ' Print stays available only when the last query returned rows.
            If rsResort1.HasRows = False Then
                cmdPrint.Enabled = False
            Else
                cmdPrint.Enabled = True
            End If
        End With
    End Sub

    Private Sub lvwresDetails_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Enter moves focus to the next control and Shift+Enter to the previous one, as in the
        ' combo handler.
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            If Shift = 1 Then
                System.Windows.Forms.SendKeys.Send("+{TAB}")
            Else
                System.Windows.Forms.SendKeys.Send("{TAB}")
            End If
        End If
    End Sub
    Private Sub meArrival_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles meArrival.Enter
        ' Selecting all the text on entry lets typing replace the old value. Tag keeps the text as
        ' it was on entry.
        meArrival.SelectionStart = 0
        meArrival.SelectionLength = Len(meArrival.Text)
        meArrival.Tag = meArrival.Text
    End Sub
    Private Sub meArrival_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles meArrival.KeyDown
    End Sub
    Private Sub meDeparture_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles meDeparture.Enter
        meDeparture.SelectionStart = 0
        meDeparture.SelectionLength = Len(meDeparture.Text)
        meDeparture.Tag = meDeparture.Text
    End Sub
    Private Sub meDeparture_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles meDeparture.KeyPress
    End Sub

    Private Sub optAmendment_Click()
    End Sub
    Private Sub optArrival_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optArrival.CheckedChanged
        ' Changing to a date search clears and disables the reservation number. List_Loads gives a
        ' non-blank number priority, so the dates would otherwise be ignored.
        If eventSender.Checked Then
            txtResNo.Enabled = False
            txtResNo.Text = ""
            meArrival.Enabled = True
            meDeparture.Enabled = True
        End If
    End Sub
    Private Sub optArrival_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles optArrival.KeyPress
    End Sub
    Private Sub optCancel_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCancel.CheckedChanged
        If eventSender.Checked Then
        End If
    End Sub
    Private Sub optCancel_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optCancel.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Enter on a status option moves the user on to choosing the tour operator.
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            cmbTOName.Enabled = True
            cmbTOName.Focus()
            Exit Sub
        End If

    End Sub
    Private Sub optConfirmed_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optConfirmed.CheckedChanged
        If eventSender.Checked Then
        End If
    End Sub
    Private Sub optConfirmed_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optConfirmed.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            cmbTOName.Enabled = True
            cmbTOName.Focus()
        End If
    End Sub
    Private Sub optRejected_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRejected.CheckedChanged
        If eventSender.Checked Then
        End If
    End Sub
    Private Sub optRejected_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optRejected.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            cmbTOName.Enabled = True
            cmbTOName.Focus()
            Exit Sub
        End If

    End Sub
    Private Sub optRes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRes.CheckedChanged
        ' This only enables the number box. The date fields stay as they are, and a non-blank
        ' number still takes priority in List_Loads.
        If eventSender.Checked Then
            txtResNo.Enabled = True
        End If
    End Sub
    Private Sub optRes_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles optRes.KeyPress
    End Sub
    Private Sub txtComment_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtComment.Enter
        txtComment.SelectionStart = 0
        txtComment.SelectionLength = Len(txtComment.Text)
    End Sub
    Private Sub txtComment_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtComment.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Static keeps intEnter between calls, so it counts Enter presses in a row. A first Enter
        ' is left to the text box, a second one in a row tabs out (intEnter = 2), and any other
        ' key sets the count back to 0.
        Static intEnter As Short


        If KeyCode = System.Windows.Forms.Keys.Enter Then
            intEnter = intEnter + 1
            If Shift = 1 Then
                intEnter = 0
                System.Windows.Forms.SendKeys.Send("+{Tab}")
            ElseIf intEnter > 1 Then
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End If
        Else
            intEnter = 0
        End If
    End Sub
    Private Sub txtResNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtResNo.KeyPress
        ' Asc of the typed character is compared with Keys.Return (13), so only the Enter key
        ' starts a search here.
        If Asc(e.KeyChar) = System.Windows.Forms.Keys.Return Then
            List_Loads()
        End If
    End Sub
    Private Sub txtResNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtResNo.TextChanged
        ToolTip1.SetToolTip(txtResNo, txtResNo.Text)
    End Sub

    Private Sub txtResNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtResNo.Enter
        txtResNo.SelectionStart = 0
        txtResNo.SelectionLength = Len(txtResNo.Text)
        txtResNo.Tag = txtResNo.Text
    End Sub
    Private Sub txtResNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtResNo.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' The list is reloaded first. Focus then goes back to the operator on Shift+Enter, forward
        ' to the comment when a number was typed, or to the arrival field after switching to a
        ' date search when the box is blank.
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            List_Loads()
            If Shift = 1 Then
                cmbTOName.Focus()
            Else
                If Trim(txtResNo.Text) <> "" Then
                    txtComment.Focus()
                Else
                    optArrival.Checked = True
                    meArrival.Enabled = True
                    meArrival.Focus()
                End If
            End If
        End If

    End Sub
    Private Sub txtResNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtResNo.Leave
        ' Leaving the number box blank changes to a date search, so a blank box never stays as the
        ' active search mode.
        If Trim(txtResNo.Text) = "" Then
            optArrival.Checked = True
            meArrival.Enabled = True
            meArrival.Focus()
        End If

    End Sub
    Private Sub frmTOConfirm_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' This runs on each activation, not just the first, so focus returns to the Confirmed
        ' option whenever the form comes back to the front.
        optConfirmed.Enabled = True
        optConfirmed.Focus()

    End Sub
    ''' <summary>
    ''' objReport is kept at form level and reused. cmdPrint calls Load again before each print,
    ''' which resets formula fields set during an earlier print.
    ''' </summary>
    Dim paraValue As New ParameterDiscreteValue
    Dim currValue As New ParameterValues
    Dim objReport As New ReportDocument

    Private strSelectFormula As String
    ''' <summary>
    ''' This is the subitem index of the reservation id that List_Loads adds last.
    ''' </summary>
    Private Const cResid As Short = 6

    Public Sub LogonTOServer()
        Dim objTabs As Tables
        Dim objToDbConn As New SqlConnection
        objToDbConn = objclscommRes.ConString
        ' The logon is set on the report and on its first data source connection. It has to run
        ' after objReport.Load and before the viewer shows the report.
        objReport.SetDatabaseLogon(resuserid, respassword, objToDbConn.Database, "reservation")
        objReport.DataSourceConnections(0).SetLogon(resuserid, respassword)
    End Sub
    Public Sub LoadReport()
        Dim obj As New frmReportVoucher
        obj.CrystalReportViewer1.ReportSource = objReport
        ' ShowDialog blocks until the viewer closes, so the caller's later steps run only after
        ' the user has finished with the report.
        obj.ShowDialog()
    End Sub
    Private Sub frmTOConfirm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Print stays disabled until List_Loads finds rows.
        cmdPrint.Enabled = False
        ' Only operators that have reservations which are not cancelled and have a resort request,
        ' for the current company, are offered.
        objclscommRes.PopulateComboMultipleTable(cmbTOName, "SELECT DISTINCT dbo.TourOperator.TOID, dbo.TourOperator.TOName, dbo.TourOperator.CompanyID " & " FROM         dbo.TourOperator INNER JOIN  " & " dbo.ReservationHeader ON dbo.TourOperator.CompanyID = dbo.ReservationHeader.CompanyID AND dbo.TourOperator.TOID = dbo.ReservationHeader.ToID" & " WHERE     (dbo.ReservationHeader.CancelledBit = 0) AND (dbo.ReservationHeader.ResortRequestBit = 1) AND (dbo.TourOperator.CompanyID =" & GintCompanyID & ")")
        strLDQry = "   and  rh.ConfirmChk =1 "
    End Sub
    Private Sub cmdClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, ClsCommonDB.Activity.Close, Me, "None", "None")
        Me.Close()
    End Sub

    Private Sub cmdPrint_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Dim rsCompany As SqlDataReader
        Dim iList As Short
        Dim iText As String = Nothing
        Dim rptDoc As New ReportDocument
        Dim CompAdd1, CompAdd2, CompAdd3, CompanyName, strUser As String
        objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, ClsCommonDB.Activity.Print, Me, "None", "None")
        strSelectFormula = ""

        Dim chChecked As Short = 0

        For iList = 0 To lvwresDetails.Items.Count - 1
            If lvwresDetails.Items.Item(iList).Checked = True Then
                ' Unlike cmdMark, the subitem text is used as it is here. The result follows the
                ' same " , " trimming, for example "12 , 15 ".
                iText = iText & lvwresDetails.Items.Item(iList).SubItems(cResid).Text & " , "
                chChecked = 1
            End If
        Next
        iText = LTrim(Microsoft.VisualBasic.Left(iText, InStrRev(iText, " , ")))

        If iText = "" Then
            MsgBox("Select reservation(s)", MsgBoxStyle.Information, GStrMsgBoxCaption)
            Exit Sub
        Else
            ' This is Crystal syntax: the ids go inside square brackets as a set. For example:
            ' {vwTOReplay.ReservationID} in [ 12 , 15 ] and the company condition.
            strSelectFormula = "{vwTOReplay.ReservationID} in [ " & iText & " ] and {vwTOReplay.CompanyID} =" & GintCompanyID
        End If

        If (strSelectFormula = "") Then
            MsgBox("Select reservation(s)", MsgBoxStyle.Information, GStrMsgBoxCaption)
            Exit Sub
        End If
        rsCompany = objclscommRes.fnReturnRecordset("Select username from userheader where userid = " & GintUserID)
        If rsCompany.HasRows = True Then
            strUser = rsCompany.GetValue(0)
        End If
        rsCompany = objclscommRes.fnReturnRecordset("select companyname, companyaddress1,companyaddress2,companyaddress3 from company where companyid = " & GintCompanyID)
        If rsCompany.HasRows = True Then
            CompanyName = (UCase(rsCompany.GetValue(0)))
            CompAdd1 = rsCompany.GetValue(1)
            CompAdd2 = rsCompany.GetValue(2)
            CompAdd3 = rsCompany.GetValue(3)
        End If
        objReport.Load(My.Application.Info.DirectoryPath & "\reports\rptTOreply.rpt")
        ' The heading follows the checked status option. If none of the three is checked, the
        ' heading is whatever the freshly loaded report file holds.
        If optConfirmed.Checked = True Then
            objReport.DataDefinition.FormulaFields.Item("ReportHeading").Text = "'* Confirmed Booking *'"
        End If
        If optCancel.Checked = True Then
            objReport.DataDefinition.FormulaFields.Item("ReportHeading").Text = "'* cancellation *'"
        End If
        If optRejected.Checked = True Then
            objReport.DataDefinition.FormulaFields.Item("ReportHeading").Text = "'* Rejected Booking *'"
        End If

        ' Each value is wrapped in single quotes as a Crystal string literal, and any embedded
        ' quote is doubled to stay inside it.
        objReport.DataDefinition.FormulaFields.Item("Address1").Text = "'" & CompAdd1.Replace("'", "''") & "'"
        objReport.DataDefinition.FormulaFields.Item("Address2").Text = "'" & Replace(CompAdd2, "'", "''") & "'"
        objReport.DataDefinition.FormulaFields.Item("Address3").Text = "'" & Replace(CompAdd3, "'", "''") & "'"
        objReport.DataDefinition.FormulaFields.Item("Company").Text = "'" & Replace(CompanyName, "'", "''") & "'"
        objReport.DataDefinition.FormulaFields.Item("Username").Text = "'" & Replace(strUser, "'", "''") & "'"
        ' Line breaks in the comment become spaces, so the formula's string literal stays on one
        ' line.
        objReport.DataDefinition.FormulaFields.Item("Message").Text = "'" & Replace(Replace(Trim(txtComment.Text), Chr(13) & Chr(10), " "), "'", "''") & "'"

        ' The selection formula limits the report to the checked reservations of this company.
        objReport.RecordSelectionFormula = strSelectFormula
        LogonTOServer()

        LoadReport()
        objReport.Refresh()

        ' Marking is offered only after the viewer has closed. Answering Yes sets confirmprintbit
        ' = 1 for the same ids and reloads the list.
        If (MsgBox("Mark the reservation(s) as send to Operator", MsgBoxStyle.Information + MsgBoxStyle.YesNo, GStrMsgBoxCaption) = MsgBoxResult.Yes) Then
            objclscommRes.fnInsertRecord("Update reservationheader set confirmprintbit =1 where  companyid = " & GintCompanyID & " and reservationid in ( " & iText & " ) ")
            List_Loads()
        End If
        ' This clears the VB Err object's state when the handler ends.
        Call Err.Clear()
    End Sub

    Private Sub lstResvDetails_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
