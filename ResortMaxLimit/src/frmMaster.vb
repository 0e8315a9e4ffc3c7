''' <summary>
''' Grid of maximum room rates for the current company. strMode, intGridIndex and blnFirstTimeLoad
''' are set before each frmResortRoomMaxLimit dialog opens.
''' </summary>
Public Class frmMaster
    Private strSql As String
    ''' <summary>
    ''' Runs on every activation, including when a frmResortRoomMaxLimit dialog closes and this form
    ''' gets focus back, so the New button always has focus at that point.
    ''' </summary>
    Private Sub frmMaster_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdnew.Focus()
    End Sub
    Private Sub frmMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        cmdnew.Focus()
        populateGrid()
    End Sub
    Public Sub populateGrid()
        ' The left joins keep a limit even when its market, resort or category is missing, and
        ' that name shows blank. Newest MaxLimitID comes first. frmResortRoomMaxLimit reads the
        ' columns by position: 2 category, 3 rate, 4 market id, 5 resort id, 7 MaxLimitID.
        strSql = " select M.MarketName Market, R.Name ResortName, RC.RoomCategoryDescription RoomCategory, " & _
 "  RRM.MaximumRate,M.MarketID,R.ResortID,RC.RoomCategoryID,MaxLimitID " & _
 " from ResortRoomMaxLimit RRM " & _
 " Left outer join Resort R on R.ResortID = RRM.ResortID and R.CompanyID = RRM.CompanyID " & _
 " Left outer join RoomCategory RC on RC.RoomCategoryID = RRM.RoomCatID and RC.CompanyID = RRM.CompanyID " & _
 " Left outer join Market M on M.MarketID = RRM.MarketID " & _
 " and M.CompanyID = RRM.CompanyID " & _
 " Where RRM.CompanyID = @CompanyID Order by MaxLimitID DESC "
        ' The command runs on the shared connection, which OpenConnection has just closed and
        ' reopened. The company id goes in as a parameter, so only the current company's limits
        ' are read.
        Dim cmd As New SqlClient.SqlCommand(strSql, OpenConnection())
        cmd.Parameters.AddWithValue("@CompanyID", GintCompanyID)
        Dim dt As New DataTable
        Dim adpt As New SqlClient.SqlDataAdapter(cmd)
        adpt.Fill(dt)
        ugMasterGrid.DataSource = dt
        ' Only the four named columns get widths and captions. Columns 4 to 7 (market id, resort
        ' id, category id, MaxLimitID) are hidden but keep their positions, so the edit dialog and
        ' Delete can still read them by index.
        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Width = 150
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 225
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 200
        ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Width = 100
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Resort Name"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Room Category"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Max Rate"
        ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Hidden = True
        ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Hidden = True
        ' A click selects the whole row, and the visible columns cannot be edited. Changes to a
        ' limit go through the dialog, not through the grid cells.
        ugMasterGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        ugMasterGrid.DisplayLayout.Bands(0).Columns(0).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        ugMasterGrid.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        ugMasterGrid.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        ugMasterGrid.DisplayLayout.Bands(0).Columns(3).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        ' Selects and activates the first row, which is the newest limit because of the descending
        ' order. Edit and Delete work on ActiveRow, so after a load they act on that row until the
        ' user picks another.
        If ugMasterGrid.Rows.Count > 0 Then
            ugMasterGrid.Rows(0).Selected = True
            ugMasterGrid.Rows(0).Activated = True
        End If

    End Sub
    ''' <summary>
    ''' The shared connection of objclsComnRes, reopened as ClsCommonDB does before each command, so a
    ''' reader left open on it does not block the next command.
    ''' </summary>
    Private Function OpenConnection() As SqlClient.SqlConnection
        Dim con As SqlClient.SqlConnection = objclsComnRes.ConString()
        If con.State = ConnectionState.Open Then
            con.Close()
        End If
        con.Open()
        Return con
    End Function
    Private Sub cmdnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnew.Click
        ' The dialog reads strMode and blnFirstTimeLoad when it opens, so both must be set before
        ' ShowDialog. In "new" mode intGridIndex is left as it was.
        strMode = "new"
        objFrmMaxLimit = New frmResortRoomMaxLimit
        blnFirstTimeLoad = True
        objFrmMaxLimit.ShowDialog()
    End Sub
    Private Sub CmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEdit.Click
        ' editGrid reads ActiveRow.Index, so the Edit button does nothing when the grid is empty.
        If ugMasterGrid.Rows.Count = 0 Then
            Exit Sub
        End If

        editGrid()

    End Sub
    Private Sub editGrid()
        objFrmMaxLimit = New frmResortRoomMaxLimit
        strMode = "edit"
        ' Passes the grid position of the active row to the dialog. The dialog reads that row's
        ' columns by position: for the third row it gets 2.
        intGridIndex = ugMasterGrid.ActiveRow.Index
        blnFirstTimeLoad = True
        objFrmMaxLimit.ShowDialog()
    End Sub
    Private Sub ugMasterGrid_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugMasterGrid.DoubleClickRow
        ' A double-click takes the same edit path as the Edit button.
        editGrid()
    End Sub
    Private Sub CmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDelete.Click
        If ugMasterGrid.Rows.Count > 0 Then
            If FiesMessageBox.FiesMsgBox.Show("Do you want to delete ?", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYYESNO, FiesMessageBox.FiesMsgBox.CYIcon.QUESTION) = DialogResult.Yes Then
                ' The row is matched on both the company and the MaxLimitID taken from hidden
                ' column 7. A MaxLimitID that belongs to another company therefore deletes
                ' nothing.
                Dim cmd As New SqlClient.SqlCommand("Delete from ResortRoomMaxLimit where CompanyID = @CompanyID and MaxLimitID = @MaxLimitID", OpenConnection())
                cmd.Parameters.AddWithValue("@CompanyID", GintCompanyID)
                cmd.Parameters.AddWithValue("@MaxLimitID", ugMasterGrid.ActiveRow.Cells(7).Value)
                cmd.ExecuteNonQuery()
                ' Resets the mode and reloads the grid. This also makes the first row active again
                ' in place of the deleted one.
                strMode = "new"
                populateGrid()
            End If
        End If
    End Sub
    Private Sub ugMasterGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugMasterGrid.KeyDown
        ' Left or Right moves focus out of the grid to New. Enter opens the edit dialog, but only
        ' when there are rows to edit.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then
            cmdnew.Focus()
        End If
        If e.KeyCode = Keys.Enter AndAlso ugMasterGrid.Rows.Count > 0 Then
            editGrid()
        End If
    End Sub
    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub
End Class
