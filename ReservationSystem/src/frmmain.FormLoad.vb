' Sets up the main reservation window when it loads. The Load handler calls main(), then stops the
' whole application if strVersion is blank afterwards. Otherwise it disables every toolbar tool
' except a few account-level ones, gives each known tool its small icon, and customizes the menu.
' It then loads search, opens the front page as a child window, and reads the user's alert rights
' to set the Alert tool and CMS_Alert, possibly opening the alert window. Any exception in these
' steps is logged and shown, and the form then closes.
#Region "Import Namespace"
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Windows.Forms
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinToolbars
Imports ReportGraphSelection
Imports CommonModule
Imports viewbooking
Imports CaldanixMessageBox
Imports ElriTec
#End Region '' End of Region

Partial Public Class frmmain
    Inherits System.Windows.Forms.Form

#Region "Declaration"
#End Region '' End of Region

#Region "Form Events"


    ''' <summary>
    ''' The steps run in a fixed order: the version check, then tool disabling, then icons and menu
    ''' customization, then the front page, then the alert rights. The alert step therefore gets the
    ''' last word on the Alert tool's enabled state.
    ''' </summary>
    Private Sub frmmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' strVersion is tested right after this call, so its value at that point decides
            ' whether the application keeps running.
            main()
            ' An empty or all-blank version goes to the shutdown branch; any other text skips it,
            ' since the true branch is empty.
            If Not Trim(strVersion) = "" Then
            Else
                ' The form is hidden first, so the message box appears without the half-loaded
                ' main window behind it.
                Me.Visible = False
                CaldanixMsgBox.Show("Unable to load Reservation without Version. Please contact CALDANIX Support.", "Albatross", CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.CYError)
                ' The form is closed and Nikon disposed before End, because End stops the process
                ' at once and nothing after it in this handler runs.
                Me.Close()
                objfrmMain.Nikon.Dispose()
                End
            End If
            Dim i As Integer
            ' The loop starts at index 1, so the tool at index 0 keeps the enabled state it
            ' already had.
            For i = 1 To ultratoolbarsmanager1.tools.Count - 1
                ' A tool stays as it is only if its key is one of these five; every other key is
                ' disabled. For example, "Rates" is disabled, while "Settings" and "Change
                ' Company" stay unchanged.
                If Not ultratoolbarsmanager1.Tools(i).Key = "Change Password" And Not ultratoolbarsmanager1.Tools(i).Key = "Prefix" And Not ultratoolbarsmanager1.Tools(i).Key = "Settings" And _
                Not ultratoolbarsmanager1.Tools(i).Key = "Import Contacts From Outlook" And Not ultratoolbarsmanager1.Tools(i).Key = "Change Company" Then

                    ' This gives a locked-down starting toolbar; later steps such as the alert
                    ' check below turn individual tools back on.
                    ultratoolbarsmanager1.Tools(i).SharedProps.Enabled = False
                End If

            Next i

            ' Each tool is looked up by its exact key, so these strings must match the keys
            ' defined on the toolbar, including spellings such as "Romm Category" and "Graphss". A
            ' lookup that throws ends up in the Catch, which closes the form.
            Me.UltraToolbarsManager1.Tools("market").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.market1
            Me.UltraToolbarsManager1.Tools("country").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.country
            Me.UltraToolbarsManager1.Tools("city").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.city
            Me.UltraToolbarsManager1.Tools("Tour Operator").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.boat
            Me.UltraToolbarsManager1.Tools("Resort").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.Resort
            Me.UltraToolbarsManager1.Tools("Resort Agent").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.R_agent1
            Me.UltraToolbarsManager1.Tools("Room Type").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.roomtype
            Me.UltraToolbarsManager1.Tools("Romm Category").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.roomcategory
            Me.UltraToolbarsManager1.Tools("Meal Plan").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.mealplan
            Me.UltraToolbarsManager1.Tools("Transfer Type").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.Transfer
            Me.UltraToolbarsManager1.Tools("Facility").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.facilities
            Me.UltraToolbarsManager1.Tools("Supplements").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.supplements
            Me.UltraToolbarsManager1.Tools("Special Request").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.specialReq
            Me.UltraToolbarsManager1.Tools("Payment Mode").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.payment
            Me.UltraToolbarsManager1.Tools("Person Type").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.Person
            Me.UltraToolbarsManager1.Tools("Sales Person").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.salesperson
            Me.UltraToolbarsManager1.Tools("Contacts").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.contracts
            Me.UltraToolbarsManager1.Tools("Flight Shedule").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.flight
            Me.UltraToolbarsManager1.Tools("Import Contacts From Outlook").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.updatebookingrates
            Me.UltraToolbarsManager1.Tools("Rates").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.rates1
            Me.UltraToolbarsManager1.Tools("Special Rates").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.special_rate1
            Me.UltraToolbarsManager1.Tools("Resort Contracts").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.ResortContract
            Me.UltraToolbarsManager1.Tools("T/O Contracts").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.toperatorContract
            Me.UltraToolbarsManager1.Tools("Reservation").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.reserve
            Me.UltraToolbarsManager1.Tools("Client Handling").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.clienthandling
            Me.UltraToolbarsManager1.Tools("Resort Request").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.resortrequest
            Me.UltraToolbarsManager1.Tools("Ticket Handling").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.ticket
            Me.UltraToolbarsManager1.Tools("T/O confirm").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.toconfirm
            Me.UltraToolbarsManager1.Tools("Voucher").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.vouchers
            Me.UltraToolbarsManager1.Tools("Update Booking Rates").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.updatebookingrates
            Me.UltraToolbarsManager1.Tools("View Booking").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.search
            Me.UltraToolbarsManager1.Tools("View Client Handling").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.ViewAll
            Me.UltraToolbarsManager1.Tools("Room Status").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.chart
            Me.UltraToolbarsManager1.Tools("Graphs").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.graphs_menu
            Me.UltraToolbarsManager1.Tools("Alert").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.alert
            Me.UltraToolbarsManager1.Tools("Prefix").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.prefix
            Me.UltraToolbarsManager1.Tools("Settings").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.Master
            Me.UltraToolbarsManager1.Tools("Change Password").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.pass
            ' Pairs of keys such as "Graphs"/"Graphss" and "Reports"/"Reportss" are separate tools
            ' that receive the same image.
            Me.UltraToolbarsManager1.Tools("Graphss").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.graphs_menu
            Me.UltraToolbarsManager1.Tools("Room Statuss").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.chart
            Me.UltraToolbarsManager1.Tools("Reportss").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.report
            Me.UltraToolbarsManager1.Tools("Reports").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.report
            Me.UltraToolbarsManager1.Tools("Stop sales").SharedProps.AppearancesSmall.Appearance.Image = My.Resources._stop1
            Me.UltraToolbarsManager1.Tools("Change Company").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.ResortContract
            Me.UltraToolbarsManager1.Tools("Resort Occupancy").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.resortOccpancy
            Me.UltraToolbarsManager1.Tools("Resort Occupancyy").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.resortoccpancy

            ''Code added for menu customization
            CustomizeMenu()
            ''End of code for menu cusotmization

            loadsearch()
            ' The MdiParent is set before Show so the front page opens inside this window rather
            ' than as a separate top-level form.
            frmFrontPage.MdiParent = Me
            frmFrontPage.Show()
            ' This reads the FunctionRights text for the current company and user for interface
            ' 1829. The letters tested below decide how the Alert tool behaves.
            strAlert = objclscommRes.fnReturnField("select FunctionRights from userrightsdetails where companyid = " & GintCompanyID & " and userid = " & GintUserID & " and Interfaceid = 1829")
            ' The checks run in order, so the first letter found wins. Text containing both "S"
            ' and "N" takes this branch. If none of the three letters is present, neither the tool
            ' nor CMS_Alert is changed.
            If strAlert.Contains("S") Then

                ' On "S", a new alert window is created and opened as a child of this form, and
                ' both alert entry points are enabled.
                objfrmAlert = New frmAlert()
                ultratoolbarsmanager1.Tools("Alert").SharedProps.Enabled = True
                CMS_Alert.Enabled = True
                objfrmAlert.MdiParent = Me
                objfrmAlert.Icon = My.Resources.alert1
                objfrmAlert.Show()
            ElseIf strAlert.Contains("N") Then
                ultratoolbarsmanager1.Tools("Alert").SharedProps.Enabled = False
                CMS_Alert.Enabled = False
            ElseIf strAlert.Contains("Y") Then
                ultratoolbarsmanager1.Tools("Alert").SharedProps.Enabled = True
                CMS_Alert.Enabled = True
            End If
        Catch ex As Exception
            ' The log entry records the company, user, interface, this form's Tag and the
            ' exception, under the shared caption.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            ' Closing here means a failure anywhere in loading leaves no partly set-up main window
            ' on screen.
            Me.Close()
        End Try

    End Sub
#End Region '' End of Region

End Class

'********************************************************************************************************
'                                            END OF THE CODING
'********************************************************************************************************
