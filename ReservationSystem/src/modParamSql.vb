Imports System.Data.SqlClient

''' <summary>
''' Runs SQL whose values travel as parameters (@p0, @p1, ... in the order given) on a connection
''' of its own to the reservation or accounts database named in the program's settings.
''' </summary>
Friend Module modParamSql

    Friend Function fnResConnectionString() As String
        Return "server=" & server & ";uid=" & resuserid & ";database=" & resdatabase & ";pwd=" & respassword
    End Function

    Friend Function fnAccConnectionString() As String
        Return "server=" & server & ";uid=" & accuserid & ";database=" & accdatabase & ";pwd=" & accpassword
    End Function

    Private Function fnCommand(ByVal con As SqlConnection, ByVal sql As String, ByVal values() As Object) As SqlCommand
        Dim cmd As New SqlCommand(sql, con)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
        Next
        Return cmd
    End Function

    ''' <summary>Runs an insert, update or delete on the reservation database; returns the rows touched.</summary>
    Friend Function fnExecuteParam(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Using con As New SqlConnection(fnResConnectionString())
            con.Open()
            Return fnCommand(con, sql, values).ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>Runs an insert, update or delete on the accounts database; returns the rows touched.</summary>
    Friend Function fnExecuteAccParam(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Using con As New SqlConnection(fnAccConnectionString())
            con.Open()
            Return fnCommand(con, sql, values).ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>Reads a query on the reservation database into a table.</summary>
    Friend Function fnReturnTableParam(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Using con As New SqlConnection(fnResConnectionString())
            con.Open()
            Using adpt As New SqlDataAdapter(fnCommand(con, sql, values))
                adpt.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    ''' <summary>Reads a query on the accounts database into a table.</summary>
    Friend Function fnReturnAccTableParam(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Using con As New SqlConnection(fnAccConnectionString())
            con.Open()
            Using adpt As New SqlDataAdapter(fnCommand(con, sql, values))
                adpt.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

End Module
