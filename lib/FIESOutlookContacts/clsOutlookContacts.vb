Imports System.Data.SqlClient
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' Launcher of the contact import: the host fills the connection and session fields and calls
''' Show. Only the project key CALDANIX/VB/PROJ/002 opens the import window.
''' </summary>
Public Class clsOutlookContacts
    ''' <summary>
    ''' Server, database, userid and password are joined into the import window's connection string
    ''' in Show.
    ''' </summary>
    Public Server As String
    Public database As String
    Public userid As String
    Public password As String
    Public dtProcessDate As Date
    Public intCompanyID As Short
    Public intFinancialID As Short
    Public intUserID As Short
    Public strProjectKey As String
    Public strMsgBoxCaption As String
    Public intInterfaceId As Integer

    Public Sub Show(ByVal owner As System.Windows.Forms.IWin32Window)
        ' Any other key makes Show do nothing: no window opens, no error is raised and Outlook is
        ' not started.
        Select Case strProjectKey
            Case "CALDANIX/VB/PROJ/002"
                Dim frm As New frmImportContacts
                frm.strConnection = "server=" & Server & ";uid=" & userid & ";database=" & database & ";pwd=" & password
                frm.intCompanyID = intCompanyID
                frm.Text = "Import Contacts From Outlook"
                frm.strMsgBoxCaption = strMsgBoxCaption
                ' The contacts are read before the window is shown, so a failure inside Outlook
                ' throws out of Show and no window opens.
                frm.ReadContacts(New Outlook.Application())
                frm.Show(owner)
        End Select
    End Sub
End Class

