' Builds the reservation front page: a checkable resort list, a room-status grid per checked
' resort, a list of stop sales near the process date, and a detail view for one stop sale. The
' reader field dr and the counter i are shared by every filling method, so each method resets or
' reassigns them before use. The table userResortStatus keeps each user's checked resorts:
' fillRoomStatus checks the stored resorts, deletes the stored rows, and fillResortRoomStatus
' writes a row back for each resort it shows. The side browser shows a remote page when a test
' request succeeds, and a local file otherwise.
Imports CrystalDecisions
Imports System.Net
Imports System.IO
Imports System.Security.Permissions
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinToolbars
Imports Busy
Imports System.Windows.Forms
Imports System.Drawing.Text
Imports System.Data.SqlClient
Imports EvraRix
Imports CALDANIXOutlookIntegration
Imports Infragistics.UltraChart.Core.Layout
Imports Infragistics.UltraChart.Resources
Imports Infragistics.UltraChart.Shared.Styles
Imports Infragistics.UltraChart.Resources.Appearance
Imports Infragistics.UltraChart.Core.Primitives

Public Class frmFrontPage
    ''' <summary>
    ''' Holds whichever reader was opened last; every query method overwrites it, so no reader
    ''' outlives the next query call.
    ''' </summary>
    Dim dr As SqlDataReader
    Dim dr2 As SqlDataReader
    ''' <summary>
    ''' Form-level counter used as the row index by fillStopSales and showStopSaleDetails and as the
    ''' For variable in fillRoomStatus and fillResortRoomStatus.
    ''' </summary>
    Dim i As Integer
    Dim objBusy As New BusyDoc

    Private Sub frmFrontPage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close request is cancelled, so this form stays open for the life of its parent.
        e.Cancel = True
    End Sub

    Private Sub frmFrontPage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

        Catch ex As Exception
            MessageBox.Show(ex.Message, GStrMsgBoxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Sub fillRoomStatus()

        ' Lists each resort of the current company that has both a room category and a contract
        ' header; DISTINCT collapses the repeats that several categories or contracts would
        ' produce.
        dr = objclscommRes.fnReturnRecordset("select distinct r.resortid, r.name from resort r inner join ResortRoomCategory rt on r.resortid=rt.resortid  and r.companyid=rt.companyid" _
                & " inner join ResortContractHeader rch on r.resortid=rch.resortid and r.resortid=rch.resortid and r.companyid=rch.companyid " _
                & " where r.companyid=" & GintCompanyID & " order by r.name")
        If dr.HasRows Then
            ' The body runs before the first Read, so the first row handled is whichever row the
            ' returned reader already stands on.
            Do
                lvwResort.Items.Add(dr.Item("resortid"), dr.Item("name"))
            Loop While dr.Read
        End If
        ' Reads the resorts this user checked last time, so the list comes back with the same
        ' resorts ticked.
        dr = objclscommRes.fnReturnRecordset("select * from userResortStatus where userid=" & GintUserID & " and companyid=" & GintCompanyID & "")
        If dr.HasRows Then
            Do
                ' Linear search by key for each stored resort; the first matching item is checked
                ' and the search stops there.
                For i = 0 To lvwResort.Items.Count - 1
                    If lvwResort.Items(i).Key = dr.Item("resortid") Then
                        lvwResort.Items(i).CheckState = CheckState.Checked
                        Exit For
                    End If
                Next
            Loop While dr.Read
        End If
        ' The stored rows are deleted before refilling because fillResortRoomStatus inserts one
        ' row per shown resort; without the delete the table would gain duplicates on every load.
        If lvwResort.CheckedItems.Count > 0 Then
            objclscommRes.fnDeleteSelectedRecord("userResortStatus", "userid= " & GintUserID & " and companyid=" & GintCompanyID & "")
            fillResortRoomStatus()
            ugResortTab.Tabs(1).Selected = True
        End If

    End Sub
    Private Sub fillStopSales()
        Dim dtTblStopSales As New DataTable
        Dim strStopSalesSQl As String
        ' A header without detail rows falls back to its own dates through isnull. The grouping
        ' then takes the earliest from date and the latest to date per header. The conditions
        ' inside the join only choose which detail rows attach; the inner WHERE keeps confirmed,
        ' uncancelled headers of this company. The closing HAVING confirmed=1 repeats that check.
        strStopSalesSQl = " select  min(frmdate) as frmdate ,max(todate) as todate, StopSalesID, resortid ,TourOperatorID ,StopSalesNo,StopSalesDate,confirmed  " _
                        & "from" _
                        & " (select sh.StopSalesID,SH.resortid ,SH.TourOperatorID,SH.StopSalesNo,isnull(st.FromDate,sh.FromDate) frmdate" _
                        & " ,isnull(st.ToDate,sh.Todate)todate,SH.StopSalesDate,sh.confirmed from stopsalesheader sh left outer  join stopsalesdetails st" _
                        & "  on sh.Companyid= st.Companyid  and sh.StopSalesID=st.StopSalesHeadId where sh.confirmed=1 and sh.cancelled=0 and sh.companyid=" & GintCompanyID & ")v1 where (v1.frmdate between '" & Format(gdtProcessDate, "yyyyMMdd") & "' and '" & Format(gdtProcessDate.AddDays(15), "yyyyMMdd") & "') or" _
                        & " (v1.todate between '" & Format(gdtProcessDate, "yyyyMMdd") & "' and  '" & Format(gdtProcessDate.AddDays(15), "yyyyMMdd") & "')" _
                        & "group by StopSalesID, resortid ,TourOperatorID ,StopSalesNo,StopSalesDate,confirmed having confirmed=1"
        ' Grid rows are addressed by i starting at 0, which matches the rows added by AddNew only
        ' when the grid starts empty.
        i = 0
        dr = objclscommRes.fnReturnRecordset(strStopSalesSQl)
        If dr.HasRows Then
            Do
                Me.ugStopsales.DisplayLayout.Bands(0).AddNew()
                Me.ugStopsales.Rows(i).Cells(0).Value = dr.Item("StopSalesID")
                Me.ugStopsales.Rows(i).Cells(1).Value = dr.Item("resortid")
                Me.ugStopsales.Rows(i).Cells(2).Value = dr.Item("TourOperatorID")
                Me.ugStopsales.Rows(i).Cells(3).Value = dr.Item("StopSalesNo")
                ' Cells 6, 7 and 8 are From, To and StopSalesDate in the column order set by
                ' ugStopsales_InitializeLayout; the dates are stored as dd/MM/yyyy text.
                Me.ugStopsales.Rows(i).Cells(6).Value = Format(dr.Item("frmdate"), "dd/MM/yyyy")
                Me.ugStopsales.Rows(i).Cells(7).Value = Format(dr.Item("todate"), "dd/MM/yyyy")
                Me.ugStopsales.Rows(i).Cells(8).Value = Format(dr.Item("StopSalesDate"), "dd/MM/yyyy")


                ' The resort name is looked up with a separate query for each row, and only when a
                ' resort id exists; otherwise the cell stays empty.
                If IsDBNull(dr.Item("resortid")) = False Then
                    Me.ugStopsales.Rows(i).Cells("Resort Name").Value = objclscommRes2.fnReturnField("select Name from resort where ResortID= " & dr.Item("resortid") & " and companyid=" & GintCompanyID)

                End If

                If IsDBNull(dr.Item("TourOperatorID")) = False Then
                    Me.ugStopsales.Rows(i).Cells("T/O Name").Value = objclscommRes2.fnReturnField("select TOName from TourOperator where TOID= " & dr.Item("TourOperatorID") & " and companyid=" & GintCompanyID)
                End If


                ' Read is called at the end of the body, so i advances only when another row
                ' follows and the last row keeps its index.
                If dr.Read = False Then Exit Do
                i = i + 1
            Loop
            ' Selects the first stop sale; this runs only when the query returned rows, so Rows(0)
            ' exists.
            ugStopsales.Rows(0).Selected = True
        End If

    End Sub

    Private Sub LoadPageContent()

        Try

            ' One test request decides which side page loads; the check blocks until the request
            ' answers or fails.
            If IsConnectionAvailable() = True Then

                wbSide.Url = New Uri("http://www.vendor.example/productwebpage/albatross2008/albatross.html")

            Else
                'The side page should be loaded from local drive in case of no internet connection throught out the The reservation screen so the URL will be changed accordingly 
                pictureGlobe.Visible = False
                wbSide.Url = New Uri(My.Application.Info.DirectoryPath & "\" & "Albatross 2008 Start Page.htm")
                lblTicket.Visible = False
                lblForum.Visible = False
                PicBackGround.Visible = False
                Exit Sub

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, GStrMsgBoxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Sub fillGrid()

    End Sub
    ''' <summary>
    ''' Returns True when a response of any kind arrives and is closed; any exception from
    ''' GetResponse, including the WebException raised for an HTTP error status, gives False.
    ''' </summary>
    Private Function IsConnectionAvailable() As Boolean
        Dim objUrl As New System.Uri("http://www.vendor.example/")
        Dim objWebReq As System.Net.WebRequest
        objWebReq = System.Net.WebRequest.Create(objUrl)
        Dim objResp As System.Net.WebResponse
        Try
            objResp = objWebReq.GetResponse
            objResp.Close()
            objWebReq = Nothing
            Return True
        Catch ex As Exception
            objWebReq = Nothing
            Return False
        End Try
    End Function

    Private Sub wbSide_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbSide.DocumentCompleted

    End Sub

    Private Sub lblTicket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTicket.Click
        ' Opens the ticket page in a new browser window shown as a child of frmmain; the form is
        ' shown before URLPath is called.
        Dim objCompanyInformation As New frmBrowser
        objCompanyInformation.MdiParent = frmmain
        objCompanyInformation.Text = "Caldanix Online Ticket"
        objCompanyInformation.Show()
        objCompanyInformation.URLPath("http://www.vendor.example/index.php?option=com_pro_desk&include_file=ticket_submit.php")
    End Sub

    Private Sub lblForum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblForum.Click
        ' Same pattern as the ticket link, pointed at the forum page.
        Dim objCompanyInformation As New frmBrowser
        objCompanyInformation.MdiParent = frmmain
        objCompanyInformation.Text = "Caldanix Online Forum"
        objCompanyInformation.Show()
        objCompanyInformation.URLPath("http://www.vendor.example/component/option,com_fireboard/Itemid,0/")
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click

        ' With nothing checked the grid is left as it was and no stored selections are deleted.
        If lvwResort.CheckedItems.Count > 0 Then
            objBusy.BusyShow(BusyDoc.Types.Normal)
            ' Clears the stored selections first, since fillResortRoomStatus inserts a row for
            ' each checked resort.
            objclscommRes.fnDeleteSelectedRecord("userResortStatus", "userid= " & GintUserID & " and companyid=" & GintCompanyID & "")
            fillResortRoomStatus()
            objBusy.BusyClose()
            ugResortTab.Tabs(1).Selected = True
        End If

    End Sub

    Private Sub fillResortRoomStatus()
        Dim ResortID As Integer
        Dim RoomCategoryCode As String
        Dim strSql As String
        Dim dt As New DataTable
        Dim ds2 As New DataSet
        ' Clearing the columns of a DataGridView also removes its rows, so each call rebuilds the
        ' grid from scratch.
        If DgGridView.Columns.Count > 0 Then
            DgGridView.Columns.Clear()
            dt.Columns.Clear()
        End If
        DgGridView.Columns.Add("Name", "Name")
        DgGridView.Columns.Add("Allotted", "Allotted")
        DgGridView.Columns.Add("Occupied", "Occupied")
        DgGridView.Columns.Add("Available", "Available")
        DgGridView.Columns.Add("Occ Percent", "Occ Percent")

        DgGridView.Columns("Allotted").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DgGridView.Columns("Occupied").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DgGridView.Columns("Available").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DgGridView.Columns("Occ Percent").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dt.Columns.Add("ID")
        dt.Columns.Add("Resort")

        DgGridView.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DgGridView.Columns("Name").Width = 190
        DgGridView.Columns("Allotted").Width = 70
        DgGridView.Columns("Occupied").Width = 70
        DgGridView.Columns("Available").Width = 70
        DgGridView.Columns("Occ Percent").Width = 80

        ' With no resort checked the grid ends up with no columns, leaving an empty view.
        If lvwResort.CheckedItems.Count = 0 Then
            If DgGridView.Columns.Count > 0 Then
                DgGridView.Columns.Clear()
            End If
        End If

        For i = 0 To lvwResort.CheckedItems.Count - 1
            ' The item key is the resort id given when fillRoomStatus filled the list.
            ResortID = lvwResort.CheckedItems.Item(i).Key
            dr = objclscommRes.fnReturnRecordset("select roomcategoryid from ResortRoomCategory where companyid=" & GintCompanyID & " and resortid=" & ResortID & "")
            RoomCategoryCode = ""

            If dr.HasRows Then
                ' Builds a comma list of the resort's room category ids, for example 3, 7 and 9
                ' give "3,7,9," and the trailing comma is cut after the last row to give "3,7,9";
                ' a resort with no categories passes an empty string.
                Do
                    RoomCategoryCode = RoomCategoryCode & dr.Item("roomcategoryid") & ","

                    If dr.Read = False Then
                        RoomCategoryCode = RoomCategoryCode.Remove(Len(RoomCategoryCode) - 1, 1)
                        Exit Do
                    End If
                Loop
            End If

            ' Asks the stored procedure for status from dtmProductDateR to one month later, for
            ' this resort and company, restricted to the category list, with a final flag of 1.
            strSql = "spresortRoomStatusDupForQualaLor '" & Format(dtmProductDateR, "yyyy/MM/dd") & "','" & Format(dtmProductDateR.AddMonths(1), "yyyy/MM/dd") & "'," & ResortID & " ," & GintCompanyID & ",'" & RoomCategoryCode & "',1"
            dr = objclscommRes2.fnReturnRecordset(strSql)
            ' No HasRows check here: the body reads the current row straight away. Each result row
            ' adds a grid row but writes into row i, so the grid holds one line per resort only
            ' when the procedure returns one row.
            Do
                DgGridView.Rows.Add()

                DgGridView.Rows(i).Cells(0).Value = lvwResort.CheckedItems.Item(i).Value
                DgGridView.Rows(i).Cells(1).Value = dr.Item("rcalloted")
                DgGridView.Rows(i).Cells(2).Value = dr.Item("occupied")
                DgGridView.Rows(i).Cells(3).Value = dr.Item("Available")
                ' The occupancy percent is shown with two decimals, so 66.666 appears as 66.67.
                DgGridView.Rows(i).Cells(4).Value = Format(dr.Item("OccPer"), "0.00")

                If dr.Read = False Then

                    ' After the last result row the resort is stored as checked for this user,
                    ' which is what fillRoomStatus reads to tick it next time.
                    objclscommRes.fnInsertRecord("insert into userResortStatus(companyid,userid,resortid)values(" _
                             & GintCompanyID & "," & GintUserID & "," & lvwResort.CheckedItems.Item(i).Key & " )")
                    Exit Do
                End If
            Loop
        Next

    End Sub

    Private Sub UltraExpandableGroupBoxPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub btnShowStopSales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowStopSales.Click

    End Sub

    Private Sub ugStopsales_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugStopsales.DoubleClickRow

        showStopSaleDetails()

    End Sub
    Private Sub showStopSaleDetails()
        ' Needs an active row; the double-click handler supplies one and Button4_Click checks for
        ' it before calling.
        Dim RownNo As Integer = ugStopsales.ActiveRow.Index
        ' Columns are cleared and re-added on each call, which also drops the previous detail
        ' rows.
        If GWStopSales.Columns.Count > 0 Then
            GWStopSales.Columns.Clear()

        End If
        GWStopSales.Columns.Add("Room Category", "Room Category")
        GWStopSales.Columns.Add("From Date", "From Date")
        GWStopSales.Columns.Add("To Date", "To Date")
        GWStopSales.Columns.Add("Remarks", "Remarks")
        GWStopSales.Columns("Remarks").Width = 175
        ' Cell 0 is the hidden StopSalesID column, the header key for the detail query.
        Dim StopSalesHeadId As Long = CLng(ugStopsales.Rows(RownNo).Cells(0).Value)
        ' Joins each detail row to its room category to show the category code instead of the id.
        dr = objclscommRes.fnReturnRecordset("select RC.RoomCategoryCode,SD.FromDate,SD.Todate,SD.DRemark from RoomCategory RC inner join stopsalesdetails SD on SD.dRoomcategoryid=RC.RoomCategoryID and SD.companyid = RC.companyid where SD.StopSalesHeadId = " & StopSalesHeadId & " And SD.companyid = " & GintCompanyID)
        i = 0
        If dr.HasRows Then
            Do
                Me.GWStopSales.Rows.Add()
                Me.GWStopSales.Rows(i).Cells(0).Value = dr.Item("RoomCategoryCode")
                Me.GWStopSales.Rows(i).Cells(1).Value = Format(dr.Item("FromDate"), "dd/MM/yyyy")
                Me.GWStopSales.Rows(i).Cells(2).Value = Format(dr.Item("Todate"), "dd/MM/yyyy")
                Me.GWStopSales.Rows(i).Cells(3).Value = dr.Item("DRemark")
                ' Read at the end of the body keeps row i in step with the detail row just
                ' written, as in fillStopSales.
                If dr.Read = False Then Exit Do
                i = i + 1
            Loop
        End If
        ' These cells already hold text, the date as dd/MM/yyyy and the names as looked up by
        ' fillStopSales.
        Me.lblStopDateValue.Text = ugStopsales.Rows(RownNo).Cells("StopSalesDate").Value
        Me.lblResortValue.Text = ugStopsales.Rows(RownNo).Cells("Resort Name").Value
        Me.lblToValue.Text = ugStopsales.Rows(RownNo).Cells("T/O Name").Value
        ' Switches to the second tab so the details just filled are visible.
        ugStopSalesTab.Tabs(1).Selected = True

    End Sub

    Private Sub ugStopsales_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugStopsales.InitializeLayout
        ' The order of these columns sets the cell indexes 0 to 8 that fillStopSales writes by
        ' number.
        Me.ugStopsales.DisplayLayout.Bands(0).Columns.Add("StopSalesID", "StopSalesID")
        Me.ugStopsales.DisplayLayout.Bands(0).Columns.Add("resortid", "resortid")
        Me.ugStopsales.DisplayLayout.Bands(0).Columns.Add("TourOperatorID", "TourOperatorID")
        Me.ugStopsales.DisplayLayout.Bands(0).Columns.Add("StopSalesNo", "StopSalesNo")

        Me.ugStopsales.DisplayLayout.Bands(0).Columns.Add("Resort Name", "Resort Name")
        Me.ugStopsales.DisplayLayout.Bands(0).Columns.Add("T/O Name", "T/O Name")
        Me.ugStopsales.DisplayLayout.Bands(0).Columns.Add("From", "From")
        Me.ugStopsales.DisplayLayout.Bands(0).Columns.Add("To", "To")
        Me.ugStopsales.DisplayLayout.Bands(0).Columns.Add("StopSalesDate", "StopSalesDate")

        ' The id columns stay in the grid but hidden, so the detail view can read the header id
        ' from cell 0.
        Me.ugStopsales.DisplayLayout.Bands(0).Columns("StopSalesID").Hidden = True
        Me.ugStopsales.DisplayLayout.Bands(0).Columns("resortid").Hidden = True
        Me.ugStopsales.DisplayLayout.Bands(0).Columns("TourOperatorID").Hidden = True
        Me.ugStopsales.DisplayLayout.Bands(0).Columns("StopSalesNo").Hidden = True
        Me.ugStopsales.DisplayLayout.Bands(0).Columns("StopSalesDate").Hidden = True

        Me.ugStopsales.DisplayLayout.Bands(0).Columns("Resort Name").Width = 157
        Me.ugStopsales.DisplayLayout.Bands(0).Columns("T/O Name").Width = 157
        Me.ugStopsales.DisplayLayout.Bands(0).Columns("From").Width = 75
        Me.ugStopsales.DisplayLayout.Bands(0).Columns("To").Width = 75

    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Guards against an empty grid or no active row, either of which would make
        ' showStopSaleDetails fail when reading ActiveRow.Index.
        If ugStopsales.Rows.Count > 0 Then
            If ugStopsales.ActiveRow IsNot Nothing AndAlso ugStopsales.ActiveRow.Index <> -1 Then
                showStopSaleDetails()
            End If
        End If
    End Sub
End Class
