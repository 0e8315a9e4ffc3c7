' Routes the main window's master-data menu clicks to their screens. Each master-data entry has a
' Public TS_ method that keeps one frmMaster instance in its own field. A live instance is
' restored and raised, while a missing or disposed one is replaced by a new MDI child of this
' window. The caption, Tag, search columns, security check and icon are then applied on every
' call. Each click handler resets intIntialindex to 0 and calls its TS_ method inside Try, and the
' other handlers open settings, password, about, chart, alert, logoff and client-handling windows.
#Region "Imports"
Imports System.Runtime.InteropServices
Imports System.ComponentModel
#End Region

Partial Public Class frmmain
    Inherits System.Windows.Forms.Form

#Region "Menu Claick"

#Region "Person Menu"

#Region "PersonType"
    ''' <summary>
    ''' Opens the person type screen, or surfaces the one already open. The wait cursor is reset
    ''' only at the end of this method, so if any step throws, the cursor stays busy unless the
    ''' caller resets it; the click handler below does that in its Catch, but other callers of this
    ''' Public method get no such reset.
    ''' </summary>
    Public Sub TS_persontype()
        Me.Cursor = Cursors.WaitCursor
        ' The field is checked in two stages. Nothing means no screen was ever opened through it.
        ' A form that was closed after a non-modal Show is disposed but still referenced by the
        ' field, so IsNothing alone would try to raise a dead window.
        If Not IsNothing(objfrmMasterPerson) = True Then
            If objfrmMasterPerson.IsDisposed = False Then
                ' Setting Normal brings back a minimized screen before it is raised; a maximized
                ' one is also returned to normal size.
                objfrmMasterPerson.WindowState = FormWindowState.Normal
                objfrmMasterPerson.BringToFront()
            Else
                ' A disposed form cannot be shown again, so a fresh frmMaster replaces it. Tag is
                ' set before Show so the form already carries its kind when it is first displayed.
                objfrmMasterPerson = New frmMaster
                objfrmMasterPerson.Tag = "Person"
                objfrmMasterPerson.MdiParent = Me
                ' Show is non-modal, so the method goes on to set the caption and search list
                ' while the form is already visible.
                objfrmMasterPerson.Show()
            End If
        Else
            ' The same creation steps as the disposed case, taken the first time this menu is
            ' used.
            objfrmMasterPerson = New frmMaster
            objfrmMasterPerson.Tag = "Person"
            objfrmMasterPerson.MdiParent = Me
            objfrmMasterPerson.Show()
        End If
        ' Tag is assigned again after the branch so that a reused instance ends with the same
        ' value as a newly created one.
        objfrmMasterPerson.Tag = "Person"
        objfrmMasterPerson.Text = "Person Type"
        ' The list is cleared first because this runs on every menu click. Without the clear,
        ' opening the screen twice would leave four entries: "Person Code", "Person Details",
        ' "Person Code", "Person Details".
        objfrmMasterPerson.cboSearch.Items.Clear()
        objfrmMasterPerson.cboSearch.Items.Add("Person Code")
        objfrmMasterPerson.cboSearch.Items.Add("Person Details")
        ' Runs on both the new and the reused path, after the screen is shown and its search list
        ' is built, with a fixed number for this screen.
        objfrmMasterPerson.SecurityCheck(1010)
        objfrmMasterPerson.Icon = My.Resources.Person1
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub MnuPersonT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuPersonT.Click
        Try
            ' The shared intIntialindex is reset to 0 before every open, whichever screen was used
            ' before.
            intIntialindex = 0
            TS_persontype()
        Catch ex As Exception
            ' A failure while opening the screen is logged and shown, and the cursor is reset.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region
