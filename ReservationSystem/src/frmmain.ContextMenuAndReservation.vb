' Event handlers for this MDI parent's context menu, menu and toolbar items, which open the
' application's screens. Most handlers call a TS_ routine inside a Try whose Catch logs and shows
' the error through objLog. TS_TransferType and TS_SalesPerson each keep a single frmMaster child
' in a form-level field: they reuse it while it is alive, rebuild it once it is disposed, and then
' set its title, search choices, icon and security check. The reservation items build a fresh
' Class1 loaded with server, database and login values from form-level fields. The report item
' starts a separate executable.
Imports System
Imports System.Data.SqlClient
Imports CrystalDecisions.ReportSource
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmmain
    Inherits System.Windows.Forms.Form

#Region " Menu & ToolBar Code "

#End Region

#Region "Form Control Methods"

    ''' <summary>
    ''' Each screen handler in this region calls its TS_ routine inside Try, so any exception raised
    ''' while opening that screen ends in the Catch below and does not leave the handler.
    ''' </summary>
    Private Sub CMS_MealsPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_MealsPlan.Click
        Try
            TS_mealsplan()
        Catch ex As Exception
            ' Handlers that open a screen log the error, show it, then reset the cursor and keep
            ' this form open. Closing an MDI parent also closes every child window open inside it.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            ' Both logging calls get Err as well as ex. Inside a Catch block Visual Basic fills
            ' Err from the caught exception, so both describe the same failure.
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CMS_Facilities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_Facilities.Click
        Try
            TS_facility()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CMS_Supplements_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_Supplements.Click
        Try
            TS_supplements()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CMS_SpecialRequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_SpecialRequest.Click
        Try
            TS_specialrequest()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CMS_PaymentMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_PaymentMode.Click
        Try
            TS_paymentmode()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CMS_ResortAgent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_ResortAgent.Click
        Try
            TS_ResortAgent()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CMS_Resort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_Resort.Click
        Try
            TS_resort()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CMS_TourOperator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_TourOperator.Click
        Try
            TS_Touroperator()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' End stops the process at once, so FormClosing handlers of this form and its children do not
    ''' run and no Finally block executes.
    ''' </summary>
    Private Sub CMS_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_File.Click
        End
    End Sub

    Private Sub CMS_FlightSchedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_FlightSchedule.Click
        Try
            TS_flightschedule()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar button TSRates at the end of this file also calls TS_rates, so both entry points
    ''' open the rates screen the same way.
    ''' </summary>
    Private Sub CMS_Rates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_Rates.Click
        Try
            TS_rates()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CMS_SpecialOffer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_SpecialOffer.Click
        Try
            TS_Specialoffer()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CMS_StopSales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_StopSales.Click
        Try
            TS_Stopsales()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The two contract items call separate routines, TS_Resortcontract and TS_Tocontract, and
    ''' share only the error handling.
    ''' </summary>
    Private Sub CMS_ResortContract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_ResortContract.Click
        Try
            TS_Resortcontract()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CMS_TOContract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_TOContract.Click
        Try
            TS_Tocontract()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CMS_ClientHandling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_ClientHandling.Click
        Try
            TS_Clienthandling()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The view items follow the same pattern, with TS_viewbooking behind the reservation view.
    ''' </summary>
    Private Sub CMS_ViewReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_ViewReservation.Click
        Try
            TS_viewbooking()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CMS_ViewClientHandling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_ViewClientHandling.Click
        Try
            TS_Viewclienthandling()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CMS_TicketHandling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_TicketHandling.Click
        Try
            TS_TicketHandling()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CMS_Setting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_Setting.Click
        ' The tray's settings and alert items open their screens as the menu items do.
        mnuSetting_Click(mnuSetting, e)
    End Sub

    Private Sub CMS_Alert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_Alert.Click
        mnuAlert_Click(mnuAlert, e)
    End Sub

    ''' <summary>
    ''' As with settings and alert, the menu item itself is passed as sender. These four forwarders
    ''' have no Try, so error handling depends entirely on the menu handler they call.
    ''' </summary>
    Private Sub CMS_ChangePassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_ChangePassword.Click
        mnuchangepassword_Click(mnuchangepassword, e)
    End Sub

    Private Sub CMS_RoomStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_RoomStatus.Click
        mnuRoomstatus_Click(mnuRoomstatus, e)
    End Sub

    Private Sub CMS_Prefix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_Prefix.Click
        Try
            TS_prefix()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' LayoutMdi arranges only the MDI children of this form. Unlike the screen handlers above, a
    ''' failure in these three layout handlers ends with Me.Close() instead of a cursor reset.
    ''' </summary>
    Private Sub CMS_Cascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_Cascade.Click
        Try
            Me.LayoutMdi(MdiLayout.Cascade)
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub CMS_TileVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_TileVertical.Click
        Try
            Me.LayoutMdi(MdiLayout.TileVertical)
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub CMS_TileHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_TileHorizontal.Click
        Try
            Me.LayoutMdi(MdiLayout.TileHorizontal)
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub CMS_IxdeViaSystem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_IxdeViaSystem.Click
        ' frmAbout is called through its type name, which uses the Visual Basic default form
        ' instance. ShowDialog is modal and blocks this handler until the About box closes.
        frmAbout.ShowDialog()
    End Sub

#End Region

#Region "Menu Click Events TransferType"

    ''' <summary>
    ''' Keeps exactly one Transfer Type screen. objfrmtransfertype is reused while it is live, and a
    ''' new frmMaster is created when the field is Nothing or holds a disposed form. In every case
    ''' the screen then gets its title, search list, icon and security check.
    ''' </summary>
    Sub TS_TransferType()

        Me.Cursor = Cursors.WaitCursor
        ' Closing the child disposes it while the field still refers to it. The IsDisposed test is
        ' needed because calling Show or BringToFront on a disposed form throws
        ' ObjectDisposedException.
        If Not IsNothing(objfrmtransfertype) Then
            If Not objfrmtransfertype.IsDisposed Then
                ' A minimised screen is restored to Normal before it is raised, so a second click
                ' always shows it.
                objfrmtransfertype.WindowState = FormWindowState.Normal
                objfrmtransfertype.BringToFront()
            Else
                ' The disposed-form branch and the Nothing branch build the form identically. Tag
                ' and MdiParent are set before Show, so they are already in place when the form
                ' first appears.
                objfrmtransfertype = New frmMaster
                objfrmtransfertype.Tag = "TransferType"
                objfrmtransfertype.MdiParent = Me
                objfrmtransfertype.Show()
            End If
        Else
            objfrmtransfertype = New frmMaster
            objfrmtransfertype.Tag = "TransferType"
            objfrmtransfertype.MdiParent = Me
            objfrmtransfertype.Show()
        End If

        ' Tag and Text are assigned again after either branch, so a reused form ends with the same
        ' values as a freshly built one.
        objfrmtransfertype.Tag = ("TransferType")
        objfrmtransfertype.Text = "Transfer Type"
        ' Clearing before adding keeps the list from growing on reuse. A second click still leaves
        ' exactly two entries, "Transfer Type Code" and "Transfer Type Description", not four.
        objfrmtransfertype.cboSearch.Items.Clear()
        objfrmtransfertype.cboSearch.Items.Add("Transfer Type Code")
        objfrmtransfertype.cboSearch.Items.Add("Transfer Type Description")
        objfrmtransfertype.Icon = My.Resources.Transfer1
        Me.Cursor = Cursors.Default
        ' The security check runs after the cursor has been reset here, while TS_SalesPerson runs
        ' it before its icon and cursor steps. The number passed differs per screen.
        objfrmtransfertype.SecurityCheck(1007) 'to Perform the validation of user right To form Level function
    End Sub

    Private Sub mnuTransferType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTransferType.Click
        Try
            ' Only the main-menu path sets intIntialindex to 0 before opening the screen.
            intIntialindex = 0
            TS_TransferType()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            ' Resetting the cursor is needed here because an exception between WaitCursor and the
            ' reset in TS_TransferType skips that reset.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Sales Person"

    ''' <summary>
    ''' This context-menu path does not touch intIntialindex, so the screen opens with whatever
    ''' value the field already holds.
    ''' </summary>
    Private Sub CMS_TransferType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_TransferType.Click
        Try
            TS_TransferType()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Same reuse-or-rebuild pattern as TS_TransferType, applied to objfrmsalesperson with its own
    ''' title, search fields and security number.
    ''' </summary>
    Sub TS_SalesPerson()
        Me.Cursor = Cursors.WaitCursor
        If Not IsNothing(objfrmsalesperson) Then
            If Not objfrmsalesperson.IsDisposed Then
                objfrmsalesperson.WindowState = FormWindowState.Normal
                objfrmsalesperson.BringToFront()
            Else
                objfrmsalesperson = New frmMaster
                objfrmsalesperson.Tag = "SalesPerson"
                objfrmsalesperson.MdiParent = Me
                objfrmsalesperson.Show()
            End If
        Else
            objfrmsalesperson = New frmMaster
            objfrmsalesperson.Tag = "SalesPerson"
            objfrmsalesperson.MdiParent = Me
            objfrmsalesperson.Show()
        End If

        objfrmsalesperson.Tag = ("SalesPerson")
        objfrmsalesperson.Text = "Sales Person"
        ' The same Clear-then-Add step keeps the two search choices from being duplicated when the
        ' screen is reused.
        objfrmsalesperson.cboSearch.Items.Clear()
        objfrmsalesperson.cboSearch.Items.Add("Sales Person Name")
        objfrmsalesperson.cboSearch.Items.Add("Target Type")
        ' A SecurityCheck exception here skips the icon and cursor lines, so the caller's Catch
        ' restores the cursor.
        objfrmsalesperson.SecurityCheck(1016) 'to Perform the validation of user right To form Level function
        objfrmsalesperson.Icon = My.Resources.salesperson1
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' As with Transfer Type, the main menu zeroes intIntialindex and the context-menu item below
    ''' does not.
    ''' </summary>
    Private Sub mnuSalesPerson_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSalesPerson.Click
        Try
            intIntialindex = 0
            TS_SalesPerson()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CMS_Salesperson_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_Salesperson.Click
        Try
            TS_SalesPerson()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Reservation"
    ''' <summary>
    ''' Creates a Class1, copies the reservation and accounting logins, server and context values
    ''' into it, then calls ShowResortConfirm with this form as argument. Dsnlogin and DsnPassword
    ''' are not set on this path.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Me.Cursor = Cursors.WaitCursor
        ' The instance from With New is never stored in a field, so every click works with a new
        ' object and none of its state carries over between clicks.
        With New IxdeVia.Class1
            .server = server
            .Rdatabase = accdatabase
            .database = resdatabase
            .userid = resuserid
            .password = respassword
            .Apassword = accpassword
            .Auserid = accuserid
            .dtmProductDate = dtmProductDateR
            .intCompanyID = intCompanyID
            .intUserID = intUserID
            ' All four reservation handlers pass the same interface ID, 1505, and the same caption
            ' and project key.
            .intInterFaceIDs = 1505
            .strMsgCaption = GStrMsgBoxCaption
            .strProjectKey = strProjectCode

            .ShowResortConfirm(Me)
        End With

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Handles both the main-menu item and the context-menu item, so the two entry points behave
    ''' identically.
    ''' </summary>
    Private Sub mnuRes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRes.Click, CMS_Reservation.Click
        Me.Cursor = Cursors.WaitCursor
        With New IxdeVia.Class1
            ' Only this path sets Dsnlogin and DsnPassword, both from the same reservation user
            ' and password that also go to userid and password.
            .Dsnlogin = resuserid
            .DsnPassword = respassword
            .server = server
            .Rdatabase = accdatabase
            .database = resdatabase
            .userid = resuserid
            .password = respassword
            .Auserid = accuserid
            .Apassword = accpassword
            .dtmProductDate = dtmProductDateR
            .intCompanyID = intCompanyID
            .intUserID = intUserID
            .intInterFaceIDs = 1505
            .strMsgCaption = GStrMsgBoxCaption
            .strProjectKey = strProjectCode
            .Show(Me)
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' This path and the voucher path set neither Auserid nor Apassword, unlike the two handlers
    ''' above. Only the reservation-side login is copied.
    ''' </summary>
    Private Sub TOConfirmToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TOConfirmToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        With New IxdeVia.Class1
            .server = server
            .Rdatabase = accdatabase
            .database = resdatabase
            .userid = resuserid
            .password = respassword
            .dtmProductDate = dtmProductDateR
            .intCompanyID = intCompanyID
            .intUserID = intUserID
            .intInterFaceIDs = 1505
            .strMsgCaption = GStrMsgBoxCaption
            .strProjectKey = strProjectCode

            .ShowTOConfirm(Me)
        End With

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Voucher copies the same property set as TOConfirm and differs only in calling ShowVoucher.
    ''' </summary>
    Private Sub VoucherToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VoucherToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        With New IxdeVia.Class1
            .server = server
            .Rdatabase = accdatabase
            .database = resdatabase
            .userid = resuserid
            .password = respassword
            .dtmProductDate = dtmProductDateR
            .intCompanyID = intCompanyID
            .intUserID = intUserID
            .intInterFaceIDs = 1505
            .strMsgCaption = GStrMsgBoxCaption
            .strProjectKey = strProjectCode

            .ShowVoucher(Me)
        End With

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Starts the report program as a separate process, passing company, user and process date in
    ''' one argument string. The main and context-menu items share this handler.
    ''' </summary>
    Private Sub MnuReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReport.Click, CMS_Report.Click
        Me.Cursor = Cursors.WaitCursor

        ' My.Application.Info.DirectoryPath has no trailing separator, so the relative path must
        ' begin with a backslash to join correctly.
        Dim strReportFolderName As String : strReportFolderName = "\Report\ResReports.exe"
        Dim strCommand As String

        ' Str puts a leading space before a non-negative number, so Str(7) gives " 7" and LTrim
        ' makes it "7". The argument is colon-separated: company, user, process date, then the
        ' fixed trailing field, for example "7:12:<date>:CALDANIX/VB/PROJ/002". In this Format
        ' pattern each "/" is the date separator of the current culture, so the separator in the
        ' argument follows the machine's regional settings.
        strCommand = LTrim(Str(intCompanyID)) & ":" & LTrim(Str(intUserID)) & ":" & Format(gdtProcessDate, "yyyy/MM/dd") & ":CALDANIX/VB/PROJ/002"
        ' Process.Start returns once the process is launched and does not wait for it to exit, so
        ' the cursor is reset straight away.
        Process.Start(My.Application.Info.DirectoryPath & strReportFolderName, strCommand)

        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "RATES"

    ''' <summary>
    ''' The toolbar button reuses TS_rates with the same error handling as the CMS_Rates
    ''' context-menu item.
    ''' </summary>
    Private Sub TSRates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSRates.Click
        Try
            TS_rates()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

End Class
