' Works as a launcher screen: it lets the user open one of three separate executables, stored in
' Reservation, Admin and Accounts subfolders beside the running program. Load must run first,
' because it decides which pictures are enabled from the user name and two flags on the shared
' objfrmcompany object. A letter key or a left click on an enabled picture then closes the form
' and starts the matching program with a colon-separated argument string built from shared
' globals. The mouse handlers swap each normal picture with its glow counterpart by toggling
' Visible. Every handler logs through objLog, shows the error and closes the form on any
' exception.
Option Strict Off
Option Explicit On
Imports CommonModule
Friend Class frmSwitch
    Inherits System.Windows.Forms.Form

    Dim Objcrypt As Object
    Dim objdb As Object
    ''' <summary>
    ''' Created together with the form and used only inside the Catch blocks, so every handler
    ''' reports failures through this one instance.
    ''' </summary>
    Dim objLog As New VelraLia.WriteEventLog

    ''' <summary>
    ''' Keyboard route to the three launches, matching letters case-insensitively. Unlike the click
    ''' handlers, this path calls no LogActivity before starting a program.
    ''' </summary>
    Private Sub frmSwitch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim strCmd_Res As String
        Dim strArgs_Res As String
        Dim strCmd_Admin As String
        Dim strArgs_Admin As String
        Dim strCmd_Accounts As String
        Dim strArgs_Accounts As String

        Try
            ' Escape only closes the form; the letter checks below cannot match the Escape
            ' character, so nothing else runs for that key.
            If Asc(e.KeyChar) = System.Windows.Forms.Keys.Escape Then
                Me.Close()
            End If

            If e.KeyChar = "R" Or e.KeyChar = "r" Then
                ' The picture's Enabled flag, set in Load, serves as the permission check, so a
                ' key launches only what the user could also click.
                If picReser.Enabled = True Then
                    ' Close does not end this handler, so the statements below still build the
                    ' arguments and start the child process after the form has begun closing.
                    Me.Close()

                    strCmd_Res = "\Reservation\ReservationSystem.exe"
                    ' Str gives a leading space for non-negative numbers, which LTrim removes. For
                    ' company 5 and user 12 the result is 5:12:, then the processing date as
                    ' yyyy/MM/dd, then a colon and a fixed literal. The slash in the pattern
                    ' becomes the current culture's date separator.
                    strArgs_Res = LTrim(Str(intCompanyid)) & ":" & LTrim(Str(intUserid)) & ":" & Format(gprossdate.Date, "yyyy/MM/dd") & ":" & "CALDANIX/VB/PROJ/002"

                    ' The relative path starts with a backslash so that it joins onto the
                    ' application directory. A missing executable makes Process.Start throw, which
                    ' lands in the Catch below.
                    Call Process.Start((My.Application.Info.DirectoryPath & strCmd_Res), strArgs_Res)

                End If
            ElseIf e.KeyChar = "D" Or e.KeyChar = "d" Then
                ' Gated by picAdmin, which Load enables only for the ADMIN user name.
                If picAdmin.Enabled = True Then
                    Me.Close()

                    strCmd_Admin = "\Admin\Admin.exe"
                    strArgs_Admin = LTrim(Str(intCompanyid)) & ":" & LTrim(Str(intUserid)) & ":" & Format(gprossdate.Date, "yyyy/MM/dd") & ":" & "CALDANIX/VB/PROJ/002"

                    Call Process.Start((My.Application.Info.DirectoryPath & strCmd_Admin), strArgs_Admin)

                End If
            ElseIf e.KeyChar = "A" Or e.KeyChar = "a" Then
                ' Gated by picAcc, which Load enables only when objfrmcompany.blnAcc is True.
                If picAcc.Enabled = True Then
                    Me.Close()

                    strCmd_Accounts = "\Accounts\Accounts.exe"
                    strArgs_Accounts = LTrim(Str(intCompanyid)) & ":" & LTrim(Str(intUserid)) & ":" & Format(gprossdate.Date, "yyyy/MM/dd") & ":" & "CALDANIX/VB/PROJ/002"

                    Call Process.Start((My.Application.Info.DirectoryPath & strCmd_Accounts), strArgs_Accounts)

                End If
            End If

        Catch ex As Exception
            ' Passes both the caught exception and the VB Err object, which a Catch block fills
            ' from that exception, together with the shared company, user and interface ids.
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            ' Closing after an error means the user goes back through whatever reopens this form,
            ' never to a half-working launcher.
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Disables all eight pictures first, then re-enables whole groups, so a picture ends enabled
    ''' only when its group's condition holds. Disabled WinForms controls receive no mouse input, so
    ''' this also blocks the click handlers.
    ''' </summary>
    Private Sub frmSwitch_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            picAcc.Enabled = False
            picReser.Enabled = False
            picAdmin.Enabled = False
            picRes.Enabled = False
            picAcco.Enabled = False
            picAdminGlow.Enabled = False
            picReserGlow.Enabled = False
            picAccGlow.Enabled = False

            ' UCase makes the comparison case-insensitive, so admin or Admin also qualifies. The
            ' admin group has two pictures, while the other groups have three.
            If UCase(strUserName) = "ADMIN" Then
                picAdmin.Enabled = True
                picAdminGlow.Enabled = True
            End If
            ' Accounts is reachable through picAcc, picAcco and picAccGlow, which are all enabled
            ' together here.
            If objfrmcompany.blnAcc = True Then
                picAcc.Enabled = True
                picAcco.Enabled = True
                picAccGlow.Enabled = True
            End If
            ' Reservation is reachable through picReser, picRes and picReserGlow, which are all
            ' enabled together here.
            If objfrmcompany.blnRsvr = True Then
                picReser.Enabled = True
                picRes.Enabled = True
                picReserGlow.Enabled = True
            End If

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Only the left button launches. The activity is recorded before Close, while Me is still an
    ''' open form to pass into LogActivity.
    ''' </summary>
    Private Sub picAdmin_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAdmin.MouseClick
        Dim strCmd_Admin As String
        Dim strArgs_Admin As String

        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then

                ' Logs a ShowForm activity whose last argument names the target program. The same
                ' call pattern appears in every click handler, each with its own program name.
                Call objclsRes.LogActivity(intCompanyid, intUserid, intInterfaceID, ClsCommonDB.Activity.ShowForm, Me, "None", "Admin")
                Me.Close()

                ' The arguments match the keyboard path, so the child program gets the same
                ' company, user and date whichever way it was opened.
                strCmd_Admin = "\Admin\Admin.exe"
                strArgs_Admin = LTrim(Str(intCompanyid)) & ":" & LTrim(Str(intUserid)) & ":" & Format(gprossdate.Date, "yyyy/MM/dd") & ":" & "CALDANIX/VB/PROJ/002"

                Call Process.Start((My.Application.Info.DirectoryPath & strCmd_Admin), strArgs_Admin)
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Hides picAdmin and shows picAdminGlow. picAdminGlow_MouseLeave reverses this once the
    ''' pointer leaves the glow picture.
    ''' </summary>
    Private Sub picAdmin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAdmin.MouseDown
        Try
            picAdminGlow.Visible = True
            picAdmin.Visible = False
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Hovering performs the same swap as pressing, so the glow appears before any click happens.
    ''' </summary>
    Private Sub picAdmin_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAdmin.MouseHover
        Try
            picAdminGlow.Visible = True
            picAdmin.Visible = False
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub picAdmin_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAdmin.MouseLeave

    End Sub

    ''' <summary>
    ''' Releasing the button repeats the swap, so the glow stays shown after a press.
    ''' </summary>
    Private Sub picAdmin_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAdmin.MouseUp
        Try
            picAdminGlow.Visible = True
            picAdmin.Visible = False
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Left-click launcher for Accounts from picAcc, logged with the name Accounts before the form
    ''' closes.
    ''' </summary>
    Private Sub picAcc_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAcc.MouseClick
        Dim strCmd_Accounts As String
        Dim strArgs_Accounts As String

        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then

                ' Closing happens only after this call returns. If LogActivity throws, the Catch
                ' runs and no program is started.
                Call objclsRes.LogActivity(intCompanyid, intUserid, intInterfaceID, ClsCommonDB.Activity.ShowForm, Me, "None", "Accounts")
                Me.Close()

                strCmd_Accounts = "\Accounts\Accounts.exe"
                strArgs_Accounts = LTrim(Str(intCompanyid)) & ":" & LTrim(Str(intUserid)) & ":" & Format(gprossdate.Date, "yyyy/MM/dd") & ":" & "CALDANIX/VB/PROJ/002"

                Call Process.Start((My.Application.Info.DirectoryPath & strCmd_Accounts), strArgs_Accounts)
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Hides picAcc and shows picAccGlow. When the pointer leaves picAccGlow, its handler makes
    ''' picAcco visible, not picAcc.
    ''' </summary>
    Private Sub picAcc_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAcc.MouseHover

        Try
            picAcc.Visible = False
            picAccGlow.Visible = True

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Leaving picAcc applies the same visibility swap as hovering over it.
    ''' </summary>
    Private Sub picAcc_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAcc.MouseLeave
        Try
            picAcc.Visible = False
            picAccGlow.Visible = True

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Pressing on picAcc applies the same swap to picAccGlow.
    ''' </summary>
    Private Sub picAcc_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAcc.MouseDown
        Try
            picAcc.Visible = False
            picAccGlow.Visible = True

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Releasing over picAcc also leaves picAccGlow shown.
    ''' </summary>
    Private Sub picAcc_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAcc.MouseUp
        Try
            picAcc.Visible = False
            picAccGlow.Visible = True


        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Left-click launcher for ReservationSystem.exe from picReser, logged with the name
    ''' Reservation.
    ''' </summary>
    Private Sub picReser_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picReser.MouseClick
        Dim strCmd_Res As String
        Dim strArgs_Res As String
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then

                Call objclsRes.LogActivity(intCompanyid, intUserid, intInterfaceID, ClsCommonDB.Activity.ShowForm, Me, "None", "Reservation")
                Me.Close()
                ' Builds the same path and argument string as the keyboard R branch.
                strCmd_Res = "\Reservation\ReservationSystem.exe"
                strArgs_Res = LTrim(Str(intCompanyid)) & ":" & LTrim(Str(intUserid)) & ":" & Format(gprossdate.Date, "yyyy/MM/dd") & ":" & "CALDANIX/VB/PROJ/002"

                Call Process.Start((My.Application.Info.DirectoryPath & strCmd_Res), strArgs_Res)
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Shows picReserGlow in place of picReser. picReserGlow_MouseLeave later makes picRes visible.
    ''' </summary>
    Private Sub picReser_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picReser.MouseHover
        Try


            picReserGlow.Visible = True
            picReser.Visible = False

            MessageBox.Show("mouse Hover")
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Leaving picReser applies the same swap as entering it.
    ''' </summary>
    Private Sub picReser_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picReser.MouseLeave
        Try


            picReserGlow.Visible = True
            picReser.Visible = False

            MessageBox.Show("mouse Leave")
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Releasing over picReser keeps picReserGlow shown.
    ''' </summary>
    Private Sub picReser_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picReser.MouseUp
        Try
            picReserGlow.Visible = True
            picReser.Visible = False
            MessageBox.Show("mouse Up")
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Pressing on picReser swaps to picReserGlow in the same way.
    ''' </summary>
    Private Sub picReser_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picReser.MouseDown
        Try
            picReserGlow.Visible = True
            picReser.Visible = False

            MessageBox.Show("mouse down")
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The glow picture also launches Admin, because after a hover swap it is the visible control
    ''' under the pointer and the one that gets the click.
    ''' </summary>
    Private Sub picAdminGlow_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAdminGlow.MouseClick
        Dim strCmd_Admin As String
        Dim strArgs_Admin As String
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then

                ' Logged under the same Admin name as a click on picAdmin, so the log does not
                ' record which of the two pictures was clicked.
                Call objclsRes.LogActivity(intCompanyid, intUserid, intInterfaceID, ClsCommonDB.Activity.ShowForm, Me, "None", "Admin")
                Me.Close()

                strCmd_Admin = "\Admin\Admin.exe"
                strArgs_Admin = LTrim(Str(intCompanyid)) & ":" & LTrim(Str(intUserid)) & ":" & Format(gprossdate.Date, "yyyy/MM/dd") & ":" & "CALDANIX/VB/PROJ/002"

                Call Process.Start((My.Application.Info.DirectoryPath & strCmd_Admin), strArgs_Admin)
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reverses the swap made by picAdmin's hover, down and up handlers, bringing picAdmin back.
    ''' </summary>
    Private Sub picAdminGlow_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAdminGlow.MouseLeave
        Try
            picAdminGlow.Visible = False
            picAdmin.Visible = True
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A second Reservation picture that starts the same program with the same logging as picReser.
    ''' </summary>
    Private Sub picRes_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRes.MouseClick
        Dim strCmd_Res As String
        Dim strArgs_Res As String
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then

                Call objclsRes.LogActivity(intCompanyid, intUserid, intInterfaceID, ClsCommonDB.Activity.ShowForm, Me, "None", "Reservation")
                Me.Close()

                strCmd_Res = "\Reservation\ReservationSystem.exe"
                strArgs_Res = LTrim(Str(intCompanyid)) & ":" & LTrim(Str(intUserid)) & ":" & Format(gprossdate.Date, "yyyy/MM/dd") & ":" & "CALDANIX/VB/PROJ/002"

                Call Process.Start((My.Application.Info.DirectoryPath & strCmd_Res), strArgs_Res)
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the shared picReserGlow and hides picRes. picReser and picRes both swap to this one
    ''' glow picture.
    ''' </summary>
    Private Sub picRes_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRes.MouseDown
        Try
            picReserGlow.Visible = True
            picRes.Visible = False
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Hovering over picRes makes the same swap as pressing it.
    ''' </summary>
    Private Sub picRes_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picRes.MouseHover
        Try
            picReserGlow.Visible = True
            picRes.Visible = False
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try

    End Sub

    Private Sub picRes_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picRes.MouseLeave

    End Sub

    ''' <summary>
    ''' Releasing over picRes keeps picReserGlow shown.
    ''' </summary>
    Private Sub picRes_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRes.MouseUp
        Try
            picReserGlow.Visible = True
            picRes.Visible = False

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Launches Reservation from the glow picture, the control that takes the click after picRes or
    ''' picReser has been swapped out.
    ''' </summary>
    Private Sub picReserGlow_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picReserGlow.MouseClick
        Dim strCmd_Res As String
        Dim strArgs_Res As String
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then

                Call objclsRes.LogActivity(intCompanyid, intUserid, intInterfaceID, ClsCommonDB.Activity.ShowForm, Me, "None", "Reservation")
                Me.Close()

                strCmd_Res = "\Reservation\ReservationSystem.exe"
                strArgs_Res = LTrim(Str(intCompanyid)) & ":" & LTrim(Str(intUserid)) & ":" & Format(gprossdate.Date, "yyyy/MM/dd") & ":" & "CALDANIX/VB/PROJ/002"

                Call Process.Start((My.Application.Info.DirectoryPath & strCmd_Res), strArgs_Res)
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Has no Try block, unlike most handlers. It restores picRes rather than picReser, so after a
    ''' swap that started from picReser, picRes is the one shown again.
    ''' </summary>
    Private Sub picReserGlow_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picReserGlow.MouseLeave
        picReserGlow.Visible = False
        picRes.Visible = True
    End Sub

    ''' <summary>
    ''' Launches Accounts from the glow picture shared by picAcc and picAcco.
    ''' </summary>
    Private Sub picAccGlow_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAccGlow.MouseClick
        Dim strCmd_Accounts As String
        Dim strArgs_Accounts As String
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then

                Call objclsRes.LogActivity(intCompanyid, intUserid, intInterfaceID, ClsCommonDB.Activity.ShowForm, Me, "None", "Accounts")
                Me.Close()

                strCmd_Accounts = "\Accounts\Accounts.exe"
                strArgs_Accounts = LTrim(Str(intCompanyid)) & ":" & LTrim(Str(intUserid)) & ":" & Format(gprossdate.Date, "yyyy/MM/dd") & ":" & "CALDANIX/VB/PROJ/002"

                Call Process.Start((My.Application.Info.DirectoryPath & strCmd_Accounts), strArgs_Accounts)
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Restores picAcco and hides picAccGlow. This is the only path back from the Accounts glow
    ''' state.
    ''' </summary>
    Private Sub picAccGlow_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAccGlow.MouseLeave
        picAcco.Visible = True
        picAccGlow.Visible = False
    End Sub

    ''' <summary>
    ''' Left-click launcher for Accounts from picAcco, with the same logging and arguments as
    ''' picAcc.
    ''' </summary>
    Private Sub picAcco_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAcco.MouseClick
        Dim strCmd_Accounts As String
        Dim strArgs_Accounts As String
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then

                Call objclsRes.LogActivity(intCompanyid, intUserid, intInterfaceID, ClsCommonDB.Activity.ShowForm, Me, "None", "Accounts")
                Me.Close()

                strCmd_Accounts = "\Accounts\Accounts.exe"
                strArgs_Accounts = LTrim(Str(intCompanyid)) & ":" & LTrim(Str(intUserid)) & ":" & Format(gprossdate.Date, "yyyy/MM/dd") & ":" & "CALDANIX/VB/PROJ/002"

                Call Process.Start((My.Application.Info.DirectoryPath & strCmd_Accounts), strArgs_Accounts)
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Pressing on picAcco swaps to picAccGlow. picAccGlow_MouseLeave swaps it back.
    ''' </summary>
    Private Sub picAcco_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAcco.MouseDown
        Try
            picAcco.Visible = False
            picAccGlow.Visible = True
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Hovering over picAcco makes the same swap as pressing it.
    ''' </summary>
    Private Sub picAcco_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAcco.MouseHover
        Try
            picAcco.Visible = False
            picAccGlow.Visible = True
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Releasing over picAcco keeps picAccGlow shown.
    ''' </summary>
    Private Sub picAcco_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAcco.MouseUp
        Try
            picAcco.Visible = False
            picAccGlow.Visible = True
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub picAdminGlow_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAdminGlow.MouseMove

    End Sub

    Private Sub picAdminGlow_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picAdminGlow.MouseUp

    End Sub

    Private Sub picRes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picRes.Click

    End Sub

    Private Sub picReserGlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picReserGlow.Click

    End Sub
End Class