#Region "room catagory"
    ''' <summary>
    ''' Same reuse-or-create pattern as TS_persontype, for room categories, with its own field, Tag,
    ''' two search columns and security number.
    ''' </summary>
    Public Sub TS_roomcategory()
        Me.Cursor = Cursors.WaitCursor
        If Not IsNothing(objfrmMasterRoomCategory) = True Then
            If objfrmMasterRoomCategory.IsDisposed = False Then
                objfrmMasterRoomCategory.WindowState = FormWindowState.Normal
                objfrmMasterRoomCategory.BringToFront()
            Else
                objfrmMasterRoomCategory = New frmMaster
                objfrmMasterRoomCategory.Tag = "RoomCategory"
                objfrmMasterRoomCategory.MdiParent = Me
                objfrmMasterRoomCategory.Show()
            End If
        Else
            objfrmMasterRoomCategory = New frmMaster
            objfrmMasterRoomCategory.Tag = "RoomCategory"
            objfrmMasterRoomCategory.MdiParent = Me
            objfrmMasterRoomCategory.Show()
        End If
        objfrmMasterRoomCategory.Tag = "RoomCategory"
        objfrmMasterRoomCategory.Text = "Room Category"
        objfrmMasterRoomCategory.cboSearch.Items.Clear()
        objfrmMasterRoomCategory.cboSearch.Items.Add("Room Category Code")
        objfrmMasterRoomCategory.cboSearch.Items.Add("Description")
        objfrmMasterRoomCategory.SecurityCheck(1004)
        objfrmMasterRoomCategory.Icon = My.Resources.roomCategory1
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub mnuRoomCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRoomCategory.Click
        Try
            intIntialindex = 0
            TS_roomcategory()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region
#Region "room type"
    ''' <summary>
    ''' Same pattern for room types; this list has three search columns, the third being "No of
    ''' Pax".
    ''' </summary>
    Public Sub TS_roomtype()
        Me.Cursor = Cursors.WaitCursor
        If Not IsNothing(objfrmMasterRoomType) = True Then
            If objfrmMasterRoomType.IsDisposed = False Then
                objfrmMasterRoomType.WindowState = FormWindowState.Normal
                objfrmMasterRoomType.BringToFront()
            Else
                objfrmMasterRoomType = New frmMaster
                objfrmMasterRoomType.Tag = "roomtype"
                objfrmMasterRoomType.MdiParent = Me
                objfrmMasterRoomType.Show()
            End If
        Else
            objfrmMasterRoomType = New frmMaster
            objfrmMasterRoomType.Tag = "roomtype"
            objfrmMasterRoomType.MdiParent = Me
            objfrmMasterRoomType.Show()
        End If
        objfrmMasterRoomType.Tag = "roomtype"
        objfrmMasterRoomType.Text = "Room Type"
        objfrmMasterRoomType.cboSearch.Items.Clear()
        objfrmMasterRoomType.cboSearch.Items.Add("Room Type Code")
        objfrmMasterRoomType.cboSearch.Items.Add("Room Description")
        objfrmMasterRoomType.cboSearch.Items.Add("No of Pax")
        objfrmMasterRoomType.SecurityCheck(1005)
        objfrmMasterRoomType.Icon = My.Resources.roomtype1
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' This handler is wired to mnupersonType, and it opens the room type screen through
    ''' TS_roomtype.
    ''' </summary>
    Private Sub mnupersonType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnupersonType.Click
        Try
            intIntialindex = 0
            TS_roomtype()
        Catch ex As Exception
            ' As in the other menu handlers, any error is logged and shown.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region
