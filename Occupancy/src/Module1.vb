' Holds the process-wide state shared between clsOccupancy and frmOccupancy: three database
' objects, session values such as company, user, resort, interface and dates, and table and flag
' strings. clsOccupancy.show fills these before it creates the form, so code that runs afterwards
' reads them from here rather than from the launcher. NextFocus lets the Enter key act like Tab.
Option Strict Off
Option Explicit On

Imports Infragistics.Win.UltraWinGrid
Imports System.Math
Imports System.Windows.Forms
Module Module1
    'Set Database Class Module
    Public GStrMasterSql As String                  'Sql String
    Public GStrMasterNewEditFlag As String          'NewEdit Flag
    Public GStrMasterTable As String                'Table Name
    Public GStrMasterRelationTable As String        'Related Table Name
    Public GStrMsgBoxCaption As String              'MsgBox Caption
    Public strUserRights As String
    Public dtProcessDate As Date
    Public strcancelreason As String
    ''' <summary>
    ''' Its connection, like those of objsto and objUserActivity, is opened by clsOccupancy.show.
    ''' objstogen gets no connection there.
    ''' </summary>
    Public obj As New CommonModule.ClsCommonDB
    Public objsto As New CommonModule.ClsCommonDB
    Public objstogen As New CommonModule.ClsCommonGen
    Public objUserActivity As New CommonModule.ClsCommonDB
    Public intCompanyID As Integer
    Public intUserID As Integer
    Public intInterfaceid As Integer
    Public strProjectCode As String
    Public intResortID As Integer
    Public dtArrdate As Date
    Public dtDepdate As Date
    Public gdtProcessDate As Date
    Public GstrNewnew As Boolean
    ''' <summary>
    ''' Starts at 0 and is not reset by either show overload.
    ''' </summary>
    Public intgridselect As Integer = 0


    ''' <summary>
    ''' The one shared form instance. The MDI overload of clsOccupancy.show reuses it while it is
    ''' not disposed.
    ''' </summary>
    Public objfrmmaster As frmOccupancy

    Function fnDataChanged(ByRef frmCurrent As Object) As Boolean
    End Function

    ''' <summary>
    ''' Pass the key code from a key-press handler. KeyAscii 13 is Enter, and sending Tab moves
    ''' focus to the next control in tab order.
    ''' </summary>
    Sub NextFocus(ByRef KeyAscii As Short)

        If KeyAscii = 13 Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

End Module
