' Sets the master form's buttons, toolbar buttons and menu items from the current user's stored
' rights for an interface, and handles form-level keys. SecurityCheck reads a string of right
' letters and enables each command group by the letters it contains. It also sets intRights, which
' is 0 only when the delete right is present. The Down and Up arrow keys both call the grid's
' click handler, and Escape closes the form.
Imports CommonModule
Imports System.Windows.Forms

Partial Friend Class frmMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each letter enables one group: N covers both New and Duplicate, E covers Edit, D covers
    ''' Delete and P covers Preview. For example, "NP" enables New, Duplicate and Preview, disables
    ''' Edit and Delete, and leaves intRights at 1.
    ''' </summary>
    Public Sub SecurityCheck(ByRef intInterfaceid As Short)
        '--------------------------------------------------------------------
        'To check the Rights of user against the interface
        '--------------------------------------------------------------------
        strRights = objclsComnRes.fnReturnField("Select FunctionRights from userrightsdetails where companyid = " & GintCompanyID & " and userid = " & GintUserID & " and interfaceid = " & intInterfaceid)
        ' An empty rights string disables every command group and sets intRights to 1, the same
        ' value a string without D produces.
        If strRights = "" Then
            'No access to this form
            cmdnew.Enabled = False
            ToolStripBtnNew.Enabled = False
            ToolStripNew.Enabled = False
            cmdDuplicate.Enabled = False
            ToolStripBtnDuplicate.Enabled = False
            DuplicateToolStripMenuItem.Enabled = False
            CmdEdit.Enabled = False
            ToolStripEdit.Enabled = False
            ToolStripBtnEdit.Enabled = False
            CmdDelete.Enabled = False
            ToolStripDelete.Enabled = False
            ToolStripBtndelete.Enabled = False
            intRights = 1
            cmdPreview.Enabled = False
            ToolStripBtnPreview.Enabled = False
            PreviewToolStripMenuItem.Enabled = False
        Else
            ' InStr returns the 1-based position of the letter or 0, and the If treats any nonzero
            ' position as True, so letter order in the string does not matter.
            If InStr(1, strRights, "N") Then
                cmdnew.Enabled = True
                ToolStripBtnNew.Enabled = True
                ToolStripNew.Enabled = True
                cmdDuplicate.Enabled = True
                ToolStripBtnDuplicate.Enabled = True
                DuplicateToolStripMenuItem.Enabled = True
            Else
                cmdnew.Enabled = False
                ToolStripBtnNew.Enabled = False
                ToolStripNew.Enabled = False
                cmdDuplicate.Enabled = False
                ToolStripBtnDuplicate.Enabled = False
                DuplicateToolStripMenuItem.Enabled = False
            End If
            If InStr(1, strRights, "E") Then
                CmdEdit.Enabled = True
                ToolStripEdit.Enabled = True
                ToolStripBtnEdit.Enabled = True
            Else
                CmdEdit.Enabled = False
                ToolStripEdit.Enabled = False
                ToolStripBtnEdit.Enabled = False
            End If
            If InStr(1, strRights, "D") Then
                CmdDelete.Enabled = True
                ToolStripDelete.Enabled = True
                ToolStripBtndelete.Enabled = True
                ' intRights follows the Delete right alone: 0 with D, 1 without.
                intRights = 0
            Else
                CmdDelete.Enabled = False
                ToolStripDelete.Enabled = False
                ToolStripBtndelete.Enabled = False
                intRights = 1
            End If

            If InStr(1, strRights, "P") Then
                cmdPreview.Enabled = True
                ToolStripBtnPreview.Enabled = True
                PreviewToolStripMenuItem.Enabled = True
            Else
                cmdPreview.Enabled = False
                ToolStripBtnPreview.Enabled = False
                PreviewToolStripMenuItem.Enabled = False
            End If
        End If
    End Sub

    Private Sub frmMaster_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Focus has no effect while cmdnew is disabled, such as when the user lacks the N right.
        cmdnew.Focus()
    End Sub

    Private Sub frmMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Down is handled on key press but Up on key release (see KeyUp). Both call the grid
            ' click handler directly with empty EventArgs, as if the grid had been clicked.
            If e.KeyCode = Windows.Forms.Keys.Down Then
                ugMasterGrid_Click(ugMasterGrid, New System.EventArgs())
            End If
        Catch Ex As Exception
            ' Errors are logged with the global company, user and interface ids and then shown to
            ' the user rather than propagating out of the key event.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", Ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    Private Sub frmMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The Escape character is code 27, which equals the numeric value of Keys.Escape, so this
        ' comparison detects the Escape key.
        If Asc(e.KeyChar) = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmMaster_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Try
            If e.KeyCode = Windows.Forms.Keys.Up Then
                ' Mirrors the Down handling in KeyDown, but fires when the Up key is released.
                ugMasterGrid_Click(ugMasterGrid, New System.EventArgs())
            End If
        Catch Ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", Ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub
End Class
