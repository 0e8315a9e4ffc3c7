' Dialog for confirmation details. On load it sizes itself from twip measurements and puts focus
' in the ID box. Every input's KeyPress goes to the shared EnterKeyNavigate helper, and OK and
' Cancel both record a user activity and then close. Each handler catches its own exceptions: it
' writes them to the event log through objLog, shows a message box, and closes the form.
Imports VB = Microsoft.VisualBasic
Imports System.windows.forms
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmGetConfirmDetails
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One logger instance shared by every handler's catch block, so all failures go through the
    ''' same WriteEventLog and DisplayMessage path.
    ''' </summary>
    Dim objLog As New VelraLia.WriteEventLog

    Private Sub frmGetConfirmDetails_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try

            ' Sizes are stored in twips. At 96 DPI there are 15 twips per pixel, so 4485 gives a
            ' height of 299 pixels and 5400 gives a width of 360 pixels.
            Me.Height = CInt(VB6.TwipsToPixelsY(4485))
            Me.Width = CInt(VB6.TwipsToPixelsX(5400))
            ' The ID box gets focus first, so Enter-key navigation starts there.
            TxtID.Focus()

        Catch ex As Exception
            ' The form's Tag is turned into a string and passed as the context for the log entry.
            ' The form then closes, so it never stays open after a failure.
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The OK and Cancel handlers do identical work: each logs Activity.None with "None" details
    ''' and closes. Neither one sets a result of its own.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.None, Me, "None", "None")
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.None, Me, "None", "None")
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Each input control has its own KeyPress handler that passes the event to EnterKeyNavigate. A
    ''' new input control needs its own handler like these to join the Enter-key navigation.
    ''' </summary>
    Private Sub dtpconfirmdate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpconfirmdate.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtConfirmNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtConfirmNo.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub TxtID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtID.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtRemarks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemarks.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtResortName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtResortName.KeyPress
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
End Class
