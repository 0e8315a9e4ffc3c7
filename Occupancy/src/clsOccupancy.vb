' Acts as the launcher a host program configures: it sets the public fields, then calls one of the
' show overloads. Each overload opens the connections of three shared database objects in Module1
' and copies the session fields into Module1 globals. Only then, and only when strProjectKey
' matches one fixed key, does it open frmOccupancy. The parameterless overload shows the form
' modally and disposes it. The overload that takes a parent shows the form as an MDI child and
' reuses a live instance.
Option Strict Off
Option Explicit On 
Imports System.Windows.Forms
Public Class clsOccupancy
    'public variable to receive value from parent
    Public strMsgboxCaption As String
    ''' <summary>
    ''' Declared Short but copied into the Integer global intCompanyID. gintUserID works the same
    ''' way.
    ''' </summary>
    Public gintCompanyID As Short
    Public gintUserID As Short
    Public strProjectKey As String
    Public dtProcessDate As Date
    Public server As String
    Public database As String
    Public Userid As String
    Public password As String
    Public intstopsalesid As Integer
    Public intMasterEditid As Integer
    Public intEditMode As Integer
    Public gintresortid As Integer
    Public gdtArrdate As Date
    Public gdtdepdate As Date
    Public gintInterfaceid As Integer
    'Function to show the form as a dialog
    Public Sub show()
        ' Connections are opened and globals assigned before the form is constructed, so anything
        ' the form reads from Module1 at construction already holds these values.
        obj.initializeConnection(server, database, Userid, password)
        objsto.initializeConnection(server, database, Userid, password)
        objUserActivity.initializeConnection(server, database, Userid, password)
        intCompanyID = gintCompanyID
        gdtProcessDate = dtProcessDate
        intUserID = gintUserID
        GStrMsgBoxCaption = strMsgboxCaption
        intResortID = gintresortid
        dtArrdate = gdtArrdate
        dtDepdate = gdtdepdate
        intInterfaceid = gintInterfaceid
        Select Case strProjectKey
            Case "CALDANIX/VB/PROJ/002"
                objfrmmaster = New frmOccupancy

                ' ShowDialog blocks until the form closes. The Dispose that follows leaves
                ' objfrmmaster pointing at a disposed form, so a later MDI call builds a new one.
                objfrmmaster.ShowDialog()
                objfrmmaster.Dispose()
            ' Any other key opens nothing and raises no error.
            Case Else
        End Select
    End Sub

    Public Sub show(ByRef mdiParent As System.Windows.Forms.Form)
        obj.initializeConnection(server, database, Userid, password)
        objsto.initializeConnection(server, database, Userid, password)
        objUserActivity.initializeConnection(server, database, Userid, password)
        intCompanyID = gintCompanyID
        gdtProcessDate = dtProcessDate
        intUserID = gintUserID
        GStrMsgBoxCaption = strMsgboxCaption
        intResortID = gintresortid
        dtArrdate = gdtArrdate
        dtDepdate = gdtdepdate
        Select Case strProjectKey
            Case "CALDANIX/VB/PROJ/002"
                ' A live instance is restored to Normal and brought forward instead of opening a
                ' second one. A closed MDI form is disposed and is replaced below.
                If Not (IsNothing(objfrmmaster)) Then
                    If Not objfrmmaster.IsDisposed Then
                        objfrmmaster.WindowState = System.Windows.Forms.FormWindowState.Normal
                        objfrmmaster.BringToFront()
                    Else
                        objfrmmaster = New frmOccupancy
                        objfrmmaster.MdiParent = mdiParent
                        objfrmmaster.Show()
                    End If
                Else
                    objfrmmaster = New frmOccupancy
                    objfrmmaster.MdiParent = mdiParent
                    objfrmmaster.Show()

                End If
            Case Else

        End Select
    End Sub
End Class
