Partial Class frmReservationGrid
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReservationGrid))
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TpNew = New System.Windows.Forms.ToolStripMenuItem
        Me.TEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemAmend = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.TCancel = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tstate = New System.Windows.Forms.ToolStripMenuItem
        Me.thistory = New System.Windows.Forms.ToolStripMenuItem
        Me.t_Email = New System.Windows.Forms.ToolStripMenuItem
        Me.t_SendResortRequest = New System.Windows.Forms.ToolStripMenuItem
        Me.t_SendTOConfirm = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.t_ViewMail = New System.Windows.Forms.ToolStripMenuItem
        Me.t_Close = New System.Windows.Forms.ToolStripMenuItem
        Me.ResortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TourOperatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tpGenaralVouchers = New System.Windows.Forms.ToolStripMenuItem
        Me.TodayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArrivalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DepartureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuChart = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CmdEdit = New System.Windows.Forms.Button
        Me.cmdRemarks = New System.Windows.Forms.Button
        Me.CmdClose = New System.Windows.Forms.Button
        Me.cmdnew = New System.Windows.Forms.Button
        Me.cmdReInstate = New System.Windows.Forms.Button
        Me.CmdDelete = New System.Windows.Forms.Button
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripBtnNew = New System.Windows.Forms.ToolStripButton
        Me.ToolStripBtnEdit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripBtnClose = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TReinstate = New System.Windows.Forms.ToolStripButton
        Me.History = New System.Windows.Forms.ToolStripButton
        Me.Resort = New System.Windows.Forms.ToolStripButton
        Me.TourOprator = New System.Windows.Forms.ToolStripButton
        Me.Clse = New System.Windows.Forms.ToolStripButton
        Me.Albatross2008 = New System.Windows.Forms.ToolStripButton
        Me.btntoconfirm = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ugMasterGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.btnVoucher = New System.Windows.Forms.Button
        Me.UltraExpandableGroupBox1 = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel1 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.cmdHotelAmend = New System.Windows.Forms.Button
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.cmdAmend = New System.Windows.Forms.Button
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ugMasterGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraExpandableGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExpandableGroupBox1.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TpNew, Me.TEdit, Me.ToolStripMenuItemAmend, Me.ToolStripSeparator5, Me.TCancel, Me.ToolStripSeparator6, Me.tstate, Me.thistory, Me.t_Email, Me.t_Close, Me.TodayToolStripMenuItem, Me.CloseToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(176, 236)
        '
        'TpNew
        '
        Me.TpNew.Image = CType(resources.GetObject("TpNew.Image"), System.Drawing.Image)
        Me.TpNew.Name = "TpNew"
        Me.TpNew.Size = New System.Drawing.Size(175, 22)
        Me.TpNew.Text = "New"
        '
        'TEdit
        '
        Me.TEdit.Image = CType(resources.GetObject("TEdit.Image"), System.Drawing.Image)
        Me.TEdit.Name = "TEdit"
        Me.TEdit.Size = New System.Drawing.Size(175, 22)
        Me.TEdit.Text = "Edit"
        '
        'ToolStripMenuItemAmend
        '
        Me.ToolStripMenuItemAmend.Image = My.Resources.Resources.amend
        Me.ToolStripMenuItemAmend.Name = "ToolStripMenuItemAmend"
        Me.ToolStripMenuItemAmend.Size = New System.Drawing.Size(175, 22)
        Me.ToolStripMenuItemAmend.Text = "Amend"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(172, 6)
        '
        'TCancel
        '
        Me.TCancel.Image = CType(resources.GetObject("TCancel.Image"), System.Drawing.Image)
        Me.TCancel.Name = "TCancel"
        Me.TCancel.Size = New System.Drawing.Size(175, 22)
        Me.TCancel.Text = "Cancel Booking"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(172, 6)
        '
        'tstate
        '
        Me.tstate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tstate.Image = CType(resources.GetObject("tstate.Image"), System.Drawing.Image)
        Me.tstate.Name = "tstate"
        Me.tstate.Size = New System.Drawing.Size(175, 22)
        Me.tstate.Text = "Re-Instate"
        '
        'thistory
        '
        Me.thistory.Image = CType(resources.GetObject("thistory.Image"), System.Drawing.Image)
        Me.thistory.Name = "thistory"
        Me.thistory.Size = New System.Drawing.Size(175, 22)
        Me.thistory.Text = "History"
        '
        't_Email
        '
        Me.t_Email.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.t_SendResortRequest, Me.t_SendTOConfirm, Me.ToolStripMenuItem1, Me.t_ViewMail})
        Me.t_Email.Image = My.Resources.Resources.email2
        Me.t_Email.Name = "t_Email"
        Me.t_Email.Size = New System.Drawing.Size(175, 22)
        Me.t_Email.Text = "Email"
        '
        't_SendResortRequest
        '
        Me.t_SendResortRequest.Image = My.Resources.Resources.Resort
        Me.t_SendResortRequest.Name = "t_SendResortRequest"
        Me.t_SendResortRequest.Size = New System.Drawing.Size(160, 22)
        Me.t_SendResortRequest.Text = "Resort Request"
        '
        't_SendTOConfirm
        '
        Me.t_SendTOConfirm.Image = My.Resources.Resources.toconfirm
        Me.t_SendTOConfirm.Name = "t_SendTOConfirm"
        Me.t_SendTOConfirm.Size = New System.Drawing.Size(160, 22)
        Me.t_SendTOConfirm.Text = "T/O Confirm"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(157, 6)
        '
        't_ViewMail
        '
        Me.t_ViewMail.Image = My.Resources.Resources.email
        Me.t_ViewMail.Name = "t_ViewMail"
        Me.t_ViewMail.Size = New System.Drawing.Size(160, 22)
        Me.t_ViewMail.Text = "View Mail"
        '
        't_Close
        '
        Me.t_Close.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResortToolStripMenuItem, Me.TourOperatorToolStripMenuItem, Me.tpGenaralVouchers})
        Me.t_Close.Name = "t_Close"
        Me.t_Close.Size = New System.Drawing.Size(175, 22)
        Me.t_Close.Text = "Confirm/Request   "
        '
        'ResortToolStripMenuItem
        '
        Me.ResortToolStripMenuItem.Enabled = False
        Me.ResortToolStripMenuItem.Image = My.Resources.Resources.resortrequest
        Me.ResortToolStripMenuItem.Name = "ResortToolStripMenuItem"
        Me.ResortToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ResortToolStripMenuItem.Text = "&Resort Request"
        '
        'TourOperatorToolStripMenuItem
        '
        Me.TourOperatorToolStripMenuItem.Enabled = False
        Me.TourOperatorToolStripMenuItem.Image = My.Resources.Resources.toconfirm
        Me.TourOperatorToolStripMenuItem.Name = "TourOperatorToolStripMenuItem"
        Me.TourOperatorToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.TourOperatorToolStripMenuItem.Text = "&Tour Operator Confirm"
        '
        'tpGenaralVouchers
        '
        Me.tpGenaralVouchers.Enabled = False
        Me.tpGenaralVouchers.Image = My.Resources.Resources.alert
        Me.tpGenaralVouchers.Name = "tpGenaralVouchers"
        Me.tpGenaralVouchers.Size = New System.Drawing.Size(194, 22)
        Me.tpGenaralVouchers.Text = "Generate&Vouchers"
        '
        'TodayToolStripMenuItem
        '
        Me.TodayToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArrivalToolStripMenuItem, Me.DepartureToolStripMenuItem, Me.mnuChart})
        Me.TodayToolStripMenuItem.Name = "TodayToolStripMenuItem"
        Me.TodayToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.TodayToolStripMenuItem.Text = "&Today"
        '
        'ArrivalToolStripMenuItem
        '
        Me.ArrivalToolStripMenuItem.Image = My.Resources.Resources.amend
        Me.ArrivalToolStripMenuItem.Name = "ArrivalToolStripMenuItem"
        Me.ArrivalToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.ArrivalToolStripMenuItem.Text = "&Arrival"
        '
        'DepartureToolStripMenuItem
        '
        Me.DepartureToolStripMenuItem.Image = My.Resources.Resources.amend
        Me.DepartureToolStripMenuItem.Name = "DepartureToolStripMenuItem"
        Me.DepartureToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.DepartureToolStripMenuItem.Text = "&Departure"
        '
        'mnuChart
        '
        Me.mnuChart.Image = My.Resources.Resources.today
        Me.mnuChart.Name = "mnuChart"
        Me.mnuChart.Size = New System.Drawing.Size(134, 22)
        Me.mnuChart.Text = "Chart"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Image = My.Resources.Resources.close
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'CmdEdit
        '
        Me.CmdEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdEdit.Image = CType(resources.GetObject("CmdEdit.Image"), System.Drawing.Image)
        Me.CmdEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdEdit.Location = New System.Drawing.Point(686, 483)
        Me.CmdEdit.Name = "CmdEdit"
        Me.CmdEdit.Size = New System.Drawing.Size(94, 40)
        Me.CmdEdit.TabIndex = 2
        Me.CmdEdit.Text = "      &Edit"
        Me.CmdEdit.UseVisualStyleBackColor = True
        '
        'cmdRemarks
        '
        Me.cmdRemarks.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdRemarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemarks.Image = CType(resources.GetObject("cmdRemarks.Image"), System.Drawing.Image)
        Me.cmdRemarks.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdRemarks.Location = New System.Drawing.Point(490, 483)
        Me.cmdRemarks.Name = "cmdRemarks"
        Me.cmdRemarks.Size = New System.Drawing.Size(90, 40)
        Me.cmdRemarks.TabIndex = 7
        Me.cmdRemarks.Text = "          &History"
        Me.cmdRemarks.UseVisualStyleBackColor = True
        '
        'CmdClose
        '
        Me.CmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClose.Image = CType(resources.GetObject("CmdClose.Image"), System.Drawing.Image)
        Me.CmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdClose.Location = New System.Drawing.Point(892, 483)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(89, 40)
        Me.CmdClose.TabIndex = 4
        Me.CmdClose.Text = "        &Close"
        Me.CmdClose.UseVisualStyleBackColor = True
        '
        'cmdnew
        '
        Me.cmdnew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdnew.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdnew.Image = CType(resources.GetObject("cmdnew.Image"), System.Drawing.Image)
        Me.cmdnew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdnew.Location = New System.Drawing.Point(586, 483)
        Me.cmdnew.Name = "cmdnew"
        Me.cmdnew.Size = New System.Drawing.Size(94, 40)
        Me.cmdnew.TabIndex = 1
        Me.cmdnew.Text = "    &New"
        Me.cmdnew.UseVisualStyleBackColor = True
        '
        'cmdReInstate
        '
        Me.cmdReInstate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdReInstate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReInstate.Image = CType(resources.GetObject("cmdReInstate.Image"), System.Drawing.Image)
        Me.cmdReInstate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdReInstate.Location = New System.Drawing.Point(369, 483)
        Me.cmdReInstate.Name = "cmdReInstate"
        Me.cmdReInstate.Size = New System.Drawing.Size(115, 40)
        Me.cmdReInstate.TabIndex = 7
        Me.cmdReInstate.Text = "          Re-&Instate"
        Me.cmdReInstate.UseVisualStyleBackColor = True
        '
        'CmdDelete
        '
        Me.CmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdDelete.Image = CType(resources.GetObject("CmdDelete.Image"), System.Drawing.Image)
        Me.CmdDelete.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CmdDelete.Location = New System.Drawing.Point(786, 483)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.Size = New System.Drawing.Size(100, 40)
        Me.CmdDelete.TabIndex = 3
        Me.CmdDelete.Text = "         Cancel               B&ooking"
        Me.CmdDelete.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtnNew, Me.ToolStripBtnEdit, Me.ToolStripSeparator1, Me.ToolStripBtnClose, Me.ToolStripSeparator2, Me.TReinstate, Me.History, Me.Resort, Me.TourOprator, Me.Clse, Me.Albatross2008})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1026, 10)
        Me.ToolStrip1.TabIndex = 43
        Me.ToolStrip1.Text = "Mark"
        Me.ToolStrip1.Visible = False
        '
        'ToolStripBtnNew
        '
        Me.ToolStripBtnNew.AutoSize = False
        Me.ToolStripBtnNew.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolStripBtnNew.DoubleClickEnabled = True
        Me.ToolStripBtnNew.Image = CType(resources.GetObject("ToolStripBtnNew.Image"), System.Drawing.Image)
        Me.ToolStripBtnNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnNew.Name = "ToolStripBtnNew"
        Me.ToolStripBtnNew.Size = New System.Drawing.Size(47, 58)
        Me.ToolStripBtnNew.Tag = "new"
        Me.ToolStripBtnNew.Text = "New"
        Me.ToolStripBtnNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripBtnNew.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.ToolStripBtnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripBtnEdit
        '
        Me.ToolStripBtnEdit.AutoSize = False
        Me.ToolStripBtnEdit.Image = CType(resources.GetObject("ToolStripBtnEdit.Image"), System.Drawing.Image)
        Me.ToolStripBtnEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnEdit.Name = "ToolStripBtnEdit"
        Me.ToolStripBtnEdit.Size = New System.Drawing.Size(50, 58)
        Me.ToolStripBtnEdit.Tag = "edit"
        Me.ToolStripBtnEdit.Text = "Edit"
        Me.ToolStripBtnEdit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripBtnEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 10)
        '
        'ToolStripBtnClose
        '
        Me.ToolStripBtnClose.AutoSize = False
        Me.ToolStripBtnClose.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolStripBtnClose.Image = CType(resources.GetObject("ToolStripBtnClose.Image"), System.Drawing.Image)
        Me.ToolStripBtnClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnClose.Name = "ToolStripBtnClose"
        Me.ToolStripBtnClose.Size = New System.Drawing.Size(78, 58)
        Me.ToolStripBtnClose.Tag = "CancelBooking"
        Me.ToolStripBtnClose.Text = "Cancel Booking"
        Me.ToolStripBtnClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripBtnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.ToolStripBtnClose.ToolTipText = "Cancel Booking"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 10)
        '
        'TReinstate
        '
        Me.TReinstate.AutoSize = False
        Me.TReinstate.BackColor = System.Drawing.Color.Transparent
        Me.TReinstate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TReinstate.Image = CType(resources.GetObject("TReinstate.Image"), System.Drawing.Image)
        Me.TReinstate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TReinstate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TReinstate.Name = "TReinstate"
        Me.TReinstate.Size = New System.Drawing.Size(60, 58)
        Me.TReinstate.Tag = "Reinstate"
        Me.TReinstate.Text = "Re-Instate"
        Me.TReinstate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TReinstate.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.TReinstate.ToolTipText = "Re-Instate"
        '
        'History
        '
        Me.History.AutoSize = False
        Me.History.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.History.Image = CType(resources.GetObject("History.Image"), System.Drawing.Image)
        Me.History.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.History.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.History.Name = "History"
        Me.History.Size = New System.Drawing.Size(50, 58)
        Me.History.Tag = "History"
        Me.History.Text = "History"
        Me.History.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.History.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'Resort
        '
        Me.Resort.AutoSize = False
        Me.Resort.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Resort.Image = My.Resources.Resources.Resort
        Me.Resort.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Resort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Resort.Name = "Resort"
        Me.Resort.Size = New System.Drawing.Size(80, 58)
        Me.Resort.Tag = "Resort"
        Me.Resort.Text = "Resort  Confirm"
        Me.Resort.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Resort.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'TourOprator
        '
        Me.TourOprator.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TourOprator.Image = My.Resources.Resources._TO
        Me.TourOprator.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TourOprator.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TourOprator.Name = "TourOprator"
        Me.TourOprator.Size = New System.Drawing.Size(75, 7)
        Me.TourOprator.Tag = "TourOprator"
        Me.TourOprator.Text = "  T/O Confirm"
        Me.TourOprator.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TourOprator.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.TourOprator.ToolTipText = "  T/O  Confirm"
        '
        'Clse
        '
        Me.Clse.AutoSize = False
        Me.Clse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Clse.Image = My.Resources.Resources.close
        Me.Clse.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Clse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Clse.Name = "Clse"
        Me.Clse.Size = New System.Drawing.Size(39, 58)
        Me.Clse.Tag = "closse"
        Me.Clse.Text = "Close"
        Me.Clse.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Clse.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'Albatross2008
        '
        Me.Albatross2008.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Albatross2008.Enabled = False
        Me.Albatross2008.Image = My.Resources.Resources.fies_logo
        Me.Albatross2008.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Albatross2008.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Albatross2008.Margin = New System.Windows.Forms.Padding(480, 1, 0, 2)
        Me.Albatross2008.Name = "Albatross2008"
        Me.Albatross2008.Size = New System.Drawing.Size(84, 43)
        Me.Albatross2008.Text = "ToolStripButton2"
        Me.Albatross2008.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.Albatross2008.ToolTipText = gstrMsgBoxCaption
        '
        'btntoconfirm
        '
        Me.btntoconfirm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btntoconfirm.Enabled = False
        Me.btntoconfirm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btntoconfirm.Image = CType(resources.GetObject("btntoconfirm.Image"), System.Drawing.Image)
        Me.btntoconfirm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntoconfirm.Location = New System.Drawing.Point(17, 46)
        Me.btntoconfirm.Name = "btntoconfirm"
        Me.btntoconfirm.Size = New System.Drawing.Size(111, 40)
        Me.btntoconfirm.TabIndex = 6
        Me.btntoconfirm.Text = "           T/O               Confirm"
        Me.btntoconfirm.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "a11.GIF")
        Me.ImageList1.Images.SetKeyName(1, "AA1.PNG")
        Me.ImageList1.Images.SetKeyName(2, "AA2.PNG")
        Me.ImageList1.Images.SetKeyName(3, "userlock.ico")
        Me.ImageList1.Images.SetKeyName(4, "userid.ico")
        Me.ImageList1.Images.SetKeyName(5, "user.ico")
        Me.ImageList1.Images.SetKeyName(6, "delete.ico")
        Me.ImageList1.Images.SetKeyName(7, "exit.ico")
        Me.ImageList1.Images.SetKeyName(8, "aa.GIF")
        Me.ImageList1.Images.SetKeyName(9, "Rainbow My Computer.ico")
        Me.ImageList1.Images.SetKeyName(10, "ReportBook.ico")
        Me.ImageList1.Images.SetKeyName(11, "save.ico")
        Me.ImageList1.Images.SetKeyName(12, "Search.ico")
        Me.ImageList1.Images.SetKeyName(13, "search1.ico")
        Me.ImageList1.Images.SetKeyName(14, "mail.GIF")
        Me.ImageList1.Images.SetKeyName(15, "a.gif")
        Me.ImageList1.Images.SetKeyName(16, "aa.GIF")
        '
        'ugMasterGrid
        '
        Me.ugMasterGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugMasterGrid.ContextMenuStrip = Me.ContextMenuStrip1
        Appearance3.BackColor = System.Drawing.Color.White
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.ugMasterGrid.DisplayLayout.Appearance = Appearance3
        Appearance4.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance4.ForeColor = System.Drawing.Color.White
        Me.ugMasterGrid.DisplayLayout.GroupByBox.Appearance = Appearance4
        Appearance5.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ugMasterGrid.DisplayLayout.GroupByBox.PromptAppearance = Appearance5
        Me.ugMasterGrid.DisplayLayout.InterBandSpacing = 10
        Me.ugMasterGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugMasterGrid.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.ugMasterGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugMasterGrid.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugMasterGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Me.ugMasterGrid.DisplayLayout.Override.CardAreaAppearance = Appearance6
        Me.ugMasterGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugMasterGrid.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ugMasterGrid.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.HeaderIcons
        Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance7.ForeColor = System.Drawing.Color.Black
        Appearance7.TextHAlignAsString = "Left"
        Appearance7.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugMasterGrid.DisplayLayout.Override.HeaderAppearance = Appearance7
        Me.ugMasterGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ugMasterGrid.DisplayLayout.Override.RowAlternateAppearance = Appearance8
        Appearance9.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugMasterGrid.DisplayLayout.Override.RowAppearance = Appearance9
        Appearance10.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance10.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugMasterGrid.DisplayLayout.Override.RowSelectorAppearance = Appearance10
        Me.ugMasterGrid.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance11.BackColor = System.Drawing.Color.RoyalBlue
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance11.FontData.BoldAsString = "True"
        Appearance11.ForeColor = System.Drawing.Color.White
        Me.ugMasterGrid.DisplayLayout.Override.SelectedRowAppearance = Appearance11
        Me.ugMasterGrid.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugMasterGrid.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugMasterGrid.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.ugMasterGrid.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugMasterGrid.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugMasterGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.ugMasterGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugMasterGrid.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugMasterGrid.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugMasterGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugMasterGrid.Location = New System.Drawing.Point(3, 33)
        Me.ugMasterGrid.Name = "ugMasterGrid"
        Me.ugMasterGrid.Size = New System.Drawing.Size(1019, 444)
        Me.ugMasterGrid.TabIndex = 5
        '
        'btnVoucher
        '
        Me.btnVoucher.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnVoucher.Enabled = False
        Me.btnVoucher.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVoucher.Image = CType(resources.GetObject("btnVoucher.Image"), System.Drawing.Image)
        Me.btnVoucher.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVoucher.Location = New System.Drawing.Point(17, 90)
        Me.btnVoucher.Name = "btnVoucher"
        Me.btnVoucher.Size = New System.Drawing.Size(111, 40)
        Me.btnVoucher.TabIndex = 7
        Me.btnVoucher.Text = "       Generate           Vouchers"
        Me.btnVoucher.UseVisualStyleBackColor = True
        '
        'UltraExpandableGroupBox1
        '
        Appearance12.BackColor = System.Drawing.Color.White
        Appearance12.BackColor2 = System.Drawing.Color.White
        Me.UltraExpandableGroupBox1.Appearance = Appearance12
        Me.UltraExpandableGroupBox1.Controls.Add(Me.UltraExpandableGroupBoxPanel1)
        Me.UltraExpandableGroupBox1.Expanded = False
        Me.UltraExpandableGroupBox1.ExpandedSize = New System.Drawing.Size(161, 158)
        Me.UltraExpandableGroupBox1.Location = New System.Drawing.Point(3, 6)
        Me.UltraExpandableGroupBox1.Name = "UltraExpandableGroupBox1"
        Me.UltraExpandableGroupBox1.Size = New System.Drawing.Size(161, 33)
        Me.UltraExpandableGroupBox1.TabIndex = 45
        Me.UltraExpandableGroupBox1.Text = "Re&quest and Confirmation"
        Me.UltraExpandableGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.XP
        '
        'UltraExpandableGroupBoxPanel1
        '
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.cmdHotelAmend)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.btntoconfirm)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.btnVoucher)
        Me.UltraExpandableGroupBoxPanel1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraExpandableGroupBoxPanel1.Name = "UltraExpandableGroupBoxPanel1"
        Me.UltraExpandableGroupBoxPanel1.Size = New System.Drawing.Size(157, 134)
        Me.UltraExpandableGroupBoxPanel1.TabIndex = 0
        Me.UltraExpandableGroupBoxPanel1.Visible = False
        '
        'cmdHotelAmend
        '
        Me.cmdHotelAmend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdHotelAmend.Enabled = False
        Me.cmdHotelAmend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHotelAmend.Image = CType(resources.GetObject("cmdHotelAmend.Image"), System.Drawing.Image)
        Me.cmdHotelAmend.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdHotelAmend.Location = New System.Drawing.Point(18, 3)
        Me.cmdHotelAmend.Name = "cmdHotelAmend"
        Me.cmdHotelAmend.Size = New System.Drawing.Size(110, 40)
        Me.cmdHotelAmend.TabIndex = 6
        Me.cmdHotelAmend.Text = "            Resort               Request"
        Me.cmdHotelAmend.UseVisualStyleBackColor = True
        '
        'cmdSearch
        '
        Me.cmdSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearch.Image = CType(resources.GetObject("cmdSearch.Image"), System.Drawing.Image)
        Me.cmdSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSearch.Location = New System.Drawing.Point(269, 483)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(94, 40)
        Me.cmdSearch.TabIndex = 6
        Me.cmdSearch.Text = "         &Search"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'cmdAmend
        '
        Me.cmdAmend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAmend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAmend.Image = My.Resources.Resources.amend
        Me.cmdAmend.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAmend.Location = New System.Drawing.Point(42, 483)
        Me.cmdAmend.Name = "cmdAmend"
        Me.cmdAmend.Size = New System.Drawing.Size(94, 40)
        Me.cmdAmend.TabIndex = 2
        Me.cmdAmend.Text = "         &Amend"
        Me.cmdAmend.UseVisualStyleBackColor = True
        Me.cmdAmend.Visible = False
        '
        'frmReservationGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1026, 528)
        Me.Controls.Add(Me.UltraExpandableGroupBox1)
        Me.Controls.Add(Me.ugMasterGrid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.cmdAmend)
        Me.Controls.Add(Me.CmdClose)
        Me.Controls.Add(Me.CmdDelete)
        Me.Controls.Add(Me.CmdEdit)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.cmdRemarks)
        Me.Controls.Add(Me.cmdnew)
        Me.Controls.Add(Me.cmdReInstate)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReservationGrid"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reservation Details"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ugMasterGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraExpandableGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExpandableGroupBox1.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
