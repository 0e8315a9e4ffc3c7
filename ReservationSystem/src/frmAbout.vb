''' <summary>
''' About box of the reservation program: its version (from the Build table) and the copyright.
''' </summary>
Friend Class frmAbout
    Inherits System.Windows.Forms.Form

    Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & GStrMsgBoxCaption
        lblTitle.Text = "Reservation System " & strVersion
        lblCopyRights.Text = "Copy Right " & Chr(169) & " : Caldanix. All Rights Reserved."
        lblDisclaimer.Text = "Warning: This Computer program is protected by copyright law and intentional treaties.Unauthorised reproduction or distribution of this program,or any portion of it,may result in severe civil and criminal penalities, and will be prosecuted tothe maximum extent possible under the law"
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the operating system version and the .NET runtime version from System.Environment in a
    ''' message box captioned with this window's title.
    ''' </summary>
    Private Sub cmdSysInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSysInfo.Click
        MsgBox(System.Environment.OSVersion.ToString() & vbCrLf & ".NET " & System.Environment.Version.ToString(), MsgBoxStyle.Information, Me.Text)
    End Sub
End Class
