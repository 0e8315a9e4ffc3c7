Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinToolbars

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfig))
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.txtFTP = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.txtSMTPPort = New System.Windows.Forms.TextBox
        Me.txtSMTPHost = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboAccounts = New System.Windows.Forms.ComboBox
        Me.cboReservation = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.fraDatabase = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel1 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.frmConfig_Fill_Panel = New System.Windows.Forms.Panel
        Me.fraEmail = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel2 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UltraExpandableGroupBox4 = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel4 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UltraExpandableGroupBox5 = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel5 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.fraLiveUpdate = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel3 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me._frmConfig_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsManager1 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmConfig_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmConfig_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmConfig_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        CType(Me.fraDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraDatabase.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel1.SuspendLayout()
        Me.frmConfig_Fill_Panel.SuspendLayout()
        CType(Me.fraEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraEmail.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel2.SuspendLayout()
        CType(Me.UltraExpandableGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExpandableGroupBox4.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel4.SuspendLayout()
        CType(Me.UltraExpandableGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExpandableGroupBox5.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel5.SuspendLayout()
        CType(Me.fraLiveUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraLiveUpdate.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel3.SuspendLayout()
        CType(Me.UltraToolbarsManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.ok
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(148, 10)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(78, 39)
        Me.cmdSave.TabIndex = 8
        Me.cmdSave.Text = "         Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Image = My.Resources.Resources.close
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(232, 10)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(78, 39)
        Me.cmdClose.TabIndex = 9
        Me.cmdClose.Text = "          Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'txtFTP
        '
        Me.txtFTP.Location = New System.Drawing.Point(115, 22)
        Me.txtFTP.Name = "txtFTP"
        Me.txtFTP.Size = New System.Drawing.Size(188, 20)
        Me.txtFTP.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(19, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "FTP Address"
        '
        'lblStatus
        '
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Location = New System.Drawing.Point(389, 484)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(324, 17)
        Me.lblStatus.TabIndex = 9
        Me.lblStatus.Text = "Status : Ready..."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(14, 102)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Password"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(14, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "User Name"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(14, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "SMTP Port"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(14, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "SMTP Host"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(111, 99)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(188, 20)
        Me.txtPassword.TabIndex = 7
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(111, 73)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(188, 20)
        Me.txtUserName.TabIndex = 6
        '
        'txtSMTPPort
        '
        Me.txtSMTPPort.Location = New System.Drawing.Point(111, 47)
        Me.txtSMTPPort.Name = "txtSMTPPort"
        Me.txtSMTPPort.Size = New System.Drawing.Size(188, 20)
        Me.txtSMTPPort.TabIndex = 5
        '
        'txtSMTPHost
        '
        Me.txtSMTPHost.Location = New System.Drawing.Point(111, 21)
        Me.txtSMTPHost.Name = "txtSMTPHost"
        Me.txtSMTPHost.Size = New System.Drawing.Size(188, 20)
        Me.txtSMTPHost.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(342, 36)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Albatross 2008 System Configuration..."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboAccounts
        '
        Me.cboAccounts.FormattingEnabled = True
        Me.cboAccounts.Location = New System.Drawing.Point(114, 46)
        Me.cboAccounts.Name = "cboAccounts"
        Me.cboAccounts.Size = New System.Drawing.Size(186, 21)
        Me.cboAccounts.TabIndex = 2
        '
        'cboReservation
        '
        Me.cboReservation.FormattingEnabled = True
        Me.cboReservation.Location = New System.Drawing.Point(114, 20)
        Me.cboReservation.Name = "cboReservation"
        Me.cboReservation.Size = New System.Drawing.Size(186, 21)
        Me.cboReservation.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(16, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Acc Server"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(16, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Res Server"
        '
        'fraDatabase
        '
        Me.fraDatabase.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Near
        Me.fraDatabase.Controls.Add(Me.UltraExpandableGroupBoxPanel1)
        Me.fraDatabase.ExpandedSize = New System.Drawing.Size(327, 105)
        Me.fraDatabase.ExpansionIndicator = Infragistics.Win.Misc.GroupBoxExpansionIndicator.Near
        Me.fraDatabase.Location = New System.Drawing.Point(23, 75)
        Me.fraDatabase.Name = "fraDatabase"
        Me.fraDatabase.Size = New System.Drawing.Size(327, 105)
        Me.fraDatabase.TabIndex = 14
        Me.fraDatabase.Text = "Database Configuration"
        Me.fraDatabase.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel1
        '
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.cboAccounts)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.cboReservation)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.Label1)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.Label2)
        Me.UltraExpandableGroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel1.Location = New System.Drawing.Point(3, 16)
        Me.UltraExpandableGroupBoxPanel1.Name = "UltraExpandableGroupBoxPanel1"
        Me.UltraExpandableGroupBoxPanel1.Size = New System.Drawing.Size(321, 86)
        Me.UltraExpandableGroupBoxPanel1.TabIndex = 0
        '
        'frmConfig_Fill_Panel
        '
        Me.frmConfig_Fill_Panel.Controls.Add(Me.fraEmail)
        Me.frmConfig_Fill_Panel.Controls.Add(Me.UltraExpandableGroupBox4)
        Me.frmConfig_Fill_Panel.Controls.Add(Me.UltraExpandableGroupBox5)
        Me.frmConfig_Fill_Panel.Controls.Add(Me.fraLiveUpdate)
        Me.frmConfig_Fill_Panel.Controls.Add(Me.fraDatabase)
        Me.frmConfig_Fill_Panel.Controls.Add(Me.lblStatus)
        Me.frmConfig_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmConfig_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmConfig_Fill_Panel.Location = New System.Drawing.Point(4, 31)
        Me.frmConfig_Fill_Panel.Name = "frmConfig_Fill_Panel"
        Me.frmConfig_Fill_Panel.Size = New System.Drawing.Size(373, 494)
        Me.frmConfig_Fill_Panel.TabIndex = 0
        '
        'fraEmail
        '
        Me.fraEmail.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Near
        Me.fraEmail.Controls.Add(Me.UltraExpandableGroupBoxPanel2)
        Me.fraEmail.ExpandedSize = New System.Drawing.Size(327, 155)
        Me.fraEmail.ExpansionIndicator = Infragistics.Win.Misc.GroupBoxExpansionIndicator.Near
        Me.fraEmail.Location = New System.Drawing.Point(26, 266)
        Me.fraEmail.Name = "fraEmail"
        Me.fraEmail.Size = New System.Drawing.Size(327, 155)
        Me.fraEmail.TabIndex = 14
        Me.fraEmail.Text = "E Mail Configuration"
        Me.fraEmail.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel2
        '
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.Label6)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.txtSMTPHost)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.Label5)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.txtSMTPPort)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.Label4)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.txtUserName)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.Label3)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.txtPassword)
        Me.UltraExpandableGroupBoxPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel2.Location = New System.Drawing.Point(3, 16)
        Me.UltraExpandableGroupBoxPanel2.Name = "UltraExpandableGroupBoxPanel2"
        Me.UltraExpandableGroupBoxPanel2.Size = New System.Drawing.Size(321, 136)
        Me.UltraExpandableGroupBoxPanel2.TabIndex = 0
        '
        'UltraExpandableGroupBox4
        '
        Me.UltraExpandableGroupBox4.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Near
        Me.UltraExpandableGroupBox4.Controls.Add(Me.UltraExpandableGroupBoxPanel4)
        Me.UltraExpandableGroupBox4.ExpandedSize = New System.Drawing.Size(358, 63)
        Me.UltraExpandableGroupBox4.ExpansionIndicator = Infragistics.Win.Misc.GroupBoxExpansionIndicator.Near
        Me.UltraExpandableGroupBox4.Location = New System.Drawing.Point(8, 6)
        Me.UltraExpandableGroupBox4.Name = "UltraExpandableGroupBox4"
        Me.UltraExpandableGroupBox4.Size = New System.Drawing.Size(358, 63)
        Me.UltraExpandableGroupBox4.TabIndex = 14
        Me.UltraExpandableGroupBox4.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel4
        '
        Me.UltraExpandableGroupBoxPanel4.Controls.Add(Me.Label8)
        Me.UltraExpandableGroupBoxPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel4.Location = New System.Drawing.Point(3, 0)
        Me.UltraExpandableGroupBoxPanel4.Name = "UltraExpandableGroupBoxPanel4"
        Me.UltraExpandableGroupBoxPanel4.Size = New System.Drawing.Size(352, 60)
        Me.UltraExpandableGroupBoxPanel4.TabIndex = 0
        '
        'UltraExpandableGroupBox5
        '
        Me.UltraExpandableGroupBox5.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Near
        Me.UltraExpandableGroupBox5.Controls.Add(Me.UltraExpandableGroupBoxPanel5)
        Me.UltraExpandableGroupBox5.ExpandedSize = New System.Drawing.Size(327, 58)
        Me.UltraExpandableGroupBox5.ExpansionIndicator = Infragistics.Win.Misc.GroupBoxExpansionIndicator.Near
        Me.UltraExpandableGroupBox5.Location = New System.Drawing.Point(26, 423)
        Me.UltraExpandableGroupBox5.Name = "UltraExpandableGroupBox5"
        Me.UltraExpandableGroupBox5.Size = New System.Drawing.Size(327, 58)
        Me.UltraExpandableGroupBox5.TabIndex = 14
        Me.UltraExpandableGroupBox5.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel5
        '
        Me.UltraExpandableGroupBoxPanel5.Controls.Add(Me.cmdClose)
        Me.UltraExpandableGroupBoxPanel5.Controls.Add(Me.cmdSave)
        Me.UltraExpandableGroupBoxPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel5.Location = New System.Drawing.Point(3, 0)
        Me.UltraExpandableGroupBoxPanel5.Name = "UltraExpandableGroupBoxPanel5"
        Me.UltraExpandableGroupBoxPanel5.Size = New System.Drawing.Size(321, 55)
        Me.UltraExpandableGroupBoxPanel5.TabIndex = 0
        '
        'fraLiveUpdate
        '
        Me.fraLiveUpdate.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Near
        Me.fraLiveUpdate.Controls.Add(Me.UltraExpandableGroupBoxPanel3)
        Me.fraLiveUpdate.ExpandedSize = New System.Drawing.Size(327, 79)
        Me.fraLiveUpdate.ExpansionIndicator = Infragistics.Win.Misc.GroupBoxExpansionIndicator.Near
        Me.fraLiveUpdate.Location = New System.Drawing.Point(23, 183)
        Me.fraLiveUpdate.Name = "fraLiveUpdate"
        Me.fraLiveUpdate.Size = New System.Drawing.Size(327, 79)
        Me.fraLiveUpdate.TabIndex = 14
        Me.fraLiveUpdate.Text = "Live Update"
        Me.fraLiveUpdate.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel3
        '
        Me.UltraExpandableGroupBoxPanel3.Controls.Add(Me.txtFTP)
        Me.UltraExpandableGroupBoxPanel3.Controls.Add(Me.Label7)
        Me.UltraExpandableGroupBoxPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel3.Location = New System.Drawing.Point(3, 16)
        Me.UltraExpandableGroupBoxPanel3.Name = "UltraExpandableGroupBoxPanel3"
        Me.UltraExpandableGroupBoxPanel3.Size = New System.Drawing.Size(321, 60)
        Me.UltraExpandableGroupBoxPanel3.TabIndex = 0
        '
        '_frmConfig_Toolbars_Dock_Area_Left
        '
        Me._frmConfig_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmConfig_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmConfig_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmConfig_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmConfig_Toolbars_Dock_Area_Left.InitialResizeAreaExtent = 4
        Me._frmConfig_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 31)
        Me._frmConfig_Toolbars_Dock_Area_Left.Name = "_frmConfig_Toolbars_Dock_Area_Left"
        Me._frmConfig_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(4, 494)
        Me._frmConfig_Toolbars_Dock_Area_Left.ToolbarsManager = Me.UltraToolbarsManager1
        '
        'UltraToolbarsManager1
        '
        Me.UltraToolbarsManager1.DesignerFlags = 1
        Me.UltraToolbarsManager1.DockWithinContainer = Me
        Me.UltraToolbarsManager1.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.UltraToolbarsManager1.FormDisplayStyle = Infragistics.Win.UltraWinToolbars.FormDisplayStyle.RoundedSizable
        '
        '_frmConfig_Toolbars_Dock_Area_Right
        '
        Me._frmConfig_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmConfig_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmConfig_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmConfig_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmConfig_Toolbars_Dock_Area_Right.InitialResizeAreaExtent = 4
        Me._frmConfig_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(377, 31)
        Me._frmConfig_Toolbars_Dock_Area_Right.Name = "_frmConfig_Toolbars_Dock_Area_Right"
        Me._frmConfig_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(4, 494)
        Me._frmConfig_Toolbars_Dock_Area_Right.ToolbarsManager = Me.UltraToolbarsManager1
        '
        '_frmConfig_Toolbars_Dock_Area_Top
        '
        Me._frmConfig_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmConfig_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmConfig_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmConfig_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmConfig_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmConfig_Toolbars_Dock_Area_Top.Name = "_frmConfig_Toolbars_Dock_Area_Top"
        Me._frmConfig_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(381, 31)
        Me._frmConfig_Toolbars_Dock_Area_Top.ToolbarsManager = Me.UltraToolbarsManager1
        '
        '_frmConfig_Toolbars_Dock_Area_Bottom
        '
        Me._frmConfig_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmConfig_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmConfig_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmConfig_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmConfig_Toolbars_Dock_Area_Bottom.InitialResizeAreaExtent = 4
        Me._frmConfig_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 525)
        Me._frmConfig_Toolbars_Dock_Area_Bottom.Name = "_frmConfig_Toolbars_Dock_Area_Bottom"
        Me._frmConfig_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(381, 4)
        Me._frmConfig_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.UltraToolbarsManager1
        '
        'frmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(186, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(381, 529)
        Me.Controls.Add(Me.frmConfig_Fill_Panel)
        Me.Controls.Add(Me._frmConfig_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmConfig_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmConfig_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmConfig_Toolbars_Dock_Area_Bottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmConfig"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change Config File"
        CType(Me.fraDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraDatabase.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.PerformLayout()
        Me.frmConfig_Fill_Panel.ResumeLayout(False)
        CType(Me.fraEmail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraEmail.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel2.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel2.PerformLayout()
        CType(Me.UltraExpandableGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExpandableGroupBox4.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel4.ResumeLayout(False)
        CType(Me.UltraExpandableGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExpandableGroupBox5.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel5.ResumeLayout(False)
        CType(Me.fraLiveUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraLiveUpdate.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel3.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel3.PerformLayout()
        CType(Me.UltraToolbarsManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents txtFTP As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtSMTPPort As System.Windows.Forms.TextBox
    Friend WithEvents txtSMTPHost As System.Windows.Forms.TextBox
    Friend WithEvents cboAccounts As System.Windows.Forms.ComboBox
    Friend WithEvents cboReservation As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fraDatabase As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel1 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents UltraToolbarsManager1 As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents frmConfig_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents fraEmail As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel2 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents _frmConfig_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmConfig_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmConfig_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmConfig_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraExpandableGroupBox4 As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel4 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents fraLiveUpdate As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel3 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents UltraExpandableGroupBox5 As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel5 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
End Class
