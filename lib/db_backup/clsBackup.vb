Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' Backs up the accounts and reservation databases. The caller hands over its two connections
''' (objAcc, objRes) and calls show(): a dialog asks for the folder, on the database server, that
''' the backup files go to, and each database is backed up with BACKUP DATABASE ... TO DISK.
''' </summary>
Public Class clsBackup

    Public objAcc As CommonModule.ClsCommonDB
    Public objRes As CommonModule.ClsCommonDB

    Public Sub show()
        Using frm As New frmBackup(Me)
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>Backs up both databases into Folder; returns the backup files written, accounts first.</summary>
    Public Function BackupTo(ByVal Folder As String) As List(Of String)
        Dim files As New List(Of String)
        For Each db As CommonModule.ClsCommonDB In {objAcc, objRes}
            If db IsNot Nothing Then files.Add(BackupDatabase(db.ConString(), Folder))
        Next
        Return files
    End Function

    ''' <summary>Sends BACKUP DATABASE for the connection's database; returns the file name used.</summary>
    Public Shared Function BackupDatabase(ByVal Connection As SqlConnection, ByVal Folder As String) As String
        Dim file As String = Path.Combine(Folder, Connection.Database & "_" & Now.ToString("yyyyMMdd_HHmmss") & ".bak")
        ' The shared connection may still carry an open reader: start it afresh, as the common module does.
        If Connection.State = ConnectionState.Open Then Connection.Close()
        Connection.Open()
        Using cmd As New SqlCommand("BACKUP DATABASE @database TO DISK = @file", Connection)
            cmd.CommandTimeout = 0
            cmd.Parameters.AddWithValue("@database", Connection.Database)
            cmd.Parameters.AddWithValue("@file", file)
            cmd.ExecuteNonQuery()
        End Using
        Return file
    End Function

End Class
