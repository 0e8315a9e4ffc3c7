''' <summary>
''' Form that previews an email and sends it with the extra addresses typed into the txtCc toolbar
''' box. Callers set the public fields and Tag before showing it.
''' </summary>
Public Class frmviewmail
    ''' <summary>
    ''' The public fields are copied into an Email.Clsdatabase in both Load and Send, so they must
    ''' be set before the form is shown.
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
    ''' Used only to build the preview on load. Sending uses its own fresh instance filled from the
    ''' same fields.
    ''' </summary>
    Dim objEmail As New Email.Clsdatabase

    Private Sub frmviewmail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Character code 27 is Escape, so Escape closes the form without sending or logging.
        If Asc(e.KeyChar) = 27 Then
            Me.Close()
        End If
    End Sub

    Private Sub frmviewmail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Only a Tag of "Res" builds a preview. For any other Tag the browser keeps whatever
            ' content it already has.
            If Me.Tag = "Res" Then
                Me.Text = "Reservation Mail..."
                objEmail.Companyid = Companyid
                objEmail.reservationid = reservationid
                objEmail.emailidfrom = emailidfrom
                objEmail.emailidto = emailidto
                objEmail.heading = heading
                objEmail.emailtype = emailtype
                objEmail.contactperson = contactperson
                objEmail.faxno = faxno
                objEmail.toaddressinmail = toaddressinmail
                objEmail.username = username
                ' The HTML returned by getemail is shown as the browser's document text.
                WebBrowser1.DocumentText = objEmail.getemail()
            End If
        Catch ex As Exception
            FiesMessageBox.FiesMsgBox.Show(ex.Message, gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Error)
        End Try

        ' These checks run after the Try block, even if the preview failed. A matching mail type
        ' overrides the "Reservation Mail..." title.
        If mReservation.strmailtype = "TO" Then
            Me.Text = "TO Confirmation Mail..."
        End If
        If mReservation.strmailtype = "Resort" Then
            Me.Text = "Resort Request Mail..."
        End If
    End Sub

    Private Sub cmdsendmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsendmail.Click
        Dim objmail As New Email.Clsdatabase
        Dim FromEmailAddress As String = GstrresortAdr
        Dim ToEmailAddress As String = CType(Me.UltraToolbarsManager1.Tools("txtCc"), Infragistics.Win.UltraWinToolbars.TextBoxTool).Text & ";"
        'Validate the email ids before passing on to method
        If ToEmailAddress.Length > 1 Then
            Dim sEmailList() As String = ToEmailAddress.Split(";"c)
            Dim strEmail As String
            For Each strEmail In sEmailList
                'To avoid error of validating null string
                If strEmail.Length > 0 Then
                    If Not (System.Text.RegularExpressions.Regex.IsMatch(strEmail, "^([a-zA-Z0-9_\-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([a-zA-Z0-9\-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$")) Then
                        FiesMessageBox.FiesMsgBox.Show("The email address " + strEmail + " is not recognized. Please fix it and try again..", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Error)
                        ' The first bad address stops the send entirely, so nothing is sent and
                        ' the form stays open.
                        Exit Sub
                    End If
                End If
            Next
        End If

        Try
            If Me.Tag = "Res" Then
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
                ' The validated list, still ending in ";", is passed as the Cc addresses.
                objmail.emailIdCc = ToEmailAddress
                If Not (objmail.sendmessage()) Then
                    FiesMessageBox.FiesMsgBox.Show("Email sending failed.", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Error)
                Else
                    FiesMessageBox.FiesMsgBox.Show("Email sent successfully.", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Information)
                    ' The header flag is set only after a successful send, and only for the
                    ' "Resort" or "TO" email types. Other types update nothing.
                    If emailtype = "Resort" Then
                        objclscommRes.fnUpdateSelectedRecord("update reservationheader set ResortMail= 1  where ReservationID=" & reservationid)
                    ElseIf emailtype = "TO" Then
                        objclscommRes.fnUpdateSelectedRecord("update reservationheader set ToMail= 1  where ReservationID=" & reservationid)
                    End If
                End If
                ' The activity is logged and the form closes whether the send succeeded or failed.
                objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, CommonModule.ClsCommonDB.Activity.SendMail, Me, "None", "None")
                Me.Close()
                ' Exit Sub keeps a reservation mail from also running the TO and Resort branches
                ' below.
                Exit Sub
            End If
            ' Each checked option sends its own message with its own subject. If no option is
            ' checked, nothing is sent, but the form still closes.
            If mReservation.strmailtype = "TO" Then
                If objTOConfirm.optConfirmed.Checked Then
                    objTOConfirm.SendEmail(FromEmailAddress, "TO", "Tour Operator Confirm", ToEmailAddress)
                End If
                If objTOConfirm.optRejected.Checked Then
                    objTOConfirm.SendEmail(FromEmailAddress, "TO", "Tour Operator Rejected", ToEmailAddress)
                End If
                If objTOConfirm.optCancel.Checked Then
                    objTOConfirm.SendEmail(FromEmailAddress, "TO", "Tour Operator Cancel", ToEmailAddress)
                End If

            End If


            ' The subjects here contain two spaces after "Resort", and they are passed exactly as
            ' written.
            If mReservation.strmailtype = "Resort" Then
                If objResortRequest.optBooking.Checked Then
                    objResortRequest.SendEmail(FromEmailAddress, "Resort", "Resort  Request", ToEmailAddress)
                End If
                If objResortRequest.OptAmend.Checked Then
                    objResortRequest.SendEmail(FromEmailAddress, "Resort", "Resort  Amendment", ToEmailAddress)
                End If
                If objResortRequest.optCancel.Checked Then
                    objResortRequest.SendEmail(FromEmailAddress, "Resort", "Resort  Cancel", ToEmailAddress)
                End If
                If objResortRequest.optSpecialRequest.Checked Then
                    objResortRequest.SendEmail(FromEmailAddress, "Resort", "Resort  Special Request", ToEmailAddress)
                End If
            End If
            ' This is reached only for Tags other than "Res". An exception above skips it, so the
            ' form stays open after an error message.
            Me.Close()

        Catch ex As Exception
            FiesMessageBox.FiesMsgBox.Show(ex.Message, gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Error)
        End Try


    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        ' Cancelling is logged as a separate activity before closing, unlike the Escape key path.
        objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, CommonModule.ClsCommonDB.Activity.OpenCancel, Me, "None", "None")
        Me.Close()
    End Sub


    Private Sub UltraToolbarsManager1_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles UltraToolbarsManager1.ToolClick
        Select Case e.Tool.Key
            Case "btnSend"
                ' The toolbar buttons reuse the click handlers. Passing Nothing for the event
                ' arguments works because neither handler reads them.
                cmdsendmail_Click(cmdsendmail, Nothing)

            Case "btnCancel"
                cmdcancel_Click(cmdcancel, Nothing)
        End Select
    End Sub

    Private Sub UltraToolbarsManager1_ToolValueChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolEventArgs) Handles UltraToolbarsManager1.ToolValueChanged
        ' The comma is replaced only when the whole text is a single ",". A comma typed after
        ' other text stays, and the split on ";" then treats it as part of one address.
        If CType(Me.UltraToolbarsManager1.Tools("txtCc"), Infragistics.Win.UltraWinToolbars.TextBoxTool).Text = "," Then
            CType(Me.UltraToolbarsManager1.Tools("txtCc"), Infragistics.Win.UltraWinToolbars.TextBoxTool).Text = CType(Me.UltraToolbarsManager1.Tools("txtCc"), Infragistics.Win.UltraWinToolbars.TextBoxTool).Text.Replace(",", ";")
        End If
    End Sub

End Class
