' Lets the user edit shared application settings held in every .config file under the program's
' startup folder. On load, GetAllFiles gathers all .config paths into arrFileList, and
' LoadSettings reads them in order until the seven form fields are all filled. On save,
' UpdateAppSettings rewrites the matching appSettings keys in every gathered file. It then starts
' Main.exe and ends this process.
Imports Infragistics.Win.Misc
Imports System.IO
Imports System.Resources
Imports System.Windows.Forms
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.IO.Path
Imports System.Xml

Public Class frmConfig
    ''' <summary>
    ''' Full paths of .config files found by GetAllFiles; both the load handler and the save handler
    ''' walk this list.
    ''' </summary>
    Dim arrFileList As New ArrayList

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            GetAllFiles(Application.StartupPath)

            For Each strItem As String In arrFileList
                UpdateAppSettings(strItem.ToString)
                ' Shows only the file name, e.g. "C:\App\Main.exe.config" gives "Main.exe.config".
                lblStatus.Text = "Status : " & Path.GetFileName(strItem.ToString)
                ' The loop runs on the UI thread, so the form is repainted by hand to show each
                ' file name while saving.
                Me.Refresh()
            Next

            lblStatus.Text = "Status : Completed Successfully..."
            ' Starts Main.exe from the startup folder with normal focus, then End stops this
            ' process at once without closing the form normally.
            Shell(Path.Combine(Application.StartupPath, "Main.exe"), AppWinStyle.NormalFocus)
            End
        Catch ex As Exception
            ' Any exception from scanning, loading or saving ends the loop here; files already
            ' saved before the failure keep their new values.
            lblStatus.Text = "Status : Error During This Operation..."
        End Try
    End Sub

    ''' <summary>
    ''' Walks depth-first, adding the .config files of the current folder before recursing into each
    ''' subfolder. Because both sides are lowercased, "App.CONFIG" also matches. An unreadable
    ''' folder throws up to the caller's Catch.
    ''' </summary>
    Public Sub GetAllFiles(ByVal strPath As String)
        Dim DirArray() As String

        Dim strFile() As String
        Dim i As Short
        Dim Directory As String
        DirArray = System.IO.Directory.GetDirectories(strPath)
        strFile = System.IO.Directory.GetFiles(strPath)
        For i = 0 To strFile.GetUpperBound(0)
            Dim objFile As New IO.FileInfo(strFile.GetValue(i).ToString)
            If objFile.Extension.ToLower = ".config".ToLower Then
                arrFileList.Add(strFile.GetValue(i).ToString)
            End If
        Next
        For Each Directory In DirArray
            GetAllFiles(Directory)
        Next Directory
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Public Sub UpdateAppSettings(ByVal strPath As String)
        Dim xmlDoc As New XmlDocument
        ' With no resolver, external resources such as a referenced DTD are not fetched while
        ' loading.
        xmlDoc.XmlResolver = Nothing

        xmlDoc.Load(strPath)

        ' Only direct children of the root element are checked, so an appSettings element nested
        ' deeper is left untouched.
        For Each node As XmlNode In xmlDoc.DocumentElement
            If node.Name = "appSettings" Then
                For Each subnode As XmlNode In node.ChildNodes
                    ' Entries are matched by position: the first attribute is taken as the key and
                    ' the second as the value. Nodes with fewer than two attributes, such as
                    ' comments, are skipped.
                    If subnode.Attributes Is Nothing OrElse subnode.Attributes.Count < 2 Then Continue For
                    ' The server name is placed last in the connection string; LoadSettings
                    ' depends on this order to read it back.
                    If subnode.Attributes(0).Value = "conres" Then subnode.Attributes(1).Value = "user=reservation;database=reservation;pwd=RES_DB_PASSWORD;server=" & cboReservation.Text
                    If subnode.Attributes(0).Value = "conacc" Then subnode.Attributes(1).Value = "user=accounts;database=accounts;pwd=ACC_DB_PASSWORD;server=" & cboAccounts.Text
                    If subnode.Attributes(0).Value = "SMTP" Then subnode.Attributes(1).Value = txtSMTPHost.Text
                    If subnode.Attributes(0).Value = "Port" Then subnode.Attributes(1).Value = txtSMTPPort.Text
                    If subnode.Attributes(0).Value = "UserName" Then subnode.Attributes(1).Value = txtUserName.Text
                    If subnode.Attributes(0).Value = "Password" Then subnode.Attributes(1).Value = txtPassword.Text
                    If subnode.Attributes(0).Value = "ftp" Then subnode.Attributes(1).Value = txtFTP.Text
                Next
            End If
        Next

        ' Writes the document back to the same path; keys not listed above keep their old values.
        xmlDoc.Save(strPath)
    End Sub

    Public Function LoadSettings(ByVal strPath As String) As Boolean
        Dim xmlDoc As New XmlDocument
        xmlDoc.XmlResolver = Nothing

        xmlDoc.Load(strPath)

        For Each node As XmlNode In xmlDoc.DocumentElement
            If node.Name = "appSettings" Then
                For Each subnode As XmlNode In node.ChildNodes
                    If subnode.Attributes Is Nothing OrElse subnode.Attributes.Count < 2 Then Continue For
                    ' Takes the text after the last "=": for
                    ' "user=a;database=b;pwd=c;server=DB01", Substring gives "=DB01" and
                    ' Remove(0,1) gives "DB01". A value with no "=" makes Substring throw, which
                    ' the load handler catches.
                    If subnode.Attributes(0).Value = "conres" Then cboReservation.Text = subnode.Attributes(1).Value.ToString.Substring(subnode.Attributes(1).Value.ToString.LastIndexOf("=")).Remove(0, 1)
                    If subnode.Attributes(0).Value = "conacc" Then cboAccounts.Text = subnode.Attributes(1).Value.ToString.Substring(subnode.Attributes(1).Value.ToString.LastIndexOf("=")).Remove(0, 1)
                    If subnode.Attributes(0).Value = "SMTP" Then txtSMTPHost.Text = subnode.Attributes(1).Value
                    If subnode.Attributes(0).Value = "Port" Then txtSMTPPort.Text = subnode.Attributes(1).Value
                    If subnode.Attributes(0).Value = "UserName" Then txtUserName.Text = subnode.Attributes(1).Value
                    If subnode.Attributes(0).Value = "Password" Then txtPassword.Text = subnode.Attributes(1).Value
                    If subnode.Attributes(0).Value = "ftp" Then txtFTP.Text = subnode.Attributes(1).Value
                Next
            End If
        Next

        ' The form fields are not cleared between files, so values read from earlier files still
        ' count. True only when all seven fields are non-empty; And evaluates every test.
        If cboReservation.Text <> "" And cboAccounts.Text <> "" And txtSMTPHost.Text <> "" And txtSMTPPort.Text <> "" And txtUserName.Text <> "" And txtPassword.Text <> "" And txtFTP.Text <> "" Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub frmConfig_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            GetAllFiles(Application.StartupPath)

            For Each strItem As String In arrFileList
                ' Stops at the first file after which every field has a value.
                If LoadSettings(strItem.ToString) = True Then Exit For
            Next
        Catch ex As Exception
            ' An exception stops reading further files, and the fields keep whatever was read so
            ' far.
            lblStatus.Text = "Status : Error Loading Old Values..."
        End Try
    End Sub

    Private Sub cboReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReservation.Click

    End Sub

    Private Sub cboReservation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReservation.SelectedIndexChanged

    End Sub

    Private Sub cboAccounts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAccounts.Click

    End Sub

    ''' <summary>
    ''' Re-expands the group whenever it collapses, so the database section always stays open.
    ''' </summary>
    Private Sub fraDatabase_ExpandedStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraDatabase.ExpandedStateChanged
        If fraDatabase.Expanded = False Then
            fraDatabase.Expanded = True
        End If
    End Sub

    Private Sub fraDatabase_ExpandedStateChanging(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles fraDatabase.ExpandedStateChanging
    End Sub

    Private Sub fraLiveUpdate_ExpandedStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraLiveUpdate.ExpandedStateChanged
        ' Forces the group open after any change, so it cannot stay collapsed.
        fraLiveUpdate.Expanded = True
    End Sub

    Private Sub fraLiveUpdate_ExpandedStateChanging(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles fraLiveUpdate.ExpandedStateChanging
    End Sub


    Private Sub fraEmail_ExpandedStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraEmail.ExpandedStateChanged
        ' Same as the other groups: the e-mail section is kept expanded.
        fraEmail.Expanded = True
    End Sub

    Private Sub fraEmail_ExpandedStateChanging(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles fraEmail.ExpandedStateChanging
    End Sub

    Private Sub cboReservation_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboReservation.SelectedIndexChanged

    End Sub
End Class
