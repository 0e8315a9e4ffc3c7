' Holds state shared across the admin forms (user and company ids, message caption, the two
' database helpers, single form instances) and sets up both database connections.
' DatabaseConnection parses the conacc and conres app settings as key=value pairs, gives the
' values to objclsAcc and objclsRes, then reads the newest build version and uses it as the
' message caption.
Option Strict Off
Option Explicit On

Imports CommonModule
Imports DotnetEncoding
Imports System.Data.SqlClient
Imports System.Configuration
Imports System.data
Imports VelraLia.WriteEventLog


Module mdlAdmin
    Public intUserid As Short
    Public intCompanyid As Short
    Public strModulecode As String
    Public Objskin As Object
    ''' <summary>
    ''' Helper for the database described by conres; it also answers the version query.
    ''' </summary>
    Public objclsRes As New ClsCommonDB
    ''' <summary>
    ''' Helper for the database described by conacc.
    ''' </summary>
    Public objclsAcc As New ClsCommonDB
    Public objclscommGen As New ClsCommonGen
    Public objcryt As New clscryptor
    ''' <summary>
    ''' Holds a fixed caption until DatabaseConnection succeeds, then the build version.
    ''' </summary>
    Public strMsgCaption As String
    Public gstrAdm As String
    Public gstrAcc As String
    Public gstrResvr As String
    Public GColZero As Short
    Public blnPayExists As Boolean
    Public strprojkey As String
    Private strVersion As String

    Public objMaster As New FrmMaster
    Public objfrmUsers As New frmUser


    Public objfrmAboutAdmin As New frmAboutAdmin
    Public objfrmChangeAdminPasswd As New frmChangeAdminPassword
    Private objLog As New VelraLia.WriteEventLog

    Sub DatabaseConnection()


            Dim readAppSettings As System.Configuration.AppSettingsReader
            Dim strConnSetting As String

            Dim result() As String
            Dim myPassword As String
            Dim mytoken() As String
            Dim hostname As String
            Dim myUser As String
            Dim mySchema As String
            Dim m As Integer

        Try

            strMsgCaption = "Albatross 2008"
            readAppSettings = New System.Configuration.AppSettingsReader
            strConnSetting = ""
            strConnSetting = readAppSettings.GetValue("conacc", strConnSetting.GetType()).ToString()
            ReDim result(5)
            ' Each ';'-separated segment is parsed as key=value; a trailing ';' yields an empty
            ' segment that matches no key.
            result = strConnSetting.Split(New Char() {";"c})

            'FOR ACC
            myPassword = ""
            hostname = ""
            mySchema = ""
            myUser = ""
            ReDim mytoken(1)

            For m = 0 To result.GetUpperBound(0)
                mytoken = result(m).Split(New Char() {"="c})

                ' Keys match exactly and case-sensitively with no trimming, so " server" is
                ' ignored. A repeated key keeps its last value. A value containing '=' keeps only
                ' the text up to the next '=', so pwd=a=b gives a.
                Select Case mytoken(0)
                    Case "user"
                        myUser = mytoken(1)
                    Case "database"
                        mySchema = mytoken(1)
                    Case "pwd"
                        myPassword = mytoken(1)
                    Case "server"
                        hostname = mytoken(1)
                End Select

            Next

            objclsAcc.initializeConnection(hostname, mySchema, myUser, myPassword)

            'FOR RES
            strConnSetting = ""
            strConnSetting = readAppSettings.GetValue("conres", strConnSetting.GetType()).ToString()
            result = strConnSetting.Split(New Char() {";"c})

            ' Reset so that a key missing from conres does not inherit the conacc value.
            myPassword = ""
            hostname = ""
            mySchema = ""
            myUser = ""


            For m = 0 To result.GetUpperBound(0)

                mytoken = result(m).Split(New Char() {"="c})


                Select Case mytoken(0)
                    Case "user"
                        myUser = mytoken(1)
                    Case "database"
                        mySchema = mytoken(1)
                    Case "pwd"
                        myPassword = mytoken(1)
                    Case "server"
                        hostname = mytoken(1)

                End Select

            Next

            objclsRes.initializeConnection(hostname, mySchema, myUser, myPassword)
            ' The row with the highest BuildId supplies the version.
            strVersion = objclsRes.fnReturnField("select Version from Build where BuildId = (select MAX(BuildId) from Build)")
            strMsgCaption = strVersion
            Exit Sub
        Catch ex As Exception
            ' Any failure, from a missing setting to a failed query, is logged and reported as an
            ' unregistered data source, and the active form is then closed.
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            MsgBox("Data Source Name not found.Register Database", MsgBoxStyle.Information, strMsgCaption)
            Form.ActiveForm.Close()
        End Try

    End Sub


End Module
