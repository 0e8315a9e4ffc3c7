Module Module1
    Public GStrMasterSql As String
    Public GStrMasterNewEditFlag As String
    Public GStrMasterTable As String
    Public GStrMasterRelationTable As String
    Public GStrMsgBoxCaption As String
    Public strUserRights As String

    Public dtProcessDate As DateTime
    Public strcancelreason As String
    Public obj As New CommonModule.ClsCommonDB
    Public objsto As New CommonModule.ClsCommonDB
    Public objstogen As New CommonModule.ClsCommonGen
    Public objLog As New VelraLia.WriteEventLog
    Public objUserActivity As New CommonModule.ClsCommonDB

    Public objfrmmaster As FrmMaster
    Public intCompanyID As Integer
    Public intUserID As Integer
    Public intInterfaceid As Integer
    Public strProjectCode As String
    Public intResortID As Integer

    Public gdtProcessDate As Date
    ''' <summary>
    ''' StopSalesID of the record the entry form opens in edit mode, and whether it was opened
    ''' directly by clsStopSales.edit (non-zero) rather than from the list.
    ''' </summary>
    Public MasterID As Integer
    Public directEdit As Integer
    Public GstrNewnew As Boolean

    ''' <summary>
    ''' Each description pairs with the one-letter code after it. W only warns during reservation; R
    ''' blocks it.
    ''' </summary>
    Public Const cStopSalesWarning As String = "Warning message while doing Reservation"
    Public Const cStopSalesWarningChar As String = "W"
    Public Const cStopSalesRestrict As String = "Restrict Reservation"
    Public Const cStopSalesRestrictChar As String = "R"

    ''' <summary>
    ''' These forms are created once, when the module is first used, and every later call reuses
    ''' them.
    ''' </summary>
    Public objfrmst As New frmStopSales
    Public objfrmreso As New frmResortDtls
    Public objfrmcancelreason As New frmcancelreason
    Public intgridselect As Integer = 0

    Public Function fnDataChanged(ByRef frmCurrent As Object) As Boolean

    End Function
    ''' <summary>
    ''' KeyAscii can be compared with Keys.Enter because the Enter character code, 13, equals that
    ''' enum value. Enter becomes a Tab so focus follows the tab order.
    ''' </summary>
    Public Sub NextFocus(ByRef KeyAscii As Short)
        'This will move the focus to the next control it exists

        If KeyAscii = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

End Module
