<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogoffSystem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogoffSystem))
        Me.stsBar = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.cmdOK = New System.Windows.Forms.Button
        Me.bntcancel = New System.Windows.Forms.Button
        Me.gblogoff = New System.Windows.Forms.GroupBox
        Me.dtplogDate = New System.Windows.Forms.DateTimePicker
        Me.OptChgDate = New System.Windows.Forms.RadioButton
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.optLogOff = New System.Windows.Forms.RadioButton
        Me.optChgUser = New System.Windows.Forms.RadioButton
        Me.gblogoff.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stsBar
        '
        Me.stsBar.InterPanelSpacing = 1
        Me.stsBar.Location = New System.Drawing.Point(0, 151)
        Me.stsBar.Name = "stsBar"
        Me.stsBar.Size = New System.Drawing.Size(334, 24)
        Me.stsBar.TabIndex = 13
        Me.stsBar.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.stsBar.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.stsBar.ViewStyle = Infragistics.Win.UltraWinStatusBar.ViewStyle.Office2007
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.ImageIndex = 9
        Me.cmdOK.Location = New System.Drawing.Point(160, 119)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(78, 26)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'bntcancel
        '
        Me.bntcancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bntcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bntcancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bntcancel.ImageIndex = 9
        Me.bntcancel.Location = New System.Drawing.Point(244, 119)
        Me.bntcancel.Name = "bntcancel"
        Me.bntcancel.Size = New System.Drawing.Size(78, 26)
        Me.bntcancel.TabIndex = 4
        Me.bntcancel.Text = "&Cancel"
        Me.bntcancel.UseVisualStyleBackColor = True
        '
        'gblogoff
        '
        Me.gblogoff.Controls.Add(Me.dtplogDate)
        Me.gblogoff.Controls.Add(Me.OptChgDate)
        Me.gblogoff.Controls.Add(Me.PictureBox1)
        Me.gblogoff.Controls.Add(Me.Label1)
        Me.gblogoff.Controls.Add(Me.optLogOff)
        Me.gblogoff.Controls.Add(Me.optChgUser)
        Me.gblogoff.Location = New System.Drawing.Point(13, 3)
        Me.gblogoff.Name = "gblogoff"
        Me.gblogoff.Size = New System.Drawing.Size(309, 110)
        Me.gblogoff.TabIndex = 0
        Me.gblogoff.TabStop = False
        '
        'dtplogDate
        '
        Me.dtplogDate.CustomFormat = "dd/MM/yyyy"
        Me.dtplogDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtplogDate.Location = New System.Drawing.Point(200, 84)
        Me.dtplogDate.Name = "dtplogDate"
        Me.dtplogDate.Size = New System.Drawing.Size(89, 20)
        Me.dtplogDate.TabIndex = 11
        Me.dtplogDate.Value = New Date(2006, 12, 15, 0, 0, 0, 0)
        Me.dtplogDate.Visible = False
        '
        'OptChgDate
        '
        Me.OptChgDate.BackColor = System.Drawing.Color.Transparent
        Me.OptChgDate.Location = New System.Drawing.Point(69, 83)
        Me.OptChgDate.Name = "OptChgDate"
        Me.OptChgDate.Size = New System.Drawing.Size(136, 24)
        Me.OptChgDate.TabIndex = 10
        Me.OptChgDate.Text = "Change Process &Date"
        Me.OptChgDate.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.ReservationSystem.My.Resources.Resources.house_128
        Me.PictureBox1.Location = New System.Drawing.Point(15, 29)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(202, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Are you sure you want to exit the system?"
        '
        'optLogOff
        '
        Me.optLogOff.BackColor = System.Drawing.Color.Transparent
        Me.optLogOff.Checked = True
        Me.optLogOff.Location = New System.Drawing.Point(70, 27)
        Me.optLogOff.Name = "optLogOff"
        Me.optLogOff.Size = New System.Drawing.Size(87, 24)
        Me.optLogOff.TabIndex = 1
        Me.optLogOff.TabStop = True
        Me.optLogOff.Text = "Log &Off"
        Me.optLogOff.UseVisualStyleBackColor = False
        '
        'optChgUser
        '
        Me.optChgUser.BackColor = System.Drawing.Color.Transparent
        Me.optChgUser.Location = New System.Drawing.Point(69, 55)
        Me.optChgUser.Name = "optChgUser"
        Me.optChgUser.Size = New System.Drawing.Size(106, 24)
        Me.optChgUser.TabIndex = 2
        Me.optChgUser.Text = "Change &User"
        Me.optChgUser.UseVisualStyleBackColor = True
        '
        'frmLogoffSystem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(334, 175)
        Me.Controls.Add(Me.gblogoff)
        Me.Controls.Add(Me.bntcancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.stsBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogoffSystem"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Log  Off"
        Me.gblogoff.ResumeLayout(False)
        Me.gblogoff.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents stsBar As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents bntcancel As System.Windows.Forms.Button
    Friend WithEvents gblogoff As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents optLogOff As System.Windows.Forms.RadioButton
    Private WithEvents optChgUser As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Private WithEvents dtplogDate As System.Windows.Forms.DateTimePicker
    Private WithEvents OptChgDate As System.Windows.Forms.RadioButton
End Class
