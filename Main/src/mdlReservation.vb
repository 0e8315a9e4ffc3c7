' Holds the session-wide globals (user, company, rights strings, process date) and the shared
' database, helper, cryptor and form instances, and provides startup helpers.
' ConnectionForAccounts and ConnectionForReservation each read a semicolon-separated connection
' string from the application settings. Each passes that string's server, database, user and
' password parts to its own ClsCommonDB object. The registry helpers call the Win32 ANSI functions
' against HKEY_LOCAL_MACHINE. DoesKeyExist backs checkSQLDriver and SQLDSNWanted, while MakeSQLDSN
' writes a DSN's values and its entry in the data source list. Every routine handles exceptions
' the same way: it logs the error with the session ids, shows a message and closes the active
' form.
Option Strict Off
Option Explicit On
Imports System.Configuration
Imports Microsoft.Win32
Imports DotnetEncoding
Imports VelraLia
Module mdlReservation
    ''' <summary>
    ''' Session identity read by every Catch block below: intCompanyid, intUserid and intInterfaceID
    ''' are passed to WriteEventLog.
    ''' </summary>
    Public intUserid As Short
    Public strUserName As String
    Public strUserPassword As String
    Public intCompanyid As Short
    Public intInterfaceID As Short
    Public strModulecode As String
    ''' <summary>
    ''' Caption passed to DisplayMessage in each error handler of this module.
    ''' </summary>
    Public strMsgCaption As String
    '-----------for user Rights Allocation
    Public gstrAdm As String
    Public gstrAcc As String
    Public gstrResvr As String
    Public gstrBudg As String
    Public GColZero As Short
    Public gstrProccessDate As String
    Public gprossdate As DateTime
    Public gstrDSN, gstrDB As String
    ''' <summary>
    ''' objencode and objcryt are two separate clscryptor instances, not two names for one object.
    ''' </summary>
    Public objencode As New clscryptor
    ''' <summary>
    ''' Reservation-side database object; it receives its server, database and login only when
    ''' ConnectionForReservation calls initializeConnection.
    ''' </summary>
    Public objclsRes As New CommonModule.ClsCommonDB
    ''' <summary>
    ''' Accounts-side counterpart, filled by ConnectionForAccounts from the conacc setting.
    ''' </summary>
    Public objclsAcc As New CommonModule.ClsCommonDB
    Public objclsgen As New CommonModule.ClsCommonGen
    Public objfrmlogin As New frmLogin
    Public objfrmCompanyEntry As New frmCompanyEntry
    ''' <summary>
    ''' objfrmcompany and objfrmcompany1 are two independent instances of the same form type
    ''' frmcompany1.
    ''' </summary>
    Public objfrmcompany As New frmcompany1
    Public objfrmcompany1 As New frmcompany1
    Public objfrmswitch As New frmSwitch
    ''' <summary>
    ''' Private, so outside this module it is reached only through these routines' error handlers.
    ''' </summary>
    Private objLog As New WriteEventLog
    Public objcryt As New clscryptor

    '*************************************************************************************************
    Public Const strprojkey = "CALDANIX/VB/PROJ/002"

    ''' <summary>
    ''' ANSI registry entry points: handles travel as 32-bit Integers, and strings are marshalled as
    ''' single-byte text. The String and Long declarations both alias RegSetValueExA, differing only
    ''' in how lpValue is passed.
    ''' </summary>
    Private Declare Function RegCreateKey Lib "advapi32.dll" Alias "RegCreateKeyA" _
        (ByVal hKey As Integer, ByVal lpSubKey As String, ByRef phkResult As Integer) As Integer
    Private Declare Function RegSetValueExString Lib "advapi32.dll" Alias "RegSetValueExA" _
        (ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByVal lpValue As String, ByVal cbData As Integer) As Integer

    ''' <summary>
    ''' Standard Win32 values: KEY_QUERY_VALUE requests read access, ERROR_SUCCESS is the zero
    ''' success return, REG_SZ marks a string value, and &amp;H80000002 is the predefined
    ''' HKEY_LOCAL_MACHINE handle.
    ''' </summary>
    Const KEY_QUERY_VALUE As Short = 1
    Const ERROR_SUCCESS As Short = 0
    Const REG_SZ As Short = 1
    Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    ''' <summary>
    ''' Type code for 32-bit numeric values, matching the ByRef Integer lpValue of
    ''' RegSetValueExLong.
    ''' </summary>
    Private Const REG_DWORD As Short = 4

    Private Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
    Private Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As Integer) As Integer
    Private Declare Function RegSetValueExLong Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByRef lpValue As Integer, ByVal cbData As Integer) As Integer

    ''' <summary>
    ''' These fields share names with the ByRef parameters of checkSQLDriver, SQLDSNWanted and
    ''' MakeSQLDSN; inside those routines the parameters hide the fields.
    ''' </summary>
    Public NameDSN As String
    Public DriverODBC As String

    Public lLCID As Integer
    Public StrShortDateFormat As String

    ''' <summary>
    ''' LCType code for the locale's short date pattern, suitable as the lLCType argument of
    ''' fGetUserLocaleInfo.
    ''' </summary>
    Public Const LOCALE_SSHORTDATE As Integer = &H1F
    Public Declare Function GetSystemDefaultLCID Lib "kernel32" () As Integer
    Public Declare Function EnumDateFormats Lib "kernel32" Alias "EnumDateFormatsA" (ByVal lpDateFmtEnumProc As Integer, ByVal Locale As Integer, ByVal dwFlags As Integer) As Integer
    Public Declare Function GetLocaleInfo Lib "kernel32" Alias "GetLocaleInfoA" (ByVal Locale As Integer, ByVal LCType As Integer, ByVal lpLCData As String, ByVal cchData As Integer) As Integer
    Public intExpiryCompanyid As Integer
    Public intExpCompanyid As Integer
    Public strSavedCompanyname As String
    Public blnDirectCompanyMaster As Boolean

    Public GdtLockdate As Date
    Public strRegisterType As String
    '*************************************************************************************************

    Public Sub ConnectionForAccounts()
        ' The conacc string "server=S1;database=D1;user=u1;pwd=p1" parses to ServerName S1,
        ' DatabaseName D1, UserName u1 and passWord p1. A segment with a leading space, such as "
        ' server=S1", matches no Case and leaves that part empty.
        Try
            Dim ObjAppSettings As New AppSettingsReader
            Dim strConStr As String = ""
            ' AppSettingsReader.GetValue throws when the conacc key is absent, which sends control
            ' to the Catch block.
            strConStr = ObjAppSettings.GetValue("conacc", strConStr.GetType()).ToString
            Dim ArrConnStr(5) As String
            Dim ArrConnStr1() As String
            Dim ServerName, DatabaseName, passWord, UserName As String
            Dim i As Integer
            ' Split replaces the six-slot array, so any number of segments is accepted; the empty
            ' segment after a trailing ";" matches no Case.
            ArrConnStr = strConStr.Split(";")
            ServerName = ""
            DatabaseName = ""
            passWord = ""
            UserName = ""
            ArrConnStr1 = New String(1) {}
            For i = 0 To ArrConnStr.GetUpperBound(0)
                ' Only element 1 is used as the value, so a value containing "=" keeps just the
                ' text up to its next "=". A bare "pwd" segment matches its Case, and indexing
                ' element 1 then throws into the Catch block.
                ArrConnStr1 = ArrConnStr(i).Split("=")
                Select Case ArrConnStr1(0)
                    Case "user"
                        UserName = ArrConnStr1(1)
                    Case "database"
                        DatabaseName = ArrConnStr1(1)
                    Case "pwd"
                        passWord = ArrConnStr1(1)
                    Case "server"
                        ServerName = ArrConnStr1(1)
                End Select
            Next
            ' Any part not found in the string is passed as an empty string.
            objclsAcc.initializeConnection(ServerName, DatabaseName, UserName, passWord)
        Catch ex As Exception
            ' Error path: log with the session ids, show the error to the user, then close
            ' whichever form is active.
            mdlReservation.objLog.WriteEventLog(intCompanyid, intUserid, mdlReservation.intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            mdlReservation.objLog.DisplayMessage(Err, mdlReservation.strMsgCaption)
            System.Windows.Forms.Form.ActiveForm.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same parsing as ConnectionForAccounts, but it reads the conres setting and configures
    ''' objclsRes instead.
    ''' </summary>
    Public Sub ConnectionForReservation()
        Try
            Dim ObjAppSettings As New AppSettingsReader
            Dim strConStr As String = ""
            strConStr = ObjAppSettings.GetValue("conres", strConStr.GetType()).ToString
            Dim ArrConnStr(5) As String
            Dim ArrConnStr1() As String
            Dim ServerName, DatabaseName, passWord, UserName As String
            Dim i As Integer
            ArrConnStr = strConStr.Split(";")
            ServerName = ""
            DatabaseName = ""
            passWord = ""
            UserName = ""
            ArrConnStr1 = New String(1) {}
            For i = 0 To ArrConnStr.GetUpperBound(0)
                ArrConnStr1 = ArrConnStr(i).Split("=")
                Select Case ArrConnStr1(0)
                    Case "user"
                        UserName = ArrConnStr1(1)
                    Case "database"
                        DatabaseName = ArrConnStr1(1)
                    Case "pwd"
                        passWord = ArrConnStr1(1)
                    Case "server"
                        ServerName = ArrConnStr1(1)
                End Select
            Next
            objclsRes.initializeConnection(ServerName, DatabaseName, UserName, passWord)
        Catch ex As Exception
            mdlReservation.objLog.WriteEventLog(intCompanyid, intUserid, mdlReservation.intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            mdlReservation.objLog.DisplayMessage(Err, mdlReservation.strMsgCaption)
            System.Windows.Forms.Form.ActiveForm.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True and sets DriverODBC to the Driver value of the SQL Server entry under
    ''' ODBCINST.INI when that key opens. Otherwise it returns False and leaves DriverODBC
    ''' unchanged.
    ''' </summary>
    Public Function checkSQLDriver(ByRef DriverODBC As String) As Boolean
        '--=====================================================
        '--gives sql server used in  program
        '--please put the name of the odbc registry entry if you
        '--will be using different drivers, like access or db4,etc
        '--=====================================================
        Try
            Dim RetVal As Boolean = False
            Dim KeyPath As String
            Dim KeyName As String
            Dim KeyValue As String

            KeyPath = "SOFTWARE\ODBC\ODBCINST.INI\SQL Server"
            KeyName = "Driver"
            KeyValue = New String(" ", 255)

            If DoesKeyExist(KeyPath, KeyName, KeyValue) = True Then
                ' The value is read through the managed Registry API, as DoesKeyExist only tests
                ' that the path opens; a missing Driver value yields an empty string.
                Using rk As RegistryKey = Registry.LocalMachine.OpenSubKey(KeyPath)
                    KeyValue = CStr(rk.GetValue(KeyName, ""))
                End Using
                DriverODBC = KeyValue
                RetVal = True
            Else
                RetVal = False
            End If
            checkSQLDriver = RetVal
        Catch ex As Exception
            ' After this handler the function returns its default value, False.
            mdlReservation.objLog.WriteEventLog(intCompanyid, intUserid, mdlReservation.intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            mdlReservation.objLog.DisplayMessage(Err, mdlReservation.strMsgCaption)
            System.Windows.Forms.Form.ActiveForm.Close()
        End Try
    End Function
    ''' <summary>
    ''' The result is whatever DoesKeyExist reports for the ODBC Data Sources key under
    ''' HKEY_LOCAL_MACHINE.
    ''' </summary>
    Public Function SQLDSNWanted(ByRef NameDSN As String) As Boolean
        '--=====================================================
        '--gives sql server name used in DSN text which you give
        '--in the module itself.
        '--=====================================================
        Try
            Dim RetVal As Boolean
            Dim KeyPath, KeyName, KeyValue As String

            KeyPath = "SOFTWARE\ODBC\ODBC.INI\ODBC Data Sources"
            KeyName = NameDSN
            KeyValue = New String(" ", 255)

            If DoesKeyExist(KeyPath, KeyName, KeyValue) = True Then
                RetVal = True
            Else
                RetVal = False
            End If
            SQLDSNWanted = RetVal
        Catch ex As Exception
            mdlReservation.objLog.WriteEventLog(intCompanyid, intUserid, mdlReservation.intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            mdlReservation.objLog.DisplayMessage(Err, mdlReservation.strMsgCaption)
            System.Windows.Forms.Form.ActiveForm.Close()
        End Try
    End Function

    ''' <summary>
    ''' Opens the path under HKEY_LOCAL_MACHINE with query access and closes the handle at once. The
    ''' result is True only when RegOpenKeyEx returns ERROR_SUCCESS.
    ''' </summary>
    Public Function DoesKeyExist(ByRef RegKeyPath As String, ByRef RegKeyName As String, ByRef RegKeyValue As String) As Boolean
        '--==========================================================
        '--gives whether a particular key exists in Windows Registry
        '--==========================================================
        Try
            Dim hSession, lResult As Integer
            lResult = RegOpenKeyEx(HKEY_LOCAL_MACHINE, RegKeyPath, 0, KEY_QUERY_VALUE, hSession)

            If lResult <> ERROR_SUCCESS Then

                DoesKeyExist = False
                Exit Function
            End If

            ' The handle is released before returning so that no registry key stays open.
            RegCloseKey(hSession)

            'here you can open the key and retrieve the value, but for this code we don't do it.

            If lResult <> ERROR_SUCCESS Then

                DoesKeyExist = False
                Exit Function

            End If

            DoesKeyExist = True
        Catch ex As Exception
            mdlReservation.objLog.WriteEventLog(intCompanyid, intUserid, mdlReservation.intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            mdlReservation.objLog.DisplayMessage(Err, mdlReservation.strMsgCaption)
            System.Windows.Forms.Form.ActiveForm.Close()
        End Try
    End Function
    ''' <summary>
    ''' Writes a DSN in two steps. First it stores Server, Driver, Database and LastUser under
    ''' ODBC.INI\NameDSN, so a NameDSN of ResDSN writes under SOFTWARE\ODBC\ODBC.INI\ResDSN. Then it
    ''' adds a NameDSN entry whose value is "SQL Server" to the ODBC Data Sources list. RegCreateKey
    ''' also opens an existing key, so a rerun overwrites the same values.
    ''' </summary>
    Public Function MakeSQLDSN(ByRef DriverODBC As String, ByRef NameDSN As String, ByRef Server As String, ByRef DatabaseName As String, ByRef username As String) As Boolean
        '--makes a SQL DSN.
        '--server means IP of the server or its name 
        '--databasename is the actual name of the database 
        '--username means which user is creating this (the last user for this dsn)
        '--=====================================================================
        Try
            Dim StrKeyValue As String = Nothing
            Dim lngSession As Integer = 0
            Dim Refresult As Integer = 0
            Refresult = RegCreateKey(HKEY_LOCAL_MACHINE, "SOFTWARE\ODBC\ODBC.INI\" & NameDSN, lngSession)
            If Refresult <> ERROR_SUCCESS Then
                ' Nothing has been written yet when this returns, so a failure here leaves the
                ' registry unchanged.
                Return False
            End If

            StrKeyValue = Server
            Refresult = RegSetValueExString(lngSession, "Server", 0, REG_SZ, StrKeyValue, Len(StrKeyValue))

            StrKeyValue = DriverODBC
            Refresult = RegSetValueExString(lngSession, "Driver", 0, REG_SZ, StrKeyValue, Len(StrKeyValue))

            StrKeyValue = DatabaseName
            Refresult = RegSetValueExString(lngSession, "Database", 0, REG_SZ, StrKeyValue, Len(StrKeyValue))


            StrKeyValue = username
            Refresult = RegSetValueExString(lngSession, "LastUser", 0, REG_SZ, StrKeyValue, Len(StrKeyValue))

            If Refresult <> ERROR_SUCCESS Then
                ' On this failure path the first key's handle is closed before returning False.
                RegCloseKey(lngSession)
                Return False
            End If
            Refresult = RegCloseKey(lngSession)

            ' The name must also be listed under ODBC Data Sources, a separate key, for ODBC to
            ' offer it as an available data source.
            Refresult = RegCreateKey(HKEY_LOCAL_MACHINE, "SOFTWARE\ODBC\ODBC.INI\ODBC Data Sources", lngSession)
            If Refresult <> ERROR_SUCCESS Then
                Return False
            End If

            StrKeyValue = "SQL Server"
            Refresult = RegSetValueExString(lngSession, NameDSN, 0, REG_SZ, StrKeyValue, Len(StrKeyValue))
            Refresult = RegCloseKey(lngSession)
            Return True
        Catch ex As Exception
            mdlReservation.objLog.WriteEventLog(intCompanyid, intUserid, mdlReservation.intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            mdlReservation.objLog.DisplayMessage(Err, mdlReservation.strMsgCaption)
            System.Windows.Forms.Form.ActiveForm.Close()
        End Try
    End Function
    ''' <summary>
    ''' Takes a locale id, such as the result of GetSystemDefaultLCID, and an LCType, such as
    ''' LOCALE_SSHORTDATE.
    ''' </summary>
    Public Function fGetUserLocaleInfo(ByVal lLocaleID As Integer, ByVal lLCType As Integer) As String
        Try
            Dim lLength As Integer
            Dim sBuffer As String
            ' CBool turns any nonzero Integer into True and zero into False.
            If CBool(lLength) = True Then
                sBuffer = Space(lLength)
                lLength = GetLocaleInfo(lLocaleID, lLCType, sBuffer, Len(sBuffer))
                If CBool(lLength) = True Then
                    ' A nonzero count from GetLocaleInfo includes the terminating null character,
                    ' hence Left$ with lLength - 1.
                    fGetUserLocaleInfo = Left$(sBuffer, lLength - 1)
                End If
            End If
            fGetUserLocaleInfo = 0
        Catch ex As Exception
            mdlReservation.objLog.WriteEventLog(intCompanyid, intUserid, mdlReservation.intInterfaceID, "LogIn", "Albatross 2008", ex, Err)
            mdlReservation.objLog.DisplayMessage(Err, mdlReservation.strMsgCaption)
            System.Windows.Forms.Form.ActiveForm.Close()
        End Try
    End Function

End Module
