' Sets up the main MDI window for the user in intUserID and the company in intCompanyID, and opens
' the shared country and city master screens. CustomizeMenu looks up the user and company names to
' build the window title. It then reads that user's interface rights and enables the matching menu
' items, context menu items and toolbar tools. TS_country and TS_city each keep one frmMaster in a
' form-level field, reusing it while it is alive and replacing it once it is disposed. Their click
' handlers wrap them with logging and cursor recovery.
#Region " Imports "

Imports Infragistics.Win.UltraWinDataSource.UltraDataColumn
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win.Misc.UltraButton
Imports Infragistics.Win.UltraStatusBar
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.misc
Imports Infragistics.Win
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinChart


#End Region

Partial Public Class frmmain
    Inherits System.Windows.Forms.Form

#Region "Customization Portion"
    'Customization Starts

    Sub CustomizeMenu()
        ' Works in two stages: single-value lookups through fnReturnField for the title and the
        ' special rights, then one reader over all rights rows that switches controls on. Within
        ' this file, the loop only sets Enabled to True, so any control no row matches keeps the
        ' state it had before the call.
        Dim strSQL As String
        Dim Rs1 As SqlDataReader
        Dim strUserName As String
        Dim strCompanyID As String

        ' strCompany is not declared locally, so the company name stays in a form-level field that
        ' other members can read after this runs.
        strUserName = objclscommRes.fnReturnField("select  UserName from UserHeader where CompanyId=" & intCompanyID & " and UserID =" & intUserID)
        strCompany = objclscommRes.fnReturnField("select  Companyname from company where CompanyId=" & intCompanyID & " ")

        ' The current Me.Text is embedded in parentheses, so the result depends on the title at
        ' call time. The process date is formatted day/month/four-digit year, and company and user
        ' names are trimmed of surrounding spaces.
        Me.Text = "" & Trim(strCompany) & "  - Fi-es Albatross V5(" & Me.Text & ")-" & Format(gdtProcessDate, "dd/MM/yyyy") & " (" & Trim(strUserName) & ")"

        ' strGraphTool is also form-level, so the FunctionRights value read for interface 1828
        ' remains available to other members.
        strGraphTool = objclscommRes.fnReturnField("select FunctionRights from Userrightsdetails where userid=" & intUserID & " and interfaceid=1828 and companyID =" & intCompanyID & " ")
        If strGraphTool = "" Or strGraphTool = "N" Then
        ElseIf strGraphTool = "Y" Then
        End If

        '-----Check the user rights for resort occupancy
        Dim strResortOcc As String
        ' This right comes from SpecialRights rather than userrightsdetails, and it uses the
        ' GintCompanyID and GintUserID values.
        strResortOcc = objclscommRes.fnReturnField("select FunctionRights from SpecialRights where interfaceid=1843 and companyid=" & GintCompanyID & " and userid=" & GintUserID & "")

        ' Only the exact value "Y" enables occupancy. An empty result, "N" or anything else takes
        ' the Else branch. Unlike the loop below, this explicitly disables the menu and both
        ' toolbar tools.
        If strResortOcc = "Y" Then
            Me.mnuOccupancy.Enabled = True
            UltraToolbarsManager1.Tools.Item("Resort Occupancy").SharedProps.Enabled = True
            UltraToolbarsManager1.Tools.Item("Resort Occupancyy").SharedProps.Enabled = True
        Else
            Me.mnuOccupancy.Enabled = False
            UltraToolbarsManager1.Tools.Item("Resort Occupancy").SharedProps.Enabled = False
            UltraToolbarsManager1.Tools.Item("Resort Occupancyy").SharedProps.Enabled = False
        End If


        ' Returns one row per InterfaceID granted to this user in this company. Each row is tested
        ' against every If below on its own, so one ID can satisfy several blocks.
        strSQL = "select InterfaceID from userrightsdetails where companyid = " & intCompanyID & " and userid = " & intUserID

        Rs1 = objclscommRes.fnReturnRecordset(strSQL)

        ' When there are no rows, the loop is skipped entirely. In that case none of the tools are
        ' enabled, including the help and About tools, which are only switched on inside the loop.
        ' Rs1.Close still runs afterwards.
        If Rs1.HasRows = True Then

            ' The body runs once before the first Rs1.Read in the Loop While condition, so the
            ' first pass reads whatever row the reader is positioned on when fnReturnRecordset
            ' returns it. Each later pass follows a Read that returned True.
            Do
                ' The column is selected as InterfaceID but read as Interfaceid. SqlDataReader
                ' falls back to a case-insensitive name match, so both spellings reach the same
                ' column.
                If Rs1("Interfaceid") = 1000 Then
                    mnuSetting.Enabled = True
                    PrefixToolStripMenuItem.Enabled = True
                    CMS_Setting.Enabled = True
                    CMS_Prefix.Enabled = True
                End If
                If Rs1("Interfaceid") = 1001 Then
                    mnuResort.Enabled = True
                    mnuresortagent.Enabled = True
                    TSResort.Enabled = True
                    CMS_Resort.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Resort").SharedProps.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Resort Agent").SharedProps.Enabled = True

                End If
                If Rs1("Interfaceid") = 1002 Then
                    MnuTourOperator.Enabled = True
                    TSTO.Enabled = True
                    CMS_TourOperator.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Tour Operator").SharedProps.Enabled = True
                End If
                If Rs1("Interfaceid") = 1004 Then
                    mnuRoomCategory.Enabled = True
                    CMS_RoomCategory.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Romm Category").SharedProps.Enabled = True
                End If
                If Rs1("Interfaceid") = 1005 Then
                    mnupersonType.Enabled = True
                    CMS_PersonType.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Room Type").SharedProps.Enabled = True
                End If
                If Rs1("Interfaceid") = 1006 Then
                    mnuMealsPlan.Enabled = True
                    CMS_MealsPlan.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Meal Plan").SharedProps.Enabled = True
                End If
                If Rs1("Interfaceid") = 1007 Then
                    mnuTransferType.Enabled = True
                    CMS_TransferType.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Transfer Type").SharedProps.Enabled = True
                End If
                If Rs1("Interfaceid") = 1008 Then
                    mnufecilities.Enabled = True
                    CMS_Facilities.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Facility").SharedProps.Enabled = True
                End If
                ' CMS_PersonType is also enabled by 1005, so either ID turns that context menu
                ' item on.
                If Rs1("Interfaceid") = 1010 Then
                    MnuPersonT.Enabled = True
                    olStripMenuItem.Enabled = True
                    CMS_PersonType.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Person Type").SharedProps.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Special Request").SharedProps.Enabled = True
                End If
                If Rs1("Interfaceid") = 1011 Then
                    CityToolStripMenuItem.Enabled = True
                    CMS_City.Enabled = True
                    UltraToolbarsManager1.Tools.Item("City").SharedProps.Enabled = True
                End If
                If Rs1("Interfaceid") = 1012 Then
                    CountryToolStripMenuItem.Enabled = True
                    CMS_Country.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Country").SharedProps.Enabled = True
                End If
                If Rs1("Interfaceid") = 1013 Then
                    mnuMarket.Enabled = True
                    CMS_Market.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Market").SharedProps.Enabled = True
                End If
                If Rs1("Interfaceid") = 1015 Then
                    mnupaymentmode.Enabled = True
                    CMS_PaymentMode.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Payment Mode").SharedProps.Enabled = True
                End If
                If Rs1("Interfaceid") = 1014 Then
                    SupplimentsToolStripMenuItem.Enabled = True
                    CMS_Supplements.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Supplements").SharedProps.Enabled = True
                End If
                If Rs1("Interfaceid") = 1016 Then
                    mnuSalesPerson.Enabled = True
                    CMS_Salesperson.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Sales Person").SharedProps.Enabled = True
                End If

                ' This is the only block in the loop that also changes Visible, so
                ' RatesToolStripMenuItem is shown as well as enabled when a 1818 row exists.
                If Rs1("Interfaceid") = 1818 Then
                    RatesToolStripMenuItem.Visible = True
                    RatesToolStripMenuItem.Enabled = True
                    CMS_StopSales.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Stop sales").SharedProps.Enabled = True
                End If

                ' ToolStripMenuItem6 and CMS_Contracts are enabled by either 1501 or 1502.
                ' ResortContractToolStripMenuItem and CMS_ResortContract need 1501 itself.
                If Rs1("Interfaceid") = 1501 Then
                    ToolStripMenuItem6.Enabled = True
                    ResortContractToolStripMenuItem.Enabled = True
                    CMS_Contracts.Enabled = True
                    CMS_ResortContract.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Resort Contracts").SharedProps.Enabled = True
                End If
                If Rs1("Interfaceid") = 1502 Then
                    ToolStripMenuItem6.Enabled = True
                    TOContractToolStripMenuItem.Enabled = True
                    CMS_Contracts.Enabled = True
                    CMS_TOContract.Enabled = True
                    UltraToolbarsManager1.Tools.Item("T/O Contracts").SharedProps.Enabled = True
                End If

                ' A single 1505 row enables three toolbar tools: Reservation, Update Booking Rates
                ' and View Booking.
                If Rs1("Interfaceid") = 1505 Then
                    mnuRes.Enabled = True
                    TSReservation.Enabled = True
                    CMS_Reservation.Enabled = True
                    UpdateBookiToolStripMenuItem.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Reservation").SharedProps.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Update Booking Rates").SharedProps.Enabled = True
                    UltraToolbarsManager1.Tools.Item("View Booking").SharedProps.Enabled = True
                End If

                If Rs1("Interfaceid") = 1506 Then
                    FlightToolStripMenuItem.Enabled = True
                    CMS_FlightSchedule.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Flight Shedule").SharedProps.Enabled = True
                End If
                If Rs1("Interfaceid") = 1507 Then
                    mnuClientHandling.Enabled = True
                    CMS_ClientHandling.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Client Handling").SharedProps.Enabled = True
                    UltraToolbarsManager1.Tools.Item("View Client Handling").SharedProps.Enabled = True

                End If
                If Rs1("Interfaceid") = 1508 Then
                    TSRates.Enabled = True
                    ToolStripMenuItem4.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Rates").SharedProps.Enabled = True
                End If
                If Rs1("Interfaceid") = 1509 Then
                    ToolStripMenuItem5.Enabled = True
                    CMS_SpecialOffer.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Special Rates").SharedProps.Enabled = True
                End If
                If Rs1("Interfaceid") = 1510 Then
                    TickerHandlingToolStripMenuItem.Enabled = True
                    CMS_TicketHandling.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Ticket Handling").SharedProps.Enabled = True
                End If
                ' Any ID from 1801 through 1816 enables the report group. For example, a row with
                ' 1810 passes this test and then also matches the 1810 block below, enabling both
                ' the reports menu and room status.
                If Rs1("Interfaceid") = 1801 Or Rs1("Interfaceid") = 1802 Or Rs1("Interfaceid") = 1803 Or Rs1("Interfaceid") = 1804 Or Rs1("Interfaceid") = 1805 Or Rs1("Interfaceid") = 1806 Or Rs1("Interfaceid") = 1807 Or Rs1("Interfaceid") = 1808 Or Rs1("Interfaceid") = 1809 Or Rs1("Interfaceid") = 1810 Or Rs1("Interfaceid") = 1811 Or Rs1("Interfaceid") = 1812 Or Rs1("Interfaceid") = 1813 Or Rs1("Interfaceid") = 1814 Or Rs1("Interfaceid") = 1815 Or Rs1("Interfaceid") = 1816 Then
                    MnuReport.Enabled = True
                    TSReports.Enabled = True
                    CMS_Report.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Reports").SharedProps.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Reportss").SharedProps.Enabled = True
                End If

                ' The blocks from here to 1810 add specific items on top of the report group
                ' enabled above for the same row.
                If Rs1("Interfaceid") = 1804 Then
                    ToolStripMenuItem3.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Resort Request").SharedProps.Enabled = True
                End If
                If Rs1("Interfaceid") = 1805 Then
                    TOConfirmToolStripMenuItem.Enabled = True
                    UltraToolbarsManager1.Tools.Item("T/O confirm").SharedProps.Enabled = True
                End If
                If Rs1("Interfaceid") = 1806 Then
                    VoucherToolStripMenuItem.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Voucher").SharedProps.Enabled = True
                End If
                ' Both 1806 and 1807 enable the voucher item, but only 1807 marks its Tag as
                ' "Reprint". Nothing in this loop clears that Tag, so it stays set once any 1807
                ' row is seen.
                If Rs1("Interfaceid") = 1807 Then
                    VoucherToolStripMenuItem.Enabled = True
                    VoucherToolStripMenuItem.Tag = "Reprint"
                    UltraToolbarsManager1.Tools.Item("Voucher").SharedProps.Enabled = True
                End If

                If Rs1("Interfaceid") = 1810 Then
                    mnuRoomstatus.Enabled = True
                    TSRoomStatus.Enabled = True
                    CMS_RoomStatus.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Room Status").SharedProps.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Room Statuss").SharedProps.Enabled = True
                End If
                If Rs1("Interfaceid") = 1830 Then
                    TSContacts.Enabled = True
                    mnuContactMaster.Enabled = True
                    mnuImportContact.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Contacts").SharedProps.Enabled = True
                End If

                ' These tools are enabled on every pass, whatever the row's ID, so any user with
                ' at least one rights row gets them.
                UltraToolbarsManager1.Tools.Item("Online Help").SharedProps.Enabled = True
                UltraToolbarsManager1.Tools.Item("Online Ticket").SharedProps.Enabled = True
                UltraToolbarsManager1.Tools.Item("Online Forum").SharedProps.Enabled = True
                UltraToolbarsManager1.Tools.Item("Feed Back").SharedProps.Enabled = True
                UltraToolbarsManager1.Tools.Item("Caldanix Online").SharedProps.Enabled = True
                UltraToolbarsManager1.Tools.Item("Offline Help").SharedProps.Enabled = True
                UltraToolbarsManager1.Tools.Item("About").SharedProps.Enabled = True

                ' Graphs are enabled only by IDs 1819 through 1826. Neither 1818 nor 1828 falls in
                ' this range.
                If Rs1("Interfaceid") = 1819 Or Rs1("Interfaceid") = 1820 Or Rs1("Interfaceid") = 1821 Or Rs1("Interfaceid") = 1822 Or Rs1("Interfaceid") = 1823 Or Rs1("Interfaceid") = 1824 Or Rs1("Interfaceid") = 1825 Or Rs1("Interfaceid") = 1826 Then
                    MnuGraph.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Graphs").SharedProps.Enabled = True
                    UltraToolbarsManager1.Tools.Item("Graphss").SharedProps.Enabled = True

                End If

            Loop While Rs1.Read
        End If
        ' Closing here frees the reader in both the rows and no-rows paths. An exception inside
        ' the loop would leave this line unreached.
        Rs1.Close()

    End Sub

