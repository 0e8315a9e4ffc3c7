''' <summary>
''' Copies caller-supplied settings into shared globals and opens a single shared reservation search
''' form. Both Show overloads first initialize two connection objects with the same credentials,
''' then set the globals, then display the form: modally when no parent is given, or as an MDI child
''' otherwise. Set the public fields before calling Show, since they are read only then.
''' </summary>
<System.Runtime.InteropServices.ProgIdAttribute("clsClientHandling_NET.clsClientHandling")> _
Public Class clsClientHandling
    Public strMsgCaption As String
    Public intCompanyID As Integer
    Public intUserID As Integer
    Public strProjectKey As String
    Public dtmProductDate As Date
    ''' <summary>
    ''' These four values are passed unchanged to both connection objects on every Show call.
    ''' </summary>
    Public server As String
    Public database As String
    Public userid As String
    Public password As String

    Public Sub Show()
        objcommres.initializeConnection(server, database, userid, password)
        objcommres1.initializeConnection(server, database, userid, password)

        gstrMsgBoxCaption = strMsgCaption  'messagebox caption
        GintCompanyID = intCompanyID
        GintUserID = intUserID
        strProjectCode = strProjectKey
        ' The date is kept as day/month/year text with a two-digit day and month.
        dtmProductDateR = Format(dtmProductDate, "dd/MM/yyyy")
        ' A missing or disposed form is replaced; otherwise the existing instance is shown again.
        If IsNothing(objfrmreservationsearch) OrElse objfrmreservationsearch.IsDisposed Then
            objfrmreservationsearch = New frmReservationSearch
        End If
        objfrmreservationsearch.ShowDialog()
    End Sub

    Public Sub Show(ByRef mdiParent As System.Windows.Forms.Form)
        objcommres.initializeConnection(server, database, userid, password)
        objcommres1.initializeConnection(server, database, userid, password)

        gstrMsgBoxCaption = strMsgCaption  'messagebox caption
        GintCompanyID = intCompanyID
        GintUserID = intUserID
        strProjectCode = strProjectKey
        dtmProductDateR = Format(dtmProductDate, "dd/MM/yyyy")

        If Not IsNothing(objfrmreservationsearch) Then
            If Not objfrmreservationsearch.IsDisposed Then
                ' An open form is restored and raised rather than recreated, so it keeps its first
                ' MdiParent even if another parent is passed.
                objfrmreservationsearch.WindowState = FormWindowState.Normal
                objfrmreservationsearch.BringToFront()
            Else
                objfrmreservationsearch = New frmReservationSearch
                objfrmreservationsearch.MdiParent = mdiParent
                objfrmreservationsearch.Show()
            End If
        Else
            objfrmreservationsearch = New frmReservationSearch
            objfrmreservationsearch.MdiParent = mdiParent
            objfrmreservationsearch.Show()
        End If

    End Sub

End Class
