Friend Class frmAboutAdmin
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Event-log helper used by both error paths to record the exception and show a message with
    ''' the global caption.
    ''' </summary>
    Dim objLog As New VelraLia.WriteEventLog
	
    ''' <summary>
    ''' Logs the about-box activity for the current company and user, then closes.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Try
            objclsRes.LogActivity(intCompanyid, intUserid, 0, CommonModule.ClsCommonDB.Activity.ActivityApplication, Me, "None", "None")
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            ' The form closes even when activity logging fails, so OK always dismisses it.
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Any failure while setting label texts is logged, shown, and closes the form.
    ''' </summary>
    Private Sub frmAboutAdmin_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = "About Fi-es Admin"
            lblTitle.Text = "Fi-es Admin Albatross-2008"
            lblCopyRights.Text = "Copy Right " & Chr(169) & " : Fi-es Systems Pvt. Ltd. All Rights Reserved."
            lblDisclaimer.Text = "Warning: This Computer program is protected by copyright law and intentional treaties.Unauthorised reproduction or distribution of this program,or any portion of it,may result in severe civil and criminal penalities, and will be prosecuted tothe maximum extent possible under the law"
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdSysInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSysInfo.Click
        ' Builds the MSInfo32 path from the common program files folder and launches it; there is
        ' no Try block, so launch errors bypass objLog.
        Shell(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles) & "\Microsoft Shared\MSInfo\MSInfo32.exe")
    End Sub

    Private Sub cmdOK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

    End Sub

   
End Class
