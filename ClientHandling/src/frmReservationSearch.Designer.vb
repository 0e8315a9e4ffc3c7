Option Strict Off
Option Explicit On
Imports System.Drawing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmReservationSearch
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents cmdGenResortRequest As System.Windows.Forms.Button
	Public WithEvents cmdTOConfirmReq As System.Windows.Forms.Button
	Public WithEvents cmdWait As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReservationSearch))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdGenResortRequest = New System.Windows.Forms.Button()
        Me.cmdTOConfirmReq = New System.Windows.Forms.Button()
        Me.cmdWait = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Frame1.Controls.Add(Me.cmdClose)
        Me.Frame1.Controls.Add(Me.cmdGenResortRequest)
        Me.Frame1.Controls.Add(Me.cmdTOConfirmReq)
        Me.Frame1.Controls.Add(Me.cmdWait)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(3, 5)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(200, 105)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = My.Resources.Resources.close
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(15, 57)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(84, 43)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "          &Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdGenResortRequest
        '
        Me.cmdGenResortRequest.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGenResortRequest.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGenResortRequest.Enabled = False
        Me.cmdGenResortRequest.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdGenResortRequest.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGenResortRequest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGenResortRequest.Location = New System.Drawing.Point(15, 10)
        Me.cmdGenResortRequest.Name = "cmdGenResortRequest"
        Me.cmdGenResortRequest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGenResortRequest.Size = New System.Drawing.Size(84, 42)
        Me.cmdGenResortRequest.TabIndex = 1
        Me.cmdGenResortRequest.Text = "&Generate Resort Request"
        Me.cmdGenResortRequest.UseVisualStyleBackColor = False
        '
        'cmdTOConfirmReq
        '
        Me.cmdTOConfirmReq.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTOConfirmReq.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTOConfirmReq.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTOConfirmReq.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTOConfirmReq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTOConfirmReq.Location = New System.Drawing.Point(105, 58)
        Me.cmdTOConfirmReq.Name = "cmdTOConfirmReq"
        Me.cmdTOConfirmReq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTOConfirmReq.Size = New System.Drawing.Size(84, 42)
        Me.cmdTOConfirmReq.TabIndex = 4
        Me.cmdTOConfirmReq.Text = "G&enerate Confirm for T/O"
        Me.cmdTOConfirmReq.UseVisualStyleBackColor = False
        '
        'cmdWait
        '
        Me.cmdWait.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWait.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWait.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdWait.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWait.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWait.Location = New System.Drawing.Point(105, 10)
        Me.cmdWait.Name = "cmdWait"
        Me.cmdWait.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWait.Size = New System.Drawing.Size(84, 42)
        Me.cmdWait.TabIndex = 2
        Me.cmdWait.Text = "Resort Con&firmation"
        Me.cmdWait.UseVisualStyleBackColor = False
        '
        'frmReservationSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(216, 118)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.MenuText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReservationSearch"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Client Service Request"
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdClose As System.Windows.Forms.Button
#End Region
End Class
