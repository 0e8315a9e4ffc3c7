' Opens the reservation system's transaction, contract and rate modules from the main window's
' menus. The module menu handlers each call one TS_ method inside a Try block. Most TS_ methods
' show a wait cursor, build a module object and copy this form's shared connection fields (server,
' resdatabase, resuserid, respassword) and session fields (product date, company, user, project
' code, message caption) into it. They then call Show with this form as owner. Nothing here checks
' those fields, so they must be set before any item is clicked. Ticket handling instead keeps one
' MDI child in objfrmmTicker and reuses it while it is still alive.
Option Strict Off
Option Explicit On
Imports viewReservation
Partial Public Class frmmain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every menu handler here recovers the same way. It logs the exception with the current Err
    ''' details, shows the message and resets the cursor (the window layout items close this window).
    ''' </summary>
    Private Sub mnuClientHandling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClientHandling.Click
        Try
            Call TS_Clienthandling()
        Catch ex As Exception
            ' The log call passes this form's intInterfaceid field and Tag, not the fixed
            ' interface ids that the TS_ methods hand to their modules.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            ' The cursor is reset here because a TS_ method that throws after setting WaitCursor
            ' never reaches its own reset line.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Passes the financial period id and the fixed interface id 1506 along with the common session
    ''' values. Each module names these properties differently (strMsgBoxCaption here, strMsgCaption
    ''' or gstrMsgBoxCaption elsewhere), so each TS_ method must use the exact spelling its module
    ''' exposes.
    ''' </summary>
    Public Sub TS_flightschedule()
        Dim objflt As New FlightSchedule.clsFlightShedule
        Me.Cursor = Cursors.WaitCursor
        With objflt
            .Server = server
            .database = resdatabase
            .password = respassword
            .userid = resuserid
            .intInterfaceId = 1506
            .dtProcessDate = dtmProductDateR
            .intCompanyID = intCompanyID
            .intFinancialID = intFinancialid
            .intUserID = intUserID
            .strProjectKey = strProjectCode
            .strMsgBoxCaption = GStrMsgBoxCaption
            ' Show receives this form as owner, and the cursor reset below runs once Show returns.
            .Show(Me)
        End With
        ' Setting the local to Nothing only drops this method's reference to the object.
        objflt = Nothing
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub FlightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlightToolStripMenuItem.Click
        Try
            Call TS_flightschedule()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' The stop-sales module takes the same reservation credentials, but its company and user
    ''' properties are gintCompanyID and gintUserID, and no interface id is passed.
    ''' </summary>
    Public Sub TS_Stopsales()

        Dim objStopSale As New StopSales.clsStopSales

        Me.Cursor = Cursors.WaitCursor
        With objStopSale
            .server = server
            .database = resdatabase
            .Userid = resuserid
            .password = respassword
            .dtProcessDate = dtmProductDateR
            .gintCompanyID = intCompanyID
            .gintUserID = intUserID
            .strMsgboxCaption = GStrMsgBoxCaption
            .strProjectKey = strProjectCode
            .show(Me)
        End With
        objStopSale = Nothing
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' This item opens the stop-sales module. The rate screen is reached through ToolStripMenuItem4
    ''' instead.
    ''' </summary>
    Private Sub RatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RatesToolStripMenuItem.Click
        Try
            Call TS_Stopsales()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' This is the only module here that also receives the accounting database and login
    ''' (accdatabase, accuserid, accpassword), so both sets of fields must be populated first. Being
    ''' Private, it is reached only through the handler below.
    ''' </summary>
    Private Sub TS_UpdateRates()
        Me.Cursor = Cursors.WaitCursor
        Dim obj As New EvraRix.clsUpdateRate
        With obj
            .server = server
            .resdatabase = resdatabase
            .accdatabase = accdatabase
            .resuserid = resuserid
            .accuserid = accuserid
            .respassword = respassword
            .accpassword = accpassword
            .dtmProductDate = dtmProductDateR
            .intCompanyID = intCompanyID
            .intUserID = intUserID
            .strMsgCaption = GStrMsgBoxCaption
            .strProjectKey = strProjectCode
            ' This is the same interface id that TS_viewbooking passes to its module.
            .intInterfaceId = 1505
            .Show(Me)
        End With
        obj = Nothing
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub UpdateBookiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateBookiToolStripMenuItem.Click
        Try
            Call TS_UpdateRates()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Opens the booking view with a report file and the report's log-on: the reservation login on its own data source.
    ''' </summary>
    Public Sub TS_viewbooking()
        Me.Cursor = Cursors.WaitCursor
        Dim obj As New clsReservationMain
        With obj
            .Server = server
            .database = resdatabase
            .password = respassword
            .userid = resuserid
            .dtmProductDate = dtmProductDateR
            .strMsgCaption = GStrMsgBoxCaption
            .intCompanyID = intCompanyID
            .intUserID = intUserID
            .intInterfaceId = 1505
            .strProjectKey = strProjectCode
            ' The path is built from the executable's folder: if the program runs from D:\Res, the
            ' report is read from D:\Res\Report\Reports\rptViewBooking.rpt.
            .Reportpath = My.Application.Info.DirectoryPath & "\" & "Report\Reports\rptViewBooking.rpt"
            .Dsnlogin = resuserid
            .DsnPassword = respassword
            ' DsnServer and DsnDatabase are fixed literals rather than the session's server and
            ' resdatabase. The report therefore connects to that server and database whichever
            ' server the user logged on to, and only the login and password follow the session.
            .DsnServer = "dbhost.example"
            .DsnDatabase = "reservation"
            .Show(Me)
        End With
        obj = Nothing
        Me.Cursor = Cursors.Default

    End Sub
    Private Sub ViewBookingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewBookingToolStripMenuItem.Click
        Try
            Call TS_viewbooking()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Arranges this window's MDI children, such as the ticket form created by TS_TicketHandling,
    ''' in an overlapping cascade.
    ''' </summary>
    Private Sub mnuCascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCascade.Click
        Try
            Me.LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub mnuVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVertical.Click
        Try
            Me.LayoutMdi(MdiLayout.TileVertical)
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub mnuHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHorizontal.Click
        Try
            Me.LayoutMdi(MdiLayout.TileHorizontal)
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same setup as TS_Stopsales, but uses the dtmProductDate and strMsgCaption
    ''' property names. Neither a financial id nor an interface id is passed.
    ''' </summary>
    Public Sub TS_Viewclienthandling()

        Dim obj As New ViewClientHandling.clsClientHandling
        Me.Cursor = Cursors.WaitCursor
        With obj
            .server = server
            .database = resdatabase
            .userid = resuserid
            .password = respassword
            .dtmProductDate = dtmProductDateR
            .intCompanyID = intCompanyID
            .intUserID = intUserID
            .strMsgCaption = GStrMsgBoxCaption
            .strProjectKey = strProjectCode
            .Show(Me)
        End With
        obj = Nothing
        Me.Cursor = Cursors.Default

    End Sub
    Private Sub ViewClientHandligToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewClientHandligToolStripMenuItem.Click
        Try
            Call TS_Viewclienthandling()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Shows objfrmAbout modally, so control returns only after the dialog closes. It has no Try
    ''' block, so an exception here is not logged the way the menu handlers log theirs.
    ''' </summary>
    Private Sub TSIxdeViaSystem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        objfrmAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' Uses the same connection and session setup as the other modules, with the caption going into
    ''' gstrMsgBoxCaption.
    ''' </summary>
    Public Sub TS_Tocontract()
        Me.Cursor = Cursors.WaitCursor
        Dim obj As New ElriTec.Clstoc
        With obj
            .Server = server
            .database = resdatabase
            .password = respassword
            .userid = resuserid
            .dtmProductDate = dtmProductDateR
            .gstrMsgBoxCaption = GStrMsgBoxCaption
            .intCompanyID = intCompanyID
            .intUserID = intUserID
            .strProjectKey = strProjectCode
            .show(Me)
        End With
        obj = Nothing
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub TOContractToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TOContractToolStripMenuItem.Click
        Try
            Call TS_Tocontract()

        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The resort contract module gets the session server and database twice: once as the Dsn
    ''' report log-on and once as its own connection. TS_viewbooking differs, because its Dsn server
    ''' and database are fixed.
    ''' </summary>
    Public Sub TS_Resortcontract()

        Me.Cursor = Cursors.WaitCursor
        Dim obj As New SolviVik.clsResortContract
        With obj
            .Dsnlogin = resuserid
            .DsnPassword = respassword
            .DsnServer = server
            .DsnDatabase = resdatabase
            .Server = server
            .database = resdatabase
            .password = respassword
            .userid = resuserid
            .dtmProductDate = dtmProductDateR
            .MsgBoxCaption = GStrMsgBoxCaption
            .intCompanyID = intCompanyID
            .intUserID = intUserID
            .strProjectKey = strProjectCode
            .show(Me)
        End With
        obj = Nothing
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Opens clsSpecialRate in mode 0 with interface id 1508. TS_Specialoffer opens the same class
    ''' with the same report file but uses mode 1 and 1509, so the two screens differ only in those
    ''' two values.
    ''' </summary>
    Public Sub TS_rates()
        Me.Cursor = Cursors.WaitCursor
        Dim obj As New SpecialRate.clsSpecialRate
        With obj
            ' The report is looked up under Report\Reports in the executable's folder, so
            ' rptRates.rpt has to be deployed there.
            .Reportpath = My.Application.Info.DirectoryPath & "\" & "Report\Reports\rptRates.rpt"
            .Dsnlogin = resuserid
            .DsnPassword = respassword
            .DsnServer = server
            .DsnDatabase = resdatabase
            .Server = server
            .database = resdatabase
            .userid = resuserid
            .password = respassword
            .dtProcessDate = dtmProductDateR
            .intCompanyID = intCompanyID
            .intUserID = intUserID
            .intFinancialID = intFinancialid
            .intinterfaceID = 1508
            .strMsgBoxCaption = GStrMsgBoxCaption
            .intmode = 0
            .strProjectKey = strProjectCode
            .Show(Me)
        End With
        obj = Nothing
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' ToolStripMenuItem4 opens rates in mode 0 and ToolStripMenuItem5 opens mode 1, so swapping
    ''' these two handlers swaps the two screens.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Try
            Call TS_rates()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Public Sub TS_Specialoffer()
        Me.Cursor = Cursors.WaitCursor
        ' The object is declared As Object, so with Option Strict Off every property below is
        ' bound at run time. A misspelt member name still compiles but throws
        ' MissingMemberException when reached, and the handler's Catch then logs that exception.
        Dim obj As Object = New SpecialRate.clsSpecialRate
        With obj
            .Reportpath = My.Application.Info.DirectoryPath & "\" & "Report\Reports\rptRates.rpt"
            .Dsnlogin = resuserid
            .DsnPassword = respassword
            .DsnServer = server
            .DsnDatabase = resdatabase
            .Server = server
            .database = resdatabase
            .userid = resuserid
            .password = respassword
            .dtProcessDate = dtmProductDateR
            .intCompanyID = intCompanyID
            .intUserID = intUserID
            .intFinancialID = intFinancialid
            .intinterfaceID = 1509
            .strMsgBoxCaption = GStrMsgBoxCaption
            .intmode = 1
            .strProjectKey = strProjectCode
            .Show(Me)
        End With
        obj = Nothing
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Try
            Call TS_Specialoffer()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Public Sub TS_prefix()
        ' A new frmPrefix is created on every call and shown modally with no owner argument, so
        ' this method returns only after the user closes it. No wait cursor is set, so none needs
        ' resetting.
        Dim obj As New frmPrefix
        obj.ShowDialog()
    End Sub
    Private Sub PrefixToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrefixToolStripMenuItem.Click
        Try
            Call TS_prefix()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Keeps at most one ticket window through objfrmmTicker. On the first click the field is
    ''' Nothing and a frmMaster is created. A later click while it is open restores it and brings it
    ''' to the front. Once it has been closed and disposed, IsDisposed is True and a fresh frmMaster
    ''' replaces it.
    ''' </summary>
    Public Sub TS_TicketHandling()
        Me.Cursor = Cursors.WaitCursor
        ' IsDisposed is tested only inside the Nothing check, because reading it on Nothing would
        ' throw NullReferenceException.
        If Not IsNothing(objfrmmTicker) Then
            If Not objfrmmTicker.IsDisposed Then
                objfrmmTicker.WindowState = FormWindowState.Normal
                objfrmmTicker.BringToFront()
            Else
                objfrmmTicker = New frmMaster
                objfrmmTicker.Tag = "TikerHandle"
                ' MdiParent is set before Show so that the form opens inside this window rather
                ' than as a separate top-level window.
                objfrmmTicker.MdiParent = Me
                objfrmmTicker.Show()
            End If
        Else
            objfrmmTicker = New frmMaster
            objfrmmTicker.Tag = "TikerHandle"
            objfrmmTicker.MdiParent = Me
            objfrmmTicker.Show()
        End If
        ' These lines run on both the reuse and the create paths. A reused window is therefore
        ' checked again with 1510 and given the ticket icon every time it is brought forward.
        objfrmmTicker.SecurityCheck(1510)
        objfrmmTicker.Icon = My.Resources.ticket1
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub TickerHandlingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TickerHandlingToolStripMenuItem.Click
        Try
            Call TS_TicketHandling()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The master data handlers follow the same log, message and cursor pattern as the module
    ''' handlers above.
    ''' </summary>
    Private Sub CMS_Market_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_Market.Click
        Try
            Call TS_market()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub CMS_Country_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_Country.Click
        Try
            Call TS_country()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub CMS_City_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_City.Click
        Try
            Call TS_city()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub CMS_PersonType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_PersonType.Click
        Try
            Call TS_persontype()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub CMS_RoomCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_RoomCategory.Click
        Try
            Call TS_roomcategory()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' A failure in TS_roomtype is logged and shown like the others, and the main window stays open
    ''' with its cursor reset.
    ''' </summary>
    Private Sub CMS_RoomType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_RoomType.Click
        Try
            Call TS_roomtype()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
