<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim panel1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim panel2 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Appearance2 = New Infragistics.Win.Appearance
        resources = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SecurityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UsersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BackUpDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutAdminToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.stsBar = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripBtnUsers = New System.Windows.Forms.ToolStripButton
        Me.ToolStripBtnChangePass = New System.Windows.Forms.ToolStripButton
        Me.ToolStripBtnExit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.SecurityToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(521, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        Me.FileToolStripMenuItem.Visible = False
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources.cancel
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.ExitToolStripMenuItem.Text = "&Exit"
        '
        'SecurityToolStripMenuItem
        '
        Me.SecurityToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UsersToolStripMenuItem, Me.BackUpDatabaseToolStripMenuItem})
        Me.SecurityToolStripMenuItem.Name = "SecurityToolStripMenuItem"
        Me.SecurityToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.SecurityToolStripMenuItem.Text = "&Security"
        '
        'UsersToolStripMenuItem
        '
        Me.UsersToolStripMenuItem.Image = My.Resources.Resources.users
        Me.UsersToolStripMenuItem.Name = "UsersToolStripMenuItem"
        Me.UsersToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.UsersToolStripMenuItem.Text = "&Users"
        '
        'BackUpDatabaseToolStripMenuItem
        '
        Me.BackUpDatabaseToolStripMenuItem.Name = "BackUpDatabaseToolStripMenuItem"
        Me.BackUpDatabaseToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.BackUpDatabaseToolStripMenuItem.Text = "BackUp Database"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutAdminToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutAdminToolStripMenuItem
        '
        Me.AboutAdminToolStripMenuItem.Name = "AboutAdminToolStripMenuItem"
        Me.AboutAdminToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.AboutAdminToolStripMenuItem.Text = "&About Admin"
        '
        'stsBar
        '
        Me.stsBar.InterPanelSpacing = 1
        Me.stsBar.Location = New System.Drawing.Point(0, 359)
        Me.stsBar.Name = "stsBar"
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Appearance1.ForeColor = System.Drawing.Color.Gray
        Me.stsBar.PanelAppearance = Appearance1
        panel1.MarqueeInfo.Delay = 40
        panel1.MarqueeInfo.MarqueeDirection = Infragistics.Win.UltraWinStatusBar.Direction.Left
        panel1.MarqueeInfo.MarqueeStyle = Infragistics.Win.UltraWinStatusBar.MarqueeStyle.Infragistics
        panel1.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Spring
        panel1.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.Text
        panel1.Text = "Example Systems Pvt. Ltd(Software wing of Sample Holdings)"
        Appearance2.TextHAlignAsString = "Center"
        panel2.Appearance = Appearance2
        panel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        panel2.MinWidth = 0
        panel2.ProgressBarInfo.Minimum = 20
        panel2.ProgressBarInfo.Value = 20
        panel2.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.ProgressBar
        panel2.Width = 70
        Me.stsBar.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {panel1, panel2})
        Me.stsBar.Size = New System.Drawing.Size(521, 24)
        Me.stsBar.TabIndex = 16
        Me.stsBar.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.stsBar.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.stsBar.ViewStyle = Infragistics.Win.UltraWinStatusBar.ViewStyle.Office2007
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 68)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtnUsers, Me.ToolStripBtnChangePass, Me.ToolStripSeparator1, Me.ToolStripBtnExit, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(521, 68)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripBtnUsers
        '
        Me.ToolStripBtnUsers.Image = My.Resources.Resources.users
        Me.ToolStripBtnUsers.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnUsers.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnUsers.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.ToolStripBtnUsers.Name = "ToolStripBtnUsers"
        Me.ToolStripBtnUsers.Size = New System.Drawing.Size(44, 65)
        Me.ToolStripBtnUsers.Text = "&Users"
        Me.ToolStripBtnUsers.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripBtnUsers.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripBtnChangePass
        '
        Me.ToolStripBtnChangePass.Image = My.Resources.Resources.pass1
        Me.ToolStripBtnChangePass.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnChangePass.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnChangePass.Name = "ToolStripBtnChangePass"
        Me.ToolStripBtnChangePass.Size = New System.Drawing.Size(57, 65)
        Me.ToolStripBtnChangePass.Text = "&Password"
        Me.ToolStripBtnChangePass.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripBtnChangePass.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripBtnExit
        '
        Me.ToolStripBtnExit.Image = My.Resources.Resources.cancel
        Me.ToolStripBtnExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnExit.Name = "ToolStripBtnExit"
        Me.ToolStripBtnExit.Size = New System.Drawing.Size(39, 65)
        Me.ToolStripBtnExit.Text = "&Exit"
        Me.ToolStripBtnExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripBtnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Enabled = False
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(100, 58)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'frmMain
        '
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(521, 383)
        Me.Controls.Add(Me.stsBar)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Location = New System.Drawing.Point(11, 30)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Caldanix Admin"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecurityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents stsBar As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Friend WithEvents UsersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripBtnUsers As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripBtnChangePass As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripBtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents AboutAdminToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BackUpDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class
