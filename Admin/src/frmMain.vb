Imports CommonModule.BEncoding
''' <summary>
''' Main administration window. Its load handler checks the command line before it connects to the
''' database. Each menu and toolbar handler opens a dialog or closes the form. In each handler, an
''' exception goes to objLog, which records it and shows a message, and then the form is closed,
''' which runs the log-off check in frmMain_FormClosing.
''' </summary>
Friend Class frmMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Read in frmMain_FormClosing after frmLogoff returns; only True lets the window close.
    ''' </summary>
    Public blnUnload As Boolean
    Public blnBackup As Boolean
    ''' <summary>
    ''' One logger instance used by every handler's catch block in this form.
    ''' </summary>
    Dim objLog As New VelraLia.WriteEventLog
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Try
            ' Throws when no argument was passed; the catch then logs the error and closes the
            ' form.
            Dim strCmdLineArg As String = My.Application.CommandLineArgs(0)
            ' End stops the whole application at once without running FormClosing, so an invalid
            ' argument never reaches DatabaseConnection.
            If Not fnValidUser(strCmdLineArg) Then
                End
            End If
            ' The connection is opened only after validation succeeds, and the three globals below
            ' are set only if it returns without throwing.
            DatabaseConnection()
            GColZero = 0
            gstrResvr = "res"
            gstrAcc = "acc"
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Closes started by the exit menu, the exit button and the catch blocks in this class all pass
    ''' through this log-off check.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dim Cancel As Boolean = eventArgs.Cancel
            Dim Reason As System.Windows.Forms.CloseReason = eventArgs.CloseReason

            ' Modal, so blnUnload is checked only after the log-off dialog has been dismissed.
            frmLogoff.ShowDialog()
            If blnUnload Then
            Else
                Cancel = True
            End If
            ' Cancel is a Boolean copied from the event arguments, so this write-back is what
            ' actually keeps the window open.
            eventArgs.Cancel = Cancel
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Public Sub mnuAboutAdmin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Try
            frmAboutAdmin.ShowDialog()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Public Sub mnuCaldanixAdminHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Try
            ' The quotes keep a directory path with spaces as one argument; style 1 opens winhelp
            ' in a normal window with focus.
            Shell("winhelp """ & My.Application.Info.DirectoryPath & "\help\admin.hlp""", 1)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Try
            ' Closing here still goes through frmMain_FormClosing, so the user must confirm
            ' through frmLogoff.
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Public Sub mnuUSer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Try
            FrmMaster.ShowDialog()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Splits the colon-separated argument into company id, user id and key, ignoring the field at
    ''' index 2. For "5:12:x:K", intCompanyid becomes 5, intUserid 12 and strprojkey "K", and True
    ''' is returned only when that key equals the fixed literal. With fewer than four fields the
    ''' index lookup throws, so the catch returns False.
    ''' </summary>
    Private Function fnValidUser(ByRef strCmdLineArg As String) As Boolean
        Try
            ' Split replaces this pre-sized array with its own result, so the declared size sets
            ' no limit.
            Dim strCmdStringArray(3) As String
            strCmdStringArray = strCmdLineArg.Split(":")
            ' The string-to-integer conversion is implicit; a non-numeric field throws and ends up
            ' in the catch.
            intCompanyid = strCmdStringArray(0)
            intUserid = strCmdStringArray(1)
            strprojkey = strCmdStringArray(3)
            If strprojkey = "CALDANIX/VB/PROJ/002" Then
                Return True
            Else : Return False
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
            Return False
        End Try
    End Function
    Private Sub tlbAdmin_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Try
            Dim Button As System.Windows.Forms.ToolStripItem = CType(eventSender, System.Windows.Forms.ToolStripItem)
            ' The button's position in its owner's item list selects the action; only index 1 does
            ' anything.
            Select Case Button.Owner.Items.IndexOf(Button)
                Case 1
                    FrmMaster.ShowDialog()
                Case 2
                Case 3
                Case 4
            End Select
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub ToolStripBtnUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnUsers.Click
        Try
            ' Cleared before each showing so the user list opens without the previous search text.
            objMaster.ToolStriptxtSearch.Text = ""
            objMaster.ShowDialog()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub AboutAdminToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutAdminToolStripMenuItem.Click
        Try
            objfrmAboutAdmin.ShowDialog()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Despite its name, this handles the Exit button and closes through the same FormClosing path.
    ''' </summary>
    Private Sub ToolStripBtnChangePass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnExit.Click
        Try
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub ToolStripBtnChangePass_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnChangePass.Click
        Try
            ' Set before ShowDialog so the password dialog can read which kind of account it is
            ' serving.
            objfrmChangeAdminPasswd.Tag = "Admin"
            objfrmChangeAdminPasswd.ShowDialog()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Try
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub UsersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsersToolStripMenuItem.Click
        Try
            ' Reuses the toolbar handler with the button as sender, so the menu item and the
            ' toolbar button behave the same way.
            ToolStripBtnUsers_Click(ToolStripBtnUsers, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
 
    Private Sub BackUpDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackUpDatabaseToolStripMenuItem.Click
        With New db_backup.clsBackup

            ' Both objects are assigned before show, so the backup window has them when it
            ' appears.
            .objAcc = objclsAcc
            .objRes = objclsRes
            .show()

        End With
    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub


End Class
