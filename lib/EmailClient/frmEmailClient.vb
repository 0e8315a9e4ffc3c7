Imports System.Data.SqlClient
Imports System.Net.Mail
Imports CaldanixMessageBox
Imports MailSettings = Email.MailSettings

''' <summary>
''' Writes a mail about a reservation: From is the company's address, To the tour operator's,
''' the subject names the reservation number; Send hands it to the SMTP server.
''' </summary>
Friend Class frmEmailClient
    Inherits Form

    ''' <summary>
    ''' The launcher whose company and reservation ids drive the lookups in FillFromReservation, and
    ''' whose caption titles the window and every message box the window shows.
    ''' </summary>
    Private ReadOnly objClient As Clsdatabase
    Friend txtFrom As New TextBox With {.Name = "txtFrom"}
    Friend txtTo As New TextBox With {.Name = "txtTo"}
    Friend txtCc As New TextBox With {.Name = "txtCc"}
    Friend txtSubject As New TextBox With {.Name = "txtSubject"}
    Friend txtBody As New TextBox With {.Name = "txtBody", .Multiline = True, .ScrollBars = ScrollBars.Vertical, .AcceptsReturn = True}
    Friend WithEvents cmdSend As New Button With {.Name = "cmdSend", .Text = "&Send", .Width = 75}
    Friend WithEvents cmdClose As New Button With {.Name = "cmdClose", .Text = "&Close", .Width = 75}

    Public Sub New(ByVal Client As Clsdatabase)
        objClient = Client
        Me.Name = "frmEmailClient"
        ' If(..., "") turns a Nothing caption into an empty one, so the title is then just " -
        ' Email".
        Me.Text = If(Client.Messageboxcaption, "") & " - Email"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(520, 400)
        ' y stacks the four labelled boxes 28 pixels apart from 10: From at 10, To at 38, Cc at 66
        ' and Subject at 94, which leaves y at 122 for the body.
        Dim y As Integer = 10
        For Each field As KeyValuePair(Of String, TextBox) In New KeyValuePair(Of String, TextBox)() {
                New KeyValuePair(Of String, TextBox)("From", txtFrom), New KeyValuePair(Of String, TextBox)("To", txtTo),
                New KeyValuePair(Of String, TextBox)("Cc", txtCc), New KeyValuePair(Of String, TextBox)("Subject", txtSubject)}
            Me.Controls.Add(New Label With {.Text = field.Key, .Location = New Point(10, y + 3), .AutoSize = True})
            field.Value.Location = New Point(70, y)
            field.Value.Width = 440
            field.Value.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            Me.Controls.Add(field.Value)
            y += 28
        Next
        txtBody.Location = New Point(10, y)
        ' With y at 122 the body is 400 - 122 - 45 = 233 high, so it ends at 355, just above the
        ' buttons at 365.
        txtBody.Size = New Size(500, 400 - y - 45)
        txtBody.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right Or AnchorStyles.Bottom
        ' Send spans 354 to 429 and Close spans 435 to 510, so Close lines up with the body's
        ' right edge (10 + 500).
        cmdSend.Location = New Point(354, 365)
        cmdClose.Location = New Point(435, 365)
        cmdSend.Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
        cmdClose.Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
        Me.Controls.AddRange(New Control() {txtBody, cmdSend, cmdClose})
        Me.CancelButton = cmdClose
        ' This runs inside the constructor, so a missing conres setting or an unreachable database
        ' throws out of New, and the caller's Show fails before any window appears.
        FillFromReservation()
    End Sub

    Private Sub FillFromReservation()
        ' One connection serves both queries, and Using closes it even when a query throws.
        Using con As SqlConnection = MailSettings.ReservationConnection()
            con.Open()
            Using cmd As New SqlCommand("select Email from Company where CompanyID = @company", con)
                cmd.Parameters.AddWithValue("@company", objClient.Companyid)
                ' Convert.ToString gives "" for both no row and a DBNull value, so From stays
                ' blank for an unknown company or one without an address.
                txtFrom.Text = Convert.ToString(cmd.ExecuteScalar())
            End Using
            ' The left join keeps the reservation row even when no tour operator matches, so the
            ' Subject is still filled while To comes back empty.
            Using cmd As New SqlCommand("select rh.ReservationNo, t.EmailID from ReservationHeader rh " &
                                        "left join TourOperator t on t.TOID = rh.TOID and t.CompanyID = rh.CompanyID " &
                                        "where rh.CompanyID = @company and rh.ReservationID = @reservation", con)
                cmd.Parameters.AddWithValue("@company", objClient.Companyid)
                cmd.Parameters.AddWithValue("@reservation", objClient.Reservationid)
                Using dr As SqlDataReader = cmd.ExecuteReader()
                    ' When no reservation matches, Subject and To stay blank and only the body is
                    ' filled.
                    If dr.Read() Then
                        txtSubject.Text = "Reservation " & Convert.ToString(dr(0))
                        txtTo.Text = Convert.ToString(dr(1))
                    End If
                End Using
            End Using
        End Using
        ' The body always begins with the process date as day/month/four-digit year, followed by
        ' one blank line.
        txtBody.Text = "Date: " & Format(objClient.Processdate, "dd/MM/yyyy") & vbCrLf & vbCrLf
    End Sub

    Private Sub cmdSend_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSend.Click
        Try
            Using message As New MailMessage
                ' An empty or malformed From makes MailAddress throw. The Catch below reports it,
                ' and the window stays open with the text kept.
                message.From = New MailAddress(Trim(txtFrom.Text))
                ' To and Cc accept lists split on ";" or ",". A bad address throws into the same
                ' Catch.
                MailSettings.AddAddresses(message.To, txtTo.Text)
                MailSettings.AddAddresses(message.CC, txtCc.Text)
                message.Subject = txtSubject.Text
                message.Body = txtBody.Text
                ' The client is built anew for each send, so SMTP, Port and credentials are read
                ' from the settings every time.
                Using client As SmtpClient = MailSettings.MailClient()
                    client.Send(message)
                End Using
            End Using
            ' The window closes only after a send succeeds. After a failure it stays open so the
            ' user can correct the mail and retry.
            CaldanixMsgBox.Show("Email sent successfully.", objClient.Messageboxcaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
            Me.Close()
        Catch ex As Exception
            CaldanixMsgBox.Show("Email sending failed. " & ex.Message, objClient.Messageboxcaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Critical)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
