' Starts the reports as a COM-visible class. The host sets the connection details and session
' values on it, then calls Show, which opens objclsres's connection and copies the session values
' into globals. It then shows Reports modally, but only when strProjectkey matches the single key
' handled.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<System.Runtime.InteropServices.ProgId("clsResReport_NET.clsResReport")> Public Class clsResReport
	
	Public adocon As ADODB.Connection = New ADODB.Connection
	Public strProjectkey As String
	Public strMsgboxCaption As String
	Public intUserid As Short
	Public intCompanyid As Short
	Public dtProcessdate As Date
    Public intFinacialId As Short
    Public Server As String
    Public database As String
    Public userid As String
    Public password As String

    Public Sub Show()

        Dim fReports As Reports

        fReports = New Reports

        With objclsres
            .initializeConnection(Server, database, userid, password)

            Select Case strProjectkey

                Case "CALDANIX/VB/PROJ/002"
                    ' These globals have to be set before ShowDialog, because the form's queries
                    ' read Gintcompanyid.
                    GintuserId = intUserid
                    GstrMsgboxCaption = strMsgboxCaption
                    Gintcompanyid = intCompanyid
                    GdtProcessdate = dtProcessdate
                    fReports.ShowDialog()

            End Select
        End With
        ' This runs for every key, including one that never showed the form.
        fReports.Dispose()
    End Sub
End Class
