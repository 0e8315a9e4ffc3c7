' Routes ribbon tool clicks on the main MDI form to the handlers that the menu items use, and
' opens a few windows directly. UltraToolbarsManager1_ToolClick reads the clicked tool's key and
' does one of three things: it forwards to an existing menu Click handler, creates a browser child
' window, or shows a default form instance. mnuImportContact_Click and mnuOccupancy_Click each
' build an external component and copy the form's shared connection settings, process date,
' company id and user id onto it. Each then shows that component with this form as owner. The tree
' handler copies one node's check state onto its children.
Imports FiesMessageBox

Partial Public Class frmmain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Single entry point for every ribbon tool. The tool's key string alone decides the action, so
    ''' renaming a key in the toolbar designer silently disconnects it from here.
    ''' </summary>
    Private Sub UltraToolbarsManager1_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles UltraToolbarsManager1.ToolClick
        Dim objTicketBrowser As frmBrowser
        Dim objForumBrowser As frmBrowser
        Dim objOnlineBrowser As frmBrowser
        Dim selectname As String
        ' A key with no matching Case has no Case Else, so the click does nothing. Keys must match
        ' the literal strings below exactly as written, including spellings such as "Romm
        ' Category" and "Flight Shedule".
        selectname = e.Tool.Key.ToString
        Select Case selectname
            Case "Market"
                ' Calls the menu item's own Click handler with the menu item as sender and a fresh
                ' EventArgs. The ribbon and the menu therefore share one code path, and a change
                ' to a menu handler also changes the ribbon tool.
                mnuMarket_Click(mnuMarket, New System.EventArgs())
            Case "City"
                CityToolStripMenuItem_Click(CityToolStripMenuItem, New System.EventArgs())
            Case "Country"
                CountryToolStripMenuItem_Click(CountryToolStripMenuItem, New System.EventArgs())
            Case "Tour Operator"
                MnuTourOperator_Click(MnuTourOperator, New System.EventArgs())
            Case "Resort"
                mnuResort_Click(mnuResort, New System.EventArgs())
            Case "Resort Agent"
                mnuresortagent_Click(mnuresortagent, New System.EventArgs())
            Case "Romm Category"
                mnuRoomCategory_Click(mnuRoomCategory, New System.EventArgs())
            Case "Room Type"
                mnupersonType_Click(mnupersonType, New System.EventArgs())
            Case "Meal Plan"
                mnuMealsPlan_Click(mnuMealsPlan, New System.EventArgs())
            Case "Transfer Type"
                mnuTransferType_Click(mnuTransferType, New System.EventArgs())
            Case "Facility"
                mnufecilities_Click(mnufecilities, New System.EventArgs())
            Case "Supplements"
                SupplimentsToolStripMenuItem_Click(SupplimentsToolStripMenuItem, New System.EventArgs())
            Case "Special Request"
                olStripMenuItem_Click(olStripMenuItem, New System.EventArgs())
            Case "Facility"
                mnufecilities_Click(mnufecilities, New System.EventArgs())
            Case "Supplements"
                SupplimentsToolStripMenuItem_Click(SupplimentsToolStripMenuItem, New System.EventArgs())
            Case "Special Request"
                olStripMenuItem_Click(olStripMenuItem, New System.EventArgs())
            Case "Payment Mode"
                mnupaymentmode_Click(mnupaymentmode, New System.EventArgs())
            Case "Person Type"
                MnuPersonT_Click(MnuPersonT, New System.EventArgs())
            Case "Sales Person"
                mnuSalesPerson_Click(mnuSalesPerson, New System.EventArgs())
            Case "Contacts"
                mnuContactMaster_Click(mnuContactMaster, New System.EventArgs())
            Case "Flight Shedule"
                FlightToolStripMenuItem_Click(FlightToolStripMenuItem, New System.EventArgs())
            Case "Rates"
                ToolStripMenuItem4_Click(ToolStripMenuItem4, New System.EventArgs())
            Case "Special Rates"
                ToolStripMenuItem5_Click(ToolStripMenuItem5, New System.EventArgs())
            Case "Resort Contracts"
                ResortContractToolStripMenuItem_Click(ResortContractToolStripMenuItem, New System.EventArgs())
            Case "T/O Contracts"
                TOContractToolStripMenuItem_Click(TOContractToolStripMenuItem, New System.EventArgs())
            Case "Reservation"
                mnuRes_Click(mnuRes, New System.EventArgs())
            Case "Client Handling"
                mnuClientHandling_Click(mnuClientHandling, New System.EventArgs())
            Case "Resort Request"
                ToolStripMenuItem3_Click(ToolStripMenuItem3, New System.EventArgs())
            Case "Ticket Handling"
                TickerHandlingToolStripMenuItem_Click(TickerHandlingToolStripMenuItem, New System.EventArgs())
            Case "T/O confirm"
                TOConfirmToolStripMenuItem_Click(TOConfirmToolStripMenuItem, New System.EventArgs())
            Case "Voucher"
                VoucherToolStripMenuItem_Click(VoucherToolStripMenuItem, New System.EventArgs())
            Case "Update Booking Rates"
                UpdateBookiToolStripMenuItem_Click(UpdateBookiToolStripMenuItem, New System.EventArgs())
            Case "View Booking"
                ViewBookingToolStripMenuItem_Click(ViewBookingToolStripMenuItem, New System.EventArgs())
            Case "View Client Handling"
                ViewClientHandligToolStripMenuItem_Click(ViewClientHandligToolStripMenuItem, New System.EventArgs())
            Case "Reports"
                MnuReport_Click(MnuReport, New System.EventArgs())
            Case "Graphs"
                MnuGraph_Click(MnuGraph, New System.EventArgs())
            Case "Room Status"
                mnuRoomstatus_Click(mnuRoomstatus, New System.EventArgs())
            Case "Settings"
                mnuSetting_Click(mnuSetting, New System.EventArgs())
            Case "Prefix"
                PrefixToolStripMenuItem_Click(PrefixToolStripMenuItem, New System.EventArgs())
            Case "Change Password"
                mnuchangepassword_Click(mnuchangepassword, New System.EventArgs())
            ' "Reportss", "Room Statuss" and "Graphss" are separate tool keys that reach the same
            ' handlers as "Reports", "Room Status" and "Graphs".
            Case "Reportss"
                MnuReport_Click(MnuReport, New System.EventArgs())
            Case "Room Statuss"
                mnuRoomstatus_Click(mnuRoomstatus, New System.EventArgs())
            Case "Graphss"
                MnuGraph_Click(MnuGraph, New System.EventArgs())
            Case "Stop sales"
                RatesToolStripMenuItem_Click(RatesToolStripMenuItem, New System.EventArgs())
            Case "Import Contacts From Outlook"
                mnuImportContact_Click(mnuImportContact, New System.EventArgs())
            Case "Online Ticket"
                ' Each click builds a separate frmBrowser instance as an MDI child of this form.
                ' The caption and the address passed to URLPath are fixed in code.
                objTicketBrowser = New frmBrowser()
                objTicketBrowser.MdiParent = Me
                objTicketBrowser.Text = "Vendor Online Ticket"
                objTicketBrowser.URLPath("http://www.vendor.example/index.php?option=com_pro_desk&include_file=ticket_submit.php")
            Case "Online Forum"
                objForumBrowser = New frmBrowser()
                objForumBrowser.MdiParent = Me
                objForumBrowser.Text = "Vendor Online Forum"
                objForumBrowser.URLPath("http://www.vendor.example/component/option,com_fireboard/Itemid,0/")
            Case "Caldanix Online"
                objOnlineBrowser = New frmBrowser()
                objOnlineBrowser.MdiParent = Me
                objOnlineBrowser.Text = "Vendor Online"
                objOnlineBrowser.URLPath("http://www.vendor.example")
            Case "About"
                ' About and Change Company use the VB default form instances and show them
                ' modally. This handler does not return until the dialog closes.
                frmAbout.ShowDialog()
            Case "Change Company"
                frmChangeCompany.ShowDialog()
            Case "Alert"
                ' frmAlert is the default instance, so repeated clicks reuse one alert window
                ' while it exists. It is shown modeless inside this MDI parent with the alert icon
                ' from the project resources.
                frmAlert.MdiParent = Me
                frmAlert.Icon = My.Resources.alert1
                frmAlert.Show()
            Case "Resort Occupancy"
                mnuOccupancy_Click(mnuOccupancy, New System.EventArgs())
            ' "Resort Occupancyy" is a second key for the same occupancy handler as "Resort
            ' Occupancy".
            Case "Resort Occupancyy"
                mnuOccupancy_Click(mnuOccupancy, New System.EventArgs())

        End Select
    End Sub

    Private Sub mnuImportContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportContact.Click
        Try
            GC.Collect()
            Dim objImportContact As New FIESOutlookContacts.clsOutlookContacts
            With objImportContact
                ' Hands the reservation database connection settings to the external component,
                ' which opens its own connection with them. These globals must be set before this
                ' menu is used.
                .Server = server
                .database = resdatabase
                .userid = resuserid
                .password = respassword
                .dtProcessDate = dtmProductDateR
                ' CType to Short throws OverflowException for any value outside -32,768 to 32,767.
                ' The same applies to the two lines below. That exception lands in the Catch,
                ' which reports it and leaves this window open.
                .intCompanyID = CType(intCompanyID, Short)
                .intFinancialID = CType(intFinancialid, Short)
                .intUserID = CType(intUserID, Short)
                .strProjectKey = strProjectCode
                .strMsgBoxCaption = GStrMsgBoxCaption
                .intInterfaceId = 1506
                ' Shown with this form as owner, so the contacts window stays tied to the main
                ' form rather than being a free top-level window.
                .Show(Me)
            End With
        Catch exp As Exception
            ' Any failure while building or showing the component is reported three ways: a
            ' message box, an event log entry carrying company, user and interface ids, and
            ' objLog.DisplayMessage. Err reflects the caught exception inside this Catch block.
            FiesMsgBox.Show(exp.Message, GStrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Error)
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, exp, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    Private Sub stsBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stsBar.Click

    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click

    End Sub

    Private Sub UltraExplorerBar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraExplorerBar1.Click

    End Sub

    Private Sub treeViewTrans_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles treeViewTrans.NodeMouseClick
        ' Only a click on the node named "Node2" triggers this. It then copies the check state of
        ' the first root node onto that root's children.
        If e.Node.Name = "Node2" Then
            If treeViewTrans.Nodes(0).Checked = True Then
                ' The loop bounds are fixed at 0 to 8, so the first root must have at least nine
                ' children. With fewer, Nodes(i) throws ArgumentOutOfRangeException. Children past
                ' index 8 are not updated.
                For i As Integer = 0 To 8
                    treeViewTrans.Nodes(0).Nodes(i).Checked = True
                Next i
            Else
                For i1 As Integer = 0 To 8
                    treeViewTrans.Nodes(0).Nodes(i1).Checked = False
                Next i1
            End If

        End If
    End Sub
    Private Sub mnuOccupancy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOccupancy.Click
        ' Builds the occupancy component the same way as the contacts import, with the same
        ' connection settings and session globals.
        Dim objOccupancy As New Occupancy.clsOccupancy
        With objOccupancy
            .server = server
            .database = resdatabase
            .Userid = resuserid
            .password = respassword
            .dtProcessDate = dtmProductDateR
            ' There is no Try here. An OverflowException from these Short conversions therefore
            ' propagates to the caller, including UltraToolbarsManager1_ToolClick when the ribbon
            ' routes here.
            .gintCompanyID = CType(intCompanyID, Short)
            .gintUserID = CType(intUserID, Short)
            .strMsgboxCaption = GStrMsgBoxCaption
            .strProjectKey = strProjectCode
            ' The component starts with resort id 0, and both arrival and departure are set to the
            ' current process date. For example, a process date of the first of a month gives an
            ' arrival and departure range of that single day.
            .gintresortid = 0
            .gdtArrdate = dtmProductDateR
            .gdtdepdate = dtmProductDateR
            .gintInterfaceid = 1843
            ' Shown with this form as owner, matching how the contacts import window is opened.
            .show(Me)

        End With
    End Sub
End Class
