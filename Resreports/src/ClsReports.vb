' Builds the report program's session from two sources: database settings from the "conres" app
' setting, and company, user, process date and project key from the first command-line argument.
' The values are stored in this class's public fields and copied into the BasResReport globals.
' The shared objclsres connection is opened last, so InitializeConnection must run before
' objclsres is used.
Imports System
Imports System.IO.Path
Imports System.Configuration
Public Class ClsReports
    Public strProjectkey As String
    Public strMsgboxCaption As String
    Public intUserid As Int16
    Public intCompanyid As Int16
    Public dtProcessdate As Date
    Public intFinacialId As Short
    Public Server As String
    Public database As String
    Public userid As String
    Public password As String

    Public Sub InitializeConnection()
        Dim appReader As New System.Configuration.AppSettingsReader
        Dim arr(), Arrcon(), ArrCompanyDet() As String
        Dim connection As String = ""

        connection = ConfigurationManager.AppSettings("conres")
        Dim j, i As Integer
        Dim Ent, Loc, Comp, issuinPoint As String
        arr = New String(5) {}
        ' Each ";" segment is split on "="; keys are matched case-sensitively, unknown keys are
        ' skipped, and a repeated key keeps its last value.
        Arrcon = connection.Split(";"c)
        ArrCompanyDet = New String(1) {}
        For i = 0 To Arrcon.GetUpperBound(0)
            ArrCompanyDet = Arrcon(i).Split("="c)
            Select Case ArrCompanyDet(0)
                Case "user"
                    userid = ArrCompanyDet(1)
                Case "database"
                    database = ArrCompanyDet(1)
                Case "pwd"
                    password = ArrCompanyDet(1)
                Case "server"
                    Server = ArrCompanyDet(1)
            End Select
        Next
        ''===============For Sharing Database Companyid,Processdate,Userid
        Dim varMainKey As String
        ' The argument must be colon-separated, as "5:7:date:K"; a missing argument or a
        ' non-numeric id throws here.
        varMainKey = My.Application.CommandLineArgs(0)
        Dim vArrMainKey() As String
        vArrMainKey = New String(3) {}
        vArrMainKey = varMainKey.Split(":"c)
        intCompanyid = CType(vArrMainKey(0), Int16)
        intUserid = CType(vArrMainKey(1), Int16)
        ' Parsing, formatting as yyyy/MM/dd and parsing again drops the time of day; the result
        ' goes to the module global, not to dtProcessdate.
        GdtProcessdate = CDate(Format(Convert.ToDateTime(vArrMainKey(2)), "yyyy/MM/dd"))
        strProjectkey = vArrMainKey(3)

        Gintcompanyid = intCompanyid
        GintuserId = intUserid
        GstrMsgboxCaption = "Albatross 2008"
        With objclsres
            .initializeConnection(Server, database, userid, password)
        End With
    End Sub
End Class
