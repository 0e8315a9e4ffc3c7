' Lets a user send, preview or cancel a reservation mail, then closes and reports the outcome to
' the caller through Tag. The caller fills the public fields before showing the form. Send copies
' them into Email.Clsdatabase and calls sendmessage, and view passes them to a modal frmviewmail.
' Every exit path sets Tag from the shared strmailtype ("Resort" or "TO"), so the caller can read
' the result after close. Send, view and cancel also log a user activity.
Imports FiesMessageBox

Public Class frmsendmail
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Only the value "Reservation" makes send and view build a mail; any other value just sets
    ''' Tag, logs and closes.
    ''' </summary>
    Public ResevationFlag As String
    Public Companyid As Integer
    Public reservationid As Integer
    Public emailidfrom As String
    Public emailidto As String
    Public heading As String
    Public emailtype As String
    Public contactperson As String
    Public faxno As String
    Public toaddressinmail As String
    Public username As String
    ''' <summary>
    ''' Escape sets the same cancel Tag as cmdcancel but logs no activity.
    ''' </summary>
    Private Sub frmsendmail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Handle Keypress Event For button Controls
        If Asc(e.KeyChar) = Keys.Escape Then 'Checks To see if ESC is pressed for cancel button
            ' If strmailtype is neither "Resort" nor "TO", Tag is left unchanged on this and every
            ' other exit path.
            If strmailtype = "Resort" Then
                Me.Tag = "Resortmailcancel"
            End If
            If strmailtype = "TO" Then
                Me.Tag = "TOmailcancel"
            End If
            Me.Close()
 
        End If

    End Sub


    Private Sub cmdsendmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsendmail.Click
        If ResevationFlag = "Reservation" Then
            ' Each public field is copied one to one onto the mail object, and its sendmessage
            ' result decides the branch below.
            Dim objmail As New Email.Clsdatabase
            objmail.Companyid = Companyid
            objmail.reservationid = reservationid
            objmail.emailidfrom = emailidfrom
            objmail.emailidto = emailidto
            objmail.heading = heading
            objmail.emailtype = emailtype
            objmail.contactperson = contactperson
            objmail.faxno = faxno
            objmail.toaddressinmail = toaddressinmail
            objmail.username = username
            ' On failure the message is shown and the form stays open without setting Tag or
            ' logging.
            If objmail.sendmessage = False Then
                FiesMsgBox.Show("Sending email failed", gstrMsgBoxCaption, , FiesMsgBox.CYIcon.Warning)
                Exit Sub
            Else
                FiesMsgBox.Show("Sending email succeeded", gstrMsgBoxCaption, , FiesMsgBox.CYIcon.Warning)
            End If
        End If
            ' This runs when sending succeeded, and even when ResevationFlag is not
            ' "Reservation".
            If strmailtype = "Resort" Then
                Me.Tag = "Resortmailsend"
            End If
            If strmailtype = "TO" Then
                Me.Tag = "TOmailsend"
            End If
            ' This line is reached only after a successful send or when no mail was attempted, so
            ' a failed send is never logged.
            objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.emailsend, Me, "None", "None")
        Me.Close()
    End Sub

    Private Sub cmdview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdview.Click
        If ResevationFlag = "Reservation" Then
            Dim FRM As New frmviewmail
            ' The preview builds the mail from its own fields, and only when its Tag is "Res".
            FRM.Tag = "Res"
            FRM.Companyid = Companyid
            FRM.reservationid = reservationid
            FRM.emailidfrom = emailidfrom
            FRM.emailidto = emailidto
            FRM.heading = heading
            FRM.emailtype = emailtype
            FRM.contactperson = contactperson
            FRM.faxno = faxno
            FRM.toaddressinmail = toaddressinmail
            FRM.username = username
            ' ShowDialog blocks until the preview closes, and the preview is disposed at once.
            ' This form then closes too, so viewing never returns the user here.
            FRM.ShowDialog()
            FRM.Dispose()
        End If
        If strmailtype = "Resort" Then
            Me.Tag = "Resortmailview"
        End If
        If strmailtype = "TO" Then
            Me.Tag = "TOmailview"
        End If
        objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.emailview, Me, "None", "None")
       
        Me.Close()

    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        If strmailtype = "Resort" Then
            Me.Tag = "Resortmailcancel"
        End If
        If strmailtype = "TO" Then
            Me.Tag = "TOmailcancel"
        End If
        ' Cancel is logged with the Cancel activity, unlike the Escape path.
        objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.Cancel, Me, "None", "None")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Nothing is prepared on load, so the public fields must already be set when send or view is
    ''' clicked.
    ''' </summary>
    Private Sub frmsendmail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