#Region "meals plan"
    ''' <summary>
    ''' Same pattern for meal plans, with two search columns.
    ''' </summary>
    Public Sub TS_mealsplan()
        Me.Cursor = Cursors.WaitCursor
        If Not IsNothing(objfrmMasterMealplan) = True Then
            If objfrmMasterMealplan.IsDisposed = False Then
                objfrmMasterMealplan.WindowState = FormWindowState.Normal
                objfrmMasterMealplan.BringToFront()
            Else
                objfrmMasterMealplan = New frmMaster
                objfrmMasterMealplan.Tag = "MealsPlan"
                objfrmMasterMealplan.MdiParent = Me
                objfrmMasterMealplan.Show()
            End If
        Else
            objfrmMasterMealplan = New frmMaster
            objfrmMasterMealplan.Tag = "MealsPlan"
            objfrmMasterMealplan.MdiParent = Me
            objfrmMasterMealplan.Show()
        End If
        objfrmMasterMealplan.Tag = "MealsPlan"
        objfrmMasterMealplan.Text = "Meal Plan"
        objfrmMasterMealplan.cboSearch.Items.Clear()
        objfrmMasterMealplan.cboSearch.Items.Add("Meal Code")
        objfrmMasterMealplan.cboSearch.Items.Add("Meal Description")
        objfrmMasterMealplan.SecurityCheck(1006)
        objfrmMasterMealplan.Icon = My.Resources.mealplan1
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub mnuMealsPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMealsPlan.Click
        Try
            intIntialindex = 0
            TS_mealsplan()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region
#Region "Supplements "
    ''' <summary>
    ''' Same pattern for supplements. The Tag value keeps the spelling "suppliment", and frmMaster
    ''' is given that exact string on both paths.
    ''' </summary>
    Public Sub TS_supplements()
        Me.Cursor = Cursors.WaitCursor
        If Not IsNothing(objfrmMastersuppliment) = True Then
            If objfrmMastersuppliment.IsDisposed = False Then
                objfrmMastersuppliment.WindowState = FormWindowState.Normal
                objfrmMastersuppliment.BringToFront()
            Else
                objfrmMastersuppliment = New frmMaster
                objfrmMastersuppliment.Tag = "suppliment"
                objfrmMastersuppliment.MdiParent = Me
                objfrmMastersuppliment.Show()
            End If
        Else
            objfrmMastersuppliment = New frmMaster
            objfrmMastersuppliment.Tag = "suppliment"
            objfrmMastersuppliment.MdiParent = Me
            objfrmMastersuppliment.Show()
        End If
        objfrmMastersuppliment.Tag = "suppliment"
        objfrmMastersuppliment.Text = "Supplements"
        objfrmMastersuppliment.cboSearch.Items.Clear()
        objfrmMastersuppliment.cboSearch.Items.Add("Supplement Code")
        objfrmMastersuppliment.cboSearch.Items.Add("Supplement Details")
        objfrmMastersuppliment.SecurityCheck(1014)
        objfrmMastersuppliment.Icon = My.Resources.supplements1
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub SupplimentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupplimentsToolStripMenuItem.Click
        Try
            intIntialindex = 0
            TS_supplements()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region
#Region "Payment Mode "
    ''' <summary>
    ''' Same pattern for payment modes; the search list offers "Payment Mode" and "Show In Voucher".
    ''' </summary>
    Public Sub TS_paymentmode()
        Me.Cursor = Cursors.WaitCursor
        If Not IsNothing(objfrmMasterPayment) = True Then
            If objfrmMasterPayment.IsDisposed = False Then
                objfrmMasterPayment.WindowState = FormWindowState.Normal
                objfrmMasterPayment.BringToFront()
            Else
                objfrmMasterPayment = New frmMaster
                objfrmMasterPayment.Tag = "Payment"
                objfrmMasterPayment.MdiParent = Me
                objfrmMasterPayment.Show()
            End If
        Else
            objfrmMasterPayment = New frmMaster
            objfrmMasterPayment.Tag = "Payment"
            objfrmMasterPayment.MdiParent = Me
            objfrmMasterPayment.Show()
        End If
        objfrmMasterPayment.Tag = "Payment"
        objfrmMasterPayment.Text = "Payment Mode"
        objfrmMasterPayment.cboSearch.Items.Clear()
        objfrmMasterPayment.cboSearch.Items.Add("Payment Mode")
        objfrmMasterPayment.cboSearch.Items.Add("Show In Voucher")
        objfrmMasterPayment.SecurityCheck(1015)
        objfrmMasterPayment.Icon = My.Resources.payment1
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mnupaymentmode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnupaymentmode.Click
        Try
            intIntialindex = 0
            TS_paymentmode()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region
