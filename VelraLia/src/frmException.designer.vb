<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmException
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmException))
        Me.lblTitle = New System.Windows.Forms.Label
        Me.cmdSend = New Infragistics.Win.Misc.UltraButton
        Me.cmdOk = New Infragistics.Win.Misc.UltraButton
        Me.lblSubCaption = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.txtCaption = New System.Windows.Forms.TextBox
        Me.lblSending = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(67, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.lblTitle.Location = New System.Drawing.Point(12, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(411, 16)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "Albatross 2008"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdSend
        '
        Me.cmdSend.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007Button
        Me.cmdSend.Location = New System.Drawing.Point(259, 163)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.ShowFocusRect = False
        Me.cmdSend.Size = New System.Drawing.Size(79, 24)
        Me.cmdSend.TabIndex = 7
        Me.cmdSend.Text = "Send Report"
        Me.cmdSend.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'cmdOk
        '
        Me.cmdOk.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007Button
        Me.cmdOk.Location = New System.Drawing.Point(345, 163)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.ShowFocusRect = False
        Me.cmdOk.Size = New System.Drawing.Size(79, 24)
        Me.cmdOk.TabIndex = 7
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblSubCaption
        '
        Me.lblSubCaption.AutoSize = True
        Me.lblSubCaption.BackColor = System.Drawing.Color.Gainsboro
        Me.lblSubCaption.Location = New System.Drawing.Point(7, 60)
        Me.lblSubCaption.Name = "lblSubCaption"
        Me.lblSubCaption.Size = New System.Drawing.Size(62, 13)
        Me.lblSubCaption.TabIndex = 8
        Me.lblSubCaption.Text = "SubCaption"
        '
        'txtDescription
        '
        Me.txtDescription.BackColor = System.Drawing.Color.Gainsboro
        Me.txtDescription.Location = New System.Drawing.Point(5, 87)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ReadOnly = True
        Me.txtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescription.Size = New System.Drawing.Size(425, 61)
        Me.txtDescription.TabIndex = 9
        '
        'txtCaption
        '
        Me.txtCaption.BackColor = System.Drawing.Color.Gainsboro
        Me.txtCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(67, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.txtCaption.Location = New System.Drawing.Point(5, 37)
        Me.txtCaption.Multiline = True
        Me.txtCaption.Name = "txtCaption"
        Me.txtCaption.ReadOnly = True
        Me.txtCaption.Size = New System.Drawing.Size(425, 42)
        Me.txtCaption.TabIndex = 10
        '
        'lblSending
        '
        Me.lblSending.AutoSize = True
        Me.lblSending.BackColor = System.Drawing.Color.Transparent
        Me.lblSending.Location = New System.Drawing.Point(7, 168)
        Me.lblSending.Name = "lblSending"
        Me.lblSending.Size = New System.Drawing.Size(55, 13)
        Me.lblSending.TabIndex = 11
        Me.lblSending.Text = "Sending..."
        Me.lblSending.Visible = False
        '
        'frmException
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(435, 195)
        Me.Controls.Add(Me.lblSending)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblSubCaption)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdSend)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtCaption)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmException"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exception"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.SystemColors.Control
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cmdSend As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdOk As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblSubCaption As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtCaption As System.Windows.Forms.TextBox
    Friend WithEvents lblSending As System.Windows.Forms.Label
End Class
