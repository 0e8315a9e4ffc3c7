' Handles the view command of a room status form by logging the activity, clearing both result
' grids and checking the selection and date range. It then fills a resort grid, a tour operator
' grid or both, and shows the tab control that holds them. cmdOK_Click calls populateGrid, which
' shows only the tabs whose inputs exist. The two routines share intExitflag: it is set to 0
' before the call, the operator fill runs only while it is still 0, and cmdOK_Click stops early if
' it reads 1 afterwards. The selected resort and tour operator names are then stored in
' strResortName and strTOName.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports ClsReservationNightAudit
Imports CommonModule.clsCommon
Imports CommonModule.CommonUtility

Partial Public Class frmShowRoomStatus
    Inherits System.Windows.Forms.Form

    Private WithEvents dtpFromDate As System.Windows.Forms.DateTimePicker
    Private WithEvents dtpToDate As System.Windows.Forms.DateTimePicker
    Public WithEvents lstRoomcategory As System.Windows.Forms.ListView
    Public WithEvents _lvwRoomCategory_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwRoomCategory_ColumnHeader_2 As System.Windows.Forms.ColumnHeader

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, CommonModule.ClsCommonDB.Activity.RoomStatuspopulated, Me, "None", "None")

        'code optimised
        'To reset the grid while again view button pressed'
        If ugResortStatus.Rows.Count > 0 Then
            ' Rows are deleted from last to first so each removal leaves the indexes still to
            ' visit unchanged, and Delete(False) suppresses the confirmation prompt.
            For i = ugResortStatus.Rows.Count - 1 To 0 Step -1
                ugResortStatus.Rows(i).Delete(False)
            Next
            ' Resetting band 0 drops the previous column layout, so the settings routine rebuilds
            ' it for the new data.
            ugResortStatus.DisplayLayout.Bands(0).Reset()
        End If
        If ugTourOperator.Rows.Count > 0 Then
            For i = ugTourOperator.Rows.Count - 1 To 0 Step -1
                ugTourOperator.Rows(i).Delete(False)
            Next
            ugTourOperator.DisplayLayout.Bands(0).Reset()
        End If

        'end of code optimised
        If lstRoomcategory.Items.Count = 0 And cboTouroperator.SelectedIndex = -1 Then
            ' The query is rejected only when both inputs are empty. An empty category list with
            ' an operator selected passes and shows just tab 1.
            FiesMessageBox.FiesMsgBox.Show("No data is present for the selected options", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOk, FiesMessageBox.FiesMsgBox.CYIcon.CYInformation)
            cboResort.Text = ""
            ugStatusTab.Visible = False
            Exit Sub
        ElseIf dtpFromDate.Value > dtpToDate.Value Then
            FiesMessageBox.FiesMsgBox.Show("No data is present for the selected date range", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOk, FiesMessageBox.FiesMsgBox.CYIcon.CYInformation)
            ugStatusTab.Visible = False
            Exit Sub
        Else
            ' The form's From and To labels receive the dates only after both checks have passed.
            LblFromdate.Text = CType(dtpFromDate.Value, String)
            lblToDate.Text = CType(dtpToDate.Value, String)
        End If
        ' Both tabs are shown first, and populateGrid then hides any tab whose input is missing.
        ugStatusTab.Tabs(0).Visible = True
        ugStatusTab.Tabs(1).Visible = True
        intExitflag = 0
        populateGrid()
        If intExitflag = 1 Then
            Exit Sub
        End If
        intExitflag = 0
        ' With no resort selected only operator data can exist, so that tab is selected and
        ' focused.
        If cboResort.SelectedIndex = -1 Then
            ugStatusTab.Tabs(1).Selected = True
            ugTourOperator.Focus()
        Else
            ugStatusTab.Tabs(0).Selected = True
        End If

        ugStatusTab.Visible = True

        cmdFullScreen.Visible = True

        If cboResort.SelectedIndex <> -1 Then
            strResortName = cboResort.SelectedItem.row(1)
        Else
            cboResort.Text = ""
        End If
        If cboTouroperator.SelectedIndex <> -1 Then
            strTOName = cboTouroperator.SelectedItem.row(1)
        Else
            cboTouroperator.Text = ""
        End If

    End Sub
    Private Sub populateGrid()
        If lstRoomcategory.Items.Count = 0 Then
            ugStatusTab.Tabs(0).Visible = False
        Else
            ' Tab 1 is hidden here but shown again below if a tour operator is selected.
            ugStatusTab.Tabs(1).Visible = False
            resortGridSettings()
            fillResortGridValues()
        End If

        If cboTouroperator.SelectedIndex = -1 Then
            ugStatusTab.Tabs(1).Visible = False
        Else
            ugStatusTab.Tabs(1).Visible = True
            operatorGridSettings()
            ' The operator grid is filled only if intExitflag is still 0 after
            ' operatorGridSettings.
            If intExitflag = 0 Then
                fillOperatorGridValues()
            End If
        End If
    End Sub
End Class
