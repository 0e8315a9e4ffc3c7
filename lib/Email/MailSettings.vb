Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Net.Mail

''' <summary>
''' What the mail modules read from the running program's .config: the reservation database
''' (conres = "user=...;database=...;pwd=...;server=...") and the mail server (SMTP, Port, UserName, Password),
''' the keys that the settings screen of Main writes.
''' </summary>
Public NotInheritable Class MailSettings

    ''' <summary>A new connection to the reservation database named by conres.</summary>
    Public Shared Function ReservationConnection() As SqlConnection
        Dim conres As String = ConfigurationManager.AppSettings("conres")
        If conres Is Nothing Then Throw New ConfigurationErrorsException("The setting conres is missing.")
        Dim builder As New SqlConnectionStringBuilder
        For Each part As String In conres.Split(";"c)
            Dim pair() As String = part.Split("="c)
            If pair.Length < 2 Then Continue For
            Select Case pair(0).Trim().ToLowerInvariant()
                Case "user" : builder.UserID = pair(1)
                Case "database" : builder.InitialCatalog = pair(1)
                Case "pwd" : builder.Password = pair(1)
                Case "server" : builder.DataSource = pair(1)
            End Select
        Next
        Return New SqlConnection(builder.ConnectionString)
    End Function

    ''' <summary>An SMTP client for the host and port named by SMTP and Port, with UserName/Password when set.</summary>
    Public Shared Function MailClient() As SmtpClient
        Dim host As String = ConfigurationManager.AppSettings("SMTP")
        If String.IsNullOrEmpty(host) Then Throw New ConfigurationErrorsException("The setting SMTP is missing.")
        Dim client As New SmtpClient(host)
        Dim port As String = ConfigurationManager.AppSettings("Port")
        If Not String.IsNullOrEmpty(port) Then client.Port = CInt(port)
        Dim user As String = ConfigurationManager.AppSettings("UserName")
        If Not String.IsNullOrEmpty(user) Then
            client.Credentials = New Net.NetworkCredential(user, ConfigurationManager.AppSettings("Password"))
        End If
        Return client
    End Function

    ''' <summary>Adds each address of a list separated by ";" or ",".</summary>
    Public Shared Sub AddAddresses(ByVal Target As MailAddressCollection, ByVal Addresses As String)
        If Addresses Is Nothing Then Exit Sub
        For Each address As String In Addresses.Split(New Char() {";"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
            If address.Trim() <> "" Then Target.Add(address.Trim())
        Next
    End Sub

End Class
