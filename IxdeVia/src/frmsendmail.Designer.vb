<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsendmail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsendmail))
        Me.framail = New System.Windows.Forms.GroupBox
        Me.cmdcancel = New System.Windows.Forms.Button
        Me.cmdview = New System.Windows.Forms.Button
        Me.cmdsendmail = New System.Windows.Forms.Button
        Me.framail.SuspendLayout()
        Me.SuspendLayout()
        '
        'framail
        '
        Me.framail.Controls.Add(Me.cmdcancel)
        Me.framail.Controls.Add(Me.cmdview)
        Me.framail.Controls.Add(Me.cmdsendmail)
        Me.framail.Location = New System.Drawing.Point(8, 5)
        Me.framail.Name = "framail"
        Me.framail.Size = New System.Drawing.Size(249, 51)
        Me.framail.TabIndex = 0
        Me.framail.TabStop = False
        Me.framail.Text = "Mail Options"
        '
        'cmdcancel
        '
        Me.cmdcancel.Location = New System.Drawing.Point(168, 19)
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdcancel.TabIndex = 3
        Me.cmdcancel.Text = "&Cancel"
        Me.cmdcancel.UseVisualStyleBackColor = True
        '
        'cmdview
        '
        Me.cmdview.Location = New System.Drawing.Point(87, 19)
        Me.cmdview.Name = "cmdview"
        Me.cmdview.Size = New System.Drawing.Size(75, 23)
        Me.cmdview.TabIndex = 2
        Me.cmdview.Text = "&View Mail"
        Me.cmdview.UseVisualStyleBackColor = True
        '
        'cmdsendmail
        '
        Me.cmdsendmail.Location = New System.Drawing.Point(6, 19)
        Me.cmdsendmail.Name = "cmdsendmail"
        Me.cmdsendmail.Size = New System.Drawing.Size(75, 23)
        Me.cmdsendmail.TabIndex = 1
        Me.cmdsendmail.Text = "&Send Mail"
        Me.cmdsendmail.UseVisualStyleBackColor = True
        '
        'frmsendmail
        '
        Me.AcceptButton = Me.cmdsendmail
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(265, 66)
        Me.Controls.Add(Me.framail)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsendmail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mail Options"
        Me.framail.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents framail As System.Windows.Forms.GroupBox
    Friend WithEvents cmdcancel As System.Windows.Forms.Button
    Friend WithEvents cmdview As System.Windows.Forms.Button
    Friend WithEvents cmdsendmail As System.Windows.Forms.Button
End Class
