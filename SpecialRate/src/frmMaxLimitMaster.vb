''' <summary>
''' Lists each company's maximum room rates in a grid and lets the user add, edit or delete them.
''' populateGrid runs the query through objclsComnRes, then sets widths, captions, hidden ID columns
''' and read-only cells by column position. The new and edit paths set the shared Strmode,
''' intGridIndex and blnFirstTimeLoad, then open a fresh frmMaxValue modally. Delete removes the
''' record keyed by the hidden MaxLimitID column and reloads the grid.
''' </summary>
Public Class frmMaxLimitMaster
    ''' <summary>
    ''' Holds the text of the most recent grid query.
    ''' </summary>
    Private strSql As String
    ''' <summary>
    ''' Activated fires each time the form regains focus, so focus always goes back to the new
    ''' button.
    ''' </summary>
    Private Sub frmMaxLimitMaster_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdnew.Focus()
    End Sub
    Private Sub frmMaxLimitMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        cmdnew.Focus()
        populateGrid()
        ' A GintMode of 0 shows the rates1 icon, and any other value shows special_rate.
        If GintMode = 0 Then
            Me.Icon = My.Resources.Resources.rates1
        Else
            Me.Icon = My.Resources.Resources.special_rate
        End If

    End Sub
    Public Sub populateGrid()
        ' The left outer joins keep a limit row even when its resort, category or market has no
        ' match, and the name is then empty. Every join and the filter also match on CompanyID.
        ' The SELECT order fixes the column indices used below: 0 Market, 1 ResortName, 2
        ' RoomCategory, 3 MaximumRate, 4 to 7 the IDs, with 7 being MaxLimitID. Rows come newest
        ' MaxLimitID first.
        strSql = " select M.MarketName Market, R.Name ResortName, RC.RoomCategoryDescription RoomCategory, " & _
 "  RRM.MaximumRate,M.MarketID,R.ResortID,RC.RoomCategoryID,MaxLimitID " & _
 " from ResortRoomMaxLimit RRM " & _
 " Left outer join Resort R on R.ResortID = RRM.ResortID and R.CompanyID = RRM.CompanyID " & _
 " Left outer join RoomCategory RC on RC.RoomCategoryID = RRM.RoomCatID and RC.CompanyID = RRM.CompanyID " & _
 " Left outer join Market M on M.MarketID = RRM.MarketID " & _
 " and M.CompanyID = RRM.CompanyID " & _
 " Where RRM.CompanyID = " & GintCompanyID & " Order by MaxLimitID DESC "
        ugMasterGrid.DataSource = objclsComnRes.fnReturnDataTable(strSql)
        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Width = 150
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 225
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 200
        ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Resort Name"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Room Category"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Max Rate"
        ' Columns 4 to 7 are hidden but stay in each row, so delete can still read MaxLimitID from
        ' Cells(7).
        ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Hidden = True
        ' A click selects the whole row, and the visible columns are set to NoEdit, so the grid is
        ' display-only.
        ugMasterGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        ugMasterGrid.DisplayLayout.Bands(0).Columns(3).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        ' After each reload the first row is selected, if there is one.
        If ugMasterGrid.Rows.Count > 0 Then
            ugMasterGrid.Rows(0).Selected = True
        End If

    End Sub
    Private Sub cmdnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnew.Click
        ' The shared mode and first-load flag are set before the modal ShowDialog, so they are in
        ' place while the new frmMaxValue is open.
        Strmode = "new"
        objFrmMaxValue = New frmMaxValue
        blnFirstTimeLoad = True
        objFrmMaxValue.ShowDialog()
    End Sub
    Private Sub CmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEdit.Click
        ' On an empty grid, Edit does nothing.
        If ugMasterGrid.Rows.Count = 0 Then
            Exit Sub
        End If

        editGrid()

    End Sub
    Private Sub editGrid()
        objFrmMaxValue = New frmMaxValue
        Strmode = "edit"
        ' Stores the active row's position in the shared intGridIndex for the dialog that opens
        ' next.
        intGridIndex = ugMasterGrid.ActiveRow.Index
        blnFirstTimeLoad = True
        objFrmMaxValue.ShowDialog()
    End Sub
    Private Sub ugMasterGrid_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugMasterGrid.DoubleClickRow
        ' Sets the same shared values as editGrid, in a different order, before opening the
        ' dialog.
        intGridIndex = ugMasterGrid.ActiveRow.Index
        objFrmMaxValue = New frmMaxValue
        blnFirstTimeLoad = True
        Strmode = "edit"
        objFrmMaxValue.ShowDialog()
    End Sub
    Private Sub CmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDelete.Click
        If ugMasterGrid.Rows.Count > 0 Then
            ' The record is removed only when the user answers Yes.
            If CaldanixMessageBox.CaldanixMsgBox.Show("Do you want to delete ?", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.mcYesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Question) = DialogResult.Yes Then
                ' The record is found by company and the MaxLimitID in hidden column 7. The mode
                ' then resets to new, and the grid reloads so the row is gone.
                objclsComnRes.fnUpdateSelectedRecord("Delete from ResortRoomMaxLimit where CompanyID = " & GintCompanyID & " and MaxLimitID = " & ugMasterGrid.ActiveRow.Cells(7).Value)
                Strmode = "new"
                populateGrid()
            End If
        End If
    End Sub
    Private Sub ugMasterGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugMasterGrid.KeyDown
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then
            cmdnew.Focus()
        End If
        ' Enter edits only when the grid has rows.
        If e.KeyCode = Keys.Enter AndAlso ugMasterGrid.Rows.Count > 0 Then
            editGrid()
        End If
    End Sub
    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub
End Class