''' <summary>
''' Lists the contacts of Outlook's default Contacts folder; Import copies the ticked ones that are
''' not yet in contactMaster (same name in the company) into it.
''' </summary>
Public Class frmImportContacts
    Inherits System.Windows.Forms.Form

    Public strConnection As String
    Public intCompanyID As Integer
    Public strMsgBoxCaption As String
    Friend WithEvents lvwContacts As New System.Windows.Forms.ListView
    Friend WithEvents cmdImport As New System.Windows.Forms.Button
    Friend WithEvents cmdClose As New System.Windows.Forms.Button

    Public Sub New()
        lvwContacts.View = System.Windows.Forms.View.Details
        lvwContacts.CheckBoxes = True
        lvwContacts.FullRowSelect = True
        lvwContacts.Location = New System.Drawing.Point(8, 8)
        lvwContacts.Size = New System.Drawing.Size(560, 300)
        lvwContacts.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right Or System.Windows.Forms.AnchorStyles.Bottom
        ' Name becomes each row's item text and the other seven become subitems. Because
        ' ListView's SubItems(0) is the item text itself, SubItems(0) to SubItems(7) line up with
        ' Name to Notes in ImportChecked.
        For Each strCol As String In New String() {"Name", "Email", "Title", "Business Phone", "Home Phone", "Mobile", "Address", "Notes"}
            lvwContacts.Columns.Add(strCol, 90)
        Next
        cmdImport.Text = "&Import"
        cmdImport.Size = New System.Drawing.Size(100, 30)
        cmdImport.Location = New System.Drawing.Point(362, 316)
        cmdImport.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        cmdClose.Text = "&Close"
        cmdClose.Size = New System.Drawing.Size(100, 30)
        cmdClose.Location = New System.Drawing.Point(468, 316)
        cmdClose.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        ' The Close button ends at 468 + 100 = 568, which is the list's right edge (8 + 560).
        Me.ClientSize = New System.Drawing.Size(576, 354)
        Me.Controls.Add(lvwContacts)
        Me.Controls.Add(cmdImport)
        Me.Controls.Add(cmdClose)
        Me.CancelButton = cmdClose
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    End Sub

    Public Sub ReadContacts(ByVal objOutlook As Outlook.Application)
        ' Clearing first means a repeated call replaces the rows instead of appending to them.
        lvwContacts.Items.Clear()
        Dim folder As Outlook.MAPIFolder = objOutlook.GetNamespace("MAPI").GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts)
        For Each item As Object In folder.Items
            ' The folder can hold items that are not contacts. TryCast gives Nothing for those
            ' items, and they are skipped.
            Dim contact As Outlook.ContactItem = TryCast(item, Outlook.ContactItem)
            ' Appending "" turns a Nothing name into an empty one, so nameless contacts are
            ' skipped. The trimmed name is the key the import later checks for duplicates.
            If contact Is Nothing OrElse Trim(contact.FullName & "") = "" Then Continue For
            Dim lvi As New System.Windows.Forms.ListViewItem(Trim(contact.FullName))
            ' Each & "" turns a Nothing property into "", so every row carries all eight cells and
            ' the indexes in ImportChecked always exist.
            lvi.SubItems.Add(contact.Email1Address & "")
            lvi.SubItems.Add(contact.JobTitle & "")
            lvi.SubItems.Add(contact.BusinessTelephoneNumber & "")
            lvi.SubItems.Add(contact.HomeTelephoneNumber & "")
            lvi.SubItems.Add(contact.MobileTelephoneNumber & "")
            lvi.SubItems.Add(contact.BusinessAddress & "")
            lvi.SubItems.Add(contact.Body & "")
            lvi.Checked = True
            lvwContacts.Items.Add(lvi)
        Next
    End Sub

    ''' <summary>Copies the ticked contacts into contactMaster; returns how many were added.</summary>
    Public Function ImportChecked() As Integer
        Dim intAdded As Integer = 0
        Using con As New SqlConnection(strConnection)
            con.Open()
            ' Each ticked row needs three commands on the one open connection, in order: a name
            ' check, a max id lookup, and the insert.
            For Each lvi As System.Windows.Forms.ListViewItem In lvwContacts.CheckedItems
                Dim cmdFind As New SqlCommand("select count(*) from contactMaster where CompanyID=@p0 and ContactName=@p1", con)
                cmdFind.Parameters.AddWithValue("@p0", intCompanyID)
                cmdFind.Parameters.AddWithValue("@p1", lvi.Text)
                ' A contact counts as a duplicate when the same company already has that
                ' ContactName. A second ticked row with the same name is skipped too, because the
                ' first one is inserted before it is checked.
                If CInt(cmdFind.ExecuteScalar()) > 0 Then Continue For
                Dim cmdMax As New SqlCommand("select max(ContactId) from contactMaster where CompanyID=@p0", con)
                cmdMax.Parameters.AddWithValue("@p0", intCompanyID)
                Dim objMax As Object = cmdMax.ExecuteScalar()
                ' max over no rows returns DBNull, so a company's first contact gets id 1.
                ' Otherwise the id is one past the maximum, so a maximum of 41 gives 42.
                Dim intNewID As Integer = If(objMax Is Nothing OrElse IsDBNull(objMax), 1, CInt(objMax) + 1)
                Dim cmdIns As New SqlCommand("insert into contactMaster (CompanyID, ContactId, ContactName, EmailID, Title, BusinessPhone, HomePhone, Mobile, Address, Notes) values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)", con)
                cmdIns.Parameters.AddWithValue("@p0", intCompanyID)
                cmdIns.Parameters.AddWithValue("@p1", intNewID)
                ' For i = 0 the name goes into @p2, and so on up to i = 7, where Notes goes into
                ' @p9, matching the insert's column order.
                For i As Integer = 0 To 7
                    cmdIns.Parameters.AddWithValue("@p" & (i + 2), lvi.SubItems(i).Text)
                Next
                cmdIns.ExecuteNonQuery()
                ' Only inserted rows are counted, so skipped duplicates do not raise the total.
                intAdded += 1
            Next
        End Using
        Return intAdded
    End Function

    Private Sub cmdImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        Try
            ' An exception stops the loop part way through, and the rows inserted before it stay
            ' in the table. The message then shows the error instead of a count. The list is not
            ' refreshed, so a second Import skips those rows as duplicates.
            Dim intAdded As Integer = ImportChecked()
            System.Windows.Forms.MessageBox.Show(intAdded & " contact(s) imported.", strMsgBoxCaption)
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, strMsgBoxCaption)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
