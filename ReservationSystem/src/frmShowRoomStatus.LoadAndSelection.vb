' Sets up the room status form and keeps its selection controls in step with the results shown.
' Loading fills the tour operator and resort combos for the current company while strComboFlag is
' 0, so the SelectedIndexChanged handlers do nothing until both are filled. Choosing a resort
' fills the room category list for that resort. Any change to the resort or tour operator hides
' the status tab, clears the category text and hides the full-screen button, so results from an
' earlier selection are not left on screen. Enter moves focus from resort to tour operator, ChkRC,
' the category list and OK, while the full-screen and close buttons switch the status tab between
' a whole-form layout and a fixed layout.
Option Strict Off
Option Explicit On
Imports CommonModule

Partial Public Class frmShowRoomStatus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This runs on every activation, not only the first, so returning to this form puts focus back
    ''' on the from-date picker.
    ''' </summary>
    Private Sub frmShowRoomStatus_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        dtpFromDate.Select()
    End Sub

    Private Sub frmRoomStatus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Character code 27 is the Escape character and equals Keys.Escape, so an Escape keypress
        ' that reaches the form closes it without logging, unlike cmdCancel.
        If Asc(e.KeyChar) = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmRoomStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ugTxtRoomCategory.Text = ""
        ugStatusTab.Visible = False 'Status Tab are for to display multiple Resorts status details in different tab 
        cmdFullScreen.Visible = False 'cmdFullScreen button is used to maximize the Resort Status form 
        Text = "Room Status" & "-" & strCompany
        ChkRC.Checked = True
        ' Both dates start at the global process date, which gives a one-day range until the user
        ' changes them.
        dtpFromDate.Value = gdtProcessDate
        dtpToDate.Value = gdtProcessDate
        lstRoomcategory.Items.Clear()
        strComboFlag = 0 ' This flag is used to change the ComboBox_SelectedIndexChanged Event When formLoad
        ' Only tour operators of the current company with an ID above 0 and StopSales of 0 or null
        ' are listed, ordered by name.
        objclscommRes.PopulateComboMultipleTable(cboTouroperator, "SELECT DISTINCT TOID, TOName, StopSales, CompanyID FROM dbo.TourOperator  WHERE ((StopSales = 0) OR (StopSales IS NULL)) AND (TOID > 0) AND (CompanyID = " & GintCompanyID & ") order by toname")
        objclscommRes.PopulateComboMultipleTable(cboResort, "SELECT DISTINCT ResortID, Name FROM Resort where companyid =  " & GintCompanyID & "order by name")
        strComboFlag = 1 'Strcomboflag is changed to 1 so that the ComboBox_Selectedindexedchanged event will raised
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Records a direct exit for the current user and company before closing.
        objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, ClsCommonDB.Activity.DirectExit, Me, "None", "None")
        Me.Close()
    End Sub
#Region "Leave & keyPress events"
    Private Sub dtpFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpFromDate.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub cboTouroperator_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub dtpToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpToDate.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub cmdOK_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdOK.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub

