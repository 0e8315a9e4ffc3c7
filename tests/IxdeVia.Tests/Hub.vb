Imports System.Data.SqlClient
Imports System.Threading

''' <summary>
''' What the hub (ReservationSystem frmMain) does before it calls the reservation module: it fills an
''' IxdeVia.Class1 with the connection, company, user and date, then calls one of its jobs.
''' The database is the SQL Server stand-in on this machine (TDS_PORT, default 1433).
''' </summary>
Public Module Hub

    Public ReadOnly ProductDate As Date = New Date(2024, 1, 31)
    Public Const CompanyID As Short = 1
    Public Const UserID As Short = 1
    Public Const Caption As String = "IxdeVia test"

    Public Function Server() As String
        Dim port As String = Environment.GetEnvironmentVariable("TDS_PORT")
        If String.IsNullOrEmpty(port) OrElse port = "1433" Then Return "127.0.0.1"
        Return "127.0.0.1," & port
    End Function

    ''' <summary>A launcher filled as frmmain.ContextMenuAndReservation.vb mnuRes_Click fills it.</summary>
    Public Function Launcher() As IxdeVia.Class1
        Dim c As New IxdeVia.Class1
        c.Dsnlogin = "sa"
        c.DsnPassword = "sa"
        c.server = Server()
        c.Rdatabase = "accounts"
        c.database = "reservation"
        c.userid = "sa"
        c.password = "sa"
        c.Auserid = "sa"
        c.Apassword = "sa"
        c.dtmProductDate = ProductDate
        c.intCompanyID = CompanyID
        c.intUserID = UserID
        c.intInterFaceIDs = 1505
        c.strMsgCaption = Caption
        c.strProjectKey = "CALDANIX/VB/PROJ/002"
        Return c
    End Function

    Public Function Connect() As SqlConnection
        Dim con As New SqlConnection("server=" & Server() & ";uid=sa;pwd=sa;database=reservation")
        con.Open()
        Return con
    End Function

    ''' <summary>Runs one statement; values are passed as @p0, @p1, ...</summary>
    Public Function Exec(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Using con As SqlConnection = Connect(), cmd As New SqlCommand(sql, con)
            AddValues(cmd, values)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Public Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using con As SqlConnection = Connect(), cmd As New SqlCommand(sql, con)
            AddValues(cmd, values)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Function Table(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Using con As SqlConnection = Connect(), cmd As New SqlCommand(sql, con)
            AddValues(cmd, values)
            Dim dt As New DataTable
            Using rd As SqlDataReader = cmd.ExecuteReader()
                dt.Load(rd)
            End Using
            Return dt
        End Using
    End Function

    Private Sub AddValues(ByVal cmd As SqlCommand, ByVal values() As Object)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
        Next
    End Sub

End Module
