Imports CaldanixMessageBox

''' <summary>The backup dialog: the target folder, Back Up and Close.</summary>
Friend Class frmBackup
    Inherits Form

    Private ReadOnly objBackup As clsBackup
    Friend WithEvents txtFolder As New TextBox With {.Name = "txtFolder", .Location = New Point(12, 32), .Width = 330}
    Friend WithEvents cmdBrowse As New Button With {.Name = "cmdBrowse", .Text = "...", .Location = New Point(348, 30), .Width = 32}
    Friend WithEvents cmdBackup As New Button With {.Name = "cmdBackup", .Text = "Back Up", .Location = New Point(224, 66), .Width = 75}
    ''' <summary>
    ''' Because this button's DialogResult is Cancel, clicking it or pressing Escape closes the
    ''' modal dialog without needing a Click handler.
    ''' </summary>
    Friend WithEvents cmdClose As New Button With {.Name = "cmdClose", .Text = "Close", .Location = New Point(305, 66), .Width = 75, .DialogResult = DialogResult.Cancel}

    Public Sub New(ByVal Backup As clsBackup)
        objBackup = Backup
        Me.Name = "frmBackup"
        Me.Text = "Back Up Database"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(392, 101)
        Me.Controls.Add(New Label With {.Name = "lblFolder", .Text = "Backup folder on the database server", .Location = New Point(12, 12), .AutoSize = True})
        Me.Controls.AddRange(New Control() {txtFolder, cmdBrowse, cmdBackup, cmdClose})
        Me.AcceptButton = cmdBackup
        Me.CancelButton = cmdClose
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowse.Click
        Using dlg As New FolderBrowserDialog
            ' The browser opens at the typed path and lists this machine's folders. BACKUP writes
            ' to the path as the database server sees it, so a browsed folder is only the same
            ' place when the server runs on this machine.
            dlg.SelectedPath = txtFolder.Text
            If dlg.ShowDialog(Me) = DialogResult.OK Then txtFolder.Text = dlg.SelectedPath
        End Using
    End Sub

    Private Sub cmdBackup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBackup.Click
        ' A blank or all-space folder is refused before any database is contacted.
        If Trim(txtFolder.Text) = "" Then
            CaldanixMsgBox.Show("Enter the backup folder", Me.Text, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Exclamation)
            Exit Sub
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Both backups run one after the other on the UI thread with no command timeout, so
            ' the window does not respond until they finish. The wait cursor covers that time.
            Dim files As List(Of String) = objBackup.BackupTo(Trim(txtFolder.Text))
            Me.Cursor = Cursors.Default
            ' Each written file path gets its own line, accounts first.
            CaldanixMsgBox.Show("Backup completed:" & vbCrLf & String.Join(vbCrLf, files.ToArray()), Me.Text, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
        Catch ex As Exception
            ' If the second backup fails, the first file has already been written but is not named
            ' in this message.
            Me.Cursor = Cursors.Default
            CaldanixMsgBox.Show("Backup failed: " & ex.Message, Me.Text, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Critical)
        End Try
    End Sub

End Class
