' Wraps one shared SqlConnection: initializeConnection builds it from a connection string, and
' createcommand and createadapter close it if it is open, reopen it and bind the new object to it.
Imports System.Data.SqlClient
Class databaseconnection
  Public costring As New SqlConnection

  Dim cmd1 As SqlCommand
  Dim cmd2 As SqlCommand
  Public Sub openconnectiion()
    If costring.State = ConnectionState.Open Then
      costring.Close()
    End If
  End Sub

  Public Sub initializeConnection(ByVal con As String)
    costring = New SqlConnection(con)
  End Sub

  Public Function createcommandWithTransaction(ByVal sql As String, ByRef trans As SqlTransaction, ByRef Connection As SqlConnection) As SqlCommand

    Return New SqlCommand(sql, Connection, trans)

  End Function
  ''' <summary>
  ''' Because the connection is closed first, work still open on it from an earlier command ends
  ''' whenever a new command is made.
  ''' </summary>
  Public Function createcommand(ByVal sql As String) As SqlCommand
    If costring.State = ConnectionState.Open Then

      costring.Close()

    End If
    costring.Open()
    Return New SqlCommand(sql, costring)
  End Function

  Public Function createadapter(ByVal sql As String) As SqlDataAdapter
    If costring.State = ConnectionState.Open Then

      costring.Close()

    End If
    costring.Open()
    Return New SqlDataAdapter(sql, costring)
  End Function

End Class
