<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFrontPage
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
        Me.components = New System.ComponentModel.Container
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.UltraChart.Resources.Appearance.DoughnutChartAppearance = New Infragistics.UltraChart.Resources.Appearance.DoughnutChartAppearance
        Dim Appearance17 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim Appearance21 As Infragistics.UltraChart.Resources.Appearance.GradientEffect = New Infragistics.UltraChart.Resources.Appearance.GradientEffect
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFrontPage))
        Dim Appearance22 As Infragistics.UltraChart.Resources.Appearance.View3DAppearance = New Infragistics.UltraChart.Resources.Appearance.View3DAppearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnShow = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.lvwResort = New Infragistics.Win.UltraWinListView.UltraListView
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.DgGridView = New System.Windows.Forms.DataGridView
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ugStopsales = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraDataSource7 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.Button4 = New System.Windows.Forms.Button
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblToValue = New System.Windows.Forms.Label
        Me.lblTO = New System.Windows.Forms.Label
        Me.lblResortValue = New System.Windows.Forms.Label
        Me.lblStopDateValue = New System.Windows.Forms.Label
        Me.lblResort = New System.Windows.Forms.Label
        Me.lblStopSalesDate = New System.Windows.Forms.Label
        Me.GWStopSales = New System.Windows.Forms.DataGridView
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblss = New System.Windows.Forms.Label
        Me.lblsgdfgdf = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.UltraDataSource6 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource2 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource3 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource4 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource5 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.lblTicket = New System.Windows.Forms.Label
        Me.lblForum = New System.Windows.Forms.Label
        Me.PicBackGround = New System.Windows.Forms.PictureBox
        Me.wbSide = New System.Windows.Forms.WebBrowser
        Me.UgChart = New Infragistics.Win.UltraWinChart.UltraChart
        Me.ugResortTab = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.pictureGlobe = New System.Windows.Forms.PictureBox
        Me.UltraTabSharedControlsPage2 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.UltraListView1 = New Infragistics.Win.UltraWinListView.UltraListView
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.ugStopSalesTab = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage3 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.btnShowStopSales = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lvwResort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.DgGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl5.SuspendLayout()
        CType(Me.ugStopsales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.GWStopSales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBackGround, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UgChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugResortTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugResortTab.SuspendLayout()
        CType(Me.pictureGlobe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraListView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugStopSalesTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugStopSalesTab.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.btnCancel)
        Me.UltraTabPageControl1.Controls.Add(Me.btnShow)
        Me.UltraTabPageControl1.Controls.Add(Me.PictureBox2)
        Me.UltraTabPageControl1.Controls.Add(Me.lvwResort)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(2, 21)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(204, 66)
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(219, 36)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(0, 22)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Visible = False
        '
        'btnShow
        '
        Me.btnShow.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShow.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShow.Location = New System.Drawing.Point(366, 36)
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(0, 22)
        Me.btnShow.TabIndex = 11
        Me.btnShow.Text = "Show"
        Me.btnShow.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Location = New System.Drawing.Point(-2, 27)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(485, 41)
        Me.PictureBox2.TabIndex = 11
        Me.PictureBox2.TabStop = False
        '
        'lvwResort
        '
        Me.lvwResort.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwResort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwResort.ItemSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.lvwResort.Location = New System.Drawing.Point(-1, 0)
        Appearance15.Image = My.Resources.Resort
        Me.lvwResort.MainColumn.ItemAppearance = Appearance15
        Me.lvwResort.MainColumn.Key = "Resort Name"
        Me.lvwResort.MainColumn.Width = 481
        Me.lvwResort.Name = "lvwResort"
        Me.lvwResort.Size = New System.Drawing.Size(205, 29)
        Me.lvwResort.TabIndex = 10
        Me.lvwResort.Text = "UltraListView1"
        Me.lvwResort.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.lvwResort.ViewSettingsDetails.CheckBoxStyle = Infragistics.Win.UltraWinListView.CheckBoxStyle.CheckBox
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.Panel1)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(204, 66)
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.DgGridView)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(0, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(515, 193)
        Me.Panel1.TabIndex = 18
        '
        'DgGridView
        '
        Me.DgGridView.AllowUserToAddRows = False
        Me.DgGridView.AllowUserToDeleteRows = False
        Me.DgGridView.AllowUserToResizeRows = False
        Me.DgGridView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DgGridView.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.DgGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgGridView.ColumnHeadersVisible = False
        Me.DgGridView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DgGridView.Location = New System.Drawing.Point(1, 30)
        Me.DgGridView.Name = "DgGridView"
        Me.DgGridView.ReadOnly = True
        Me.DgGridView.RowHeadersVisible = False
        Me.DgGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgGridView.Size = New System.Drawing.Size(484, 163)
        Me.DgGridView.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.HotTrack
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label3.Location = New System.Drawing.Point(267, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Occupied"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.HotTrack
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label5.Location = New System.Drawing.Point(403, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Occ Percent"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.HotTrack
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(203, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Allotted"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.HotTrack
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label4.Location = New System.Drawing.Point(340, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Available"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.HotTrack
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(75, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Resort"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.HotTrack
        Me.PictureBox1.Location = New System.Drawing.Point(0, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(485, 27)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.ugStopsales)
        Me.UltraTabPageControl5.Controls.Add(Me.Button4)
        Me.UltraTabPageControl5.Controls.Add(Me.PictureBox7)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(2, 21)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(501, 192)
        '
        'ugStopsales
        '
        Me.ugStopsales.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugStopsales.DataSource = Me.UltraDataSource7
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.ugStopsales.DisplayLayout.Appearance = Appearance1
        Appearance19.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance19.ForeColor = System.Drawing.Color.White
        Me.ugStopsales.DisplayLayout.GroupByBox.Appearance = Appearance19
        Me.ugStopsales.DisplayLayout.GroupByBox.ButtonConnectorColor = System.Drawing.Color.DarkBlue
        Appearance20.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ugStopsales.DisplayLayout.GroupByBox.PromptAppearance = Appearance20
        Me.ugStopsales.DisplayLayout.InterBandSpacing = 10
        Me.ugStopsales.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugStopsales.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugStopsales.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugStopsales.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Appearance3.BackColor = System.Drawing.Color.Transparent
        Me.ugStopsales.DisplayLayout.Override.CardAreaAppearance = Appearance3
        Me.ugStopsales.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugStopsales.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ugStopsales.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance4.ForeColor = System.Drawing.Color.Black
        Appearance4.TextHAlignAsString = "Left"
        Appearance4.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugStopsales.DisplayLayout.Override.HeaderAppearance = Appearance4
        Me.ugStopsales.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ugStopsales.DisplayLayout.Override.RowAlternateAppearance = Appearance5
        Appearance6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugStopsales.DisplayLayout.Override.RowAppearance = Appearance6
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugStopsales.DisplayLayout.Override.RowSelectorAppearance = Appearance8
        Me.ugStopsales.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugStopsales.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance9.BackColor = System.Drawing.Color.RoyalBlue
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance9.FontData.BoldAsString = "True"
        Appearance9.ForeColor = System.Drawing.Color.White
        Me.ugStopsales.DisplayLayout.Override.SelectedRowAppearance = Appearance9
        Me.ugStopsales.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugStopsales.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugStopsales.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugStopsales.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugStopsales.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugStopsales.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugStopsales.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugStopsales.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugStopsales.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugStopsales.Location = New System.Drawing.Point(0, 0)
        Me.ugStopsales.Name = "ugStopsales"
        Me.ugStopsales.Size = New System.Drawing.Size(501, 155)
        Me.ugStopsales.TabIndex = 14
        '
        'UltraDataSource7
        '
        Me.UltraDataSource7.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource7.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'Button4
        '
        Me.Button4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(384, 162)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(101, 22)
        Me.Button4.TabIndex = 13
        Me.Button4.Text = "Show"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'PictureBox7
        '
        Me.PictureBox7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox7.Location = New System.Drawing.Point(-2, 153)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(505, 41)
        Me.PictureBox7.TabIndex = 12
        Me.PictureBox7.TabStop = False
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.Panel3)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(501, 192)
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.lblToValue)
        Me.Panel3.Controls.Add(Me.lblTO)
        Me.Panel3.Controls.Add(Me.lblResortValue)
        Me.Panel3.Controls.Add(Me.lblStopDateValue)
        Me.Panel3.Controls.Add(Me.lblResort)
        Me.Panel3.Controls.Add(Me.lblStopSalesDate)
        Me.Panel3.Controls.Add(Me.GWStopSales)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.lblss)
        Me.Panel3.Controls.Add(Me.lblsgdfgdf)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.PictureBox6)
        Me.Panel3.Location = New System.Drawing.Point(0, 1)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(488, 193)
        Me.Panel3.TabIndex = 18
        '
        'lblToValue
        '
        Me.lblToValue.AutoSize = True
        Me.lblToValue.ForeColor = System.Drawing.Color.Red
        Me.lblToValue.Location = New System.Drawing.Point(320, 33)
        Me.lblToValue.Name = "lblToValue"
        Me.lblToValue.Size = New System.Drawing.Size(0, 13)
        Me.lblToValue.TabIndex = 20
        '
        'lblTO
        '
        Me.lblTO.AutoSize = True
        Me.lblTO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTO.Location = New System.Drawing.Point(276, 33)
        Me.lblTO.Name = "lblTO"
        Me.lblTO.Size = New System.Drawing.Size(38, 13)
        Me.lblTO.TabIndex = 19
        Me.lblTO.Text = "T/O :"
        '
        'lblResortValue
        '
        Me.lblResortValue.AutoSize = True
        Me.lblResortValue.ForeColor = System.Drawing.Color.Red
        Me.lblResortValue.Location = New System.Drawing.Point(107, 33)
        Me.lblResortValue.Name = "lblResortValue"
        Me.lblResortValue.Size = New System.Drawing.Size(0, 13)
        Me.lblResortValue.TabIndex = 18
        '
        'lblStopDateValue
        '
        Me.lblStopDateValue.AutoSize = True
        Me.lblStopDateValue.ForeColor = System.Drawing.Color.Red
        Me.lblStopDateValue.Location = New System.Drawing.Point(107, 10)
        Me.lblStopDateValue.Name = "lblStopDateValue"
        Me.lblStopDateValue.Size = New System.Drawing.Size(0, 13)
        Me.lblStopDateValue.TabIndex = 17
        '
        'lblResort
        '
        Me.lblResort.AutoSize = True
        Me.lblResort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResort.Location = New System.Drawing.Point(10, 33)
        Me.lblResort.Name = "lblResort"
        Me.lblResort.Size = New System.Drawing.Size(52, 13)
        Me.lblResort.TabIndex = 16
        Me.lblResort.Text = "Resort :"
        '
        'lblStopSalesDate
        '
        Me.lblStopSalesDate.AutoSize = True
        Me.lblStopSalesDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStopSalesDate.Location = New System.Drawing.Point(9, 10)
        Me.lblStopSalesDate.Name = "lblStopSalesDate"
        Me.lblStopSalesDate.Size = New System.Drawing.Size(99, 13)
        Me.lblStopSalesDate.TabIndex = 15
        Me.lblStopSalesDate.Text = "StopSalesDate :"
        '
        'GWStopSales
        '
        Me.GWStopSales.AllowUserToAddRows = False
        Me.GWStopSales.AllowUserToDeleteRows = False
        Me.GWStopSales.AllowUserToResizeRows = False
        Me.GWStopSales.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GWStopSales.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.GWStopSales.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GWStopSales.ColumnHeadersVisible = False
        Me.GWStopSales.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GWStopSales.Location = New System.Drawing.Point(0, 89)
        Me.GWStopSales.Name = "GWStopSales"
        Me.GWStopSales.ReadOnly = True
        Me.GWStopSales.RowHeadersVisible = False
        Me.GWStopSales.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GWStopSales.Size = New System.Drawing.Size(488, 100)
        Me.GWStopSales.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.HotTrack
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label11.Location = New System.Drawing.Point(237, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 13)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "To"
        '
        'lblss
        '
        Me.lblss.AutoSize = True
        Me.lblss.BackColor = System.Drawing.SystemColors.HotTrack
        Me.lblss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblss.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblss.Location = New System.Drawing.Point(129, 68)
        Me.lblss.Name = "lblss"
        Me.lblss.Size = New System.Drawing.Size(34, 13)
        Me.lblss.TabIndex = 12
        Me.lblss.Text = "From"
        '
        'lblsgdfgdf
        '
        Me.lblsgdfgdf.AutoSize = True
        Me.lblsgdfgdf.BackColor = System.Drawing.SystemColors.HotTrack
        Me.lblsgdfgdf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsgdfgdf.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblsgdfgdf.Location = New System.Drawing.Point(367, 67)
        Me.lblsgdfgdf.Name = "lblsgdfgdf"
        Me.lblsgdfgdf.Size = New System.Drawing.Size(56, 13)
        Me.lblsgdfgdf.TabIndex = 14
        Me.lblsgdfgdf.Text = "Remarks"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.HotTrack
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label15.Location = New System.Drawing.Point(6, 67)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(93, 13)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Room Category"
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.SystemColors.HotTrack
        Me.PictureBox6.Location = New System.Drawing.Point(-2, 61)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(490, 27)
        Me.PictureBox6.TabIndex = 11
        Me.PictureBox6.TabStop = False
        '
        'UltraDataSource6
        '
        Me.UltraDataSource6.Band.Tag = CType(0, ULong)
        '
        'UltraDataSource2
        '
        Me.UltraDataSource2.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource2.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UltraDataSource1
        '
        Me.UltraDataSource1.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource1.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource1.Band.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UltraDataSource3
        '
        Me.UltraDataSource3.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource3.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource3.Band.Tag = CType(0, UShort)
        '
        'UltraDataSource4
        '
        Me.UltraDataSource4.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource4.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource4.Band.Tag = CType(0, ULong)
        '
        'UltraDataSource5
        '
        Me.UltraDataSource5.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource5.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource5.Band.Tag = CType(0, Decimal)
        '
        'lblTicket
        '
        Me.lblTicket.AutoSize = True
        Me.lblTicket.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.lblTicket.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTicket.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTicket.ForeColor = System.Drawing.Color.White
        Me.lblTicket.Location = New System.Drawing.Point(677, 224)
        Me.lblTicket.Name = "lblTicket"
        Me.lblTicket.Size = New System.Drawing.Size(116, 13)
        Me.lblTicket.TabIndex = 2
        Me.lblTicket.Text = "Request Help (Tickets)"
        Me.lblTicket.Visible = False
        '
        'lblForum
        '
        Me.lblForum.AutoSize = True
        Me.lblForum.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.lblForum.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblForum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblForum.ForeColor = System.Drawing.Color.White
        Me.lblForum.Location = New System.Drawing.Point(881, 224)
        Me.lblForum.Name = "lblForum"
        Me.lblForum.Size = New System.Drawing.Size(76, 13)
        Me.lblForum.TabIndex = 3
        Me.lblForum.Text = "Support Forum"
        Me.lblForum.Visible = False
        '
        'PicBackGround
        '
        Me.PicBackGround.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.PicBackGround.Location = New System.Drawing.Point(761, 224)
        Me.PicBackGround.Name = "PicBackGround"
        Me.PicBackGround.Size = New System.Drawing.Size(200, 15)
        Me.PicBackGround.TabIndex = 4
        Me.PicBackGround.TabStop = False
        Me.PicBackGround.Visible = False
        '
        'wbSide
        '
        Me.wbSide.Location = New System.Drawing.Point(-2, -1)
        Me.wbSide.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbSide.Name = "wbSide"
        Me.wbSide.Size = New System.Drawing.Size(1028, 251)
        Me.wbSide.TabIndex = 6
        Me.wbSide.Visible = False
        '
        'UgChart
        '
        Me.UgChart.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.DoughnutChart3D
        Me.UgChart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UgChart.Axis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        Appearance17.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None
        Appearance17.Fill = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.UgChart.Axis.PE = Appearance17
        Me.UgChart.Axis.X.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UgChart.Axis.X.Labels.FontColor = System.Drawing.Color.DimGray
        Me.UgChart.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UgChart.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.UgChart.Axis.X.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UgChart.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UgChart.Axis.X.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UgChart.Axis.X.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.UgChart.Axis.X.Labels.SeriesLabels.FormatString = ""
        Me.UgChart.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UgChart.Axis.X.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UgChart.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UgChart.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UgChart.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UgChart.Axis.X.LineThickness = 1
        Me.UgChart.Axis.X.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UgChart.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UgChart.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UgChart.Axis.X.MajorGridLines.Visible = True
        Me.UgChart.Axis.X.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UgChart.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UgChart.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UgChart.Axis.X.MinorGridLines.Visible = False
        Me.UgChart.Axis.X.TickmarkInterval = 10
        Me.UgChart.Axis.X.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UgChart.Axis.X.Visible = True
        Me.UgChart.Axis.X2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UgChart.Axis.X2.Labels.FontColor = System.Drawing.Color.Gray
        Me.UgChart.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.UgChart.Axis.X2.Labels.ItemFormatString = ""
        Me.UgChart.Axis.X2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UgChart.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UgChart.Axis.X2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UgChart.Axis.X2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.UgChart.Axis.X2.Labels.SeriesLabels.FormatString = ""
        Me.UgChart.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.UgChart.Axis.X2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UgChart.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UgChart.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UgChart.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UgChart.Axis.X2.Labels.Visible = False
        Me.UgChart.Axis.X2.LineThickness = 1
        Me.UgChart.Axis.X2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UgChart.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UgChart.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UgChart.Axis.X2.MajorGridLines.Visible = True
        Me.UgChart.Axis.X2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UgChart.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UgChart.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UgChart.Axis.X2.MinorGridLines.Visible = False
        Me.UgChart.Axis.X2.TickmarkInterval = 10
        Me.UgChart.Axis.X2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UgChart.Axis.X2.Visible = False
        Me.UgChart.Axis.Y.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UgChart.Axis.Y.Labels.FontColor = System.Drawing.Color.DimGray
        Me.UgChart.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.UgChart.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>"
        Me.UgChart.Axis.Y.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UgChart.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.UgChart.Axis.Y.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UgChart.Axis.Y.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.UgChart.Axis.Y.Labels.SeriesLabels.FormatString = ""
        Me.UgChart.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.UgChart.Axis.Y.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UgChart.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.UgChart.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UgChart.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UgChart.Axis.Y.LineThickness = 1
        Me.UgChart.Axis.Y.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UgChart.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UgChart.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UgChart.Axis.Y.MajorGridLines.Visible = True
        Me.UgChart.Axis.Y.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UgChart.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UgChart.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UgChart.Axis.Y.MinorGridLines.Visible = False
        Me.UgChart.Axis.Y.TickmarkInterval = 10
        Me.UgChart.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UgChart.Axis.Y.Visible = True
        Me.UgChart.Axis.Y2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UgChart.Axis.Y2.Labels.FontColor = System.Drawing.Color.Gray
        Me.UgChart.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UgChart.Axis.Y2.Labels.ItemFormatString = ""
        Me.UgChart.Axis.Y2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UgChart.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.UgChart.Axis.Y2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UgChart.Axis.Y2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.UgChart.Axis.Y2.Labels.SeriesLabels.FormatString = ""
        Me.UgChart.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UgChart.Axis.Y2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UgChart.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.UgChart.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UgChart.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UgChart.Axis.Y2.Labels.Visible = False
        Me.UgChart.Axis.Y2.LineThickness = 1
        Me.UgChart.Axis.Y2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UgChart.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UgChart.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UgChart.Axis.Y2.MajorGridLines.Visible = True
        Me.UgChart.Axis.Y2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UgChart.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UgChart.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UgChart.Axis.Y2.MinorGridLines.Visible = False
        Me.UgChart.Axis.Y2.TickmarkInterval = 2
        Me.UgChart.Axis.Y2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UgChart.Axis.Y2.Visible = False
        Me.UgChart.Axis.Z.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UgChart.Axis.Z.Labels.FontColor = System.Drawing.Color.DimGray
        Me.UgChart.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UgChart.Axis.Z.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.UgChart.Axis.Z.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UgChart.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.UgChart.Axis.Z.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UgChart.Axis.Z.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.UgChart.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UgChart.Axis.Z.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UgChart.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.UgChart.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UgChart.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UgChart.Axis.Z.Labels.Visible = False
        Me.UgChart.Axis.Z.LineThickness = 1
        Me.UgChart.Axis.Z.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UgChart.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UgChart.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UgChart.Axis.Z.MajorGridLines.Visible = True
        Me.UgChart.Axis.Z.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UgChart.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UgChart.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UgChart.Axis.Z.MinorGridLines.Visible = False
        Me.UgChart.Axis.Z.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UgChart.Axis.Z.Visible = False
        Me.UgChart.Axis.Z2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UgChart.Axis.Z2.Labels.FontColor = System.Drawing.Color.Gray
        Me.UgChart.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UgChart.Axis.Z2.Labels.ItemFormatString = ""
        Me.UgChart.Axis.Z2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UgChart.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.UgChart.Axis.Z2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UgChart.Axis.Z2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.UgChart.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UgChart.Axis.Z2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UgChart.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.UgChart.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UgChart.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UgChart.Axis.Z2.Labels.Visible = False
        Me.UgChart.Axis.Z2.LineThickness = 1
        Me.UgChart.Axis.Z2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UgChart.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UgChart.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UgChart.Axis.Z2.MajorGridLines.Visible = True
        Me.UgChart.Axis.Z2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UgChart.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UgChart.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UgChart.Axis.Z2.MinorGridLines.Visible = False
        Me.UgChart.Axis.Z2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UgChart.Axis.Z2.Visible = False
        Me.UgChart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.UgChart.ColorModel.AlphaLevel = CType(255, Byte)
        Me.UgChart.ColorModel.ColorBegin = System.Drawing.Color.Pink
        Me.UgChart.ColorModel.ColorEnd = System.Drawing.Color.DarkRed
        Me.UgChart.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear
        Me.UgChart.DoughnutChart3D = Appearance2
        Me.UgChart.Effects.Effects.Add(Appearance21)
        Me.UgChart.Legend.Visible = True
        Me.UgChart.Location = New System.Drawing.Point(953, 256)
        Me.UgChart.Name = "UgChart"
        Me.UgChart.Size = New System.Drawing.Size(63, 28)
        Me.UgChart.TabIndex = 16
        Me.UgChart.Tooltips.HighlightFillColor = System.Drawing.Color.DimGray
        Me.UgChart.Tooltips.HighlightOutlineColor = System.Drawing.Color.DarkGray
        Appearance22.XRotation = 250.0!
        Me.UgChart.Transform3D = Appearance22
        Me.UgChart.Visible = False
        '
        'ugResortTab
        '
        Me.ugResortTab.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Appearance25.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ugResortTab.Appearance = Appearance25
        Me.ugResortTab.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.ugResortTab.Controls.Add(Me.UltraTabPageControl1)
        Me.ugResortTab.Controls.Add(Me.UltraTabPageControl2)
        Me.ugResortTab.Location = New System.Drawing.Point(761, 356)
        Me.ugResortTab.Name = "ugResortTab"
        Me.ugResortTab.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.ugResortTab.Size = New System.Drawing.Size(208, 89)
        Me.ugResortTab.TabIndex = 19
        UltraTab4.TabPage = Me.UltraTabPageControl1
        UltraTab4.Text = "Select Resorts"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "Room Availability"
        Me.ugResortTab.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab4, UltraTab2})
        Me.ugResortTab.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.VisualStudio2005
        Me.ugResortTab.Visible = False
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(204, 66)
        '
        'pictureGlobe
        '
        Me.pictureGlobe.Image = My.Resources.r
        Me.pictureGlobe.Location = New System.Drawing.Point(957, 16)
        Me.pictureGlobe.Name = "pictureGlobe"
        Me.pictureGlobe.Size = New System.Drawing.Size(17, 18)
        Me.pictureGlobe.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictureGlobe.TabIndex = 23
        Me.pictureGlobe.TabStop = False
        Me.pictureGlobe.Visible = False
        '
        'UltraTabSharedControlsPage2
        '
        Me.UltraTabSharedControlsPage2.Location = New System.Drawing.Point(2, 21)
        Me.UltraTabSharedControlsPage2.Name = "UltraTabSharedControlsPage2"
        Me.UltraTabSharedControlsPage2.Size = New System.Drawing.Size(512, 192)
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.Button1)
        Me.UltraTabPageControl3.Controls.Add(Me.Button2)
        Me.UltraTabPageControl3.Controls.Add(Me.PictureBox3)
        Me.UltraTabPageControl3.Controls.Add(Me.UltraListView1)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(2, 21)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(512, 192)
        '
        'Button1
        '
        Me.Button1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(219, 162)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(65, 22)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(440, 163)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(65, 22)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "Show"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.Location = New System.Drawing.Point(-2, 153)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(515, 41)
        Me.PictureBox3.TabIndex = 11
        Me.PictureBox3.TabStop = False
        '
        'UltraListView1
        '
        Me.UltraListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraListView1.ItemSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraListView1.Location = New System.Drawing.Point(-1, 0)
        Appearance10.Image = My.Resources.Resort
        Me.UltraListView1.MainColumn.ItemAppearance = Appearance10
        Me.UltraListView1.MainColumn.Key = "Resort Name"
        Me.UltraListView1.MainColumn.Width = 510
        Me.UltraListView1.Name = "UltraListView1"
        Me.UltraListView1.Size = New System.Drawing.Size(513, 155)
        Me.UltraListView1.TabIndex = 10
        Me.UltraListView1.Text = "UltraListView1"
        Me.UltraListView1.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.UltraListView1.ViewSettingsDetails.CheckBoxStyle = Infragistics.Win.UltraWinListView.CheckBoxStyle.CheckBox
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.Panel2)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(2, 21)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(512, 192)
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.DataGridView1)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.PictureBox4)
        Me.Panel2.Location = New System.Drawing.Point(0, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(515, 193)
        Me.Panel2.TabIndex = 18
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ColumnHeadersVisible = False
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.Location = New System.Drawing.Point(1, 30)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(511, 163)
        Me.DataGridView1.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.HotTrack
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label6.Location = New System.Drawing.Point(285, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Occupied"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.HotTrack
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label7.Location = New System.Drawing.Point(428, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Occ Percent"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.HotTrack
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label8.Location = New System.Drawing.Point(215, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Allotted"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.HotTrack
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label9.Location = New System.Drawing.Point(359, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Available"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.HotTrack
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label10.Location = New System.Drawing.Point(75, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Resort"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.SystemColors.HotTrack
        Me.PictureBox4.Location = New System.Drawing.Point(0, 1)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(512, 27)
        Me.PictureBox4.TabIndex = 11
        Me.PictureBox4.TabStop = False
        '
        'ugStopSalesTab
        '
        Me.ugStopSalesTab.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance13.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ugStopSalesTab.Appearance = Appearance13
        Me.ugStopSalesTab.Controls.Add(Me.UltraTabSharedControlsPage3)
        Me.ugStopSalesTab.Controls.Add(Me.UltraTabPageControl5)
        Me.ugStopSalesTab.Controls.Add(Me.UltraTabPageControl6)
        Me.ugStopSalesTab.Location = New System.Drawing.Point(12, 256)
        Me.ugStopSalesTab.Name = "ugStopSalesTab"
        Me.ugStopSalesTab.SharedControlsPage = Me.UltraTabSharedControlsPage3
        Me.ugStopSalesTab.Size = New System.Drawing.Size(505, 215)
        Me.ugStopSalesTab.TabIndex = 25
        UltraTab3.TabPage = Me.UltraTabPageControl5
        UltraTab3.Text = "Stop Sales"
        UltraTab1.TabPage = Me.UltraTabPageControl6
        UltraTab1.Text = "Stop Sales Details"
        Me.ugStopSalesTab.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab3, UltraTab1})
        Me.ugStopSalesTab.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.VisualStudio2005
        Me.ugStopSalesTab.Visible = False
        '
        'UltraTabSharedControlsPage3
        '
        Me.UltraTabSharedControlsPage3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage3.Name = "UltraTabSharedControlsPage3"
        Me.UltraTabSharedControlsPage3.Size = New System.Drawing.Size(501, 192)
        '
        'PictureBox5
        '
        Me.PictureBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox5.Location = New System.Drawing.Point(-2, 153)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(492, 41)
        Me.PictureBox5.TabIndex = 11
        Me.PictureBox5.TabStop = False
        '
        'btnShowStopSales
        '
        Me.btnShowStopSales.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShowStopSales.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnShowStopSales.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowStopSales.Location = New System.Drawing.Point(405, 163)
        Me.btnShowStopSales.Name = "btnShowStopSales"
        Me.btnShowStopSales.Size = New System.Drawing.Size(75, 22)
        Me.btnShowStopSales.TabIndex = 11
        Me.btnShowStopSales.Text = "Show"
        Me.btnShowStopSales.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(312, 163)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 22)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "Cancel"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'frmFrontPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1028, 479)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTicket)
        Me.Controls.Add(Me.pictureGlobe)
        Me.Controls.Add(Me.UgChart)
        Me.Controls.Add(Me.lblForum)
        Me.Controls.Add(Me.ugStopSalesTab)
        Me.Controls.Add(Me.ugResortTab)
        Me.Controls.Add(Me.PicBackGround)
        Me.Controls.Add(Me.wbSide)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFrontPage"
        Me.Text = "Caldanix " & GStrMsgBoxCaption & ""
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lvwResort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DgGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl5.ResumeLayout(False)
        CType(Me.ugStopsales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl6.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.GWStopSales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBackGround, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UgChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugResortTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugResortTab.ResumeLayout(False)
        CType(Me.pictureGlobe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl3.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraListView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugStopSalesTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugStopSalesTab.ResumeLayout(False)
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource2 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource3 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource4 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource5 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource6 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents lblTicket As System.Windows.Forms.Label
    Friend WithEvents lblForum As System.Windows.Forms.Label
    Friend WithEvents PicBackGround As System.Windows.Forms.PictureBox
    Friend WithEvents DgGridView As System.Windows.Forms.DataGridView
    Friend WithEvents wbSide As System.Windows.Forms.WebBrowser
    Friend WithEvents lvwResort As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents UgChart As Infragistics.Win.UltraWinChart.UltraChart
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ugResortTab As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents pictureGlobe As System.Windows.Forms.PictureBox
    Friend WithEvents UltraTabSharedControlsPage2 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents UltraListView1 As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents ugStopSalesTab As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage3 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblss As System.Windows.Forms.Label
    Friend WithEvents lblsgdfgdf As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents btnShowStopSales As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ugStopsales As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents GWStopSales As System.Windows.Forms.DataGridView
    Friend WithEvents lblToValue As System.Windows.Forms.Label
    Friend WithEvents lblTO As System.Windows.Forms.Label
    Friend WithEvents lblResortValue As System.Windows.Forms.Label
    Friend WithEvents lblStopDateValue As System.Windows.Forms.Label
    Friend WithEvents lblResort As System.Windows.Forms.Label
    Friend WithEvents lblStopSalesDate As System.Windows.Forms.Label
    Friend WithEvents UltraDataSource7 As Infragistics.Win.UltraWinDataSource.UltraDataSource
End Class
