' Holds state shared across the forms: session IDs, the message caption, the new/edit mode, the
' database helper, and references to the master and max-limit forms.
Option Strict On
Option Explicit On
Module modResMaxLimit
    Public GintUserID As Int16
    Public GintCompanyID As Int16
    Public GintFinancialId As Int16
    Public GintInterfaceid As Int16
    Public GintMode As Int32
    Public GdtProcessDate As Date
    Public GstrProjectKey As String
    Public GStrMsgBoxCaption As String
    Public strMode As String
    Public objclsComnRes As New CommonModule.ClsCommonDB
    Public intGridIndex As Integer
    Public blnFirstTimeLoad As Boolean
    Public objFrmMaster As frmMaster
    Public objFrmMaxLimit As frmResortRoomMaxLimit
End Module
