<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRoomTypeCharaterstic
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRoomTypeCharaterstic))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lstRoomType = New System.Windows.Forms.ListView()
        Me._lvwRoomCategory_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader()
        Me._lvwRoomCategory_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lstRoomType)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(341, 284)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'lstRoomType
        '
        Me.lstRoomType.BackColor = System.Drawing.SystemColors.Window
        Me.lstRoomType.CheckBoxes = True
        Me.lstRoomType.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvwRoomCategory_ColumnHeader_3, Me._lvwRoomCategory_ColumnHeader_2})
        Me.lstRoomType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstRoomType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstRoomType.Location = New System.Drawing.Point(8, 14)
        Me.lstRoomType.Name = "lstRoomType"
        Me.lstRoomType.Size = New System.Drawing.Size(326, 259)
        Me.lstRoomType.TabIndex = 30
        Me.lstRoomType.UseCompatibleStateImageBehavior = False
        Me.lstRoomType.View = System.Windows.Forms.View.Details
        '
        '_lvwRoomCategory_ColumnHeader_3
        '
        Me._lvwRoomCategory_ColumnHeader_3.Text = "Room Type"
        Me._lvwRoomCategory_ColumnHeader_3.Width = 320
        '
        '_lvwRoomCategory_ColumnHeader_2
        '
        Me._lvwRoomCategory_ColumnHeader_2.Text = "Room Category Code"
        Me._lvwRoomCategory_ColumnHeader_2.Width = 0
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(137, 293)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 40)
        Me.cmdOK.TabIndex = 31
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(243, 293)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 40)
        Me.cmdCancel.TabIndex = 32
        Me.cmdCancel.Text = "        &Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmRoomTypeCharaterstic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(349, 341)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmRoomTypeCharaterstic"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Room Type"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents lstRoomType As System.Windows.Forms.ListView
    Public WithEvents _lvwRoomCategory_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwRoomCategory_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
End Class