#End Region

#Region "Common MDIForm"
    ''' <summary>
    ''' Opens the country screen as a single instance. The same frmMaster object in
    ''' objfrmMastercountry is reused while it is open, and recreated once it is Nothing or
    ''' disposed.
    ''' </summary>
    Sub TS_country()
        Cursor = Cursors.WaitCursor
        ' A closed form is disposed but the field still holds it. The IsDisposed check sends that
        ' case to the creation branch, which avoids restoring a dead window.
        If IsNothing(objfrmMastercountry) = False Then
            If objfrmMastercountry.IsDisposed = False Then
                ' Restoring to Normal before BringToFront un-minimises a reused window, so it
                ' becomes visible again.
                objfrmMastercountry.WindowState = FormWindowState.Normal
                objfrmMastercountry.BringToFront()
            Else
                ' Tag and MdiParent are set before Show, so the form already has them when Show
                ' raises its Load event.
                objfrmMastercountry = New frmMaster
                objfrmMastercountry.Tag = "country"
                objfrmMastercountry.MdiParent = Me
                objfrmMastercountry.Show()
            End If
        Else
            objfrmMastercountry = New frmMaster
            objfrmMastercountry.Tag = "country"
            objfrmMastercountry.MdiParent = Me
            objfrmMastercountry.Show()
        End If
        ' Tag, Text, search items, rights and icon are applied after both the new and reused
        ' paths, so a reused form is reset to the country setup on every call.
        objfrmMastercountry.Tag = "country"
        objfrmMastercountry.Text = "Country"
        ' Clearing first stops repeated calls on a reused form from adding the five search entries
        ' again.
        objfrmMastercountry.cboSearch.Items.Clear()
        objfrmMastercountry.cboSearch.Items.Add("Market Code")
        objfrmMastercountry.cboSearch.Items.Add("Country Code")
        objfrmMastercountry.cboSearch.Items.Add("Country Name")
        objfrmMastercountry.cboSearch.Items.Add("TelePhone Code")
        objfrmMastercountry.cboSearch.Items.Add("Nationality")
        ' 1012 is the same interface ID that enables the country menu and toolbar tool in
        ' CustomizeMenu.
        objfrmMastercountry.SecurityCheck(1012)
        objfrmMastercountry.Icon = My.Resources.contracts1
        ' This reset is reached only when nothing above throws. The click handler restores the
        ' cursor on the exception path.
        Cursor = Cursors.Default
    End Sub

    Private Sub CountryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountryToolStripMenuItem.Click
        Try
            ' intIntialindex is reset to 0 before every open, whether the screen is new or reused.
            intIntialindex = 0
            ' Any exception from TS_country is logged and shown, and the cursor is reset.
            TS_country()
        Catch ex As Exception
            ' Logs using the company, user, intInterfaceid and this form's Tag, then shows the
            ' error message under the common caption.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            ' Needed because the exception skipped the Cursor reset at the end of TS_country,
            ' which would otherwise leave the wait cursor showing.
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same single-instance pattern as TS_country, using objfrmMastercity with the Tag
    ''' "City".
    ''' </summary>
    Sub TS_city()
        Cursor = Cursors.WaitCursor
        If IsNothing(objfrmMastercity) = False Then
            If objfrmMastercity.IsDisposed = False Then
                objfrmMastercity.WindowState = FormWindowState.Normal
                objfrmMastercity.BringToFront()
            Else
                objfrmMastercity = New frmMaster
                objfrmMastercity.Tag = "City"
                objfrmMastercity.MdiParent = Me
                objfrmMastercity.Show()
            End If
        Else
            objfrmMastercity = New frmMaster
            objfrmMastercity.Tag = "City"
            objfrmMastercity.MdiParent = Me
            objfrmMastercity.Show()
        End If
        objfrmMastercity.Tag = "City"
        objfrmMastercity.Text = "City"
        objfrmMastercity.cboSearch.Items.Clear()
        ' Here rights are applied through userRightst with 1011, the city interface ID from
        ' CustomizeMenu. This happens before the search items are added, which is the reverse of
        ' the country screen's order.
        objfrmMastercity.userRightst(1011)
        objfrmMastercity.cboSearch.Items.Add("Zip Code From")
        objfrmMastercity.cboSearch.Items.Add("Zip Code To")
        objfrmMastercity.cboSearch.Items.Add("City Name")
        objfrmMastercity.cboSearch.Items.Add("Area Code")
        objfrmMastercity.cboSearch.Items.Add("Country Code")
        objfrmMastercity.cboSearch.Items.Add("CityCode")
        objfrmMastercity.Icon = My.Resources.city1
        Cursor = Cursors.Default
    End Sub

    Private Sub CityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CityToolStripMenuItem.Click
        Try
            ' intIntialindex is reset to 0 here too, matching the country handler.
            intIntialindex = 0
            ' As with the country screen, an exception here is logged and shown.
            TS_city()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            ' This restores the wait cursor that TS_city set before the exception interrupted it.
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region

End Class
