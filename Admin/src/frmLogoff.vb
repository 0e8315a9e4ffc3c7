''' <summary>
''' A logoff dialog. OK sets frmMain.blnUnload to True and, when the change-user option is chosen,
''' starts Main.exe from the parent of the application folder. It then logs a LogOff activity and
''' ends the whole process. Cancel sets the flag to False, logs CancelLogin and closes only this
''' dialog, and Escape closes it with no logging. Every handler sends errors to objLog, shows the
''' message and closes the form.
''' </summary>
Friend Class frmLogoff
	Inherits System.Windows.Forms.Form
    Private objLog As New VelraLia.WriteEventLog

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Gives the path to a file beside the application's own folder. On an error it logs, shows the
    ''' message and closes the form, then returns strFilePath as it stood when the error happened.
    ''' </summary>
    Public Function fnExePath(ByRef strExe As String) As String
        Dim strFilePath As String = ""
        Try
            strFilePath = StrReverse(My.Application.Info.DirectoryPath)
            ' The last folder separator in DirectoryPath ("\" on Windows, "/" under Mono on
            ' Linux), found via the reversed string, gives the parent folder without a trailing
            ' slash. For example, "C:\App\Bin" (10 chars, "\" 4th from end) keeps Left 6 =
            ' "C:\App". So strExe must begin with "\".
            strFilePath = Strings.Left(My.Application.Info.DirectoryPath, Len(strFilePath) - InStr(1, strFilePath, IO.Path.DirectorySeparatorChar))
            strFilePath = strFilePath & strExe
            Return strFilePath
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)

            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
        Return strFilePath
    End Function
	
	Private Sub CmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOK.Click
        Try
            frmMain.blnUnload = True
            ' The logoff option adds nothing of its own, so both options go on to the activity log
            ' and End.
            If optLogoff.Checked = True Then

            ElseIf optChangeUser.Checked = True Then
                ' With Wait set to False, Shell returns at once, so the new Main.exe keeps running
                ' after End stops this process.
                Shell(fnExePath("\Main.exe"), AppWinStyle.NormalFocus, False, -1)
            End If
            ' This is logged before End because End stops the process at once and nothing after it
            ' runs.
            objclsRes.LogActivity(intCompanyid, intUserid, 0, CommonModule.ClsCommonDB.Activity.LogOff, Me, "None", "None")
            End
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)

            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Unlike OK, Cancel leaves blnUnload False and closes only this dialog rather than
            ' ending the application.
            frmMain.blnUnload = False
            objclsRes.LogActivity(intCompanyid, intUserid, 0, CommonModule.ClsCommonDB.Activity.CancelLogin, Me, "None", "None")
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)

            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub frmLogoff_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            ' Chr(27) is Escape. It closes the dialog without logging anything or changing
            ' blnUnload.
            If e.KeyChar = Chr(27) Then
                Me.Close()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)

            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
	End Sub
	
	Private Sub frmLogoff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		
	End Sub
End Class
