''' <summary>
''' The dialog behind CaldanixMsgBox.Show: icon, text, optional table, and one button per result.
''' Each button is named "btn" &amp; its result (btnOK, btnYes, btnNo, ...) and closes the box with that result.
''' </summary>
Friend Class frmCYMessage
    Inherits Form

    Private ReadOnly picIcon As New PictureBox
    Private ReadOnly lblText As New Label
    Private ReadOnly pnlButtons As New FlowLayoutPanel
    ''' <summary>
    ''' Only created when a table is passed, so it stays Nothing for the plain message box.
    ''' </summary>
    Private ReadOnly grdTable As DataGridView

    ''' <summary>
    ''' Builds the whole dialog in code. The Buttons array order is the left-to-right order of the
    ''' buttons, and a Nothing text or caption shows as empty.
    ''' </summary>
    Public Sub New(ByVal Text As String, ByVal Caption As String, ByVal Buttons As DialogResult(), ByVal Icon As Icon, ByVal Table As DataTable)
        Me.Text = If(Caption, "")
        Me.Name = "frmCYMessage"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterScreen
        ' GrowAndShrink with AutoSize makes the form fit its contents, so there is no fixed size
        ' to keep in step with the text length.
        Me.AutoSize = True
        Me.AutoSizeMode = AutoSizeMode.GrowAndShrink
        Me.Padding = New Padding(10)

        ' Column 0 holds the icon and column 1 holds the text and the table; row 2 holds the
        ' buttons across both columns.
        Dim layout As New TableLayoutPanel With {.AutoSize = True, .ColumnCount = 2, .Dock = DockStyle.Fill}
        layout.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
        layout.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))

        picIcon.Name = "picIcon"
        picIcon.Size = New Size(32, 32)
        picIcon.Margin = New Padding(0, 0, 10, 0)
        ' IconImage returns Nothing for an unknown icon value, and then the picture box is hidden
        ' rather than left blank.
        If Icon IsNot Nothing Then
            picIcon.Image = Icon.ToBitmap()
        Else
            picIcon.Visible = False
        End If
        layout.Controls.Add(picIcon, 0, 0)

        lblText.Name = "lblText"
        lblText.AutoSize = True
        ' A height of 0 means no height limit, so long text wraps at 480 pixels and the label
        ' grows downward.
        lblText.MaximumSize = New Size(480, 0)
        lblText.Text = If(Text, "")
        lblText.Margin = New Padding(0, 8, 0, 10)
        layout.Controls.Add(lblText, 1, 0)

        If Table IsNot Nothing Then
            ' The grid is read-only with no new-row line and has the label's maximum width, so it
            ' only displays the table.
            grdTable = New DataGridView With {.Name = "grdTable", .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .Size = New Size(480, 160), .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}
            grdTable.DataSource = Table
            layout.Controls.Add(grdTable, 1, 1)
        End If

        pnlButtons.Name = "pnlButtons"
        pnlButtons.AutoSize = True
        pnlButtons.FlowDirection = FlowDirection.LeftToRight
        pnlButtons.Anchor = AnchorStyles.Right
        For Each result As DialogResult In Buttons
            Dim btn As New Button With {.Name = "btn" & result.ToString(), .Text = result.ToString(), .DialogResult = result, .Size = New Size(80, 26)}
            pnlButtons.Controls.Add(btn)
            ' The first button becomes the Enter key's button, for example OK in OK/Cancel or Yes
            ' in Yes/No.
            If Me.AcceptButton Is Nothing Then Me.AcceptButton = btn
            ' A lone button is also the Escape button, so Escape on an OK-only box returns OK.
            If result = DialogResult.Cancel OrElse Buttons.Length = 1 Then Me.CancelButton = btn
        Next
        ' Without a Cancel button (Yes/No, Abort/Retry/Ignore) the box can only be left through its buttons.
        Me.ControlBox = (Me.CancelButton IsNot Nothing)
        layout.Controls.Add(pnlButtons, 0, 2)
        layout.SetColumnSpan(pnlButtons, 2)

        Me.Controls.Add(layout)
    End Sub

End Class
