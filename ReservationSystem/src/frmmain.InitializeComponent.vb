Partial Public Class frmmain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim NewNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Transactions")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmain))
        Dim ultraexplorerbargroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim ultraexplorerbargroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraStatusPanel1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim UltraStatusPanel2 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim UltraStatusPanel3 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim DockAreaPane1 As Infragistics.Win.UltraWinDock.DockAreaPane = New Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.DockedLeft, New System.Guid("aa6b8658-501d-466a-84ae-52747a17ba79"))
        Dim DockableControlPane1 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("c80c44ed-8186-4fc6-ae1e-5aff913d4d75"), New System.Guid("00000000-0000-0000-0000-000000000000"), -1, New System.Guid("aa6b8658-501d-466a-84ae-52747a17ba79"), -1)
        Dim NewToolbarTool_Settings As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Settings")
        Dim NewToolbarTool_ChangePassword As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Change Password")
        Dim NewToolbarTool_Prefix As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Prefix")
        Dim NewToolbarTool_Alert As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Alert")
        Dim NewToolbarTool_ChangeCompany As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Change Company")
        Dim RibbonTab1 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("&Master")
        Dim RibbonGroup_Market As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("Market")
        Dim NewToolbarTool_Market As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Market")
        Dim NewToolbarTool_Country As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Country")
        Dim NewToolbarTool_City As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("City")
        Dim NewToolbarTool_TourOperator As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Tour Operator")
        Dim RibbonGroup_Resort As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("Resort")
        Dim NewToolbarTool_Resort As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Resort")
        Dim NewToolbarTool_ResortAgent As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Resort Agent")
        Dim NewToolbarTool_RommCategory As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Romm Category")
        Dim NewToolbarTool_RoomType As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Room Type")
        Dim NewToolbarTool_MealPlan As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Meal Plan")
        Dim NewToolbarTool_TransferType As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Transfer Type")
        Dim NewToolbarTool_Facility As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Facility")
        Dim NewToolbarTool_Supplements As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Supplements")
        Dim NewToolbarTool_SpecialRequest As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Special Request")
        Dim NewToolbarTool_PaymentMode As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Payment Mode")
        Dim RibbonGroup_Person As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("Person")
        Dim NewToolbarTool_PersonType As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Person Type")
        Dim NewToolbarTool_SalesPerson As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Sales Person")
        Dim NewToolbarTool_Contacts As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Contacts")
        Dim RibbonGroup_Flight As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("Flights")
        Dim NewToolbarTool_FlightShedule As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Flight Shedule")
        Dim RibbonGroup_Tools As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("Tools")
        Dim NewToolbarTool_ImportContactsFromOutlook As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Import Contacts From Outlook")
        Dim RibbonTab2 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("&Rates And Contracts")
        Dim RibbonGroup_Rates As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("Rates")
        Dim NewToolbarTool_Rates As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Rates")
        Dim NewToolbarTool_SpecialRates As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Special Rates")
        Dim RibbonGroup_Contracts As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("Contracts")
        Dim NewToolbarTool_ResortContracts As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Resort Contracts")
        Dim NewToolbarTool_TOContracts As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("T/O Contracts")
        Dim RibbonGroup_StopSales As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("Stop Sales")
        Dim NewToolbarTool_StopSales As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Stop sales")
        Dim RibbonTab3 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("&Booking")
        Dim RibbonGroup_Reservation As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("Reservation")
        Dim NewToolbarTool_Reservation As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Reservation")
        Dim NewToolbarTool_ClientHandling As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Client Handling")
        Dim NewToolbarTool_ResortRequest As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Resort Request")
        Dim NewToolbarTool_TicketHandling As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Ticket Handling")
        Dim NewToolbarTool_TOConfirm As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("T/O confirm")
        Dim NewToolbarTool_Voucher As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Voucher")
        Dim NewToolbarTool_UpdateBookingRates As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Update Booking Rates")
        Dim RibbonGroup_View As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("View")
        Dim NewToolbarTool_ViewBooking As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View Booking")
        Dim NewToolbarTool_ViewClientHandling As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View Client Handling")
        Dim RibbonTab4 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("Reports And &Graphs")
        Dim RibbonGroup_Reports As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("Reports")
        Dim NewToolbarTool_Reports As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Reports")
        Dim NewToolbarTool_RoomStatus As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Room Status")
        Dim RibbonGroup_Graphs As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("Graphs")
        Dim NewToolbarTool_Graphs As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Graphs")
        Dim NewToolbarTool_ResortOccupancy As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Resort Occupancyy")
        Dim RibbonTab5 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("He&lp")
        Dim RibbonGroup_Online As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup1")
        Dim NewToolbarTool_OnlineHelp As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Online Help")
        Dim NewToolbarTool_OnlineTicket As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Online Ticket")
        Dim NewToolbarTool_OnlineForum As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Online Forum")
        Dim NewToolbarTool_FeedBack As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Feed Back")
        Dim NewToolbarTool_CaldanixOnline As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Caldanix Online")
        Dim RibbonGroup_Help As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ribbonGroup2")
        Dim NewToolbarTool_OfflineHelp As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Offline Help")
        Dim NewToolbarTool_About As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim QatTool_Reportss As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Reportss", "")
        Dim QatTool_RoomStatuss As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Room Statuss")
        Dim QatTool_Graphss As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Graphss")
        Dim QatTool_ResortOccupancy As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Resort Occupancy")
        Dim TaskPaneTool1 As Infragistics.Win.UltraWinToolbars.TaskPaneTool = New Infragistics.Win.UltraWinToolbars.TaskPaneTool("TaskPaneTool1")
        Dim RootTool_Market As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Market")
        Dim RootTool_City As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("City")
        Dim RootTool_Country As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Country")
        Dim RootTool_Resort As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Resort")
        Dim RootTool_ResortAgent As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Resort Agent")
        Dim RootTool_RommCategory As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Romm Category")
        Dim RootTool_RoomType As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Room Type")
        Dim RootTool_MealPlan As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Meal Plan")
        Dim RootTool_TransferType As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Transfer Type")
        Dim RootTool_Facility As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Facility")
        Dim RootTool_Supplements As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Supplements")
        Dim RootTool_SpecialRequest As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Special Request")
        Dim RootTool_TourOperator As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Tour Operator")
        Dim RootTool_PersonType As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Person Type")
        Dim RootTool_SalesPerson As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Sales Person")
        Dim RootTool_Contacts As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Contacts")
        Dim RootTool_PaymentMode As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Payment Mode")
        Dim RootTool_FlightShedule As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Flight Shedule")
        Dim RootTool_ImportContactsFromOutlook As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Import Contacts From Outlook")
        Dim RootTool_Rates As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Rates")
        Dim RootTool_SpecialRates As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Special Rates")
        Dim RootTool_ResortContracts As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Resort Contracts")
        Dim RootTool_TOContracts As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("T/O Contracts")
        Dim RootTool_Reservation As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Reservation")
        Dim RootTool_ClientHandling As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Client Handling")
        Dim RootTool_ResortRequest As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Resort Request")
        Dim RootTool_TicketHandling As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Ticket Handling")
        Dim RootTool_TOConfirm As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("T/O confirm")
        Dim RootTool_Voucher As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Voucher")
        Dim RootTool_UpdateBookingRates As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Update Booking Rates")
        Dim RootTool_ViewBooking As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View Booking")
        Dim RootTool_ViewClientHandling As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View Client Handling")
        Dim RootTool_Settings As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Settings")
        Dim RootTool_ChangePassword As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Change Password")
        Dim RootTool_Prefix As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Prefix")
        Dim RootTool_ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool2")
        Dim RootTool_Reports As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Reports")
        Dim RootTool_RoomStatus As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Room Status")
        Dim RootTool_Graphs As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Graphs")
        Dim RootTool_ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool3")
        Dim RootTool_Alert As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Alert")
        Dim RootTool_Reportss As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("Reportss", "")
        Dim RootTool_RoomStatuss As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Room Statuss")
        Dim RootTool_Graphss As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Graphss")
        Dim RootTool_StopSales As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Stop sales")
        Dim RootTool_Calculator As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("cboCalculator")
        Dim ValueList1 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim RootTool_OnlineForum As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Online Forum")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim RootTool_OnlineTicket As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Online Ticket")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim RootTool_CaldanixOnline As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Caldanix Online")
        Dim RootTool_FeedBack As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Feed Back")
        Dim RootTool_OnlineHelp As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Online Help")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim RootTool_About As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim RootTool_OfflineHelp As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Offline Help")
        Dim RootTool_ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool1")
        Dim RootTool_ChangeCompany As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Change Company")
        Dim RootTool_OccupancyChart As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Occupancy Chart")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim RootTool_Occupancy As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Occupancy")
        Dim RootTool_ResortOccupancy As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Resort Occupancy")
        Dim RootTool_OccupancyChart2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("OccupancyChart")
        Dim RootTool_ResortOccupancyy As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Resort Occupancyy")
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.ultraProgressBarFimd = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Me.optContains = New System.Windows.Forms.RadioButton
        Me.optMatchesLike = New System.Windows.Forms.RadioButton
        Me.optStartsLike = New System.Windows.Forms.RadioButton
        Me.cmdNewSearch = New System.Windows.Forms.Button
        Me.cmdstop = New System.Windows.Forms.Button
        Me.cmdfindNow = New System.Windows.Forms.Button
        Me.cboSearchText = New System.Windows.Forms.ComboBox
        Me.label1 = New System.Windows.Forms.Label
        Me.treeViewTrans = New System.Windows.Forms.TreeView
        Me.imageListSerach = New System.Windows.Forms.ImageList(Me.components)
        Me.UltraExplorerBarContainerControl2 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
        Me.ultraExplorerBarSearchResult = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Me.UltraExplorerBar1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Me.MnuExp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HideMeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMarket = New System.Windows.Forms.ToolStripMenuItem
        Me.CountryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuPersonT = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSalesPerson = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRoomCategory = New System.Windows.Forms.ToolStripMenuItem
        Me.mnupersonType = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMealsPlan = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTransferType = New System.Windows.Forms.ToolStripMenuItem
        Me.mnufecilities = New System.Windows.Forms.ToolStripMenuItem
        Me.SupplimentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.olStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TSContacts = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuContactMaster = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImportContact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnupaymentmode = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuresortagent = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuResort = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuTourOperator = New System.Windows.Forms.ToolStripMenuItem
        Me.MainToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FlightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.RatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ResortContractToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TOContractToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRes = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateBookiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuClientHandling = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewBookingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewClientHandligToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TickerHandlingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TOConfirmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VoucherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DefaultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSetting = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAlert = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuchangepassword = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRoomstatus = New System.Windows.Forms.ToolStripMenuItem
        Me.PrefixToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuReport = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuGraph = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOccupancy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCascade = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVertical = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHorizontal = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IxdeViaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator
        Me.MnuReservation = New System.Windows.Forms.ToolStripMenuItem
        Me.imgListTB = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMS_Help = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_IxdeViaSystemHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_IxdeViaSystem = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Window = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Cascade = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_TileVertical = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_TileHorizontal = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Reports = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Report = New System.Windows.Forms.ToolStripMenuItem
        Me.GraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Default = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Search = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Setting = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Alert = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_ChangePassword = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_RoomStatus = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Prefix = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Main = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_FlightSchedule = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Rates = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_SpecialOffer = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_StopSales = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Contracts = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_ResortContract = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_TOContract = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Reservation = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_UpdateBookingRates = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_ClientHandling = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_ViewReservation = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_ViewClientHandling = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_ResortRequest = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_TicketHandling = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_ToConfirm = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Voucher = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Master = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Market = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Country = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_City = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_PersonType = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Salesperson = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_RoomCategory = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_RoomType = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_MealsPlan = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_TransferType = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Facilities = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Supplements = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_SpecialRequest = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_PaymentMode = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_ResortAgent = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Resort = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_TourOperator = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_File = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Nikon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TSMain = New System.Windows.Forms.ToolStrip
        Me.TSRates = New System.Windows.Forms.ToolStripButton
        Me.TSResort = New System.Windows.Forms.ToolStripButton
        Me.TSTO = New System.Windows.Forms.ToolStripButton
        Me.TSReservation = New System.Windows.Forms.ToolStripButton
        Me.TSView = New System.Windows.Forms.ToolStripButton
        Me.TSRoomStatus = New System.Windows.Forms.ToolStripButton
        Me.TSReports = New System.Windows.Forms.ToolStripButton
        Me.TSBtnExit = New System.Windows.Forms.ToolStripButton
        Me.stsBar = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.UltraTabbedMdiManager1 = New Infragistics.Win.UltraWinTabbedMdi.UltraTabbedMdiManager(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.UltraDockManager1 = New Infragistics.Win.UltraWinDock.UltraDockManager(Me.components)
        Me._frmmainUnpinnedTabAreaLeft = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me._frmmainUnpinnedTabAreaRight = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me._frmmainUnpinnedTabAreaTop = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me._frmmainUnpinnedTabAreaBottom = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me._frmmainAutoHideControl = New Infragistics.Win.UltraWinDock.AutoHideControl
        Me.DockableWindow1 = New Infragistics.Win.UltraWinDock.DockableWindow
        Me.WindowDockingArea1 = New Infragistics.Win.UltraWinDock.WindowDockingArea
        Me._frmmain_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsManager1 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmmain_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmmain_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmmain_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraExplorerBarContainerControl1.SuspendLayout()
        Me.UltraExplorerBarContainerControl2.SuspendLayout()
        CType(Me.ultraExplorerBarSearchResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExplorerBar1.SuspendLayout()
        Me.MnuExp.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TSMain.SuspendLayout()
        CType(Me.UltraTabbedMdiManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._frmmainAutoHideControl.SuspendLayout()
        Me.DockableWindow1.SuspendLayout()
        CType(Me.UltraToolbarsManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraExplorerBarContainerControl1
        '
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.ultraProgressBarFimd)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.optContains)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.optMatchesLike)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.optStartsLike)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.cmdNewSearch)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.cmdstop)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.cmdfindNow)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.cboSearchText)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.label1)
        Me.UltraExplorerBarContainerControl1.Controls.Add(Me.treeViewTrans)
        Me.UltraExplorerBarContainerControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraExplorerBarContainerControl1.Name = "UltraExplorerBarContainerControl1"
        Me.UltraExplorerBarContainerControl1.Size = New System.Drawing.Size(204, 456)
        Me.UltraExplorerBarContainerControl1.TabIndex = 0
        '
        'ultraProgressBarFimd
        '
        Me.ultraProgressBarFimd.Location = New System.Drawing.Point(5, 310)
        Me.ultraProgressBarFimd.Name = "ultraProgressBarFimd"
        Me.ultraProgressBarFimd.Size = New System.Drawing.Size(192, 23)
        Me.ultraProgressBarFimd.TabIndex = 26
        Me.ultraProgressBarFimd.Text = "[Formatted]"
        '
        'optContains
        '
        Me.optContains.AutoSize = True
        Me.optContains.BackColor = System.Drawing.Color.Transparent
        Me.optContains.Location = New System.Drawing.Point(5, 385)
        Me.optContains.Name = "optContains"
        Me.optContains.Size = New System.Drawing.Size(66, 17)
        Me.optContains.TabIndex = 25
        Me.optContains.Text = "Contains"
        Me.optContains.UseVisualStyleBackColor = False
        '
        'optMatchesLike
        '
        Me.optMatchesLike.AutoSize = True
        Me.optMatchesLike.BackColor = System.Drawing.Color.Transparent
        Me.optMatchesLike.Checked = True
        Me.optMatchesLike.Location = New System.Drawing.Point(5, 362)
        Me.optMatchesLike.Name = "optMatchesLike"
        Me.optMatchesLike.Size = New System.Drawing.Size(126, 17)
        Me.optMatchesLike.TabIndex = 24
        Me.optMatchesLike.TabStop = True
        Me.optMatchesLike.Text = "Matches Exactly Like"
        Me.optMatchesLike.UseVisualStyleBackColor = False
        '
        'optStartsLike
        '
        Me.optStartsLike.AutoSize = True
        Me.optStartsLike.BackColor = System.Drawing.Color.Transparent
        Me.optStartsLike.Location = New System.Drawing.Point(5, 339)
        Me.optStartsLike.Name = "optStartsLike"
        Me.optStartsLike.Size = New System.Drawing.Size(75, 17)
        Me.optStartsLike.TabIndex = 23
        Me.optStartsLike.Text = "Starts Like"
        Me.optStartsLike.UseVisualStyleBackColor = False
        '
        'cmdNewSearch
        '
        Me.cmdNewSearch.Location = New System.Drawing.Point(3, 282)
        Me.cmdNewSearch.Name = "cmdNewSearch"
        Me.cmdNewSearch.Size = New System.Drawing.Size(194, 23)
        Me.cmdNewSearch.TabIndex = 22
        Me.cmdNewSearch.Text = "New &Search"
        Me.cmdNewSearch.UseVisualStyleBackColor = True
        '
        'cmdstop
        '
        Me.cmdstop.Location = New System.Drawing.Point(122, 253)
        Me.cmdstop.Name = "cmdstop"
        Me.cmdstop.Size = New System.Drawing.Size(75, 23)
        Me.cmdstop.TabIndex = 21
        Me.cmdstop.Text = "Sto&p"
        Me.cmdstop.UseVisualStyleBackColor = True
        '
        'cmdfindNow
        '
        Me.cmdfindNow.Location = New System.Drawing.Point(5, 253)
        Me.cmdfindNow.Name = "cmdfindNow"
        Me.cmdfindNow.Size = New System.Drawing.Size(75, 23)
        Me.cmdfindNow.TabIndex = 20
        Me.cmdfindNow.Text = "Find &Now"
        Me.cmdfindNow.UseVisualStyleBackColor = True
        '
        'cboSearchText
        '
        Me.cboSearchText.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboSearchText.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllSystemSources
        Me.cboSearchText.FormattingEnabled = True
        Me.cboSearchText.Location = New System.Drawing.Point(5, 226)
        Me.cboSearchText.Name = "cboSearchText"
        Me.cboSearchText.Size = New System.Drawing.Size(192, 21)
        Me.cboSearchText.TabIndex = 19
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Location = New System.Drawing.Point(2, 210)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(104, 13)
        Me.label1.TabIndex = 18
        Me.label1.Text = "Sear&ch for words(s) :"
        '
        'treeViewTrans
        '
        Me.treeViewTrans.CheckBoxes = True
        Me.treeViewTrans.Dock = System.Windows.Forms.DockStyle.Top
        Me.treeViewTrans.ImageIndex = 0
        Me.treeViewTrans.ImageList = Me.imageListSerach
        Me.treeViewTrans.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.treeViewTrans.LabelEdit = True
        Me.treeViewTrans.Location = New System.Drawing.Point(0, 0)
        Me.treeViewTrans.Name = "treeViewTrans"
        NewNode2.Name = "Node2"
        NewNode2.Text = "Transactions"
        Me.treeViewTrans.Nodes.AddRange(New System.Windows.Forms.TreeNode() {NewNode2})
        Me.treeViewTrans.SelectedImageIndex = 0
        Me.treeViewTrans.ShowLines = False
        Me.treeViewTrans.Size = New System.Drawing.Size(204, 198)
        Me.treeViewTrans.TabIndex = 5
        '
        'imageListSerach
        '
        Me.imageListSerach.ImageStream = CType(resources.GetObject("imageListSerach.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageListSerach.TransparentColor = System.Drawing.Color.Transparent
        Me.imageListSerach.Images.SetKeyName(0, "User Info.ico")
        Me.imageListSerach.Images.SetKeyName(1, "flight.png")
        Me.imageListSerach.Images.SetKeyName(2, "rates1.png")
        Me.imageListSerach.Images.SetKeyName(3, "special rate.png")
        Me.imageListSerach.Images.SetKeyName(4, "stop.png")
        Me.imageListSerach.Images.SetKeyName(5, "ResortContract.png")
        Me.imageListSerach.Images.SetKeyName(6, "toperatorContract.png")
        Me.imageListSerach.Images.SetKeyName(7, "reserve.png")
        Me.imageListSerach.Images.SetKeyName(8, "clienthandling.png")
        Me.imageListSerach.Images.SetKeyName(9, "ticket.png")
        '
        'UltraExplorerBarContainerControl2
        '
        Me.UltraExplorerBarContainerControl2.Controls.Add(Me.ultraExplorerBarSearchResult)
        Me.UltraExplorerBarContainerControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraExplorerBarContainerControl2.Name = "UltraExplorerBarContainerControl2"
        Me.UltraExplorerBarContainerControl2.Size = New System.Drawing.Size(204, 386)
        Me.UltraExplorerBarContainerControl2.TabIndex = 1
        Me.UltraExplorerBarContainerControl2.Visible = False
        '
        'ultraExplorerBarSearchResult
        '
        Me.ultraExplorerBarSearchResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ultraExplorerBarSearchResult.Location = New System.Drawing.Point(0, 0)
        Me.ultraExplorerBarSearchResult.Name = "ultraExplorerBarSearchResult"
        Me.ultraExplorerBarSearchResult.Size = New System.Drawing.Size(204, 386)
        Me.ultraExplorerBarSearchResult.TabIndex = 0
        '
        'UltraExplorerBar1
        '
        Me.UltraExplorerBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UltraExplorerBar1.Controls.Add(Me.UltraExplorerBarContainerControl1)
        Me.UltraExplorerBar1.Controls.Add(Me.UltraExplorerBarContainerControl2)
        ultraexplorerbargroup1.Container = Me.UltraExplorerBarContainerControl1
        ultraexplorerbargroup1.Text = "Transactions"
        ultraexplorerbargroup2.Container = Me.UltraExplorerBarContainerControl2
        ultraexplorerbargroup2.Text = "Search Results"
        Me.UltraExplorerBar1.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {ultraexplorerbargroup1, ultraexplorerbargroup2})
        Me.UltraExplorerBar1.GroupSettings.Style = CType(6, Infragistics.Win.UltraWinExplorerBar.GroupStyle)
        Me.UltraExplorerBar1.Location = New System.Drawing.Point(0, 26)
        Me.UltraExplorerBar1.Name = "UltraExplorerBar1"
        Me.UltraExplorerBar1.Size = New System.Drawing.Size(206, 573)
        Me.UltraExplorerBar1.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.OutlookNavigationPane
        Me.UltraExplorerBar1.TabIndex = 40
        '
        'MnuExp
        '
        Me.MnuExp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HideMeToolStripMenuItem})
        Me.MnuExp.Name = "MnuExp"
        Me.MnuExp.Size = New System.Drawing.Size(124, 26)
        '
        'HideMeToolStripMenuItem
        '
        Me.HideMeToolStripMenuItem.CheckOnClick = True
        Me.HideMeToolStripMenuItem.Name = "HideMeToolStripMenuItem"
        Me.HideMeToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.HideMeToolStripMenuItem.Text = "Hide Me"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.MasterToolStripMenuItem, Me.MainToolStripMenuItem, Me.DefaultToolStripMenuItem, Me.ReportsToolStripMenuItem, Me.mnuWindow, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 148)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(797, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources.close
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'MasterToolStripMenuItem
        '
        Me.MasterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMarket, Me.CountryToolStripMenuItem, Me.CityToolStripMenuItem, Me.ToolStripMenuItem1, Me.MnuPersonT, Me.mnuSalesPerson, Me.mnuRoomCategory, Me.mnupersonType, Me.mnuMealsPlan, Me.mnuTransferType, Me.mnufecilities, Me.SupplimentsToolStripMenuItem, Me.olStripMenuItem, Me.TSContacts, Me.mnupaymentmode, Me.ToolStripMenuItem2, Me.mnuresortagent, Me.mnuResort, Me.MnuTourOperator})
        Me.MasterToolStripMenuItem.Name = "MasterToolStripMenuItem"
        Me.MasterToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.MasterToolStripMenuItem.Text = "M&aster"
        '
        'mnuMarket
        '
        Me.mnuMarket.Enabled = False
        Me.mnuMarket.Image = CType(resources.GetObject("mnuMarket.Image"), System.Drawing.Image)
        Me.mnuMarket.Name = "mnuMarket"
        Me.mnuMarket.Size = New System.Drawing.Size(192, 22)
        Me.mnuMarket.Text = "Mar&ket"
        '
        'CountryToolStripMenuItem
        '
        Me.CountryToolStripMenuItem.Enabled = False
        Me.CountryToolStripMenuItem.Image = CType(resources.GetObject("CountryToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CountryToolStripMenuItem.Name = "CountryToolStripMenuItem"
        Me.CountryToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.CountryToolStripMenuItem.Text = "C&ountry"
        '
        'CityToolStripMenuItem
        '
        Me.CityToolStripMenuItem.Enabled = False
        Me.CityToolStripMenuItem.Image = CType(resources.GetObject("CityToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CityToolStripMenuItem.Name = "CityToolStripMenuItem"
        Me.CityToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.CityToolStripMenuItem.Text = "&City"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(189, 6)
        '
        'MnuPersonT
        '
        Me.MnuPersonT.Enabled = False
        Me.MnuPersonT.Image = CType(resources.GetObject("MnuPersonT.Image"), System.Drawing.Image)
        Me.MnuPersonT.Name = "MnuPersonT"
        Me.MnuPersonT.Size = New System.Drawing.Size(192, 22)
        Me.MnuPersonT.Text = "P&erson Type"
        '
        'mnuSalesPerson
        '
        Me.mnuSalesPerson.Enabled = False
        Me.mnuSalesPerson.Image = CType(resources.GetObject("mnuSalesPerson.Image"), System.Drawing.Image)
        Me.mnuSalesPerson.Name = "mnuSalesPerson"
        Me.mnuSalesPerson.Size = New System.Drawing.Size(192, 22)
        Me.mnuSalesPerson.Text = "Sa&les Person"
        '
        'mnuRoomCategory
        '
        Me.mnuRoomCategory.Enabled = False
        Me.mnuRoomCategory.Image = My.Resources.Resources.roomCategory
        Me.mnuRoomCategory.Name = "mnuRoomCategory"
        Me.mnuRoomCategory.Size = New System.Drawing.Size(192, 22)
        Me.mnuRoomCategory.Text = "Room Cate&gory"
        '
        'mnupersonType
        '
        Me.mnupersonType.Enabled = False
        Me.mnupersonType.Image = My.Resources.Resources.roomtype
        Me.mnupersonType.Name = "mnupersonType"
        Me.mnupersonType.Size = New System.Drawing.Size(192, 22)
        Me.mnupersonType.Text = "Room T&ype"
        '
        'mnuMealsPlan
        '
        Me.mnuMealsPlan.Enabled = False
        Me.mnuMealsPlan.Image = CType(resources.GetObject("mnuMealsPlan.Image"), System.Drawing.Image)
        Me.mnuMealsPlan.Name = "mnuMealsPlan"
        Me.mnuMealsPlan.Size = New System.Drawing.Size(192, 22)
        Me.mnuMealsPlan.Text = "&Meal  Plan"
        '
        'mnuTransferType
        '
        Me.mnuTransferType.Enabled = False
        Me.mnuTransferType.Image = CType(resources.GetObject("mnuTransferType.Image"), System.Drawing.Image)
        Me.mnuTransferType.Name = "mnuTransferType"
        Me.mnuTransferType.Size = New System.Drawing.Size(192, 22)
        Me.mnuTransferType.Text = "Tra&nsfer Type"
        '
        'mnufecilities
        '
        Me.mnufecilities.Enabled = False
        Me.mnufecilities.Image = CType(resources.GetObject("mnufecilities.Image"), System.Drawing.Image)
        Me.mnufecilities.Name = "mnufecilities"
        Me.mnufecilities.Size = New System.Drawing.Size(192, 22)
        Me.mnufecilities.Text = "&Facility"
        '
        'SupplimentsToolStripMenuItem
        '
        Me.SupplimentsToolStripMenuItem.Enabled = False
        Me.SupplimentsToolStripMenuItem.Image = My.Resources.Resources.supplements
        Me.SupplimentsToolStripMenuItem.Name = "SupplimentsToolStripMenuItem"
        Me.SupplimentsToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.SupplimentsToolStripMenuItem.Text = "&Supplements"
        '
        'olStripMenuItem
        '
        Me.olStripMenuItem.Enabled = False
        Me.olStripMenuItem.Image = CType(resources.GetObject("olStripMenuItem.Image"), System.Drawing.Image)
        Me.olStripMenuItem.Name = "olStripMenuItem"
        Me.olStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.olStripMenuItem.Text = "Special Re&quest"
        '
        'TSContacts
        '
        Me.TSContacts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuContactMaster, Me.mnuImportContact})
        Me.TSContacts.Enabled = False
        Me.TSContacts.Image = My.Resources.Resources.Person
        Me.TSContacts.Name = "TSContacts"
        Me.TSContacts.Size = New System.Drawing.Size(192, 22)
        Me.TSContacts.Text = "Contacts"
        '
        'mnuContactMaster
        '
        Me.mnuContactMaster.Image = My.Resources.Resources.salesperson
        Me.mnuContactMaster.Name = "mnuContactMaster"
        Me.mnuContactMaster.Size = New System.Drawing.Size(228, 22)
        Me.mnuContactMaster.Text = "Contact &Master"
        '
        'mnuImportContact
        '
        Me.mnuImportContact.Image = My.Resources.Resources.facilities
        Me.mnuImportContact.Name = "mnuImportContact"
        Me.mnuImportContact.Size = New System.Drawing.Size(228, 22)
        Me.mnuImportContact.Text = "&Import Contacts from Outlook"
        '
        'mnupaymentmode
        '
        Me.mnupaymentmode.Enabled = False
        Me.mnupaymentmode.Image = CType(resources.GetObject("mnupaymentmode.Image"), System.Drawing.Image)
        Me.mnupaymentmode.Name = "mnupaymentmode"
        Me.mnupaymentmode.Size = New System.Drawing.Size(192, 22)
        Me.mnupaymentmode.Text = "&Payment Mode"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(189, 6)
        '
        'mnuresortagent
        '
        Me.mnuresortagent.Enabled = False
        Me.mnuresortagent.Name = "mnuresortagent"
        Me.mnuresortagent.Size = New System.Drawing.Size(192, 22)
        Me.mnuresortagent.Text = "Resort &Agent"
        '
        'mnuResort
        '
        Me.mnuResort.Enabled = False
        Me.mnuResort.Image = CType(resources.GetObject("mnuResort.Image"), System.Drawing.Image)
        Me.mnuResort.Name = "mnuResort"
        Me.mnuResort.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnuResort.Size = New System.Drawing.Size(192, 22)
        Me.mnuResort.Text = "&Resort"
        '
        'MnuTourOperator
        '
        Me.MnuTourOperator.Enabled = False
        Me.MnuTourOperator.Image = CType(resources.GetObject("MnuTourOperator.Image"), System.Drawing.Image)
        Me.MnuTourOperator.Name = "MnuTourOperator"
        Me.MnuTourOperator.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.MnuTourOperator.Size = New System.Drawing.Size(192, 22)
        Me.MnuTourOperator.Text = "&Tour Operator"
        '
        'MainToolStripMenuItem
        '
        Me.MainToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FlightToolStripMenuItem, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.RatesToolStripMenuItem, Me.ToolStripMenuItem6, Me.mnuRes, Me.UpdateBookiToolStripMenuItem, Me.mnuClientHandling, Me.ViewBookingToolStripMenuItem, Me.ViewClientHandligToolStripMenuItem, Me.ToolStripMenuItem3, Me.TickerHandlingToolStripMenuItem, Me.TOConfirmToolStripMenuItem, Me.VoucherToolStripMenuItem})
        Me.MainToolStripMenuItem.Name = "MainToolStripMenuItem"
        Me.MainToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.MainToolStripMenuItem.Text = "&Main"
        '
        'FlightToolStripMenuItem
        '
        Me.FlightToolStripMenuItem.Enabled = False
        Me.FlightToolStripMenuItem.Image = My.Resources.Resources.flight
        Me.FlightToolStripMenuItem.Name = "FlightToolStripMenuItem"
        Me.FlightToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.FlightToolStripMenuItem.Text = "&Flight Schedule"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Enabled = False
        Me.ToolStripMenuItem4.Image = My.Resources.Resources.rates1
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem4.Text = "&Rates"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Enabled = False
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem5.Text = "&Special Offer"
        '
        'RatesToolStripMenuItem
        '
        Me.RatesToolStripMenuItem.Enabled = False
        Me.RatesToolStripMenuItem.Image = CType(resources.GetObject("RatesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RatesToolStripMenuItem.Name = "RatesToolStripMenuItem"
        Me.RatesToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.RatesToolStripMenuItem.Text = "Sto&p Sales"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResortContractToolStripMenuItem, Me.TOContractToolStripMenuItem})
        Me.ToolStripMenuItem6.Enabled = False
        Me.ToolStripMenuItem6.Image = My.Resources.Resources.contracts
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem6.Text = "&Contracts"
        '
        'ResortContractToolStripMenuItem
        '
        Me.ResortContractToolStripMenuItem.Enabled = False
        Me.ResortContractToolStripMenuItem.Image = My.Resources.Resources.ResortContract
        Me.ResortContractToolStripMenuItem.Name = "ResortContractToolStripMenuItem"
        Me.ResortContractToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.ResortContractToolStripMenuItem.Text = "&Resort Contract"
        '
        'TOContractToolStripMenuItem
        '
        Me.TOContractToolStripMenuItem.Enabled = False
        Me.TOContractToolStripMenuItem.Image = My.Resources.Resources.toperatorContract
        Me.TOContractToolStripMenuItem.Name = "TOContractToolStripMenuItem"
        Me.TOContractToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.TOContractToolStripMenuItem.Text = "&T/O Contract"
        '
        'mnuRes
        '
        Me.mnuRes.Enabled = False
        Me.mnuRes.Image = CType(resources.GetObject("mnuRes.Image"), System.Drawing.Image)
        Me.mnuRes.Name = "mnuRes"
        Me.mnuRes.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuRes.Size = New System.Drawing.Size(231, 22)
        Me.mnuRes.Text = "R&eservation"
        '
        'UpdateBookiToolStripMenuItem
        '
        Me.UpdateBookiToolStripMenuItem.Enabled = False
        Me.UpdateBookiToolStripMenuItem.Image = My.Resources.Resources.updatebookingRates
        Me.UpdateBookiToolStripMenuItem.Name = "UpdateBookiToolStripMenuItem"
        Me.UpdateBookiToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.UpdateBookiToolStripMenuItem.Text = "&Update Booking Rates"
        '
        'mnuClientHandling
        '
        Me.mnuClientHandling.Enabled = False
        Me.mnuClientHandling.Image = My.Resources.Resources.clienthandling
        Me.mnuClientHandling.Name = "mnuClientHandling"
        Me.mnuClientHandling.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mnuClientHandling.Size = New System.Drawing.Size(231, 22)
        Me.mnuClientHandling.Text = "&Client Handling"
        '
        'ViewBookingToolStripMenuItem
        '
        Me.ViewBookingToolStripMenuItem.Image = CType(resources.GetObject("ViewBookingToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ViewBookingToolStripMenuItem.Name = "ViewBookingToolStripMenuItem"
        Me.ViewBookingToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.ViewBookingToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.ViewBookingToolStripMenuItem.Text = "&View Booking"
        '
        'ViewClientHandligToolStripMenuItem
        '
        Me.ViewClientHandligToolStripMenuItem.Image = My.Resources.Resources.ViewAll
        Me.ViewClientHandligToolStripMenuItem.Name = "ViewClientHandligToolStripMenuItem"
        Me.ViewClientHandligToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.ViewClientHandligToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.ViewClientHandligToolStripMenuItem.Text = "V&iew Client Handling"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Enabled = False
        Me.ToolStripMenuItem3.Image = My.Resources.Resources.resortrequest
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem3.Text = "Res&ort Request"
        '
        'TickerHandlingToolStripMenuItem
        '
        Me.TickerHandlingToolStripMenuItem.Enabled = False
        Me.TickerHandlingToolStripMenuItem.Image = My.Resources.Resources.ticket
        Me.TickerHandlingToolStripMenuItem.Name = "TickerHandlingToolStripMenuItem"
        Me.TickerHandlingToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.TickerHandlingToolStripMenuItem.Text = "&Ticket Handling"
        '
        'TOConfirmToolStripMenuItem
        '
        Me.TOConfirmToolStripMenuItem.Enabled = False
        Me.TOConfirmToolStripMenuItem.Image = My.Resources.Resources.toconfirm
        Me.TOConfirmToolStripMenuItem.Name = "TOConfirmToolStripMenuItem"
        Me.TOConfirmToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.TOConfirmToolStripMenuItem.Text = "T/&O Confirm"
        '
        'VoucherToolStripMenuItem
        '
        Me.VoucherToolStripMenuItem.Enabled = False
        Me.VoucherToolStripMenuItem.Image = My.Resources.Resources.vouchers
        Me.VoucherToolStripMenuItem.Name = "VoucherToolStripMenuItem"
        Me.VoucherToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.VoucherToolStripMenuItem.Text = "&Voucher"
        '
        'DefaultToolStripMenuItem
        '
        Me.DefaultToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSearch, Me.mnuSetting, Me.mnuAlert, Me.mnuchangepassword, Me.mnuRoomstatus, Me.PrefixToolStripMenuItem})
        Me.DefaultToolStripMenuItem.Name = "DefaultToolStripMenuItem"
        Me.DefaultToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.DefaultToolStripMenuItem.Text = "&Default"
        '
        'mnuSearch
        '
        Me.mnuSearch.Image = My.Resources.Resources.ViewAll
        Me.mnuSearch.Name = "mnuSearch"
        Me.mnuSearch.Size = New System.Drawing.Size(171, 22)
        Me.mnuSearch.Text = "S&earch..."
        '
        'mnuSetting
        '
        Me.mnuSetting.Enabled = False
        Me.mnuSetting.Image = CType(resources.GetObject("mnuSetting.Image"), System.Drawing.Image)
        Me.mnuSetting.Name = "mnuSetting"
        Me.mnuSetting.Size = New System.Drawing.Size(171, 22)
        Me.mnuSetting.Text = "&Setting"
        '
        'mnuAlert
        '
        Me.mnuAlert.Enabled = False
        Me.mnuAlert.Image = CType(resources.GetObject("mnuAlert.Image"), System.Drawing.Image)
        Me.mnuAlert.Name = "mnuAlert"
        Me.mnuAlert.Size = New System.Drawing.Size(171, 22)
        Me.mnuAlert.Text = "&Alert"
        '
        'mnuchangepassword
        '
        Me.mnuchangepassword.Image = My.Resources.Resources.pass
        Me.mnuchangepassword.Name = "mnuchangepassword"
        Me.mnuchangepassword.Size = New System.Drawing.Size(171, 22)
        Me.mnuchangepassword.Text = "&Change password"
        '
        'mnuRoomstatus
        '
        Me.mnuRoomstatus.Enabled = False
        Me.mnuRoomstatus.Image = CType(resources.GetObject("mnuRoomstatus.Image"), System.Drawing.Image)
        Me.mnuRoomstatus.Name = "mnuRoomstatus"
        Me.mnuRoomstatus.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.mnuRoomstatus.Size = New System.Drawing.Size(171, 22)
        Me.mnuRoomstatus.Text = "&Room Status"
        '
        'PrefixToolStripMenuItem
        '
        Me.PrefixToolStripMenuItem.Enabled = False
        Me.PrefixToolStripMenuItem.Image = My.Resources.Resources.prefix
        Me.PrefixToolStripMenuItem.Name = "PrefixToolStripMenuItem"
        Me.PrefixToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.PrefixToolStripMenuItem.Text = "&Prefix"
        '
        'ReportsToolStripMenuItem
        '
        Me.ReportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuReport, Me.MnuGraph, Me.mnuOccupancy})
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        Me.ReportsToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.ReportsToolStripMenuItem.Text = "&Reports"
        '
        'MnuReport
        '
        Me.MnuReport.Enabled = False
        Me.MnuReport.Image = CType(resources.GetObject("MnuReport.Image"), System.Drawing.Image)
        Me.MnuReport.Name = "MnuReport"
        Me.MnuReport.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.MnuReport.Size = New System.Drawing.Size(138, 22)
        Me.MnuReport.Text = "&Report"
        '
        'MnuGraph
        '
        Me.MnuGraph.Image = My.Resources.Resources.graphs_menu
        Me.MnuGraph.Name = "MnuGraph"
        Me.MnuGraph.Size = New System.Drawing.Size(138, 22)
        Me.MnuGraph.Text = "&Graph"
        '
        'mnuOccupancy
        '
        Me.mnuOccupancy.Name = "mnuOccupancy"
        Me.mnuOccupancy.Size = New System.Drawing.Size(138, 22)
        Me.mnuOccupancy.Text = "&Occupancy"
        '
        'mnuWindow
        '
        Me.mnuWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCascade, Me.mnuVertical, Me.mnuHorizontal})
        Me.mnuWindow.Name = "mnuWindow"
        Me.mnuWindow.Size = New System.Drawing.Size(57, 20)
        Me.mnuWindow.Text = "&Window"
        '
        'mnuCascade
        '
        Me.mnuCascade.Name = "mnuCascade"
        Me.mnuCascade.Size = New System.Drawing.Size(152, 22)
        Me.mnuCascade.Text = "&Cascade"
        '
        'mnuVertical
        '
        Me.mnuVertical.Name = "mnuVertical"
        Me.mnuVertical.Size = New System.Drawing.Size(152, 22)
        Me.mnuVertical.Text = "Tile &Vertical"
        '
        'mnuHorizontal
        '
        Me.mnuHorizontal.Name = "mnuHorizontal"
        Me.mnuHorizontal.Size = New System.Drawing.Size(152, 22)
        Me.mnuHorizontal.Text = "Tile &Horizontal"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IxdeViaToolStripMenuItem, Me.AToolStripMenuItem, Me.MnuReservation})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'IxdeViaToolStripMenuItem
        '
        Me.IxdeViaToolStripMenuItem.Image = CType(resources.GetObject("IxdeViaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IxdeViaToolStripMenuItem.Name = "IxdeViaToolStripMenuItem"
        Me.IxdeViaToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.IxdeViaToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.IxdeViaToolStripMenuItem.Text = "&Caldanix Reservation  System Help"
        '
        'AToolStripMenuItem
        '
        Me.AToolStripMenuItem.Name = "AToolStripMenuItem"
        Me.AToolStripMenuItem.Size = New System.Drawing.Size(250, 6)
        '
        'MnuReservation
        '
        Me.MnuReservation.Name = "MnuReservation"
        Me.MnuReservation.Size = New System.Drawing.Size(253, 22)
        Me.MnuReservation.Text = "Caldanix &Reservation System"
        '
        'imgListTB
        '
        Me.imgListTB.ImageStream = CType(resources.GetObject("imgListTB.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListTB.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListTB.Images.SetKeyName(0, "")
        Me.imgListTB.Images.SetKeyName(1, "")
        Me.imgListTB.Images.SetKeyName(2, "")
        Me.imgListTB.Images.SetKeyName(3, "")
        Me.imgListTB.Images.SetKeyName(4, "")
        Me.imgListTB.Images.SetKeyName(5, "")
        Me.imgListTB.Images.SetKeyName(6, "")
        Me.imgListTB.Images.SetKeyName(7, "")
        Me.imgListTB.Images.SetKeyName(8, "")
        Me.imgListTB.Images.SetKeyName(9, "")
        Me.imgListTB.Images.SetKeyName(10, "")
        Me.imgListTB.Images.SetKeyName(11, "")
        Me.imgListTB.Images.SetKeyName(12, "")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_Help, Me.CMS_Window, Me.CMS_Reports, Me.CMS_Default, Me.CMS_Main, Me.CMS_Master, Me.CMS_File})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(124, 158)
        '
        'CMS_Help
        '
        Me.CMS_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_IxdeViaSystemHelp, Me.CMS_IxdeViaSystem})
        Me.CMS_Help.Image = CType(resources.GetObject("CMS_Help.Image"), System.Drawing.Image)
        Me.CMS_Help.Name = "CMS_Help"
        Me.CMS_Help.Size = New System.Drawing.Size(123, 22)
        Me.CMS_Help.Text = "Help"
        '
        'CMS_IxdeViaSystemHelp
        '
        Me.CMS_IxdeViaSystemHelp.Name = "CMS_IxdeViaSystemHelp"
        Me.CMS_IxdeViaSystemHelp.Size = New System.Drawing.Size(231, 22)
        Me.CMS_IxdeViaSystemHelp.Text = "Caldanix Reservation System Help"
        '
        'CMS_IxdeViaSystem
        '
        Me.CMS_IxdeViaSystem.Name = "CMS_IxdeViaSystem"
        Me.CMS_IxdeViaSystem.Size = New System.Drawing.Size(231, 22)
        Me.CMS_IxdeViaSystem.Text = "Caldanix Reservation System"
        '
        'CMS_Window
        '
        Me.CMS_Window.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_Cascade, Me.CMS_TileVertical, Me.CMS_TileHorizontal})
        Me.CMS_Window.Name = "CMS_Window"
        Me.CMS_Window.Size = New System.Drawing.Size(123, 22)
        Me.CMS_Window.Text = "Window"
        '
        'CMS_Cascade
        '
        Me.CMS_Cascade.Name = "CMS_Cascade"
        Me.CMS_Cascade.Size = New System.Drawing.Size(152, 22)
        Me.CMS_Cascade.Text = "Cascade"
        '
        'CMS_TileVertical
        '
        Me.CMS_TileVertical.Name = "CMS_TileVertical"
        Me.CMS_TileVertical.Size = New System.Drawing.Size(152, 22)
        Me.CMS_TileVertical.Text = "Tile Vertical"
        '
        'CMS_TileHorizontal
        '
        Me.CMS_TileHorizontal.Name = "CMS_TileHorizontal"
        Me.CMS_TileHorizontal.Size = New System.Drawing.Size(152, 22)
        Me.CMS_TileHorizontal.Text = "Tile Horizontal"
        '
        'CMS_Reports
        '
        Me.CMS_Reports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_Report, Me.GraphToolStripMenuItem})
        Me.CMS_Reports.Image = CType(resources.GetObject("CMS_Reports.Image"), System.Drawing.Image)
        Me.CMS_Reports.Name = "CMS_Reports"
        Me.CMS_Reports.Size = New System.Drawing.Size(123, 22)
        Me.CMS_Reports.Text = "Reports"
        '
        'CMS_Report
        '
        Me.CMS_Report.Image = CType(resources.GetObject("CMS_Report.Image"), System.Drawing.Image)
        Me.CMS_Report.Name = "CMS_Report"
        Me.CMS_Report.Size = New System.Drawing.Size(118, 22)
        Me.CMS_Report.Text = "Report"
        '
        'GraphToolStripMenuItem
        '
        Me.GraphToolStripMenuItem.Image = My.Resources.Resources.graphs_menu
        Me.GraphToolStripMenuItem.Name = "GraphToolStripMenuItem"
        Me.GraphToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.GraphToolStripMenuItem.Text = "Graph"
        '
        'CMS_Default
        '
        Me.CMS_Default.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_Search, Me.CMS_Setting, Me.CMS_Alert, Me.CMS_ChangePassword, Me.CMS_RoomStatus, Me.CMS_Prefix})
        Me.CMS_Default.Image = CType(resources.GetObject("CMS_Default.Image"), System.Drawing.Image)
        Me.CMS_Default.Name = "CMS_Default"
        Me.CMS_Default.Size = New System.Drawing.Size(123, 22)
        Me.CMS_Default.Text = "Default"
        '
        'CMS_Search
        '
        Me.CMS_Search.Image = My.Resources.Resources.ViewAll
        Me.CMS_Search.Name = "CMS_Search"
        Me.CMS_Search.Size = New System.Drawing.Size(171, 22)
        Me.CMS_Search.Text = "Search"
        '
        'CMS_Setting
        '
        Me.CMS_Setting.Enabled = False
        Me.CMS_Setting.Image = CType(resources.GetObject("CMS_Setting.Image"), System.Drawing.Image)
        Me.CMS_Setting.Name = "CMS_Setting"
        Me.CMS_Setting.Size = New System.Drawing.Size(171, 22)
        Me.CMS_Setting.Text = "Setting"
        '
        'CMS_Alert
        '
        Me.CMS_Alert.Enabled = False
        Me.CMS_Alert.Image = CType(resources.GetObject("CMS_Alert.Image"), System.Drawing.Image)
        Me.CMS_Alert.Name = "CMS_Alert"
        Me.CMS_Alert.Size = New System.Drawing.Size(171, 22)
        Me.CMS_Alert.Text = "Alert"
        '
        'CMS_ChangePassword
        '
        Me.CMS_ChangePassword.Image = My.Resources.Resources.Master
        Me.CMS_ChangePassword.Name = "CMS_ChangePassword"
        Me.CMS_ChangePassword.Size = New System.Drawing.Size(171, 22)
        Me.CMS_ChangePassword.Text = "Change Password"
        '
        'CMS_RoomStatus
        '
        Me.CMS_RoomStatus.Enabled = False
        Me.CMS_RoomStatus.Image = CType(resources.GetObject("CMS_RoomStatus.Image"), System.Drawing.Image)
        Me.CMS_RoomStatus.Name = "CMS_RoomStatus"
        Me.CMS_RoomStatus.Size = New System.Drawing.Size(171, 22)
        Me.CMS_RoomStatus.Text = "Room Status"
        '
        'CMS_Prefix
        '
        Me.CMS_Prefix.Enabled = False
        Me.CMS_Prefix.Image = My.Resources.Resources.prefix
        Me.CMS_Prefix.Name = "CMS_Prefix"
        Me.CMS_Prefix.Size = New System.Drawing.Size(171, 22)
        Me.CMS_Prefix.Text = "Prefix"
        '
        'CMS_Main
        '
        Me.CMS_Main.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_FlightSchedule, Me.CMS_Rates, Me.CMS_SpecialOffer, Me.CMS_StopSales, Me.CMS_Contracts, Me.CMS_Reservation, Me.CMS_UpdateBookingRates, Me.CMS_ClientHandling, Me.CMS_ViewReservation, Me.CMS_ViewClientHandling, Me.CMS_ResortRequest, Me.CMS_TicketHandling, Me.CMS_ToConfirm, Me.CMS_Voucher})
        Me.CMS_Main.Image = CType(resources.GetObject("CMS_Main.Image"), System.Drawing.Image)
        Me.CMS_Main.Name = "CMS_Main"
        Me.CMS_Main.Size = New System.Drawing.Size(123, 22)
        Me.CMS_Main.Text = "Main"
        '
        'CMS_FlightSchedule
        '
        Me.CMS_FlightSchedule.Enabled = False
        Me.CMS_FlightSchedule.Image = My.Resources.Resources.flight
        Me.CMS_FlightSchedule.Name = "CMS_FlightSchedule"
        Me.CMS_FlightSchedule.Size = New System.Drawing.Size(191, 22)
        Me.CMS_FlightSchedule.Text = "Flight Schedule "
        '
        'CMS_Rates
        '
        Me.CMS_Rates.Enabled = False
        Me.CMS_Rates.Image = My.Resources.Resources.rates1
        Me.CMS_Rates.Name = "CMS_Rates"
        Me.CMS_Rates.Size = New System.Drawing.Size(191, 22)
        Me.CMS_Rates.Text = "Rates"
        '
        'CMS_SpecialOffer
        '
        Me.CMS_SpecialOffer.Enabled = False
        Me.CMS_SpecialOffer.Name = "CMS_SpecialOffer"
        Me.CMS_SpecialOffer.Size = New System.Drawing.Size(191, 22)
        Me.CMS_SpecialOffer.Text = "Special Offer"
        '
        'CMS_StopSales
        '
        Me.CMS_StopSales.Enabled = False
        Me.CMS_StopSales.Name = "CMS_StopSales"
        Me.CMS_StopSales.Size = New System.Drawing.Size(191, 22)
        Me.CMS_StopSales.Text = "Stop Sales"
        '
        'CMS_Contracts
        '
        Me.CMS_Contracts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_ResortContract, Me.CMS_TOContract})
        Me.CMS_Contracts.Enabled = False
        Me.CMS_Contracts.Image = My.Resources.Resources.contracts
        Me.CMS_Contracts.Name = "CMS_Contracts"
        Me.CMS_Contracts.Size = New System.Drawing.Size(191, 22)
        Me.CMS_Contracts.Text = "Contracts"
        '
        'CMS_ResortContract
        '
        Me.CMS_ResortContract.Image = My.Resources.Resources.ResortContract
        Me.CMS_ResortContract.Name = "CMS_ResortContract"
        Me.CMS_ResortContract.Size = New System.Drawing.Size(162, 22)
        Me.CMS_ResortContract.Text = "Resort Contract"
        '
        'CMS_TOContract
        '
        Me.CMS_TOContract.Image = My.Resources.Resources.toperatorContract
        Me.CMS_TOContract.Name = "CMS_TOContract"
        Me.CMS_TOContract.Size = New System.Drawing.Size(162, 22)
        Me.CMS_TOContract.Text = "T/O Contract"
        '
        'CMS_Reservation
        '
        Me.CMS_Reservation.Enabled = False
        Me.CMS_Reservation.Image = My.Resources.Resources.reserve
        Me.CMS_Reservation.Name = "CMS_Reservation"
        Me.CMS_Reservation.Size = New System.Drawing.Size(191, 22)
        Me.CMS_Reservation.Text = "Reservation"
        '
        'CMS_UpdateBookingRates
        '
        Me.CMS_UpdateBookingRates.Enabled = False
        Me.CMS_UpdateBookingRates.Image = My.Resources.Resources.updatebookingRates
        Me.CMS_UpdateBookingRates.Name = "CMS_UpdateBookingRates"
        Me.CMS_UpdateBookingRates.Size = New System.Drawing.Size(191, 22)
        Me.CMS_UpdateBookingRates.Text = "Update Booking Rates"
        '
        'CMS_ClientHandling
        '
        Me.CMS_ClientHandling.Enabled = False
        Me.CMS_ClientHandling.Image = My.Resources.Resources.clienthandling
        Me.CMS_ClientHandling.Name = "CMS_ClientHandling"
        Me.CMS_ClientHandling.Size = New System.Drawing.Size(191, 22)
        Me.CMS_ClientHandling.Text = "Client Handling "
        '
        'CMS_ViewReservation
        '
        Me.CMS_ViewReservation.Image = My.Resources.Resources.Search
        Me.CMS_ViewReservation.Name = "CMS_ViewReservation"
        Me.CMS_ViewReservation.Size = New System.Drawing.Size(191, 22)
        Me.CMS_ViewReservation.Text = "View Booking"
        '
        'CMS_ViewClientHandling
        '
        Me.CMS_ViewClientHandling.Enabled = False
        Me.CMS_ViewClientHandling.Image = My.Resources.Resources.ViewAll
        Me.CMS_ViewClientHandling.Name = "CMS_ViewClientHandling"
        Me.CMS_ViewClientHandling.Size = New System.Drawing.Size(191, 22)
        Me.CMS_ViewClientHandling.Text = "View Client Handling"
        '
        'CMS_ResortRequest
        '
        Me.CMS_ResortRequest.Image = My.Resources.Resources.resortrequest
        Me.CMS_ResortRequest.Name = "CMS_ResortRequest"
        Me.CMS_ResortRequest.Size = New System.Drawing.Size(191, 22)
        Me.CMS_ResortRequest.Text = "ResortRequest"
        '
        'CMS_TicketHandling
        '
        Me.CMS_TicketHandling.Enabled = False
        Me.CMS_TicketHandling.Image = My.Resources.Resources.ticket
        Me.CMS_TicketHandling.Name = "CMS_TicketHandling"
        Me.CMS_TicketHandling.Size = New System.Drawing.Size(191, 22)
        Me.CMS_TicketHandling.Text = "Ticket Handling"
        '
        'CMS_ToConfirm
        '
        Me.CMS_ToConfirm.Enabled = False
        Me.CMS_ToConfirm.Image = My.Resources.Resources.toconfirm
        Me.CMS_ToConfirm.Name = "CMS_ToConfirm"
        Me.CMS_ToConfirm.Size = New System.Drawing.Size(191, 22)
        Me.CMS_ToConfirm.Text = "T/O Confirm"
        '
        'CMS_Voucher
        '
        Me.CMS_Voucher.Image = My.Resources.Resources.vouchers
        Me.CMS_Voucher.Name = "CMS_Voucher"
        Me.CMS_Voucher.Size = New System.Drawing.Size(191, 22)
        Me.CMS_Voucher.Text = "Voucher"
        '
        'CMS_Master
        '
        Me.CMS_Master.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_Market, Me.CMS_Country, Me.CMS_City, Me.CMS_PersonType, Me.CMS_Salesperson, Me.CMS_RoomCategory, Me.CMS_RoomType, Me.CMS_MealsPlan, Me.CMS_TransferType, Me.CMS_Facilities, Me.CMS_Supplements, Me.CMS_SpecialRequest, Me.CMS_PaymentMode, Me.CMS_ResortAgent, Me.CMS_Resort, Me.CMS_TourOperator})
        Me.CMS_Master.Image = CType(resources.GetObject("CMS_Master.Image"), System.Drawing.Image)
        Me.CMS_Master.Name = "CMS_Master"
        Me.CMS_Master.Size = New System.Drawing.Size(123, 22)
        Me.CMS_Master.Text = "Master"
        '
        'CMS_Market
        '
        Me.CMS_Market.Enabled = False
        Me.CMS_Market.Image = CType(resources.GetObject("CMS_Market.Image"), System.Drawing.Image)
        Me.CMS_Market.Name = "CMS_Market"
        Me.CMS_Market.Size = New System.Drawing.Size(161, 22)
        Me.CMS_Market.Text = "Market"
        '
        'CMS_Country
        '
        Me.CMS_Country.Enabled = False
        Me.CMS_Country.Image = CType(resources.GetObject("CMS_Country.Image"), System.Drawing.Image)
        Me.CMS_Country.Name = "CMS_Country"
        Me.CMS_Country.Size = New System.Drawing.Size(161, 22)
        Me.CMS_Country.Text = "Country"
        '
        'CMS_City
        '
        Me.CMS_City.Enabled = False
        Me.CMS_City.Image = My.Resources.Resources.city
        Me.CMS_City.Name = "CMS_City"
        Me.CMS_City.Size = New System.Drawing.Size(161, 22)
        Me.CMS_City.Text = "City"
        '
        'CMS_PersonType
        '
        Me.CMS_PersonType.Enabled = False
        Me.CMS_PersonType.Image = CType(resources.GetObject("CMS_PersonType.Image"), System.Drawing.Image)
        Me.CMS_PersonType.Name = "CMS_PersonType"
        Me.CMS_PersonType.Size = New System.Drawing.Size(161, 22)
        Me.CMS_PersonType.Text = "Person Type"
        '
        'CMS_Salesperson
        '
        Me.CMS_Salesperson.Enabled = False
        Me.CMS_Salesperson.Image = My.Resources.Resources.salesperson
        Me.CMS_Salesperson.Name = "CMS_Salesperson"
        Me.CMS_Salesperson.Size = New System.Drawing.Size(161, 22)
        Me.CMS_Salesperson.Text = "Sales Person"
        '
        'CMS_RoomCategory
        '
        Me.CMS_RoomCategory.Enabled = False
        Me.CMS_RoomCategory.Image = My.Resources.Resources.roomCategory
        Me.CMS_RoomCategory.Name = "CMS_RoomCategory"
        Me.CMS_RoomCategory.Size = New System.Drawing.Size(161, 22)
        Me.CMS_RoomCategory.Text = "Room Category"
        '
        'CMS_RoomType
        '
        Me.CMS_RoomType.Enabled = False
        Me.CMS_RoomType.Image = My.Resources.Resources.roomtype
        Me.CMS_RoomType.Name = "CMS_RoomType"
        Me.CMS_RoomType.Size = New System.Drawing.Size(161, 22)
        Me.CMS_RoomType.Text = "Room Type"
        '
        'CMS_MealsPlan
        '
        Me.CMS_MealsPlan.Enabled = False
        Me.CMS_MealsPlan.Image = My.Resources.Resources.mealplan
        Me.CMS_MealsPlan.Name = "CMS_MealsPlan"
        Me.CMS_MealsPlan.Size = New System.Drawing.Size(161, 22)
        Me.CMS_MealsPlan.Text = "Meals Plan"
        '
        'CMS_TransferType
        '
        Me.CMS_TransferType.Enabled = False
        Me.CMS_TransferType.Image = My.Resources.Resources.Transfer
        Me.CMS_TransferType.Name = "CMS_TransferType"
        Me.CMS_TransferType.Size = New System.Drawing.Size(161, 22)
        Me.CMS_TransferType.Text = "Transfer Type"
        '
        'CMS_Facilities
        '
        Me.CMS_Facilities.Enabled = False
        Me.CMS_Facilities.Image = My.Resources.Resources.facilities
        Me.CMS_Facilities.Name = "CMS_Facilities"
        Me.CMS_Facilities.Size = New System.Drawing.Size(161, 22)
        Me.CMS_Facilities.Text = "Facilities"
        '
        'CMS_Supplements
        '
        Me.CMS_Supplements.Enabled = False
        Me.CMS_Supplements.Image = My.Resources.Resources.supplements
        Me.CMS_Supplements.Name = "CMS_Supplements"
        Me.CMS_Supplements.Size = New System.Drawing.Size(161, 22)
        Me.CMS_Supplements.Text = "Supplements"
        '
        'CMS_SpecialRequest
        '
        Me.CMS_SpecialRequest.Enabled = False
        Me.CMS_SpecialRequest.Image = My.Resources.Resources.specialReq
        Me.CMS_SpecialRequest.Name = "CMS_SpecialRequest"
        Me.CMS_SpecialRequest.Size = New System.Drawing.Size(161, 22)
        Me.CMS_SpecialRequest.Text = "Special Request"
        '
        'CMS_PaymentMode
        '
        Me.CMS_PaymentMode.Enabled = False
        Me.CMS_PaymentMode.Image = My.Resources.Resources.payment
        Me.CMS_PaymentMode.Name = "CMS_PaymentMode"
        Me.CMS_PaymentMode.Size = New System.Drawing.Size(161, 22)
        Me.CMS_PaymentMode.Text = "Payment Mode"
        '
        'CMS_ResortAgent
        '
        Me.CMS_ResortAgent.Enabled = False
        Me.CMS_ResortAgent.Name = "CMS_ResortAgent"
        Me.CMS_ResortAgent.Size = New System.Drawing.Size(161, 22)
        Me.CMS_ResortAgent.Text = "Resort Agent"
        '
        'CMS_Resort
        '
        Me.CMS_Resort.Enabled = False
        Me.CMS_Resort.Image = My.Resources.Resources.Resort
        Me.CMS_Resort.Name = "CMS_Resort"
        Me.CMS_Resort.Size = New System.Drawing.Size(161, 22)
        Me.CMS_Resort.Text = "Resort"
        '
        'CMS_TourOperator
        '
        Me.CMS_TourOperator.Enabled = False
        Me.CMS_TourOperator.Image = My.Resources.Resources.boat
        Me.CMS_TourOperator.Name = "CMS_TourOperator"
        Me.CMS_TourOperator.Size = New System.Drawing.Size(161, 22)
        Me.CMS_TourOperator.Text = "Tour Operator"
        '
        'CMS_File
        '
        Me.CMS_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem1})
        Me.CMS_File.Image = CType(resources.GetObject("CMS_File.Image"), System.Drawing.Image)
        Me.CMS_File.Name = "CMS_File"
        Me.CMS_File.Size = New System.Drawing.Size(123, 22)
        Me.CMS_File.Text = "File"
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Image = My.Resources.Resources.close
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.Size = New System.Drawing.Size(103, 22)
        Me.ExitToolStripMenuItem1.Text = "Exit"
        '
        'Nikon
        '
        Me.Nikon.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Nikon.Icon = CType(resources.GetObject("Nikon.Icon"), System.Drawing.Icon)
        Me.Nikon.Text = " & GStrMsgBoxCaption & "
        '
        'TSMain
        '
        Me.TSMain.AutoSize = False
        Me.TSMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSRates, Me.TSResort, Me.TSTO, Me.TSReservation, Me.TSView, Me.TSRoomStatus, Me.TSReports, Me.TSBtnExit})
        Me.TSMain.Location = New System.Drawing.Point(0, 148)
        Me.TSMain.Name = "TSMain"
        Me.TSMain.Size = New System.Drawing.Size(797, 61)
        Me.TSMain.TabIndex = 18
        Me.TSMain.Text = "Mark"
        Me.TSMain.Visible = False
        '
        'TSRates
        '
        Me.TSRates.AutoSize = False
        Me.TSRates.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TSRates.DoubleClickEnabled = True
        Me.TSRates.Enabled = False
        Me.TSRates.Image = CType(resources.GetObject("TSRates.Image"), System.Drawing.Image)
        Me.TSRates.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSRates.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSRates.Name = "TSRates"
        Me.TSRates.Size = New System.Drawing.Size(47, 58)
        Me.TSRates.Text = "Rates"
        Me.TSRates.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSRates.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.TSRates.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'TSResort
        '
        Me.TSResort.AutoSize = False
        Me.TSResort.Enabled = False
        Me.TSResort.Image = CType(resources.GetObject("TSResort.Image"), System.Drawing.Image)
        Me.TSResort.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSResort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSResort.Name = "TSResort"
        Me.TSResort.Size = New System.Drawing.Size(50, 58)
        Me.TSResort.Text = "&Resort"
        Me.TSResort.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSResort.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'TSTO
        '
        Me.TSTO.AutoSize = False
        Me.TSTO.Enabled = False
        Me.TSTO.Image = CType(resources.GetObject("TSTO.Image"), System.Drawing.Image)
        Me.TSTO.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSTO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSTO.Name = "TSTO"
        Me.TSTO.Size = New System.Drawing.Size(50, 58)
        Me.TSTO.Text = "&T/O"
        Me.TSTO.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSTO.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'TSReservation
        '
        Me.TSReservation.AutoSize = False
        Me.TSReservation.Enabled = False
        Me.TSReservation.Image = CType(resources.GetObject("TSReservation.Image"), System.Drawing.Image)
        Me.TSReservation.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSReservation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSReservation.Name = "TSReservation"
        Me.TSReservation.Size = New System.Drawing.Size(65, 58)
        Me.TSReservation.Text = "&Reservation"
        Me.TSReservation.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSReservation.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'TSView
        '
        Me.TSView.AutoSize = False
        Me.TSView.Image = CType(resources.GetObject("TSView.Image"), System.Drawing.Image)
        Me.TSView.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSView.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.TSView.Name = "TSView"
        Me.TSView.Size = New System.Drawing.Size(68, 58)
        Me.TSView.Text = "&View Booking"
        Me.TSView.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSView.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'TSRoomStatus
        '
        Me.TSRoomStatus.AutoSize = False
        Me.TSRoomStatus.Enabled = False
        Me.TSRoomStatus.Image = CType(resources.GetObject("TSRoomStatus.Image"), System.Drawing.Image)
        Me.TSRoomStatus.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSRoomStatus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSRoomStatus.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.TSRoomStatus.Name = "TSRoomStatus"
        Me.TSRoomStatus.Size = New System.Drawing.Size(68, 58)
        Me.TSRoomStatus.Text = "Room Status"
        Me.TSRoomStatus.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSRoomStatus.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'TSReports
        '
        Me.TSReports.AutoSize = False
        Me.TSReports.Enabled = False
        Me.TSReports.Image = CType(resources.GetObject("TSReports.Image"), System.Drawing.Image)
        Me.TSReports.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSReports.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSReports.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.TSReports.Name = "TSReports"
        Me.TSReports.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.TSReports.Size = New System.Drawing.Size(50, 58)
        Me.TSReports.Text = "Reports"
        Me.TSReports.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSReports.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'TSBtnExit
        '
        Me.TSBtnExit.Image = My.Resources.Resources.close
        Me.TSBtnExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBtnExit.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.TSBtnExit.Name = "TSBtnExit"
        Me.TSBtnExit.Size = New System.Drawing.Size(39, 58)
        Me.TSBtnExit.Text = "Exit"
        Me.TSBtnExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TSBtnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'stsBar
        '
        Me.stsBar.InterPanelSpacing = 1
        Me.stsBar.Location = New System.Drawing.Point(0, 677)
        Me.stsBar.Name = "stsBar"
        UltraStatusPanel1.MarqueeInfo.MarqueeStyle = CType(2, Infragistics.Win.UltraWinStatusBar.MarqueeStyle)
        UltraStatusPanel1.SizingMode = CType(3, Infragistics.Win.UltraWinStatusBar.PanelSizingMode)
        UltraStatusPanel1.Style = CType(0, Infragistics.Win.UltraWinStatusBar.PanelStyle)
        UltraStatusPanel2.MarqueeInfo.Delay = 25
        UltraStatusPanel2.MarqueeInfo.MarqueeStyle = CType(2, Infragistics.Win.UltraWinStatusBar.MarqueeStyle)
        UltraStatusPanel2.MinWidth = 80
        UltraStatusPanel2.SizingMode = CType(3, Infragistics.Win.UltraWinStatusBar.PanelSizingMode)
        UltraStatusPanel2.Style = CType(7, Infragistics.Win.UltraWinStatusBar.PanelStyle)
        UltraStatusPanel2.Text = "Caldanix  Systems Pvt. Ltd (Software wing of Northwind Holdings)"
        UltraStatusPanel3.Style = CType(12, Infragistics.Win.UltraWinStatusBar.PanelStyle)
        Me.stsBar.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {UltraStatusPanel1, UltraStatusPanel2, UltraStatusPanel3})
        Me.stsBar.Size = New System.Drawing.Size(797, 24)
        Me.stsBar.TabIndex = 20
        Me.stsBar.ViewStyle = CType(1, Infragistics.Win.UltraWinStatusBar.ViewStyle)
        '
        'UltraTabbedMdiManager1
        '
        Me.UltraTabbedMdiManager1.MdiParent = Me
        Me.UltraTabbedMdiManager1.TabGroupSettings.TabStyle = CType(11, Infragistics.Win.UltraWinTabs.TabStyle)
        Me.UltraTabbedMdiManager1.TabSettings.DisplayFormIcon = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraTabbedMdiManager1.ViewStyle = CType(4, Infragistics.Win.UltraWinTabbedMdi.ViewStyle)
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "market.ico")
        '
        'UltraDockManager1
        '
        DockableControlPane1.Control = Me.UltraExplorerBar1
        DockableControlPane1.FlyoutSize = New System.Drawing.Size(206, -1)
        DockableControlPane1.OriginalControlBounds = New System.Drawing.Rectangle(181, 88, 211, 583)
        DockableControlPane1.Pinned = False
        DockableControlPane1.Size = New System.Drawing.Size(100, 100)
        DockableControlPane1.Text = "Search"
        DockAreaPane1.Panes.AddRange(New Infragistics.Win.UltraWinDock.DockablePaneBase() {DockableControlPane1})
        DockAreaPane1.Size = New System.Drawing.Size(95, 616)
        Me.UltraDockManager1.DockAreas.AddRange(New Infragistics.Win.UltraWinDock.DockAreaPane() {DockAreaPane1})
        Me.UltraDockManager1.HostControl = Me
        Me.UltraDockManager1.ShowCloseButton = False
        Me.UltraDockManager1.UnpinnedTabStyle = CType(7, Infragistics.Win.UltraWinTabs.TabStyle)
        Me.UltraDockManager1.WindowStyle = CType(3, Infragistics.Win.UltraWinDock.WindowStyle)
        '
        '_frmmainUnpinnedTabAreaLeft
        '
        Me._frmmainUnpinnedTabAreaLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me._frmmainUnpinnedTabAreaLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmmainUnpinnedTabAreaLeft.Location = New System.Drawing.Point(4, 148)
        Me._frmmainUnpinnedTabAreaLeft.Name = "_frmmainUnpinnedTabAreaLeft"
        Me._frmmainUnpinnedTabAreaLeft.Owner = Me.UltraDockManager1
        Me._frmmainUnpinnedTabAreaLeft.Size = New System.Drawing.Size(21, 529)
        Me._frmmainUnpinnedTabAreaLeft.TabIndex = 56
        '
        '_frmmainUnpinnedTabAreaRight
        '
        Me._frmmainUnpinnedTabAreaRight.Dock = System.Windows.Forms.DockStyle.Right
        Me._frmmainUnpinnedTabAreaRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmmainUnpinnedTabAreaRight.Location = New System.Drawing.Point(793, 148)
        Me._frmmainUnpinnedTabAreaRight.Name = "_frmmainUnpinnedTabAreaRight"
        Me._frmmainUnpinnedTabAreaRight.Owner = Me.UltraDockManager1
        Me._frmmainUnpinnedTabAreaRight.Size = New System.Drawing.Size(0, 529)
        Me._frmmainUnpinnedTabAreaRight.TabIndex = 57
        '
        '_frmmainUnpinnedTabAreaTop
        '
        Me._frmmainUnpinnedTabAreaTop.Dock = System.Windows.Forms.DockStyle.Top
        Me._frmmainUnpinnedTabAreaTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmmainUnpinnedTabAreaTop.Location = New System.Drawing.Point(25, 148)
        Me._frmmainUnpinnedTabAreaTop.Name = "_frmmainUnpinnedTabAreaTop"
        Me._frmmainUnpinnedTabAreaTop.Owner = Me.UltraDockManager1
        Me._frmmainUnpinnedTabAreaTop.Size = New System.Drawing.Size(768, 0)
        Me._frmmainUnpinnedTabAreaTop.TabIndex = 58
        '
        '_frmmainUnpinnedTabAreaBottom
        '
        Me._frmmainUnpinnedTabAreaBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._frmmainUnpinnedTabAreaBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmmainUnpinnedTabAreaBottom.Location = New System.Drawing.Point(25, 677)
        Me._frmmainUnpinnedTabAreaBottom.Name = "_frmmainUnpinnedTabAreaBottom"
        Me._frmmainUnpinnedTabAreaBottom.Owner = Me.UltraDockManager1
        Me._frmmainUnpinnedTabAreaBottom.Size = New System.Drawing.Size(768, 0)
        Me._frmmainUnpinnedTabAreaBottom.TabIndex = 59
        '
        '_frmmainAutoHideControl
        '
        Me._frmmainAutoHideControl.Controls.Add(Me.DockableWindow1)
        Me._frmmainAutoHideControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmmainAutoHideControl.Location = New System.Drawing.Point(25, 78)
        Me._frmmainAutoHideControl.Name = "_frmmainAutoHideControl"
        Me._frmmainAutoHideControl.Owner = Me.UltraDockManager1
        Me._frmmainAutoHideControl.Size = New System.Drawing.Size(11, 599)
        Me._frmmainAutoHideControl.TabIndex = 60
        '
        'DockableWindow1
        '
        Me.DockableWindow1.Controls.Add(Me.UltraExplorerBar1)
        Me.DockableWindow1.Location = New System.Drawing.Point(0, 0)
        Me.DockableWindow1.Name = "DockableWindow1"
        Me.DockableWindow1.Owner = Me.UltraDockManager1
        Me.DockableWindow1.Size = New System.Drawing.Size(206, 529)
        Me.DockableWindow1.TabIndex = 67
        '
        'WindowDockingArea1
        '
        Me.WindowDockingArea1.Dock = System.Windows.Forms.DockStyle.Left
        Me.WindowDockingArea1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WindowDockingArea1.Location = New System.Drawing.Point(0, 0)
        Me.WindowDockingArea1.Name = "WindowDockingArea1"
        Me.WindowDockingArea1.Owner = Me.UltraDockManager1
        Me.WindowDockingArea1.Size = New System.Drawing.Size(100, 616)
        Me.WindowDockingArea1.TabIndex = 61
        '
        '_frmmain_Toolbars_Dock_Area_Left
        '
        Me._frmmain_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmmain_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmmain_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmmain_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmmain_Toolbars_Dock_Area_Left.InitialResizeAreaExtent = 4
        Me._frmmain_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 148)
        Me._frmmain_Toolbars_Dock_Area_Left.Name = "_frmmain_Toolbars_Dock_Area_Left"
        Me._frmmain_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(4, 529)
        Me._frmmain_Toolbars_Dock_Area_Left.ToolbarsManager = Me.UltraToolbarsManager1
        '
        'UltraToolbarsManager1
        '
        Me.UltraToolbarsManager1.DesignerFlags = 1
        Me.UltraToolbarsManager1.DockWithinContainer = Me
        Me.UltraToolbarsManager1.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.UltraToolbarsManager1.ImageListLarge = Me.imgListTB
        Me.UltraToolbarsManager1.ImageListSmall = Me.imgListTB
        Me.UltraToolbarsManager1.MenuAnimationStyle = CType(1, Infragistics.Win.UltraWinToolbars.MenuAnimationStyle)
        Me.UltraToolbarsManager1.Office2007UICompatibility = False
        Me.UltraToolbarsManager1.Ribbon.ApplicationMenu.ToolAreaLeft.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {NewToolbarTool_Settings, NewToolbarTool_ChangePassword, NewToolbarTool_Prefix, NewToolbarTool_Alert, NewToolbarTool_ChangeCompany})
        RibbonGroup_Market.Caption = "&Market"
        RibbonGroup_Market.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {NewToolbarTool_Market, NewToolbarTool_Country, NewToolbarTool_City, NewToolbarTool_TourOperator})
        RibbonGroup_Resort.Caption = "&Resort"
        RibbonGroup_Resort.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {NewToolbarTool_Resort, NewToolbarTool_ResortAgent, NewToolbarTool_RommCategory, NewToolbarTool_RoomType, NewToolbarTool_MealPlan, NewToolbarTool_TransferType, NewToolbarTool_Facility, NewToolbarTool_Supplements, NewToolbarTool_SpecialRequest, NewToolbarTool_PaymentMode})
        RibbonGroup_Person.Caption = "&Person"
        RibbonGroup_Person.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {NewToolbarTool_PersonType, NewToolbarTool_SalesPerson, NewToolbarTool_Contacts})
        RibbonGroup_Flight.Caption = "&Flights"
        RibbonGroup_Flight.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {NewToolbarTool_FlightShedule})
        RibbonGroup_Tools.Caption = "&Tools"
        RibbonGroup_Tools.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {NewToolbarTool_ImportContactsFromOutlook})
        RibbonTab1.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup_Market, RibbonGroup_Resort, RibbonGroup_Person, RibbonGroup_Flight, RibbonGroup_Tools})
        RibbonGroup_Rates.Caption = "&Rates"
        RibbonGroup_Rates.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {NewToolbarTool_Rates, NewToolbarTool_SpecialRates})
        RibbonGroup_Contracts.Caption = "&Contracts"
        RibbonGroup_Contracts.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {NewToolbarTool_ResortContracts, NewToolbarTool_TOContracts})
        RibbonGroup_StopSales.Caption = "&Stop Sales"
        RibbonGroup_StopSales.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {NewToolbarTool_StopSales})
        RibbonTab2.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup_Rates, RibbonGroup_Contracts, RibbonGroup_StopSales})
        RibbonGroup_Reservation.Caption = "&Reservation"
        RibbonGroup_Reservation.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {NewToolbarTool_Reservation, NewToolbarTool_ClientHandling, NewToolbarTool_ResortRequest, NewToolbarTool_TicketHandling, NewToolbarTool_TOConfirm, NewToolbarTool_Voucher, NewToolbarTool_UpdateBookingRates})
        RibbonGroup_View.Caption = "&View"
        RibbonGroup_View.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {NewToolbarTool_ViewBooking, NewToolbarTool_ViewClientHandling})
        RibbonTab3.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup_Reservation, RibbonGroup_View})
        RibbonGroup_Reports.Caption = "&Reports"
        RibbonGroup_Reports.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {NewToolbarTool_Reports, NewToolbarTool_RoomStatus})
        RibbonGroup_Graphs.Caption = "&Graphs"
        RibbonGroup_Graphs.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {NewToolbarTool_Graphs, NewToolbarTool_ResortOccupancy})
        RibbonTab4.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup_Reports, RibbonGroup_Graphs})
        RibbonGroup_Online.Caption = "Online"
        RibbonGroup_Online.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {NewToolbarTool_OnlineHelp, NewToolbarTool_OnlineTicket, NewToolbarTool_OnlineForum, NewToolbarTool_FeedBack, NewToolbarTool_CaldanixOnline})
        RibbonGroup_Help.Caption = "Help"
        RibbonGroup_Help.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {NewToolbarTool_OfflineHelp, NewToolbarTool_About})
        RibbonTab5.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup_Online, RibbonGroup_Help})
        Me.UltraToolbarsManager1.Ribbon.NonInheritedRibbonTabs.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonTab() {RibbonTab1, RibbonTab2, RibbonTab3, RibbonTab4, RibbonTab5})
        Me.UltraToolbarsManager1.Ribbon.QuickAccessToolbar.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {QatTool_Reportss, QatTool_RoomStatuss, QatTool_Graphss, QatTool_ResortOccupancy})
        Me.UltraToolbarsManager1.Ribbon.Visible = True
        Me.UltraToolbarsManager1.ShowFullMenusDelay = 500
        Me.UltraToolbarsManager1.Style = CType(6, Infragistics.Win.UltraWinToolbars.ToolbarStyle)
        TaskPaneTool1.SharedProps.Caption = "TaskPaneTool1"
        RootTool_Market.SharedProps.Caption = "&Market"
        RootTool_City.SharedProps.Caption = "Cit&y"
        RootTool_Country.SharedProps.Caption = "C&ountry"
        RootTool_Resort.SharedProps.Caption = "Res&ort"
        RootTool_Resort.SharedProps.Enabled = False
        RootTool_ResortAgent.SharedProps.Caption = "Resort &Agent"
        RootTool_RommCategory.SharedProps.Caption = "Roo&m Category"
        RootTool_RoomType.SharedProps.Caption = "Roo&m Type"
        RootTool_MealPlan.SharedProps.Caption = "Me&al Plan"
        RootTool_TransferType.SharedProps.Caption = "Trans&fer Type"
        RootTool_Facility.SharedProps.Caption = "F&acility"
        RootTool_Supplements.SharedProps.Caption = "Su&pplements"
        RootTool_SpecialRequest.SharedProps.Caption = "S&pecial Request"
        RootTool_TourOperator.SharedProps.Caption = "To&ur Operator"
        RootTool_PersonType.SharedProps.Caption = "Pers&on Type"
        RootTool_SalesPerson.SharedProps.Caption = "Sales Pers&on"
        RootTool_Contacts.SharedProps.Caption = "C&ontacts"
        RootTool_PaymentMode.SharedProps.Caption = "Payment &Mode"
        RootTool_FlightShedule.SharedProps.Caption = "Flight Sched&ule"
        RootTool_ImportContactsFromOutlook.SharedProps.Caption = "Import &Contacts "
        RootTool_Rates.SharedProps.Caption = "R&ates"
        RootTool_SpecialRates.SharedProps.Caption = "Speci&al Rates"
        RootTool_ResortContracts.SharedProps.Caption = "Resort C&ontracts"
        RootTool_TOContracts.SharedProps.Caption = "T/O C&ontracts"
        RootTool_Reservation.SharedProps.Caption = "Reserv&ation"
        RootTool_ClientHandling.SharedProps.Caption = "Client &Services"
        RootTool_ResortRequest.SharedProps.Caption = "Res&ort Request"
        RootTool_TicketHandling.SharedProps.Caption = "Ticket H&andling"
        RootTool_TOConfirm.SharedProps.Caption = "T/O c&onfirm"
        RootTool_Voucher.SharedProps.Caption = "V&oucher"
        RootTool_UpdateBookingRates.SharedProps.Caption = "Update &Booking Rates"
        RootTool_ViewBooking.SharedProps.Caption = "View &Booking"
        RootTool_ViewClientHandling.SharedProps.Caption = "Vie&w Client Services"
        RootTool_Settings.SharedProps.Caption = "&Settings"
        RootTool_Settings.SharedProps.DisplayStyle = CType(4, Infragistics.Win.UltraWinToolbars.ToolDisplayStyle)
        RootTool_ChangePassword.SharedProps.Caption = "&Change Password"
        RootTool_Prefix.SharedProps.Caption = "&Prefix"
        RootTool_ButtonTool2.SharedProps.Caption = "ButtonTool2"
        RootTool_Reports.SharedProps.Caption = "Rep&orts"
        RootTool_RoomStatus.SharedProps.Caption = "Ro&om Status"
        RootTool_Graphs.SharedProps.Caption = "Gr&aphs"
        RootTool_ButtonTool3.SharedProps.Caption = "ButtonTool3"
        RootTool_Alert.SharedProps.Caption = "&Alert"
        RootTool_Reportss.SharedProps.Caption = "&Reportss"
        RootTool_Reportss.SharedProps.ToolTipText = "Reports"
        RootTool_RoomStatuss.SharedProps.Caption = "Room Statuss"
        RootTool_RoomStatuss.SharedProps.ToolTipText = "Room Status"
        RootTool_Graphss.SharedProps.Caption = "Graphs"
        RootTool_Graphss.SharedProps.ToolTipText = "Graphs"
        RootTool_StopSales.SharedProps.Caption = "St&op sales"
        RootTool_Calculator.SharedProps.Caption = "Calculator"
        RootTool_Calculator.ValueList = ValueList1
        Appearance1.Image = My.Resources.Resources.forum
        RootTool_OnlineForum.SharedProps.AppearancesSmall.Appearance = Appearance1
        RootTool_OnlineForum.SharedProps.Caption = "Forum"
        Appearance2.Image = 4
        RootTool_OnlineTicket.SharedProps.AppearancesSmall.Appearance = Appearance2
        RootTool_OnlineTicket.SharedProps.Caption = "Ticket"
        RootTool_CaldanixOnline.SharedProps.Caption = "Caldanix Online"
        RootTool_FeedBack.SharedProps.Caption = "Feed Back"
        Appearance3.Image = My.Resources.Resources.OnlineHelp1
        RootTool_OnlineHelp.SharedProps.AppearancesSmall.Appearance = Appearance3
        RootTool_OnlineHelp.SharedProps.Caption = "Help"
        RootTool_About.SharedProps.Caption = "About"
        RootTool_OfflineHelp.SharedProps.Caption = "Help"
        RootTool_ButtonTool1.SharedProps.Caption = "ButtonTool1"
        RootTool_ButtonTool1.SharedProps.CustomizerCaption = "dfgdfgdf"
        RootTool_ChangeCompany.SharedProps.Caption = "Change Company"
        Appearance4.Image = 6
        RootTool_OccupancyChart.SharedProps.AppearancesSmall.Appearance = Appearance4
        RootTool_OccupancyChart.SharedProps.Caption = "Occupancy Chart"
        RootTool_Occupancy.SharedProps.Caption = "Resort Occupancy"
        RootTool_ResortOccupancy.SharedProps.Caption = "Resort Occupancy"
        RootTool_OccupancyChart2.SharedProps.Caption = "Resort Occupancy"
        RootTool_ResortOccupancyy.SharedProps.Caption = "Resort Occupancy"
        Me.UltraToolbarsManager1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {TaskPaneTool1, RootTool_Market, RootTool_City, RootTool_Country, RootTool_Resort, RootTool_ResortAgent, RootTool_RommCategory, RootTool_RoomType, RootTool_MealPlan, RootTool_TransferType, RootTool_Facility, RootTool_Supplements, RootTool_SpecialRequest, RootTool_TourOperator, RootTool_PersonType, RootTool_SalesPerson, RootTool_Contacts, RootTool_PaymentMode, RootTool_FlightShedule, RootTool_ImportContactsFromOutlook, RootTool_Rates, RootTool_SpecialRates, RootTool_ResortContracts, RootTool_TOContracts, RootTool_Reservation, RootTool_ClientHandling, RootTool_ResortRequest, RootTool_TicketHandling, RootTool_TOConfirm, RootTool_Voucher, RootTool_UpdateBookingRates, RootTool_ViewBooking, RootTool_ViewClientHandling, RootTool_Settings, RootTool_ChangePassword, RootTool_Prefix, RootTool_ButtonTool2, RootTool_Reports, RootTool_RoomStatus, RootTool_Graphs, RootTool_ButtonTool3, RootTool_Alert, RootTool_Reportss, RootTool_RoomStatuss, RootTool_Graphss, RootTool_StopSales, RootTool_Calculator, RootTool_OnlineForum, RootTool_OnlineTicket, RootTool_CaldanixOnline, RootTool_FeedBack, RootTool_OnlineHelp, RootTool_About, RootTool_OfflineHelp, RootTool_ButtonTool1, RootTool_ChangeCompany, RootTool_OccupancyChart, RootTool_Occupancy, RootTool_ResortOccupancy, RootTool_OccupancyChart2, RootTool_ResortOccupancyy})
        '
        '_frmmain_Toolbars_Dock_Area_Right
        '
        Me._frmmain_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmmain_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmmain_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmmain_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmmain_Toolbars_Dock_Area_Right.InitialResizeAreaExtent = 4
        Me._frmmain_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(793, 148)
        Me._frmmain_Toolbars_Dock_Area_Right.Name = "_frmmain_Toolbars_Dock_Area_Right"
        Me._frmmain_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(4, 529)
        Me._frmmain_Toolbars_Dock_Area_Right.ToolbarsManager = Me.UltraToolbarsManager1
        '
        '_frmmain_Toolbars_Dock_Area_Top
        '
        Me._frmmain_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmmain_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmmain_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmmain_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmmain_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmmain_Toolbars_Dock_Area_Top.Name = "_frmmain_Toolbars_Dock_Area_Top"
        Me._frmmain_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(797, 148)
        Me._frmmain_Toolbars_Dock_Area_Top.ToolbarsManager = Me.UltraToolbarsManager1
        '
        '_frmmain_Toolbars_Dock_Area_Bottom
        '
        Me._frmmain_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmmain_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmmain_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmmain_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmmain_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 677)
        Me._frmmain_Toolbars_Dock_Area_Bottom.Name = "_frmmain_Toolbars_Dock_Area_Bottom"
        Me._frmmain_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(797, 0)
        Me._frmmain_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.UltraToolbarsManager1
        '
        'frmmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(797, 701)
        Me.Controls.Add(Me._frmmainAutoHideControl)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TSMain)
        Me.Controls.Add(Me.WindowDockingArea1)
        Me.Controls.Add(Me._frmmainUnpinnedTabAreaTop)
        Me.Controls.Add(Me._frmmainUnpinnedTabAreaBottom)
        Me.Controls.Add(Me._frmmainUnpinnedTabAreaRight)
        Me.Controls.Add(Me._frmmainUnpinnedTabAreaLeft)
        Me.Controls.Add(Me._frmmain_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmmain_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmmain_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmmain_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me.stsBar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "frmmain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Reservation"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.UltraExplorerBarContainerControl1.ResumeLayout(False)
        Me.UltraExplorerBarContainerControl1.PerformLayout()
        Me.UltraExplorerBarContainerControl2.ResumeLayout(False)
        CType(Me.ultraExplorerBarSearchResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExplorerBar1.ResumeLayout(False)
        Me.MnuExp.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TSMain.ResumeLayout(False)
        Me.TSMain.PerformLayout()
        CType(Me.UltraTabbedMdiManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._frmmainAutoHideControl.ResumeLayout(False)
        Me.DockableWindow1.ResumeLayout(False)
        CType(Me.UltraToolbarsManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
