Imports System.Net.Mail
Public Class frmException
    ''' <summary>
    ''' Load stores a direction from 1 to 4 here, and Activated reads it to slide the form back
    ''' toward the screen centre.
    ''' </summary>
    Private objRand As New Random
    Private intSlideFrom As Integer
    Public GintCompanyID1 As Integer
    Public GintUserID1 As Integer
    Public GintInterfaceID1 As Integer
    Public GErrObject1 As Integer
    Public GException1 As Exception = New Exception
    Public GintCompanyID As Integer
    Public GintUserID As Integer
    Public GintInterfaceID As Integer
    Public GErrObject As Integer
    Public GException As Exception = New Exception

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Moves the form in 5-pixel steps toward the centre of the primary working area, along the
    ''' axis picked in Load. For example, with a working width of 1920 and a form width of 400, the
    ''' target Left is 760, so a form starting at -400 needs 232 steps. Once the form is centred,
    ''' later activations leave the loops without moving it.
    ''' </summary>
    Public Sub frmException_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.Refresh()
        Select Case intSlideFrom
            Case 1
                Do While Me.Left < System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width / 2 - Me.Width / 2
                    Me.Left += 5
                Loop
            Case 2
                Do While Me.Left > System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width / 2 - Me.Width / 2
                    Me.Left -= 5
                Loop
            Case 3
                Do While Me.Top < System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height / 2 - Me.Height / 2
                    Me.Top += 5
                Loop
            Case 4
                Do While Me.Top > System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height / 2 - Me.Height / 2
                    Me.Top -= 5
                Loop
        End Select
    End Sub

    Public Sub frmException_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        StartPosition = FormStartPosition.CenterScreen
        ' Random.Next excludes its upper bound, so this yields 1, 2, 3 or 4.
        intSlideFrom = objRand.Next(1, 5)
        ' Parks the form just off one edge: 1 left, 2 right, 3 top, 4 bottom. Only one coordinate
        ' is changed, so the other keeps its current value.
        Select Case intSlideFrom
            Case 1
                Me.Left = 0 - Me.Width
            Case 2
                Me.Left = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width
            Case 3
                Me.Top = 0 - Me.Height
            Case 4
                Me.Top = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height
        End Select
    End Sub

    ''' <summary>
    ''' Captures the screen, attaches the image, builds an HTML message from EmailBody, and sends it
    ''' through SMTP settings taken from appSettings. The form closes only after a successful send.
    ''' </summary>
    Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        Dim intCounter As Integer
        Dim message As MailMessage = New MailMessage
        Try
            Dim client As SmtpClient = New SmtpClient
            intCounter = 0
            ' The form is hidden and given a short pause so the screenshot shows what lies beneath
            ' it.
            Me.Visible = False
            CheckForIllegalCrossThreadCalls = False
            System.Threading.Thread.Sleep(30)
            ' If SaveScreen does not report success, the message is still sent, just without an
            ' image.
            If SaveScreen(Application.StartupPath & "\ExImg.gif") = True Then
                Dim att As Attachment = New Attachment(Application.StartupPath & "\ExImg.gif")
                message.Attachments.Add(att)
            End If
            Me.Visible = True
            lblSending.Visible = True
            Me.Refresh()
            message.From = New MailAddress("helpdesk@mailer.example")
            message.To.Add("helpdesk@mailer.example")
            message.Subject = "Albatross 2008 Exception."
            message.IsBodyHtml = True
            message.Body = EmailBody()
            client.Port = Configuration.ConfigurationManager.AppSettings("Port")
            client.Credentials = New System.Net.NetworkCredential(Configuration.ConfigurationManager.AppSettings("UserName"), Configuration.ConfigurationManager.AppSettings("Password"))
            client.Host = Configuration.ConfigurationManager.AppSettings("SMTP")
            client.Send(message)
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message & " Send Click")
        Finally
            ' Disposing the message also disposes its attachments, which releases the image file.
            message.Dispose()
        End Try
    End Sub

End Class
