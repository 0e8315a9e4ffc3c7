''' <summary>
''' Passes caller settings into shared state and opens the chart form. Callers set the public
''' fields, then call Show, which initializes two connections from them, copies the caption, user,
''' company, interface and product date into globals, and shows frmChart modally.
''' </summary>
Public Class ChartLauncher

    Public GintInterfaceIDa As Integer
    Public strMsgCaption As String
    Public intCompanyID As Short
    Public intUserID As Short
    Public strProjectKey As String
    Public intInterFaceIDs As Short
    Public dtmProductDate As Date

    Public server As String
    Public database As String
    Public Rdatabase As String
    Public userid As String
    Public password As String
    Public auserid As String
    Public apassword As String

    Public pDate As Date
    Public MailFrom As String
    Public MailTo As String
    Public MailCc As String
    Public MailSubject As String
    Public MailBody As String
    Public Smtp As String
    Public Dsnlogin As String
    Public DsnPassword As String
    Public DsnServer As String
    Public DsnDatabase As String
    Public dvstrReportname As String
    Public dvstrFromtoDate As String
    Public dvdtFromdate As Date
    Public dvdtodate As Date
    Public reservationid As Short
    Public Reportpath As String
    Public Exportpath As String

    Public Sub Show()
        Try

            ' Both connections use the same server, but each has its own database and credentials
            ' (Rdatabase with auserid/apassword for the second).
            objclscommRes.initializeConnection(server, database, userid, password)
            objclscommAcc.initializeConnection(server, Rdatabase, auserid, apassword)

            andr = strMsgCaption
            gstrMsgBoxCaption = strMsgCaption
            GintUserID = intUserID
            GintCompanyID = intCompanyID
            GintInetfaID = intInterFaceIDs
            dtmProductDateR = dtmProductDate

            ' Show blocks until the user closes the form, and Using then disposes it.
            Using ObjForm As New frmChart
                ObjForm.ShowDialog()
            End Using
        Catch ex As Exception
            ' Errors are shown to the user and not rethrown, so the caller cannot tell that Show
            ' failed.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
