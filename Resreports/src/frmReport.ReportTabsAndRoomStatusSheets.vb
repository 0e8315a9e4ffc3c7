' Builds a report tab in the viewer for the selected report title and fills an embedded
' spreadsheet for the room-status style reports. CreateReportObject picks the control for the tab
' by matching strselectedtext: UChart for the graph titles, axExcel for the room-status titles,
' and rptVw for anything else. ExcelReport then branches on the same text, so a title must match
' exactly in both places, trailing spaces included. Monthlyoccupancy checks the selection, reads
' the company heading, gathers tour operator codes and writes the heading into the sheet. The date
' pickers call dtptorateto_Change only while BlnNew is True.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Infragistics
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Documents
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win
Imports Excel = Microsoft.Office.Interop.Excel
Imports Infragistics.Win.Misc

Partial Public Class frmReport
    Inherits System.Windows.Forms.Form

#Region "DECLARATION"
#End Region 'DECLARATION Region


#Region "REPORT CREATION"

    ''' <summary>
    ''' Each branch adds 1 to intObjVariable and appends it to the current strselectedKey, not to a
    ''' fixed base. So unless strselectedKey is reset elsewhere, the key grows: "R" becomes "R1",
    ''' and the next call turns it into "R12".
    ''' </summary>
    Private Sub CreateReportObject()
        Dim intKey As Integer
        Select Case strselectedtext
            Case "Sum of Pax Arrivals by T/O", "Sum of Pax Arrivals by Resort", "Reservation Count by T/O", "Reservation Count by Resort", "Occupancy Analysis Graph", "Occupancy Analysis Graph T/O Wise", "Room Nights Analysis Graph Resort Wise", "Room Nights Analysis Graph T/O Wise"
                intObjVariable = intObjVariable + 1
                strselectedKey = strselectedKey & intObjVariable
                Me.UtabReportViewer.Tabs.Add(strselectedKey)
                tabcon = Me.UtabReportViewer.Tabs(strselectedKey).TabPage
                ' A WinForms control has only one parent, so adding the shared UChart instance
                ' here takes it out of any tab it was in before.
                tabcon.Controls.Add(UChart)
                Me.UtabReportViewer.Tabs(strselectedKey).Text = strselectedtext
                ' GetChildIndex finds the control's position in the page so that Dock = Fill is
                ' set on that same control.
                intKey = tabcon.Controls.GetChildIndex(UChart)
                tabcon.Controls(intKey).Dock = DockStyle.Fill
                Me.UtabReportViewer.Tabs(strselectedKey).Selected = True

                'Prepared for Excel
            Case "Room Category Status T/O wise ", "Room Status Resort wise ", "Room Status Operator wise "
                ' These titles end in a space, and they must match the Case labels in ExcelReport
                ' exactly.
                intObjVariable = intObjVariable + 1
                strselectedKey = strselectedKey & intObjVariable
                Me.UtabReportViewer.Tabs.Add(strselectedKey)
                tabcon = Me.UtabReportViewer.Tabs(strselectedKey).TabPage
                tabcon.Controls.Add(axExcel)
                Me.UtabReportViewer.Tabs(strselectedKey).Text = strselectedtext
                intKey = tabcon.Controls.GetChildIndex(axExcel)
                tabcon.Controls(intKey).Dock = DockStyle.Fill
                Me.UtabReportViewer.Tabs(strselectedKey).Selected = True

            Case Else
                ' Any title not listed above is shown in the Crystal report viewer rptVw.
                intObjVariable = intObjVariable + 1
                strselectedKey = strselectedKey & intObjVariable
                Me.UtabReportViewer.Tabs.Add(strselectedKey)
                tabcon = Me.UtabReportViewer.Tabs(strselectedKey).TabPage
                tabcon.Controls.Add(rptVw)
                Me.UtabReportViewer.Tabs(strselectedKey).Text = strselectedtext
                intKey = tabcon.Controls.GetChildIndex(rptVw)
                tabcon.Controls(intKey).Dock = DockStyle.Fill

                Me.UtabReportViewer.Tabs(strselectedKey).Selected = True
        End Select
    End Sub

    Private Sub TabMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TabMenu.Opening
        ' "Close others" needs at least two tabs, so it is disabled when there are zero tabs or
        ' one.
        If Me.UtabReportViewer.Tabs.Count < 2 Then
            Me.TSCloseOthers.Enabled = False
        Else
            Me.TSCloseOthers.Enabled = True
        End If
    End Sub
#End Region 'REPORT CREATION

#Region "Events"
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Closes the dock manager's control pane at index 1 rather than the form.
        Me.UDockManager.ControlPanes(1).Closed = True
    End Sub

    Private Sub dtptoratefrom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtptoratefrom.TextChanged, dtptoratefrom.ValueChanged
        ' Both pickers send TextChanged and ValueChanged to the same routine, so one edit can call
        ' dtptorateto_Change twice. While BlnNew is False, the edit is ignored.
        If BlnNew = True Then
            dtptorateto_Change()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub dtptorateto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtptorateto.TextChanged, dtptorateto.ValueChanged
        If BlnNew = True Then
            dtptorateto_Change()
        Else
            Exit Sub
        End If
    End Sub
#End Region

#Region "PREPARED FOR EXCEL"
    Private Sub ExcelReport(ByVal objex As AxOWC10.AxSpreadsheet)
        Select Case strselectedtext
            ' The forecast titles are matched but do nothing in this branch.
            Case "Occupancy Forecast Resort wise ", "Occupancy forecast Tour Operator wise "

            Case "Room Category Status T/O wise "
                Monthlyoccupancy(objex, dtpFrom, dtpTo)

            Case "Room Status Operator wise ", "Room Status Resort wise "
                RoomStatus(objex, strselectedtext)

        End Select

    End Sub

    ''' <summary>
    ''' Checks that a tour operator is chosen, but only for the operator-wise type. It then checks
    ''' the date order for both types.
    ''' </summary>
    Private Sub RoomStatus(ByVal objex As AxOWC10.AxSpreadsheet, ByVal type As String)
        Dim sql As String = ""
        Dim strsqltoid As String = ""
        Dim i As Integer = 0

        Select Case type

            Case "Room Status Operator wise "
                If cboTouroperator.SelectedIndex = -1 Then
                    FiesMessageBox.FiesMsgBox.Show("Select Tour operator", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Critical)
                    cboTouroperator.Focus()
                    Exit Sub
                End If
        End Select

        ' Equal dates pass. Only a From date later than the To date is rejected.
        If dtpFrom.Value > dtpTo.Value Then
            FiesMessageBox.FiesMsgBox.Show("To date should be greater than from date", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Critical)
            Exit Sub
        End If
        Select Case type

            Case "Room Status Operator wise "
                If cboresortname.SelectedIndex = -1 Then
                Else

                End If

            Case "Room Status Resort wise "

        End Select


    End Sub

    Private Sub Monthlyoccupancy(ByVal objex As AxOWC10.AxSpreadsheet, ByVal dtFromdate As DateTimePicker, ByVal dtTodate As DateTimePicker)
        Dim drreservation As SqlDataReader
        Dim strComName As String = ""
        Dim strcompanyname As String = ""
        Dim strcompanyaddress1 As String = ""
        Dim strcompanyaddress2 As String = ""
        Dim strcompanyaddress3 As String = ""
        Dim strPaxstatus As String = ""
        Dim strmonth() As String
        Dim strfromdate As String
        Dim strtodate As String
        Dim drresortmonth As SqlDataReader

        Dim acobjsheet As AccessibleObject
        acobjsheet = objex.AccessibilityObject

        'If User is nit selecting the T/O name with a particular ID
        If cboresortname.SelectedIndex = -1 Then
            ' The T/O prompt is tied to cboresortname, and its SelectedValue is used as vw.toid in
            ' both queries below.
            FiesMessageBox.FiesMsgBox.Show("Select T/O", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Critical)
            cboresortname.Focus()
            Exit Sub
        End If
        'To convert the date into yyyy/mm/dd formate for passing the dates into the stored Procedure / user defined function
        strfromdate = "'" & Format(dtFromdate.Value, "yyyy/MM/dd") & "'"
        ' The quoted value is joined straight into the SQL text. A date of 5 March becomes
        ' '<year>/03/05'.
        strtodate = "'" & Format(dtTodate.Value, "yyyy/MM/dd") & "'"
        drresortmonth = Nothing
        'Heading Information
        drreservation = objclsres.fnReturnRecordset("select companyname, companyaddress1,companyaddress2,companyaddress3 from company where companyid = " & Gintcompanyid & "")
        ' Only the first company row is read. If none matches Gintcompanyid, the heading strings
        ' stay empty.
        If drreservation.HasRows Then
            drreservation.Read()
            strcompanyname = UCase(drreservation("companyname"))
            strcompanyaddress1 = drreservation("companyaddress1")
            strcompanyaddress2 = drreservation("companyaddress2")
            strcompanyaddress3 = drreservation("companyaddress3")
        End If
        drreservation.Close()
        ' Gathers the operator codes from allotments whose fromdate–todate range overlaps the
        ' selection and from confirmed bookings whose arrdate–depdate range overlaps it. Ranges
        ' overlap when the start is on or before the To date and the end is after the From date.
        ' The outer DISTINCT removes codes found in both sources, and the result is sorted by
        ' tocode.
        drresortmonth = objclsres.fnReturnRecordset("select distinct tocode from ( select distinct tocode " & _
                              " from  vwtoroomcategoryalloment vw , touroperator t where vw.companyid = t.companyid " & _
                              " and vw.toid=t.toid and fromdate < = " & strtodate & " and todate  > " & " " & strfromdate & _
                              " and vw.toid =" & cboresortname.SelectedValue & _
                              " and vw.companyid = " & Gintcompanyid & " Union All  select distinct tocode  from vwconfirmedbookings vw , " & _
                              " touroperator t where vw.companyid = t.companyid and vw.toid=t.toid and " & _
                              " arrdate < = " & strtodate & _
                              " and depdate  > " & strfromdate & " and vw.toid =" & cboresortname.SelectedValue & _
                              " and vw.companyid = " & Gintcompanyid & " ) t order by tocode")

        ' With no rows, the reader is closed before the early exit so the connection is not left
        ' with an open reader.
        If Not drresortmonth.HasRows Then

            FiesMessageBox.FiesMsgBox.Show("No records are available", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Critical)

            drresortmonth.Close()
            Exit Sub
        End If


        ' Joins the codes with a comma after each one. For codes A and B this gives "A,B,".
        Do While (drresortmonth.Read())
            strPaxstatus = strPaxstatus & drresortmonth.GetValue(0) & ","
        Loop

        ' The HasRows check above ensures at least one code, so the length is at least 2 and
        ' removing the last comma is within range. "A,B," becomes "A,B", which splits into
        ' {"A","B"}.
        strPaxstatus = strPaxstatus.Remove(Len(strPaxstatus) - 1, 1)
        strmonth = strPaxstatus.Split(",")
        drresortmonth.Close()

        ' The stored procedure gets from date, to date, operator id and company id, in that order,
        ' as text joined into the command.
        drreservation = objclsres.fnReturnRecordset("spToOccupancystatus " & strfromdate & "," & strtodate & "," & _
                                               " " & cboresortname.SelectedValue & "," & " " & Gintcompanyid & "")
        If Not drreservation.HasRows Then

            FiesMessageBox.FiesMsgBox.Show("No records are available", GstrMsgboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Critical)

            drreservation.Close()
            Exit Sub
        End If


        ' Rows 1 to 4 of column 1 hold the company name (bold, size 14) and three address lines
        ' (size 12), each indented by three spaces.
        objex.Cells(1, 1) = "   " & strcompanyname
        objex.Cells(1, 1).Font.Bold = True
        objex.Cells(1, 1).Font.Size = 14
        objex.Cells(2, 1) = "   " & strcompanyaddress1
        objex.Cells(2, 1).Font.Size = 12
        objex.Cells(3, 1) = "   " & strcompanyaddress2
        objex.Cells(3, 1).Font.Size = 12
        objex.Cells(4, 1) = "   " & strcompanyaddress3
        objex.Cells(4, 1).Font.Size = 12
        drreservation.Close()
    End Sub


#End Region

End Class
