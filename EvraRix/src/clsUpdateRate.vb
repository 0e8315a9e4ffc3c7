' Lets a caller open the no-rate form, either inside a parent MDI window or as a standalone modal
' dialog. The caller sets the public fields first; either Show overload then opens the res and acc
' connections with them, copies the session values into shared globals, and shows the form. Both
' overloads reuse one shared form variable.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices

<ProgId("clsUpdateRate_NET.clsUpdateRate")> Public Class clsUpdateRate

    Public strMsgCaption As String
    Public intCompanyID As Integer
    Public intUserID As Integer
    Public strProjectKey As String
    Public dtmProductDate As Date


    ''' <summary>
    ''' One server hosts both databases; the res* fields feed the res connections and the acc*
    ''' fields feed the acc connections.
    ''' </summary>
    Public server As String
    Public resdatabase As String
    Public accdatabase As String
    Public resuserid As String
    Public accuserid As String
    Public respassword As String
    Public accpassword As String

    Public intInterfaceId As Integer


    Public Sub Show(ByRef mdiParent As System.Windows.Forms.Form)

        objcommres.initializeConnection(server, resdatabase, resuserid, respassword)
        objcommacc.initializeConnection(server, accdatabase, accuserid, accpassword)

        objcommres1.initializeConnection(server, resdatabase, resuserid, respassword)
        objcommacc1.initializeConnection(server, accdatabase, accuserid, accpassword)

        gstrMsgBoxCaption = strMsgCaption
        GintCompanyID = intCompanyID
        GintUserID = intUserID
        GintInterfaceID = intInterfaceId
        strProjectCode = strProjectKey
        ' The product date is stored as a day/month/year string with two-digit day and month, so
        ' its form depends on this format rather than on the machine's culture.
        dtmProductDateR = Format(dtmProductDate, "dd/MM/yyyy")

        ' A live instance is restored and brought to the front instead of opening a second window;
        ' a disposed one (already closed) is replaced below.
        If Not IsNothing(objfrmnorate) Then
            If Not objfrmnorate.IsDisposed Then

                objfrmnorate.WindowState = FormWindowState.Normal
                objfrmnorate.BringToFront()
            Else
                objfrmnorate = New frmnorateres
                objfrmnorate.MdiParent = mdiParent
                objfrmnorate.Show()
            End If
        Else
            objfrmnorate = New frmnorateres
            objfrmnorate.MdiParent = mdiParent
            objfrmnorate.Show()
        End If

    End Sub

    ''' <summary>
    ''' This overload sets no interface ID, so GintInterfaceID keeps whatever value it already had.
    ''' </summary>
    Public Sub Show()
        objcommres.initializeConnection(server, resdatabase, resuserid, respassword)
        objcommacc.initializeConnection(server, accdatabase, accuserid, accpassword)

        objcommres1.initializeConnection(server, resdatabase, resuserid, respassword)
        objcommacc1.initializeConnection(server, accdatabase, accuserid, accpassword)
        gstrMsgBoxCaption = strMsgCaption
        GintCompanyID = intCompanyID
        GintUserID = intUserID  ' Initialise UpdateRates in Standalone mode
        strProjectCode = strProjectKey
        dtmProductDateR = Format(dtmProductDate, "dd/MM/yyyy")
        If IsNothing(objfrmnorate) OrElse objfrmnorate.IsDisposed Then
            objfrmnorate = New frmnorateres
        End If
        objfrmnorate.ShowDialog()
        ' Disposing after the modal dialog returns makes the check above create a fresh form on
        ' the next call.
        objfrmnorate.Dispose()
    End Sub

End Class
