' Program-wide state: ids, caption and process date filled in by ClsReports.InitializeConnection,
' plus ClsCommonDB instances and a message-box helper created when the module loads.
Imports System
Imports CommonModule.ClsCommonDB
Imports FiesMessageBox.FiesMsgBox
Module BasResReport
    ''=== For Sharing Database set the below varibales
    Public Gintcompanyid As Int16
    Public GintuserId As Int16
    Public GstrMsgboxCaption As String
    ''=================================================
    Public GintInterfaceID As Int16
    Public GdtProcessdate As Date
    Public objclsres As New CommonModule.ClsCommonDB
    Public objclsAcc As New CommonModule.ClsCommonDB
    Public FiesMsgBox As New FiesMessageBox.FiesMsgBox

End Module