#Region "Resort Agent"
    ''' <summary>
    ''' Same pattern for resort agents, with seven search columns from "Agent Code" to "Contact
    ''' Person".
    ''' </summary>
    Public Sub TS_ResortAgent()
        Me.Cursor = Cursors.WaitCursor
        If Not IsNothing(objfrmMasterResortAgent) = True Then
            If objfrmMasterResortAgent.IsDisposed = False Then
                objfrmMasterResortAgent.WindowState = FormWindowState.Normal
                objfrmMasterResortAgent.BringToFront()
            Else
                objfrmMasterResortAgent = New frmMaster
                objfrmMasterResortAgent.Tag = "Resortagent"
                objfrmMasterResortAgent.MdiParent = Me
                objfrmMasterResortAgent.Show()
            End If
        Else
            objfrmMasterResortAgent = New frmMaster
            objfrmMasterResortAgent.Tag = "Resortagent"
            objfrmMasterResortAgent.MdiParent = Me
            objfrmMasterResortAgent.Show()
        End If
        objfrmMasterResortAgent.Tag = "Resortagent"
        objfrmMasterResortAgent.Text = "Resort Agent"
        objfrmMasterResortAgent.cboSearch.Items.Clear()
        objfrmMasterResortAgent.cboSearch.Items.Add("Agent Code")
        objfrmMasterResortAgent.cboSearch.Items.Add("Name")
        objfrmMasterResortAgent.cboSearch.Items.Add("Atoll")
        objfrmMasterResortAgent.cboSearch.Items.Add("Phone No")
        objfrmMasterResortAgent.cboSearch.Items.Add("Fax No")
        objfrmMasterResortAgent.cboSearch.Items.Add("Email ID")
        objfrmMasterResortAgent.cboSearch.Items.Add("Contact Person")
        objfrmMasterResortAgent.SecurityCheck(1013)
        objfrmMasterResortAgent.Icon = My.Resources.R_agent
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub mnuresortagent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuresortagent.Click
        Try
            intIntialindex = 0
            TS_ResortAgent()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try

    End Sub
