Imports System.Data.SqlClient
Imports System.Net
Imports System.Net.Mail
Imports System.Text

''' <summary>
''' The booking mail: the caller fills in the company, reservation, addresses, heading and the
''' recipient's details; getemail / getmultiemail give the HTML body built from the reservation
''' database, sendmessage / sendmultimessage send it through the SMTP server in the settings.
''' </summary>
Public Class Clsdatabase

    ''' <summary>
    ''' Every query filters and joins on this company, so a reservation from another company yields
    ''' no rows.
    ''' </summary>
    Public Companyid As Integer
    Public reservationid As Integer
    Public emailidfrom As String
    Public emailidto As String
    Public emailIdCc As String
    Public heading As String
    Public emailtype As String
    Public contactperson As String
    Public faxno As String
    Public toaddressinmail As String
    Public username As String
    ''' <summary>
    ''' This is set when the object is created, not when the mail is sent, and shows in the body as
    ''' dd/MM/yyyy.
    ''' </summary>
    Public senddate As Date = Now

    ''' <summary>The mail body for reservationid.</summary>
    Public Function getemail() As String
        ' One reservation is wrapped in a one-element array so both bodies come from the same
        ' builder.
        Return getmultiemail(New Integer() {reservationid})
    End Function

    ''' <summary>The mail body listing each of the given reservations.</summary>
    Public Function getmultiemail(ByVal Reservationids() As Integer) As String
        Dim html As New StringBuilder
        html.Append("<html><body style=""font-family:Arial;font-size:10pt"">")
        html.Append("<h3>").Append(Encode(heading)).Append("</h3>")
        html.Append("<table>")
        ' Row encodes both cells, so a field left as Nothing gives an empty cell.
        Row(html, "To", toaddressinmail)
        Row(html, "Attention", contactperson)
        Row(html, "Fax", faxno)
        Row(html, "From", username)
        Row(html, "Date", Format(senddate, "dd/MM/yyyy"))
        html.Append("</table><hr/>")
        ' One connection serves every reservation. Each reader is disposed before the next command
        ' runs, because a connection holds one open reader at a time.
        Using con As SqlConnection = MailSettings.ReservationConnection()
            con.Open()
            ' An empty array gives a body with only the heading, the address table and the
            ' closing.
            For Each id As Integer In Reservationids
                AppendReservation(html, con, id)
            Next
        End Using
        html.Append("<p>Regards,<br/>").Append(Encode(username)).Append("</p>")
        html.Append("</body></html>")
        Return html.ToString()
    End Function

    ''' <summary>Sends the mail for reservationid; True when the server took it.</summary>
    Public Function sendmessage() As Boolean
        ' getemail runs before Send's Try, so a database error reaches the caller instead of
        ' returning False.
        Return Send(getemail())
    End Function

    ''' <summary>Sends one mail covering all the given reservations; True when the server took it.</summary>
    Public Function sendmultimessage(ByVal Reservationids() As Integer) As Boolean
        Return Send(getmultiemail(Reservationids))
    End Function

    ''' <summary>
    ''' Any failure in the addresses or the SMTP call is traced and turned into False. The exception
    ''' is not rethrown.
    ''' </summary>
    Private Function Send(ByVal Body As String) As Boolean
        Try
            Using message As New MailMessage
                ' A blank or missing sender address makes MailAddress throw, which ends as False.
                message.From = New MailAddress(Trim(emailidfrom))
                MailSettings.AddAddresses(message.To, emailidto)
                MailSettings.AddAddresses(message.CC, emailIdCc)
                message.Subject = If(heading, "")
                message.IsBodyHtml = True
                message.Body = Body
                Using client As SmtpClient = MailSettings.MailClient()
                    client.Send(message)
                End Using
            End Using
            Return True
        Catch ex As Exception
            Trace.WriteLine("Email.Clsdatabase: sending failed: " & ex.Message)
            Return False
        End Try
    End Function

    Private Sub AppendReservation(ByVal html As StringBuilder, ByVal con As SqlConnection, ByVal id As Integer)
        Using cmd As New SqlCommand("select rh.ReservationNo, rh.ReservationDate, t.TOName, r.Name from ReservationHeader rh " &
                                    "left join TourOperator t on t.TOID = rh.TOID and t.CompanyID = rh.CompanyID " &
                                    "left join Resort r on r.ResortID = rh.ResortID and r.CompanyID = rh.CompanyID " &
                                    "where rh.CompanyID = @company and rh.ReservationID = @reservation", con)
            cmd.Parameters.AddWithValue("@company", Companyid)
            cmd.Parameters.AddWithValue("@reservation", id)
            Using dr As SqlDataReader = cmd.ExecuteReader()
                ' Without a header row the whole reservation is skipped, including its
                ' accommodation table, guest list and separator.
                If Not dr.Read() Then Exit Sub
                html.Append("<table>")
                Row(html, "Reservation No", dr(0))
                ' A null date gives an empty cell because Format is only applied to a real value.
                Row(html, "Reservation Date", If(IsDBNull(dr(1)), "", Format(dr(1), "dd/MM/yyyy")))
                Row(html, "Tour Operator", dr(2))
                Row(html, "Resort", dr(3))
                html.Append("</table>")
            End Using
        End Using

        html.Append("<table border=""1"" cellspacing=""0"" cellpadding=""3""><tr><th>Arrival</th><th>Departure</th><th>Rooms</th><th>Adults</th><th>Children</th><th>Infants</th></tr>")
        Using cmd As New SqlCommand("select ArrDate, DepDate, NoOfRooms, NoOfAdults, NoOfChild, NoOfInfants from ReservationAccomodationDetails " &
                                    "where CompanyID = @company and ReservationID = @reservation order by ArrDate", con)
            cmd.Parameters.AddWithValue("@company", Companyid)
            cmd.Parameters.AddWithValue("@reservation", id)
            Using dr As SqlDataReader = cmd.ExecuteReader()
                While dr.Read()
                    html.Append("<tr>")
                    ' These are the six columns in select order. Only the first two, the arrival
                    ' and departure dates, are formatted as dd/MM/yyyy.
                    For i As Integer = 0 To 5
                        Dim value As Object = dr(i)
                        If i < 2 AndAlso Not IsDBNull(value) Then value = Format(value, "dd/MM/yyyy")
                        html.Append("<td>").Append(Encode(value)).Append("</td>")
                    Next
                    html.Append("</tr>")
                End While
            End Using
        End Using
        html.Append("</table>")

        Using cmd As New SqlCommand("select PaxName from ReservationPaxDetails where CompanyID = @company and ReservationID = @reservation order by PaxID", con)
            cmd.Parameters.AddWithValue("@company", Companyid)
            cmd.Parameters.AddWithValue("@reservation", id)
            Using dr As SqlDataReader = cmd.ExecuteReader()
                ' The Guests paragraph is opened on the first name only and closed at the end, so
                ' a reservation with no guests gets no empty heading.
                Dim first As Boolean = True
                While dr.Read()
                    If first Then html.Append("<p>Guests:<br/>") : first = False
                    html.Append(Encode(dr(0))).Append("<br/>")
                End While
                If Not first Then html.Append("</p>")
            End Using
        End Using
        ' The rule separates one reservation from the next in a multi-reservation mail.
        html.Append("<hr/>")
    End Sub

    Private Shared Sub Row(ByVal html As StringBuilder, ByVal Caption As String, ByVal Value As Object)
        html.Append("<tr><td><b>").Append(Encode(Caption)).Append("</b></td><td>").Append(Encode(Value)).Append("</td></tr>")
    End Sub

    ''' <summary>
    ''' Nothing and DBNull become empty. Other values go through CStr and are HTML-encoded, so "A
    ''' &amp; B" is written as "A &amp;amp; B" and shows literally.
    ''' </summary>
    Private Shared Function Encode(ByVal Value As Object) As String
        If Value Is Nothing OrElse IsDBNull(Value) Then Return ""
        Return WebUtility.HtmlEncode(CStr(Value))
    End Function

End Class
