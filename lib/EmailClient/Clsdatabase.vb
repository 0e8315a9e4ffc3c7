''' <summary>
''' The mail window for one reservation: the caller sets the company, reservation, message box
''' caption and process date and calls Show, which opens (without blocking, above the active
''' window) a window to write and send a mail about the reservation through the SMTP server in
''' the settings.
''' </summary>
Public Class Clsdatabase

    Public Companyid As Integer
    Public Reservationid As Long
    Public Messageboxcaption As String
    Public Processdate As Date = Today

    Public Sub Show()
        Dim frm As New frmEmailClient(Me)
        frm.Show(Form.ActiveForm)
    End Sub

End Class
