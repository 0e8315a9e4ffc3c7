' Checks the chosen options and date range on the room allocation chart form, then rebuilds the
' resort status and tour operator grids shown on two tabs of ugStatusTab. cmdOK_Click sets
' intExitflag to 0 before calling populateGrid and stops if the flag comes back as 1. populateGrid
' decides which tab stays visible from the listed room categories and the chosen tour operator.
' After filling, every column of both grids is disabled so the chart can only be viewed.
#Region "Imports"
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports System.Drawing.Font
Imports System.DBNull
#End Region

Partial Public Class frmRoomAllocationChart
    Inherits System.Windows.Forms.Form

    Private WithEvents dtpFromDate As System.Windows.Forms.DateTimePicker
    Private WithEvents dtpToDate As System.Windows.Forms.DateTimePicker
    Public WithEvents lstRoomcategory As System.Windows.Forms.ListView
    Public WithEvents _lvwRoomCategory_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwRoomCategory_ColumnHeader_2 As System.Windows.Forms.ColumnHeader

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        blformActive = True
        ' The request is refused only when both are absent, no room categories listed and no tour
        ' operator chosen; either one alone is enough to go on.
        If (lstRoomcategory.Items.Count = 0 And cboTouroperator.SelectedIndex = -1) Then
            CaldanixMessageBox.CaldanixMsgBox.Show("No data is present for the selected options", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Cy_OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Cy_Critical)
            cboResort.Text = ""
            ugStatusTab.Visible = False
            Exit Sub
        End If

        If dtpFromDate.Value > dtpToDate.Value Then
            CaldanixMessageBox.CaldanixMsgBox.Show("No data is present for the selected date range", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Cy_OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Cy_Critical)
            ugStatusTab.Visible = False
            Exit Sub

        End If

        ' Both tabs are shown first so that populateGrid can hide whichever one has no data for
        ' this run.
        ugStatusTab.Tabs(0).Visible = True
        ugStatusTab.Tabs(1).Visible = True

        intExitflag = 0
        populateGrid()
        If intExitflag = 1 Then
            Exit Sub
        End If
        intExitflag = 0
        ' With no resort chosen, the tour operator tab is brought forward and its grid focused.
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


        If ugResortStatus.Rows.Count > 0 Then


            ' Disabling every column of band 0 makes each cell read-only; this runs only when the
            ' grid has rows.
            intCellCnt = ugResortStatus.DisplayLayout.Bands(0).Columns.Count

            For i = 0 To intCellCnt - 1
                ugResortStatus.DisplayLayout.Bands(0).Columns(i).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
            Next

        End If

        If ugTourOperator.Rows.Count > 0 Then

            intCellCnt = ugTourOperator.DisplayLayout.Bands(0).Columns.Count

            For i = 0 To intCellCnt - 1
                ugTourOperator.DisplayLayout.Bands(0).Columns(i).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
            Next

        End If
        blnLoad = True
    End Sub

    Private Sub populateGrid()

        ' Binding a new empty DataTable and resetting band 0 clears rows and column layout left
        ' from the previous run.
        ugResortStatus.DataSource = New DataTable
        ugResortStatus.DisplayLayout.Bands(0).Reset()

        ugTourOperator.DataSource = New DataTable
        ugTourOperator.DisplayLayout.Bands(0).Reset()

        ' With room categories present, the tour operator tab is hidden here and shown again below
        ' only if an operator is chosen.
        If lstRoomcategory.Items.Count = 0 Then
            ugStatusTab.Tabs(0).Visible = False
        Else
            ugStatusTab.Tabs(1).Visible = False
            resortGridSettings()
            fillResortGridValues()
        End If
        If cboTouroperator.SelectedIndex <> -1 Then
            ugStatusTab.Tabs(1).Visible = True
            operatorGridSettings()

            ' A flag of 1 here skips filling operator values, and cmdOK_Click then exits early.
            If intExitflag = 0 Then
                fillOperatorGridValues()
            End If
        Else
            ugStatusTab.Tabs(1).Visible = False


        End If
    End Sub

End Class
