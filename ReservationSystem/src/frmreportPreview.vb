''' <summary>
''' Lets the user pick a voucher or invoice report template. Each template folder under the report
''' directory in the startup path is listed as a clickable label in pList, with a preview of the
''' folder's Preview.jpg, and the choice is saved to the Settings table. Me.Tag ("Voucher" or
''' "Invoice") must be set before the form loads, because it decides which loader runs and which
''' column btnOk_Click updates. The loaders, the label handlers and btnOk_Click share strLabel, the
''' selected folder name. btnOk_Click stores strReportPath &amp; strLabel for the GintCompanyID row.
''' </summary>
Public Class frmreportPreview
    Dim blnClick As Boolean
    ''' <summary>
    ''' Holds only the most recently created label, so the handlers work on sender instead.
    ''' </summary>
    Dim lblName As Label
    ''' <summary>
    ''' Selected folder name. It stays empty until a label is clicked or rptSelected matches a
    ''' voucher folder, and btnOk_Click skips the update while it is empty.
    ''' </summary>
    Dim strLabel As String
    ''' <summary>
    ''' Folder name to pre-select in voucher mode, compared case-sensitively with each folder name.
    ''' </summary>
    Public rptSelected As String
    ''' <summary>
    ''' Relative path that is appended to Application.StartupPath for disk lookups but saved to
    ''' Settings without the startup path.
    ''' </summary>
    Private Const strReportPath As String = "\Report\Reports\"
    Private Sub LoadVoucherPreview()
        Dim intLeft As Integer = 20
        Dim intTop As Integer = 20
        ' The search pattern narrows the list to voucher folders, and the sort makes the labels
        ' appear in alphabetical order.
        Dim dirs() As String = System.IO.Directory.GetDirectories(Application.StartupPath + strReportPath, "Voucher*")
        System.Array.Sort(dirs)
        Dim reg As Int16 = 1
        For i As Int16 = 0 To dirs.GetUpperBound(0)
            ' Takes the text after the last backslash. For example, "...\Report\Reports\Voucher2"
            ' gives "\Voucher2", then "Voucher2", whose first 7 characters are "Voucher".
            If dirs.GetValue(i).ToString.Substring(dirs.GetValue(i).ToString.LastIndexOf("\")).Remove(0, 1).Substring(0, 7) = "Voucher" Then
                lblName = New Label
                lblName.Size = New Point(163, 30)
                ' Setting Parent adds the label to pList.Controls, which lblMouseClick later
                ' walks.
                lblName.Parent = pList
                lblName.Image = My.Resources.Label
                lblName.AutoSize = False
                lblName.Name = dirs.GetValue(i).ToString.Substring(dirs.GetValue(i).ToString.LastIndexOf("\")).Remove(0, 1)
                lblName.Text = dirs.GetValue(i).ToString.Substring(dirs.GetValue(i).ToString.LastIndexOf("\")).Remove(0, 1)
                ' Pre-selects the folder and records it in strLabel, so OK can save it without a
                ' click.
                If dirs.GetValue(i).ToString.Substring(dirs.GetValue(i).ToString.LastIndexOf("\")).Remove(0, 1) = rptSelected Then
                    lblName.Image = My.Resources.LabelOver
                    strLabel = rptSelected
                    If System.IO.File.Exists(Application.StartupPath + strReportPath + strLabel + "\" + "Preview.jpg") = True Then
                        ' Bitmap.FromFile keeps the file open until the image is disposed.
                        picPreview.Image = Bitmap.FromFile(Application.StartupPath + strReportPath + strLabel + "\" + "Preview.jpg")
                    Else
                        picPreview.Image = My.Resources.Preview
                    End If
                End If
                lblName.Cursor = Cursors.Hand
                ' Labels share pList.Left as their x position and are stacked only vertically.
                lblName.Left = pList.Left
                lblName.TextAlign = ContentAlignment.MiddleCenter
                lblName.Top = intTop
                ' Each label is 30 high plus a 5 gap, so labels sit at tops 20, 55, 90 and so on.
                intTop = lblName.Top + lblName.Height + 5
                lblName.Visible = True
                reg = reg + 1
                ' Every label gets the same handlers; the hover and move handlers do nothing.
                AddHandler lblName.Click, AddressOf lblMouseClick
                AddHandler lblName.MouseEnter, AddressOf lblMouseEnter
                AddHandler lblName.MouseLeave, AddressOf lblMouseLeave
                AddHandler lblName.MouseHover, AddressOf lblMouseHover
                AddHandler lblName.MouseMove, AddressOf lblMouseMove
            End If
        Next

    End Sub
    Private Sub LoadInvoicePreview()
        Dim intLeft As Integer = 20
        Dim intTop As Integer = 20
        ' Lists every folder and filters by prefix in the loop, unlike the voucher loader's search
        ' pattern.
        Dim dirs() As String = System.IO.Directory.GetDirectories(Application.StartupPath + strReportPath)
        System.Array.Sort(dirs)
        Dim reg As Int16 = 1
        For i As Int16 = 0 To dirs.GetUpperBound(0)
            ' An ordinal comparison, so a folder named "invoice..." in lower case is not listed.
            If dirs.GetValue(i).ToString.Substring(dirs.GetValue(i).ToString.LastIndexOf("\")).Remove(0, 1).StartsWith("Invoice", StringComparison.Ordinal) Then
                lblName = New Label
                lblName.Size = New Point(163, 30)
                lblName.Parent = pList
                lblName.Image = My.Resources.Label
                lblName.AutoSize = False
                lblName.Name = dirs.GetValue(i).ToString.Substring(dirs.GetValue(i).ToString.LastIndexOf("\")).Remove(0, 1)
                ' There is no pre-selection here, so the preview keeps its initial image until a
                ' label is clicked.
                lblName.Text = dirs.GetValue(i).ToString.Substring(dirs.GetValue(i).ToString.LastIndexOf("\")).Remove(0, 1)
                lblName.Cursor = Cursors.Hand
                lblName.Left = pList.Left
                lblName.TextAlign = ContentAlignment.MiddleCenter
                lblName.Top = intTop
                intTop = lblName.Top + lblName.Height + 5
                lblName.Visible = True
                reg = reg + 1
                AddHandler lblName.Click, AddressOf lblMouseClick
                AddHandler lblName.MouseEnter, AddressOf lblMouseEnter
                AddHandler lblName.MouseLeave, AddressOf lblMouseLeave
                AddHandler lblName.MouseHover, AddressOf lblMouseHover
                AddHandler lblName.MouseMove, AddressOf lblMouseMove
            End If
        Next
    End Sub
    Private Sub lblMouseClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The clicked label keeps the LabelOver image set by lblMouseEnter, while all others are
        ' reset below.
        strLabel = DirectCast(sender, System.Windows.Forms.Label).Name
        For i As Integer = 0 To pList.Controls.Count - 1
            ' DirectCast assumes every control in pList is a Label; any other control type throws
            ' here.
            If DirectCast(pList.Controls(i), System.Windows.Forms.Label).Name.ToString() <> strLabel Then
                DirectCast(pList.Controls(i), System.Windows.Forms.Label).Image = My.Resources.Label
            End If
        Next
        ' The previous image is kept so it can be disposed after replacement, which releases any
        ' file opened by Bitmap.FromFile.
        Dim oldImage As Image = picPreview.Image
        If System.IO.File.Exists(Application.StartupPath + strReportPath + CType(sender, Label).Name + "\" + "Preview.jpg") = True Then
            picPreview.Image = Bitmap.FromFile(Application.StartupPath + strReportPath + CType(sender, Label).Name + "\" + "Preview.jpg")
        Else
            picPreview.Image = My.Resources.Preview
        End If
        ' Disposed only after reassignment, so picPreview never holds a disposed image.
        If oldImage IsNot Nothing Then oldImage.Dispose()

    End Sub

    Private Sub lblMouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Highlights whichever label the pointer enters.
        CType(sender, Label).Image = My.Resources.LabelOver
    End Sub
    Private Sub lblMouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The selected label keeps its highlight when the pointer leaves, and all others revert.
        If strLabel = CType(sender, Label).Name Then
        Else
            CType(sender, Label).Image = My.Resources.Label
        End If

    End Sub
    Private Sub lblMouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub lblMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub frmreportPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any other Tag leaves the title unchanged and the list empty.
        If Me.Tag = "Voucher" Then
            lblTitle.Text = Me.Tag & " Templates"
            LoadVoucherPreview()
        ElseIf Me.Tag = "Invoice" Then
            lblTitle.Text = Me.Tag & " Templates"
            LoadInvoicePreview()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closes without saving anything.
        Dispose()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            Dim appSet As New System.Configuration.AppSettingsReader
            Dim strConnectionString As String = ""
            ' A missing "conres" key throws and is reported by the outer Catch.
            strConnectionString = appSet.GetValue("conres", strConnectionString.GetType()).ToString()
            Dim cmd As SqlClient.SqlCommand = Nothing
            Dim conn As SqlClient.SqlConnection
            Dim da As SqlClient.SqlDataAdapter = Nothing
            Dim ds As DataSet
            Dim strpath As String
            conn = New SqlClient.SqlConnection(strConnectionString)
            Try
            conn.Open()
            cmd = New SqlClient.SqlCommand

            ds = New DataSet
            ' Only an existing Settings row for the company is updated; no row is inserted when
            ' none exists.
            da = New SqlClient.SqlDataAdapter("Select * From Settings Where CompanyID=@CompanyID", conn)
            da.SelectCommand.Parameters.AddWithValue("@CompanyID", GintCompanyID)
            da.Fill(ds)
            If ds.Tables(0).Rows.Count > 0 Then
                If Me.Tag = "Voucher" Then
                    cmd.CommandText = "Update Settings Set VoucherPath=@Path Where CompanyID=@CompanyID"
                    ' The stored value is relative, for example "\Report\Reports\Voucher2".
                    cmd.Parameters.AddWithValue("@Path", strReportPath & strLabel)
                    cmd.Parameters.AddWithValue("@CompanyID", GintCompanyID)
                    cmd.Connection = conn
                    ' With no selection the update is skipped, but the form still closes.
                    If strLabel <> "" Then cmd.ExecuteNonQuery()
                ElseIf Me.Tag = "Invoice" Then
                    cmd.CommandText = "Update Settings Set InvoicePath=@Path Where CompanyID=@CompanyID"
                    cmd.Parameters.AddWithValue("@Path", strReportPath & strLabel)
                    cmd.Parameters.AddWithValue("@CompanyID", GintCompanyID)
                    cmd.Connection = conn
                    If strLabel <> "" Then cmd.ExecuteNonQuery()
                Else
                    MsgBox("Not Invoice or Voucher...")
                End If
            End If
            Finally
                ' Runs even if the query throws, after which the exception reaches the outer
                ' Catch.
                If da IsNot Nothing Then da.Dispose()
                If cmd IsNot Nothing Then cmd.Dispose()
                conn.Dispose()
            End Try
            ' The voucher label gets the chosen folder name whether or not a row was updated.
            If Me.Tag = "Voucher" AndAlso strLabel <> "" Then frmmain.objFrmSetting.lblVoucher.Text = strLabel
            ' Reached only without an exception, so a database error leaves the form open.
            Dispose()
        Catch ex As Exception
            ' Errors are shown with the shared message box caption.
            MsgBox(ex.Message, MsgBoxStyle.Critical, GStrMsgBoxCaption)
        End Try
    End Sub
End Class
