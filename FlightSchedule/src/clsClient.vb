' Holds caller-set session and connection settings in public fields, and creates a FrmMaster
' instance whenever a clsClient is constructed.
Option Strict Off
Option Explicit On
<System.Runtime.InteropServices.ProgId("clsClient_NET.clsClient")> Public Class clsClient
    Public strMsgboxCaption As String
    Public gintCompanyID, gintUserID As Short
    Public strProjectKey As String
    Public dtProcessDate As Date
    Public Server, database, userid, password As String

    Dim startup As New FrmMaster


End Class
