<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTickerHandling
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents txtResNo As System.Windows.Forms.TextBox
    Public WithEvents txtContactperson As System.Windows.Forms.TextBox
    Public WithEvents txtTO As System.Windows.Forms.TextBox
    Public WithEvents txtResort As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblConactPerson As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents txtRemarks As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblTktConfirmNo As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents cboDepFlt As System.Windows.Forms.ComboBox
    Public WithEvents txtArrflt As System.Windows.Forms.TextBox
    Public WithEvents txtArrDate As System.Windows.Forms.TextBox
    Public WithEvents txtConfirmNo As System.Windows.Forms.TextBox
    Public WithEvents cboStatus As System.Windows.Forms.ComboBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDepDate As System.Windows.Forms.DateTimePicker

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTickerHandling))
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.txtResNo = New System.Windows.Forms.TextBox
        Me.txtContactperson = New System.Windows.Forms.TextBox
        Me.txtTO = New System.Windows.Forms.TextBox
        Me.txtResort = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblConactPerson = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.txtRemarks = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblTktConfirmNo = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.cboDepFlt = New System.Windows.Forms.ComboBox
        Me.txtArrflt = New System.Windows.Forms.TextBox
        Me.txtArrDate = New System.Windows.Forms.TextBox
        Me.txtConfirmNo = New System.Windows.Forms.TextBox
        Me.cboStatus = New System.Windows.Forms.ComboBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.dtpDepDate = New System.Windows.Forms.DateTimePicker
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Frame1.Controls.Add(Me.txtResNo)
        Me.Frame1.Controls.Add(Me.txtContactperson)
        Me.Frame1.Controls.Add(Me.txtTO)
        Me.Frame1.Controls.Add(Me.txtResort)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.lblConactPerson)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(18, 14)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(434, 127)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        '
        'txtResNo
        '
        Me.txtResNo.AcceptsReturn = True
        Me.txtResNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtResNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtResNo.Enabled = False
        Me.txtResNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResNo.Location = New System.Drawing.Point(69, 21)
        Me.txtResNo.MaxLength = 0
        Me.txtResNo.Name = "txtResNo"
        Me.txtResNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResNo.Size = New System.Drawing.Size(112, 20)
        Me.txtResNo.TabIndex = 1
        '
        'txtContactperson
        '
        Me.txtContactperson.AcceptsReturn = True
        Me.txtContactperson.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtContactperson.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContactperson.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactperson.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactperson.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactperson.Location = New System.Drawing.Point(69, 45)
        Me.txtContactperson.MaxLength = 25
        Me.txtContactperson.Name = "txtContactperson"
        Me.txtContactperson.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactperson.Size = New System.Drawing.Size(357, 20)
        Me.txtContactperson.TabIndex = 2
        '
        'txtTO
        '
        Me.txtTO.AcceptsReturn = True
        Me.txtTO.BackColor = System.Drawing.SystemColors.Window
        Me.txtTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTO.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTO.Enabled = False
        Me.txtTO.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTO.Location = New System.Drawing.Point(69, 69)
        Me.txtTO.MaxLength = 25
        Me.txtTO.Name = "txtTO"
        Me.txtTO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTO.Size = New System.Drawing.Size(357, 20)
        Me.txtTO.TabIndex = 3
        '
        'txtResort
        '
        Me.txtResort.AcceptsReturn = True
        Me.txtResort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResort.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtResort.Enabled = False
        Me.txtResort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResort.Location = New System.Drawing.Point(69, 93)
        Me.txtResort.MaxLength = 25
        Me.txtResort.Name = "txtResort"
        Me.txtResort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResort.Size = New System.Drawing.Size(357, 20)
        Me.txtResort.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(45, 14)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Res No:"
        '
        'lblConactPerson
        '
        Me.lblConactPerson.AutoSize = True
        Me.lblConactPerson.BackColor = System.Drawing.Color.Transparent
        Me.lblConactPerson.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConactPerson.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConactPerson.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConactPerson.Location = New System.Drawing.Point(6, 48)
        Me.lblConactPerson.Name = "lblConactPerson"
        Me.lblConactPerson.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConactPerson.Size = New System.Drawing.Size(39, 14)
        Me.lblConactPerson.TabIndex = 3
        Me.lblConactPerson.Text = "Client :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(27, 14)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "T/O:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(45, 14)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Resort :"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Frame3.Controls.Add(Me.txtRemarks)
        Me.Frame3.Controls.Add(Me.Label11)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(17, 264)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(436, 70)
        Me.Frame3.TabIndex = 10
        Me.Frame3.TabStop = False
        '
        'txtRemarks
        '
        Me.txtRemarks.AcceptsReturn = True
        Me.txtRemarks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRemarks.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRemarks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemarks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRemarks.Location = New System.Drawing.Point(70, 12)
        Me.txtRemarks.MaxLength = 70
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRemarks.Size = New System.Drawing.Size(356, 54)
        Me.txtRemarks.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(6, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(55, 14)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Remarks :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(59, 14)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Arrival Flt :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(264, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(46, 14)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Dep. Flt:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(67, 14)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Arrival Date:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(264, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(57, 14)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Dep. Date:"
        '
        'lblTktConfirmNo
        '
        Me.lblTktConfirmNo.AutoSize = True
        Me.lblTktConfirmNo.BackColor = System.Drawing.Color.Transparent
        Me.lblTktConfirmNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTktConfirmNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTktConfirmNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTktConfirmNo.Location = New System.Drawing.Point(6, 24)
        Me.lblTktConfirmNo.Name = "lblTktConfirmNo"
        Me.lblTktConfirmNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTktConfirmNo.Size = New System.Drawing.Size(57, 14)
        Me.lblTktConfirmNo.TabIndex = 10
        Me.lblTktConfirmNo.Text = "Ticket No :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(264, 79)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(44, 14)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Status :"
        '
        'cboDepFlt
        '
        Me.cboDepFlt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboDepFlt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDepFlt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboDepFlt.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDepFlt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDepFlt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDepFlt.Location = New System.Drawing.Point(320, 48)
        Me.cboDepFlt.Name = "cboDepFlt"
        Me.cboDepFlt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDepFlt.Size = New System.Drawing.Size(106, 22)
        Me.cboDepFlt.TabIndex = 8
        '
        'txtArrflt
        '
        Me.txtArrflt.AcceptsReturn = True
        Me.txtArrflt.BackColor = System.Drawing.SystemColors.Window
        Me.txtArrflt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtArrflt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtArrflt.Enabled = False
        Me.txtArrflt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArrflt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtArrflt.Location = New System.Drawing.Point(70, 75)
        Me.txtArrflt.MaxLength = 0
        Me.txtArrflt.Name = "txtArrflt"
        Me.txtArrflt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtArrflt.Size = New System.Drawing.Size(85, 20)
        Me.txtArrflt.TabIndex = 19
        '
        'txtArrDate
        '
        Me.txtArrDate.AcceptsReturn = True
        Me.txtArrDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtArrDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtArrDate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtArrDate.Enabled = False
        Me.txtArrDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArrDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtArrDate.Location = New System.Drawing.Point(70, 48)
        Me.txtArrDate.MaxLength = 0
        Me.txtArrDate.Name = "txtArrDate"
        Me.txtArrDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtArrDate.Size = New System.Drawing.Size(85, 20)
        Me.txtArrDate.TabIndex = 15
        '
        'txtConfirmNo
        '
        Me.txtConfirmNo.AcceptsReturn = True
        Me.txtConfirmNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtConfirmNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConfirmNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtConfirmNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConfirmNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtConfirmNo.Location = New System.Drawing.Point(70, 21)
        Me.txtConfirmNo.MaxLength = 50
        Me.txtConfirmNo.Name = "txtConfirmNo"
        Me.txtConfirmNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtConfirmNo.Size = New System.Drawing.Size(190, 20)
        Me.txtConfirmNo.TabIndex = 6
        '
        'cboStatus
        '
        Me.cboStatus.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboStatus.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboStatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboStatus.Location = New System.Drawing.Point(320, 75)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboStatus.Size = New System.Drawing.Size(106, 22)
        Me.cboStatus.Sorted = True
        Me.cboStatus.TabIndex = 9
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Frame2.Controls.Add(Me.dtpDepDate)
        Me.Frame2.Controls.Add(Me.cboStatus)
        Me.Frame2.Controls.Add(Me.txtConfirmNo)
        Me.Frame2.Controls.Add(Me.txtArrDate)
        Me.Frame2.Controls.Add(Me.txtArrflt)
        Me.Frame2.Controls.Add(Me.cboDepFlt)
        Me.Frame2.Controls.Add(Me.Label12)
        Me.Frame2.Controls.Add(Me.lblTktConfirmNo)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(17, 142)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(436, 118)
        Me.Frame2.TabIndex = 5
        Me.Frame2.TabStop = False
        '
        'dtpDepDate
        '
        Me.dtpDepDate.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dtpDepDate.CalendarTitleForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dtpDepDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpDepDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDepDate.Location = New System.Drawing.Point(320, 20)
        Me.dtpDepDate.Name = "dtpDepDate"
        Me.dtpDepDate.Size = New System.Drawing.Size(107, 20)
        Me.dtpDepDate.TabIndex = 7
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(353, 340)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 40)
        Me.cmdCancel.TabIndex = 13
        Me.cmdCancel.Text = "         &Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(247, 340)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 40)
        Me.cmdOK.TabIndex = 12
        Me.cmdOK.Text = "     &OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'frmTickerHandling
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(471, 386)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTickerHandling"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ticket Handling"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
