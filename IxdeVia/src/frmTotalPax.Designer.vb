<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTotalPax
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTotalPax))
        Me.btnSavePax = New System.Windows.Forms.Button
        Me.txtTotalnoOfpax = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTotalnoOfchild = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'btnSavePax
        '
        Me.btnSavePax.Location = New System.Drawing.Point(140, 73)
        Me.btnSavePax.Name = "btnSavePax"
        Me.btnSavePax.Size = New System.Drawing.Size(75, 23)
        Me.btnSavePax.TabIndex = 0
        Me.btnSavePax.Text = "Save"
        Me.btnSavePax.UseVisualStyleBackColor = True
        '
        'txtTotalnoOfpax
        '
        Me.txtTotalnoOfpax.Location = New System.Drawing.Point(81, 12)
        Me.txtTotalnoOfpax.MaxLength = 4
        Me.txtTotalnoOfpax.Name = "txtTotalnoOfpax"
        Me.txtTotalnoOfpax.Size = New System.Drawing.Size(134, 20)
        Me.txtTotalnoOfpax.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Total Adult:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Total Child:"
        '
        'txtTotalnoOfchild
        '
        Me.txtTotalnoOfchild.Location = New System.Drawing.Point(81, 42)
        Me.txtTotalnoOfchild.MaxLength = 4
        Me.txtTotalnoOfchild.Name = "txtTotalnoOfchild"
        Me.txtTotalnoOfchild.Size = New System.Drawing.Size(134, 20)
        Me.txtTotalnoOfchild.TabIndex = 3
        '
        'frmTotalPax
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(234, 108)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTotalnoOfchild)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTotalnoOfpax)
        Me.Controls.Add(Me.btnSavePax)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTotalPax"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pax Entry"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSavePax As System.Windows.Forms.Button
    Friend WithEvents txtTotalnoOfpax As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTotalnoOfchild As System.Windows.Forms.TextBox
End Class