#End Region
#Region "TOURE OPERATOR"
    ''' <summary>
    ''' Shows the about box modally (the My.Forms default instance, as the ribbon's About does).
    ''' </summary>
    Private Sub MnuReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReservation.Click
        ' ShowDialog blocks this handler until the about box is closed.
        frmAbout.ShowDialog()
    End Sub
    ''' <summary>
    ''' Same pattern for tour operators, kept in objfrmmanuOprator with the Tag "tooroprator" and
    ''' seven search columns.
    ''' </summary>
    Public Sub TS_Touroperator()
        Me.Cursor = Cursors.WaitCursor
        If Not IsNothing(objfrmmanuOprator) = True Then
            If objfrmmanuOprator.IsDisposed = False Then
                objfrmmanuOprator.WindowState = FormWindowState.Normal
                objfrmmanuOprator.BringToFront()
            Else
                objfrmmanuOprator = New frmMaster
                objfrmmanuOprator.Tag = "tooroprator"
                objfrmmanuOprator.MdiParent = Me
                objfrmmanuOprator.Show()
            End If
        Else
            objfrmmanuOprator = New frmMaster
            objfrmmanuOprator.Tag = "tooroprator"
            objfrmmanuOprator.MdiParent = Me
            objfrmmanuOprator.Show()
        End If
        objfrmmanuOprator.Tag = "tooroprator"
        objfrmmanuOprator.Text = "Tour Operator"
        objfrmmanuOprator.cboSearch.Items.Clear()
        objfrmmanuOprator.cboSearch.Items.Add("TO Code")
        objfrmmanuOprator.cboSearch.Items.Add("TO Name")
        objfrmmanuOprator.cboSearch.Items.Add("Phone No")
        objfrmmanuOprator.cboSearch.Items.Add("Fax No")
        objfrmmanuOprator.cboSearch.Items.Add("City Name")
        objfrmmanuOprator.cboSearch.Items.Add("Email ID")
        objfrmmanuOprator.cboSearch.Items.Add("Contact Person")
        objfrmmanuOprator.SecurityCheck(1002)
        objfrmmanuOprator.Icon = My.Resources.boat1
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub MnuTourOperator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuTourOperator.Click
        Try
            intIntialindex = 0
            TS_Touroperator()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' A new settings form is made on each click and shown modally, so the field only refers to the
    ''' latest one and nothing is reused between clicks.
    ''' </summary>
    Private Sub mnuSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetting.Click
        objFrmSetting = New frmSettingss
        objFrmSetting.ShowDialog()
    End Sub

    ''' <summary>
    ''' There is no reuse check here. Every click creates another room allocation chart as an MDI
    ''' child, so clicking twice leaves two charts open and the field points only at the second.
    ''' </summary>
    Private Sub mnuRoomstatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRoomstatus.Click
        objfrmRommAllocationChart = New frmRoomAllocationChart
        objfrmRommAllocationChart.MdiParent = Me
        objfrmRommAllocationChart.Show()
    End Sub

    ''' <summary>
    ''' Modal like the settings screen; a new instance is built on each click.
    ''' </summary>
    Private Sub mnuchangepassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuchangepassword.Click
        objfrmChangePasswod = New frmChangePassword
        objfrmChangePasswod.ShowDialog()
    End Sub

    ''' <summary>
    ''' Like the room chart, each click opens a further alert window. The icon is set before Show,
    ''' so it appears from the first display.
    ''' </summary>
    Private Sub mnuAlert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAlert.Click
        objfrmAlert = New frmAlert
        objfrmAlert.MdiParent = Me
        objfrmAlert.Icon = My.Resources.alert1
        objfrmAlert.Show()
    End Sub

#Region "Resort"
    ''' <summary>
    ''' Same pattern for resorts, with seven search columns. Unlike most of the other screens, the
    ''' icon is set and the cursor reset before SecurityCheck runs, so the wait cursor is not
    ''' showing during that call.
    ''' </summary>
    Public Sub TS_resort()
        Me.Cursor = Cursors.WaitCursor
        If Not IsNothing(objfrmMasterReort) = True Then
            If objfrmMasterReort.IsDisposed = False Then
                objfrmMasterReort.WindowState = FormWindowState.Normal
                objfrmMasterReort.BringToFront()
            Else
                objfrmMasterReort = New frmMaster
                objfrmMasterReort.Tag = "resort"
                objfrmMasterReort.MdiParent = Me
                objfrmMasterReort.Show()
            End If
        Else
            objfrmMasterReort = New frmMaster
            objfrmMasterReort.Tag = "resort"
            objfrmMasterReort.MdiParent = Me
            objfrmMasterReort.Show()
        End If
        objfrmMasterReort.Tag = "resort"
        objfrmMasterReort.Text = "Resort"
        objfrmMasterReort.cboSearch.Items.Clear()
        objfrmMasterReort.cboSearch.Items.Add("Resort Code")
        objfrmMasterReort.cboSearch.Items.Add("Name")
        objfrmMasterReort.cboSearch.Items.Add("Atoll")
        objfrmMasterReort.cboSearch.Items.Add("Phone No")
        objfrmMasterReort.cboSearch.Items.Add("Fax No")
        objfrmMasterReort.cboSearch.Items.Add("Email ID")
        objfrmMasterReort.cboSearch.Items.Add("Contact Person")
        objfrmMasterReort.Icon = My.Resources.Resort1
        Me.Cursor = Cursors.Default
        objfrmMasterReort.SecurityCheck(1001)
    End Sub

    Private Sub mnuResort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResort.Click
        Try
            intIntialindex = 0
            TS_resort()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region
#Region "facilities"
    ''' <summary>
    ''' Same pattern for facilities; the Tag string is "fecilities", and frmMaster receives it as
    ''' written.
    ''' </summary>
    Public Sub TS_facility()
        Me.Cursor = Cursors.WaitCursor
        If Not IsNothing(objfrmpersonfacilities) = True Then
            If objfrmpersonfacilities.IsDisposed = False Then
                objfrmpersonfacilities.WindowState = FormWindowState.Normal
                objfrmpersonfacilities.BringToFront()
            Else
                objfrmpersonfacilities = New frmMaster
                objfrmpersonfacilities.Tag = "fecilities"
                objfrmpersonfacilities.MdiParent = Me
                objfrmpersonfacilities.Show()
            End If
        Else
            objfrmpersonfacilities = New frmMaster
            objfrmpersonfacilities.Tag = "fecilities"
            objfrmpersonfacilities.MdiParent = Me
            objfrmpersonfacilities.Show()
        End If
        objfrmpersonfacilities.Tag = "fecilities"
        objfrmpersonfacilities.Text = "Facility"
        objfrmpersonfacilities.cboSearch.Items.Clear()
        objfrmpersonfacilities.cboSearch.Items.Add("Facility Code")
        objfrmpersonfacilities.cboSearch.Items.Add("Facility Description")
        objfrmpersonfacilities.SecurityCheck(1008)
        objfrmpersonfacilities.Icon = My.Resources.facilities1
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mnufecilities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnufecilities.Click
        Try
            intIntialindex = 0
            TS_facility()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region
#Region "special request"
    ''' <summary>
    ''' Same pattern for special requests, with two search columns.
    ''' </summary>
    Public Sub TS_specialrequest()
        Me.Cursor = Cursors.WaitCursor
        If Not IsNothing(objfrmspecialrequest) = True Then
            If objfrmspecialrequest.IsDisposed = False Then
                objfrmspecialrequest.WindowState = FormWindowState.Normal
                objfrmspecialrequest.BringToFront()
            Else
                objfrmspecialrequest = New frmMaster
                objfrmspecialrequest.Tag = "specialRequest"
                objfrmspecialrequest.MdiParent = Me
                objfrmspecialrequest.Show()
            End If
        Else
            objfrmspecialrequest = New frmMaster
            objfrmspecialrequest.Tag = "specialRequest"
            objfrmspecialrequest.MdiParent = Me
            objfrmspecialrequest.Show()
        End If
        objfrmspecialrequest.Tag = "specialRequest"
        objfrmspecialrequest.Text = "Special Request"
        objfrmspecialrequest.cboSearch.Items.Clear()
        objfrmspecialrequest.cboSearch.Items.Add("Special Request Code")
        objfrmspecialrequest.cboSearch.Items.Add("Special Request Description")
        objfrmspecialrequest.SecurityCheck(1010)
        ' Here the cursor is reset before the icon is assigned, while the other screens set the
        ' icon first.
        Me.Cursor = Cursors.Default
        objfrmspecialrequest.Icon = My.Resources.specialReq1

    End Sub

    Private Sub olStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles olStripMenuItem.Click
        Try
            intIntialindex = 0
            TS_specialrequest()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' objfrmlogoff is not created in this handler, so it must already hold a form when Exit is
    ''' chosen. There is no Try here. The dialog result is not read, so Nikon.Dispose runs on every
    ''' return from the dialog.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        objfrmlogoff.ShowDialog()
        Nikon.Dispose()
    End Sub

#Region "clienthandling"
    ''' <summary>
    ''' Hands the connection settings, the processing date and the session values to the client
    ''' handling component. It then shows the component owned by this window and releases it.
    ''' </summary>
    Public Sub TS_Clienthandling()
        ' A new component is made on every call, so no state from an earlier client-handling
        ' session is carried over by this object.
        Dim objClientHandling As New ClientHandling.clsClient
        ' The wait cursor is set after the component is constructed. It is cleared only once show
        ' has returned and the component is released.
        Me.Cursor = Cursors.WaitCursor
        With objClientHandling
            ' All connection and session values are assigned before show is called, so they are in
            ' place when the component opens.
            .Server = server
            .database = resdatabase
            .password = respassword
            .userid = resuserid
            .dtProcessDate = dtmProductDateR
            ' With VB's default integer overflow checking, CType to Short raises OverflowException
            ' if the id is held in a wider type and is above 32767, for example 40000. Because
            ' this method has no Try, that leaves the wait cursor set and the exception goes to
            ' the caller.
            .gintCompanyID = CType(intCompanyID, Short)
            .gintUserID = CType(intUserID, Short)
            .strMsgboxCaption = GStrMsgBoxCaption
            .strProjectKey = strProjectCode
            .show(Me)
            ' Clearing the variable inside With does not cut the block off from the object. With
            ' evaluates objClientHandling once and keeps that object for any members that follow,
            ' although none do.
            objClientHandling = Nothing
        End With
        ' Reached only when show returns without throwing.
        Me.Cursor = Cursors.Default
    End Sub
#End Region


#End Region
#End Region

End Class