#End Region

    Private Sub cboResort_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboResort.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboTouroperator.Focus()
        End If
        ' Backspace or Delete discards the room categories loaded for the previous resort, because
        ' the resort text is being edited away.
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            lstRoomcategory.Items.Clear() ' Remove all Items from the ListView
            ugStatusTab.Visible = False 'hiding the StatusTab and TxtRoomCategory
            ugTxtRoomCategory.Text = ""
        End If
    End Sub

    Private Sub cboResort_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboResort.KeyPress
        ' Every key typed into the resort combo, not only Enter, discards the category list and
        ' hides the results, after the shared helper has handled Enter navigation.
        objclscommGen.EnterKeyNavigate(eventArgs)
        lstRoomcategory.Items.Clear() ' Remove all Items from the ListView
        ugStatusTab.Visible = False 'hiding the StatusTab and TxtRoomCategory
        ugTxtRoomCategory.Text = ""
        cmdFullScreen.Visible = False
    End Sub

    Private Sub cboResort_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboResort.SelectedIndexChanged
        If strComboFlag = 1 Then
            ' The list shows the room categories joined to the selected resort within the company,
            ' in the order of the resort's DOrder column.
            objclscommRes.fnInsertListView(lstRoomcategory, "SELECT  TOP 100 PERCENT Rc.RoomCategoryDescription,Rc.RoomCategoryID " & _
            "FROM         dbo.RoomCategory Rc INNER JOIN dbo.ResortRoomCategory rrc ON Rc.CompanyID = rrc.Companyid AND Rc.RoomCategoryID = rrc.RoomCategoryId" & _
            " WHERE     (Rc.CompanyID = " & intCompanyID & " ) AND (rrc.ResortID =" & cboResort.SelectedValue & ") ORDER BY rrc.DOrder", 2)
            ugStatusTab.Visible = False 'hiding the StatusTab and TxtRoomCategory
            ugTxtRoomCategory.Text = ""
            cmdFullScreen.Visible = False
        End If
    End Sub

    Private Sub cboTouroperator_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTouroperator.KeyDown
        If e.KeyCode = Keys.Enter Then
            ChkRC.Focus()
        End If
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            ugStatusTab.Visible = False 'hiding the StatusTab and TxtRoomCategory
            ugTxtRoomCategory.Text = ""
            cmdFullScreen.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Unlike the resort combo, changing the tour operator does not reload the categories; it only
    ''' hides the results.
    ''' </summary>
    Private Sub cboTouroperator_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTouroperator.SelectedIndexChanged
        If strComboFlag = 1 Then
            ugStatusTab.Visible = False 'hiding the StatusTab and TxtRoomCategory
            ugTxtRoomCategory.Text = ""
            cmdFullScreen.Visible = False
        End If
    End Sub

    Private Sub ChkRC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ChkRC.KeyDown
        If e.KeyCode = Keys.Enter Then
            lstRoomcategory.Focus()
        End If
    End Sub

    Private Sub lstRoomcategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstRoomcategory.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdOK.Focus()
        End If
    End Sub

    Private Sub cmdFullScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFullScreen.Click
        ' It maximize the ResortStatus View with the Status Details of Selected ResortName and ResortRoomCategory 
        objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, ClsCommonDB.Activity.cmdFullScreen_Click, Me, "None", "None")
        ' The current size is saved in form fields before the tab is stretched, so cmdClose can
        ' use it when restoring.
        intTabHeight = ugStatusTab.Height
        intTabWidth = ugStatusTab.Width
        ' Tab captions switch to the selected resort and tour operator names only when a selection
        ' exists; otherwise the current captions stay.
        If cboResort.SelectedIndex <> -1 Then
            ugStatusTab.Tabs(0).Text = strResortName
        End If
        If cboTouroperator.SelectedIndex <> -1 Then
            ugStatusTab.Tabs(1).Text = strTOName
        End If
        ugStatusTab.Location = New System.Drawing.Point(0, 0)
        ugStatusTab.Width = Me.Width
        ' For example, a form 768 pixels high gives a tab 730 high and grids 700 high, since each
        ' grid is 30 pixels shorter than the tab.
        ugStatusTab.Height = Me.Height - 38
        cmdClose.Location = New System.Drawing.Point(900, 0)
        ugResortStatus.Width = ugStatusTab.Width
        ugResortStatus.Height = ugStatusTab.Height - 30
        ugResortStatus.Left = ugStatusTab.Left

        ugTourOperator.Width = ugStatusTab.Width
        ugTourOperator.Height = ugStatusTab.Height - 30
        ugTourOperator.Left = ugStatusTab.Left
        ' The selection groups are hidden so the stretched tab fills the form, and cmdClose
        ' becomes the way back to the normal view.
        GroupRoomStatus.Visible = False
        GroupDetails.Visible = False
        cmdClose.Visible = True
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Back to the Normal View of the ResortStatus after maximize
        objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, ClsCommonDB.Activity.cmdClose_Click, Me, "None", "None")
        ' The saved height is applied first, but the Size assignment that follows replaces it, so
        ' the tab returns to 754 by 615 at 252,107 whatever size it had before.
        ugStatusTab.Height = intTabHeight
        ugStatusTab.Size = New Size(754, 615)
        ugStatusTab.Location = New System.Drawing.Point(252, 107)

        ugResortStatus.Size = New Size(746, 585)
        ugTourOperator.Size = New Size(746, 585)

        GroupRoomStatus.Visible = True
        cmdClose.Visible = False
        GroupDetails.Visible = True
        ' Captions go back to the generic labels used in the normal view.
        ugStatusTab.Tabs(0).Text = "Resort Status"
        ugStatusTab.Tabs(1).Text = "T/O Status"
    End Sub
End Class
