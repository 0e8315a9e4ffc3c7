Imports System.Data.SqlClient
''' <summary>
''' Entry form for one stop sale: header fields and, when chkAll (room category wise) is ticked,
''' the room-category lines in lvwRoomcate that frmResortDtls adds and edits. The form is created
''' once (Module1.objfrmst) and shown again for every New or Edit; callers clear blnFirstKeyPress
''' before each opening so that showing fills the form.
''' </summary>
Friend Class frmStopSales
    ''' <summary>"A" while frmResortDtls adds a line, "E" while it edits the selected one.</summary>
    Public strAddEditFlag As String
    ''' <summary>False until the form has been filled after an opening.</summary>
    Public blnFirstKeyPress As Boolean
    ''' <summary>
    ''' Set only while the VisibleChanged handler fills the form. While it is set,
    ''' cboResort_SelectedIndexChanged still updates intResortID but leaves lvwRoomcate and the line
    ''' menus alone, so filling the form does not wipe lines.
    ''' </summary>
    Private blnFilling As Boolean

    ''' <summary>
    ''' VisibleChanged fires on hide as well as show. The form is filled only when it becomes
    ''' visible with blnFirstKeyPress still False. The flag is then set at once, so later visibility
    ''' changes during the same opening do not refill it and discard what the user typed.
    ''' </summary>
    Private Sub frmStopSales_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = False Or blnFirstKeyPress = True Then Exit Sub
        blnFirstKeyPress = True
        Try
            blnFilling = True
            obj.PopulateCombo(cboResort, "Resort", "Name", "ResortID", "companyid = " & intCompanyID & " order by Name")
            ' The filter keeps only tour operators of the company whose TOID is above 0.
            obj.PopulateCombo(cboTourOperator, "TourOperator", "TOName", "TOID", "companyid = " & intCompanyID & " and TOID > 0 order by TOName")
            cboType.Items.Clear()
            cboType.Items.Add(cStopSalesWarning)
            cboType.Items.Add(cStopSalesRestrict)
            ' Clearing the selection raises cboResort_SelectedIndexChanged, which sets intResortID
            ' to 0. Because blnFilling is set, that handler does not touch the lines, which are
            ' cleared explicitly a few steps later.
            cboResort.SelectedIndex = -1
            cboTourOperator.SelectedIndex = -1
            cboType.SelectedIndex = -1
            txtRemarks.Text = ""
            dtpStopSalesDate.Value = gdtProcessDate
            dtpFromDate.Value = gdtProcessDate
            dtpToDate.Value = gdtProcessDate
            chkAll.CheckState = CheckState.Unchecked
            chkConfirmed.CheckState = CheckState.Unchecked
            lvwRoomcate.Items.Clear()
            Dim frmList As FrmMaster = objfrmmaster
            ' A temporary list form is used when the entry form was opened directly or when the
            ' shared list form is missing or disposed. The shared list form is used otherwise.
            ' Either way, frmList supplies the record loading and the confirm right checked below.
            If directEdit <> 0 OrElse frmList Is Nothing OrElse frmList.IsDisposed Then
                ' Opened by clsStopSales.edit: no list is open, so a list form that is never shown
                ' reads the record given in MasterID and the user's rights.
                intInterfaceid = 1818
                frmList = New FrmMaster
                frmList.UserRights()
                frmList.Tag = "NEXTEDITMODE"
            End If
            ' In edit mode, intResortID is zeroed first so that no resort from an earlier opening
            ' carries over into the record being loaded.
            If GStrMasterNewEditFlag = "E" Then
                intResortID = 0
                frmList.GetStopSalesDetails()
            Else
                ' For a new entry, MasterID is cleared. The number shown in txtStopSalesNo is only
                ' an offer: at save, StopSalesID is computed again inside the transaction, while
                ' StopSalesNo is saved from whatever the text box then holds.
                MasterID = 0
                intResortID = 0
                txtStopSalesNo.Text = NextStopSalesID()
                ' The form object is reused, so these controls are re-enabled for every new entry,
                ' whatever state an earlier opening left them in.
                fraStopSales.Enabled = True
                ContextMenuStrip1.Enabled = True
                chkConfirmed.Enabled = True
                cmdOK.Enabled = True
            End If
            ' Only a user with the confirm right may tick Confirmed.
            If frmList.blnConfirmRights = False Then
                chkConfirmed.Enabled = False
            End If
            ' Only the temporary list form is disposed; the shared one stays with
            ' Module1.objfrmmaster.
            If Not frmList Is objfrmmaster Then frmList.Dispose()
            blnFilling = False
            ' Called after blnFilling is cleared so that the menus match chkAll and any lines
            ' loaded for an edit.
            SetLineMenus()
            txtStopSalesNo.Focus()
        Catch ex As Exception
            ' On any failure while filling, the error is logged and shown, and the form closes
            ' instead of staying half filled.
            blnFilling = False
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub frmStopSales_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' The next StopSalesID for the company, offered as the number of a new stop sale.
    ''' </summary>
    Private Function NextStopSalesID(Optional ByVal trans As SqlTransaction = Nothing) As Integer
        ' With a transaction, the query runs on that transaction's connection, so the read is part
        ' of the save. Without one, a separate connection from ConString is opened.
        Dim con As SqlConnection
        If trans Is Nothing Then
            con = obj.ConString()
            ' A connection that is already open is closed first, because calling Open on an open
            ' SqlConnection throws.
            If con.State = ConnectionState.Open Then con.Close()
            con.Open()
        Else
            con = trans.Connection
        End If
        ' IDs are counted per company. For example, existing IDs 3 and 7 give 8, and a company
        ' with no headers gets isnull(NULL,0)+1 = 1.
        Dim cmd As New SqlCommand("select isnull(max(StopSalesID),0) + 1 from StopSalesHeader where CompanyID = @CompanyID", con, trans)
        cmd.Parameters.AddWithValue("@CompanyID", intCompanyID)
        Return CInt(cmd.ExecuteScalar())
    End Function

    Private Sub SetLineMenus()
        ' The list and Add follow chkAll. Edit and Delete follow only the line count, so with
        ' chkAll unchecked and two lines left, Edit and Delete stay enabled while the list itself
        ' is disabled.
        lvwRoomcate.Enabled = (chkAll.CheckState = CheckState.Checked)
        mnuadd.Enabled = (chkAll.CheckState = CheckState.Checked)
        mnuedit.Enabled = (lvwRoomcate.Items.Count <> 0)
        mnudelete.Enabled = (lvwRoomcate.Items.Count <> 0)
    End Sub

    Private Sub cboResort_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboResort.SelectedIndexChanged
        ' frmResortDtls lists the room categories of intResortID.
        If cboResort.SelectedIndex > -1 Then
            ' Val turns the selected ResortID into a number for intResortID.
            intResortID = Val(cboResort.SelectedValue)
        Else
            intResortID = 0
        End If
        ' Lines belong to one resort, so they go when another resort is chosen.
        If blnFilling = False Then
            lvwRoomcate.Items.Clear()
            SetLineMenus()
        End If
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        SetLineMenus()
    End Sub

    Private Sub mnuadd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuadd.Click
        ' A resort is required before adding, because the room categories offered for a line
        ' belong to intResortID.
        If cboResort.SelectedIndex = -1 Then
            CaldanixMessageBox.CaldanixMsgBox.Show("Select Resort", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Yes, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
            cboResort.Focus()
            Exit Sub
        End If
        strAddEditFlag = "A"
        objfrmreso.ShowDialog()
        SetLineMenus()
    End Sub

    Private Sub mnuedit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuedit.Click
        If lvwRoomcate.SelectedItems.Count = 0 Then Exit Sub
        ' The first selected line is made the focused item before the line dialog opens.
        lvwRoomcate.FocusedItem = lvwRoomcate.SelectedItems(0)
        strAddEditFlag = "E"
        objfrmreso.ShowDialog()
        SetLineMenus()
    End Sub

    Private Sub mnudelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnudelete.Click
        If lvwRoomcate.SelectedItems.Count = 0 Then Exit Sub
        lvwRoomcate.Items.Remove(lvwRoomcate.SelectedItems(0))
        SetLineMenus()
    End Sub

    Private Sub lvwRoomcate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwRoomcate.DoubleClick
        ' Double-click edits only when both the Edit item and the whole context menu are enabled,
        ' so a form whose menu is disabled cannot edit lines this way.
        If mnuedit.Enabled And ContextMenuStrip1.Enabled Then mnuedit_Click(mnuedit, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Checks run in order and only the first failure is reported and focused. For example, with no
    ''' resort, no tour operator and no type, only "Select Resort or Tour Operator" appears.
    ''' </summary>
    Private Function MandatoryCheck() As Boolean
        Dim strMsg As String = ""
        Dim ctl As Control = Nothing
        If Trim(txtStopSalesNo.Text) = "" Then
            strMsg = "Enter Stop Sales No" : ctl = txtStopSalesNo
        ElseIf cboResort.SelectedIndex = -1 And cboTourOperator.SelectedIndex = -1 Then
            strMsg = "Select Resort or Tour Operator" : ctl = cboResort
        ElseIf dtpFromDate.Value.Date > dtpToDate.Value.Date Then
            strMsg = "From date should be less than To date" : ctl = dtpFromDate
        ElseIf cboType.SelectedIndex = -1 Then
            strMsg = "Select Type" : ctl = cboType
        ElseIf chkAll.CheckState = CheckState.Checked And cboResort.SelectedIndex = -1 Then
            strMsg = "Select Resort" : ctl = cboResort
        ElseIf chkAll.CheckState = CheckState.Checked And lvwRoomcate.Items.Count = 0 Then
            strMsg = "Add Room Category details" : ctl = lvwRoomcate
        End If
        If strMsg <> "" Then
            CaldanixMessageBox.CaldanixMsgBox.Show(strMsg, GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Yes, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
            ctl.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' A SqlParameter whose Value is Nothing counts as not supplied and makes the command fail, so
    ''' an empty choice is sent as DBNull instead.
    ''' </summary>
    Private Shared Function DbValue(ByVal value As Object) As Object
        If value Is Nothing Then Return DBNull.Value
        Return value
    End Function

    ''' <summary>
    ''' Saves the header and its room-category lines in one transaction. A new stop sale takes the
    ''' next StopSalesID; an edit rewrites the header and replaces the lines.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim con As SqlConnection
        Dim trans As SqlTransaction
        Dim cmd As SqlCommand
        Try
            ' The save is logged before validation, so a rejected save is still recorded.
            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Save, Me, "None", "None")
            If MandatoryCheck() = False Then Exit Sub
            Dim strType As String
            ' Any type other than the restrict text is stored as the warning code W.
            If cboType.Text = cStopSalesRestrict Then
                strType = cStopSalesRestrictChar
            Else
                strType = cStopSalesWarningChar
            End If
            Dim objResort As Object = Nothing
            Dim objTO As Object = Nothing
            ' An unchosen resort or tour operator stays Nothing and is saved as NULL.
            If cboResort.SelectedIndex > -1 Then objResort = cboResort.SelectedValue
            If cboTourOperator.SelectedIndex > -1 Then objTO = cboTourOperator.SelectedValue

            con = obj.ConString()
            If con.State = ConnectionState.Open Then con.Close()
            con.Open()
            ' One transaction covers the header, the removal of old lines and the insert of new
            ' ones, so a failure in any of them leaves the database unchanged.
            trans = con.BeginTransaction
            Try
                If GStrMasterNewEditFlag = "E" Then
                    cmd = New SqlCommand("update StopSalesHeader set StopSalesNo = @No, StopSalesDate = @Date, ResortID = @ResortID, TourOperatorID = @TOID, FromDate = @FromDate, ToDate = @ToDate, Remarks = @Remarks, Type = @Type, Confirmed = @Confirmed, Roomcategory = @RoomCategory, LastModUserID = @UserID where CompanyID = @CompanyID and StopSalesID = @ID", con, trans)
                Else
                    ' The new ID is read on the transaction's connection, just before the insert
                    ' that uses it.
                    MasterID = NextStopSalesID(trans)
                    ' Cancelled is set to 0 only on insert. The update leaves Cancelled, CompanyID
                    ' and StopSalesID as they were.
                    cmd = New SqlCommand("insert into StopSalesHeader (CompanyID, StopSalesID, StopSalesNo, StopSalesDate, ResortID, TourOperatorID, FromDate, ToDate, Remarks, Type, Confirmed, Cancelled, Roomcategory, LastModUserID) values (@CompanyID, @ID, @No, @Date, @ResortID, @TOID, @FromDate, @ToDate, @Remarks, @Type, @Confirmed, 0, @RoomCategory, @UserID)", con, trans)
                End If
                cmd.Parameters.AddWithValue("@CompanyID", intCompanyID)
                cmd.Parameters.AddWithValue("@ID", MasterID)
                cmd.Parameters.AddWithValue("@No", Trim(txtStopSalesNo.Text))
                cmd.Parameters.AddWithValue("@Date", dtpStopSalesDate.Value.Date)
                cmd.Parameters.AddWithValue("@ResortID", DbValue(objResort))
                cmd.Parameters.AddWithValue("@TOID", DbValue(objTO))
                cmd.Parameters.AddWithValue("@FromDate", dtpFromDate.Value.Date)
                cmd.Parameters.AddWithValue("@ToDate", dtpToDate.Value.Date)
                cmd.Parameters.AddWithValue("@Remarks", txtRemarks.Text)
                cmd.Parameters.AddWithValue("@Type", strType)
                cmd.Parameters.AddWithValue("@Confirmed", chkConfirmed.CheckState = CheckState.Checked)
                cmd.Parameters.AddWithValue("@RoomCategory", IIf(chkAll.CheckState = CheckState.Checked, 1, 0))
                cmd.Parameters.AddWithValue("@UserID", intUserID)
                cmd.ExecuteNonQuery()

                ' Runs for new entries too, where it removes nothing. For an edit, the stored
                ' lines are replaced wholesale, so unticking chkAll and saving leaves the header
                ' with no lines.
                cmd = New SqlCommand("delete from StopSalesDetails where CompanyID = @CompanyID and StopSalesHeadId = @ID", con, trans)
                cmd.Parameters.AddWithValue("@CompanyID", intCompanyID)
                cmd.Parameters.AddWithValue("@ID", MasterID)
                cmd.ExecuteNonQuery()
                If chkAll.CheckState = CheckState.Checked Then
                    ' Line columns: 0 category, 1 from, 2 to, 3 remark, 4 category ID, 5 rooms.
                    For Each li As ListViewItem In lvwRoomcate.Items
                        cmd = New SqlCommand("insert into StopSalesDetails (CompanyID, StopSalesHeadId, dRoomcategoryid, FromDate, ToDate, dRemark, NoOfRooms) values (@CompanyID, @ID, @RoomCategoryID, @FromDate, @ToDate, @Remark, @Rooms)", con, trans)
                        cmd.Parameters.AddWithValue("@CompanyID", intCompanyID)
                        cmd.Parameters.AddWithValue("@ID", MasterID)
                        ' Val reads the leading number of the text, so "12" gives 12 and a
                        ' non-numeric text gives 0. CDate parses the dates with the current
                        ' culture.
                        cmd.Parameters.AddWithValue("@RoomCategoryID", CInt(Val(li.SubItems(4).Text)))
                        cmd.Parameters.AddWithValue("@FromDate", CDate(li.SubItems(1).Text).Date)
                        cmd.Parameters.AddWithValue("@ToDate", CDate(li.SubItems(2).Text).Date)
                        cmd.Parameters.AddWithValue("@Remark", li.SubItems(3).Text)
                        cmd.Parameters.AddWithValue("@Rooms", CInt(Val(li.SubItems(5).Text)))
                        cmd.ExecuteNonQuery()
                    Next
                End If
                trans.Commit()
            Catch ex As Exception
                ' The rollback undoes every step, and the rethrow hands the error to the outer
                ' Catch, which logs it and closes the form. The Finally below closes the
                ' connection on both paths.
                trans.Rollback()
                Throw
            Finally
                con.Close()
            End Try
            ' The list is refreshed only when it is open and visible. After a direct edit there is
            ' none.
            If Not objfrmmaster Is Nothing AndAlso Not objfrmmaster.IsDisposed AndAlso objfrmmaster.Visible Then
                objfrmmaster.Gridfill()
            End If
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, GStrMasterNewEditFlag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            ' On a failed save the form also closes, so the entries on screen are not kept.
            Me.Close()
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel is logged and the form closes without saving anything.
        objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Cancel, Me, "None", "None")
        Me.Close()
    End Sub

    Private Sub txtRemarks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemarks.KeyPress, txtStopSalesNo.KeyPress
        ' In the number and remarks boxes, Enter moves focus onward and single quotes are blocked
        ' by the shared validation.
        objstogen.EnterKeyNavigate(e)
        objstogen.NoSingleQuotesValidation(e, Nothing)
    End Sub

    ''' <summary>
    ''' The other inputs get Enter navigation only.
    ''' </summary>
    Private Sub cbo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboResort.KeyPress, cboTourOperator.KeyPress, cboType.KeyPress, dtpStopSalesDate.KeyPress, dtpFromDate.KeyPress, dtpToDate.KeyPress, chkAll.KeyPress, chkConfirmed.KeyPress
        objstogen.EnterKeyNavigate(e)
    End Sub
End Class
