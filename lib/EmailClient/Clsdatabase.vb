''' <summary>
''' The mail window for one reservation: the caller sets the company, reservation, message box
''' caption and process date and calls Show, which opens above the active window (without
''' blocking, unless that window is itself a modal dialog) a window to write and send a mail about
''' the reservation through the SMTP server in the settings.
''' </summary>
Public Class Clsdatabase

    Public Companyid As Integer
    Public Reservationid As Long
    Public Messageboxcaption As String
    Public Processdate As Date = Today

    Public Sub Show()
        Dim frm As New frmEmailClient(Me)
        ' Above a modal dialog the mail window is modal too: under Mono a modeless window opened from
        ' a modal one falls behind it once another dialog of that one has closed.
        If Form.ActiveForm IsNot Nothing AndAlso Form.ActiveForm.Modal Then frm.ShowDialog(Form.ActiveForm) Else frm.Show(Form.ActiveForm)
    End Sub

End Class
