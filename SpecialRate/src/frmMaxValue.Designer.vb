<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaxValue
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMaxValue))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.txtMaxLimitRate = New System.Windows.Forms.TextBox()
        Me.cboRoomCategory = New System.Windows.Forms.ComboBox()
        Me.cboMarket = New System.Windows.Forms.ComboBox()
        Me.cboResort = New System.Windows.Forms.ComboBox()
        Me.lblResort = New System.Windows.Forms.Label()
        Me.lblMaxRate = New System.Windows.Forms.Label()
        Me.lblMarket = New System.Windows.Forms.Label()
        Me.lblRoomCategory = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdClose)
        Me.GroupBox1.Controls.Add(Me.cmdOk)
        Me.GroupBox1.Controls.Add(Me.txtMaxLimitRate)
        Me.GroupBox1.Controls.Add(Me.cboRoomCategory)
        Me.GroupBox1.Controls.Add(Me.cboMarket)
        Me.GroupBox1.Controls.Add(Me.cboResort)
        Me.GroupBox1.Controls.Add(Me.lblResort)
        Me.GroupBox1.Controls.Add(Me.lblMaxRate)
        Me.GroupBox1.Controls.Add(Me.lblMarket)
        Me.GroupBox1.Controls.Add(Me.lblRoomCategory)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(374, 196)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'cmdClose
        '
        Me.cmdClose.BackgroundImage = CType(resources.GetObject("cmdClose.BackgroundImage"), System.Drawing.Image)
        Me.cmdClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(265, 148)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 40)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "      &Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.BackgroundImage = CType(resources.GetObject("cmdOk.BackgroundImage"), System.Drawing.Image)
        Me.cmdOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.Location = New System.Drawing.Point(161, 148)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(98, 40)
        Me.cmdOk.TabIndex = 5
        Me.cmdOk.Text = "&Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'txtMaxLimitRate
        '
        Me.txtMaxLimitRate.Location = New System.Drawing.Point(235, 120)
        Me.txtMaxLimitRate.MaxLength = 9
        Me.txtMaxLimitRate.Name = "txtMaxLimitRate"
        Me.txtMaxLimitRate.Size = New System.Drawing.Size(128, 20)
        Me.txtMaxLimitRate.TabIndex = 4
        '
        'cboRoomCategory
        '
        Me.cboRoomCategory.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboRoomCategory.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRoomCategory.FormattingEnabled = True
        Me.cboRoomCategory.Location = New System.Drawing.Point(99, 86)
        Me.cboRoomCategory.Name = "cboRoomCategory"
        Me.cboRoomCategory.Size = New System.Drawing.Size(264, 21)
        Me.cboRoomCategory.TabIndex = 3
        '
        'cboMarket
        '
        Me.cboMarket.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboMarket.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMarket.FormattingEnabled = True
        Me.cboMarket.Location = New System.Drawing.Point(99, 55)
        Me.cboMarket.Name = "cboMarket"
        Me.cboMarket.Size = New System.Drawing.Size(264, 21)
        Me.cboMarket.TabIndex = 2
        '
        'cboResort
        '
        Me.cboResort.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboResort.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboResort.FormattingEnabled = True
        Me.cboResort.Location = New System.Drawing.Point(100, 22)
        Me.cboResort.Name = "cboResort"
        Me.cboResort.Size = New System.Drawing.Size(264, 21)
        Me.cboResort.TabIndex = 1
        '
        'lblResort
        '
        Me.lblResort.AutoSize = True
        Me.lblResort.Location = New System.Drawing.Point(10, 22)
        Me.lblResort.Name = "lblResort"
        Me.lblResort.Size = New System.Drawing.Size(44, 13)
        Me.lblResort.TabIndex = 0
        Me.lblResort.Text = "&Resort :"
        '
        'lblMaxRate
        '
        Me.lblMaxRate.AutoSize = True
        Me.lblMaxRate.Location = New System.Drawing.Point(129, 123)
        Me.lblMaxRate.Name = "lblMaxRate"
        Me.lblMaxRate.Size = New System.Drawing.Size(107, 13)
        Me.lblMaxRate.TabIndex = 3
        Me.lblMaxRate.Text = "Maximum &Limit Rate :"
        '
        'lblMarket
        '
        Me.lblMarket.AutoSize = True
        Me.lblMarket.Location = New System.Drawing.Point(10, 58)
        Me.lblMarket.Name = "lblMarket"
        Me.lblMarket.Size = New System.Drawing.Size(46, 13)
        Me.lblMarket.TabIndex = 1
        Me.lblMarket.Text = "&Market :"
        '
        'lblRoomCategory
        '
        Me.lblRoomCategory.AutoSize = True
        Me.lblRoomCategory.Location = New System.Drawing.Point(9, 87)
        Me.lblRoomCategory.Name = "lblRoomCategory"
        Me.lblRoomCategory.Size = New System.Drawing.Size(86, 13)
        Me.lblRoomCategory.TabIndex = 2
        Me.lblRoomCategory.Text = "Room Categor&y :"
        '
        'frmMaxValue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(383, 200)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMaxValue"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Maximum Limit Rate"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents txtMaxLimitRate As System.Windows.Forms.TextBox
    Friend WithEvents cboRoomCategory As System.Windows.Forms.ComboBox
    Friend WithEvents cboMarket As System.Windows.Forms.ComboBox
    Friend WithEvents cboResort As System.Windows.Forms.ComboBox
    Friend WithEvents lblResort As System.Windows.Forms.Label
    Friend WithEvents lblMaxRate As System.Windows.Forms.Label
    Friend WithEvents lblMarket As System.Windows.Forms.Label
    Friend WithEvents lblRoomCategory As System.Windows.Forms.Label
End Class
