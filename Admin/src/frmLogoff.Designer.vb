<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogoff
#Region "Windows Form Designer generated code "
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogoff))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.piclogoff = New System.Windows.Forms.PictureBox()
        Me.optLogoff = New System.Windows.Forms.RadioButton()
        Me.optChangeUser = New System.Windows.Forms.RadioButton()
        Me.lbllogoff = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.piclogoff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.piclogoff)
        Me.GroupBox1.Controls.Add(Me.optLogoff)
        Me.GroupBox1.Controls.Add(Me.optChangeUser)
        Me.GroupBox1.Controls.Add(Me.lbllogoff)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(309, 100)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Log Off"
        '
        'piclogoff
        '
        Me.piclogoff.Image = My.Resources.Resources.close
        Me.piclogoff.Location = New System.Drawing.Point(6, 19)
        Me.piclogoff.Name = "piclogoff"
        Me.piclogoff.Size = New System.Drawing.Size(37, 36)
        Me.piclogoff.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.piclogoff.TabIndex = 4
        Me.piclogoff.TabStop = False
        '
        'optLogoff
        '
        Me.optLogoff.BackColor = System.Drawing.Color.Transparent
        Me.optLogoff.Checked = True
        Me.optLogoff.Cursor = System.Windows.Forms.Cursors.Default
        Me.optLogoff.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLogoff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optLogoff.Location = New System.Drawing.Point(51, 43)
        Me.optLogoff.Name = "optLogoff"
        Me.optLogoff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optLogoff.Size = New System.Drawing.Size(249, 21)
        Me.optLogoff.TabIndex = 2
        Me.optLogoff.TabStop = True
        Me.optLogoff.Text = "Log Off"
        Me.optLogoff.UseVisualStyleBackColor = False
        '
        'optChangeUser
        '
        Me.optChangeUser.BackColor = System.Drawing.Color.Transparent
        Me.optChangeUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.optChangeUser.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optChangeUser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optChangeUser.Location = New System.Drawing.Point(51, 70)
        Me.optChangeUser.Name = "optChangeUser"
        Me.optChangeUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optChangeUser.Size = New System.Drawing.Size(209, 21)
        Me.optChangeUser.TabIndex = 3
        Me.optChangeUser.TabStop = True
        Me.optChangeUser.Text = "Change User"
        Me.optChangeUser.UseVisualStyleBackColor = False
        '
        'lbllogoff
        '
        Me.lbllogoff.BackColor = System.Drawing.Color.Transparent
        Me.lbllogoff.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbllogoff.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllogoff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbllogoff.Location = New System.Drawing.Point(48, 19)
        Me.lbllogoff.Name = "lbllogoff"
        Me.lbllogoff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbllogoff.Size = New System.Drawing.Size(341, 21)
        Me.lbllogoff.TabIndex = 1
        Me.lbllogoff.Text = "Are you sure you want to exit the system?"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Image = My.Resources.Resources.close
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(218, 110)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 40)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "         &Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'CmdOK
        '
        Me.CmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOK.Image = My.Resources.Resources.ok
        Me.CmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdOK.Location = New System.Drawing.Point(115, 110)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.Size = New System.Drawing.Size(100, 40)
        Me.CmdOK.TabIndex = 0
        Me.CmdOK.Text = "     &OK"
        Me.CmdOK.UseVisualStyleBackColor = True
        '
        'frmLogoff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(326, 157)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.CmdOK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogoff"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Log off The System"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.piclogoff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents optLogoff As System.Windows.Forms.RadioButton
    Public WithEvents optChangeUser As System.Windows.Forms.RadioButton
    Public WithEvents lbllogoff As System.Windows.Forms.Label
    Friend WithEvents piclogoff As System.Windows.Forms.PictureBox
#End Region
End Class
