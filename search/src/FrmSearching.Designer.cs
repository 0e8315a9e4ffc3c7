namespace search
{
    partial class FrmSearching
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.Windows.Forms.TreeNode treeNode1 = new System.Windows.Forms.TreeNode("Transactions");
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmSearching));
            Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup ultraExplorerBarGroup1 = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup();
            Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup ultraExplorerBarGroup2 = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup();
            Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup ultraExplorerBarGroup3 = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup();
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinStatusBar.UltraStatusPanel ultraStatusPanel1 = new Infragistics.Win.UltraWinStatusBar.UltraStatusPanel();
            Infragistics.Win.UltraWinStatusBar.UltraStatusPanel ultraStatusPanel2 = new Infragistics.Win.UltraWinStatusBar.UltraStatusPanel();
            Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
            this.ultraExplorerBarContainerControl1 = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl();
            this.treeViewTrans = new System.Windows.Forms.TreeView();
            this.imageList1 = new System.Windows.Forms.ImageList(this.components);
            this.ultraExplorerBarContainerControl2 = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl();
            this.optContains = new System.Windows.Forms.RadioButton();
            this.optMatchesLike = new System.Windows.Forms.RadioButton();
            this.optStartsLike = new System.Windows.Forms.RadioButton();
            this.ultraExplorerBarContainerControl3 = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl();
            this.ultraExplorerBarSearchResult = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar();
            this.ultraListBar1 = new Infragistics.Win.UltraWinListBar.UltraListBar();
            this.backgroundWorker1 = new System.ComponentModel.BackgroundWorker();
            this.ultraExplorerBar1 = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar();
            this.cmdNewSearch = new System.Windows.Forms.Button();
            this.cmdstop = new System.Windows.Forms.Button();
            this.cmdfindNow = new System.Windows.Forms.Button();
            this.label1 = new System.Windows.Forms.Label();
            this.cboSearchText = new System.Windows.Forms.ComboBox();
            this.ultraGridSercch = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.ultraProgressBarFimd = new Infragistics.Win.UltraWinProgressBar.UltraProgressBar();
            this.stsBar = new Infragistics.Win.UltraWinStatusBar.UltraStatusBar();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.button1 = new System.Windows.Forms.Button();
            this.pictureBoxMessage = new System.Windows.Forms.PictureBox();
            this.ultraExplorerBarContainerControl1.SuspendLayout();
            this.ultraExplorerBarContainerControl2.SuspendLayout();
            this.ultraExplorerBarContainerControl3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraExplorerBarSearchResult)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraExplorerBar1)).BeginInit();
            this.ultraExplorerBar1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGridSercch)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxMessage)).BeginInit();
            this.SuspendLayout();
            // 
            // ultraExplorerBarContainerControl1
            // 
            this.ultraExplorerBarContainerControl1.Controls.Add(this.treeViewTrans);
            this.ultraExplorerBarContainerControl1.Location = new System.Drawing.Point(1, 26);
            this.ultraExplorerBarContainerControl1.Name = "ultraExplorerBarContainerControl1";
            this.ultraExplorerBarContainerControl1.Size = new System.Drawing.Size(209, 559);
            this.ultraExplorerBarContainerControl1.TabIndex = 0;
            // 
            // treeViewTrans
            // 
            this.treeViewTrans.CheckBoxes = true;
            this.treeViewTrans.Dock = System.Windows.Forms.DockStyle.Fill;
            this.treeViewTrans.ImageIndex = 0;
            this.treeViewTrans.ImageList = this.imageList1;
            this.treeViewTrans.ImeMode = System.Windows.Forms.ImeMode.Off;
            this.treeViewTrans.LabelEdit = true;
            this.treeViewTrans.Location = new System.Drawing.Point(0, 0);
            this.treeViewTrans.Name = "treeViewTrans";
            treeNode1.Name = "Node2";
            treeNode1.Text = "Transactions";
            this.treeViewTrans.Nodes.AddRange(new System.Windows.Forms.TreeNode[] {
            treeNode1});
            this.treeViewTrans.SelectedImageIndex = 0;
            this.treeViewTrans.ShowLines = false;
            this.treeViewTrans.Size = new System.Drawing.Size(209, 559);
            this.treeViewTrans.TabIndex = 4;
            this.treeViewTrans.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.treeViewTrans_AfterSelect_1);
            this.treeViewTrans.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.treeViewTrans_AfterSelect);
            this.treeViewTrans.AfterCheck += new System.Windows.Forms.TreeViewEventHandler(this.treeViewTrans_AfterCheck);
            // 
            // imageList1
            // 
            this.imageList1.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageList1.ImageStream")));
            this.imageList1.TransparentColor = System.Drawing.Color.Transparent;
            this.imageList1.Images.SetKeyName(0, "User Info.ico");
            this.imageList1.Images.SetKeyName(1, "flight.png");
            this.imageList1.Images.SetKeyName(2, "rates1.png");
            this.imageList1.Images.SetKeyName(3, "special rate.png");
            this.imageList1.Images.SetKeyName(4, "stop.png");
            this.imageList1.Images.SetKeyName(5, "ResortContract.png");
            this.imageList1.Images.SetKeyName(6, "toperatorContract.png");
            this.imageList1.Images.SetKeyName(7, "reserve.png");
            this.imageList1.Images.SetKeyName(8, "clienthandling.png");
            this.imageList1.Images.SetKeyName(9, "ticket.png");
            // 
            // ultraExplorerBarContainerControl2
            // 
            this.ultraExplorerBarContainerControl2.Controls.Add(this.optContains);
            this.ultraExplorerBarContainerControl2.Controls.Add(this.optMatchesLike);
            this.ultraExplorerBarContainerControl2.Controls.Add(this.optStartsLike);
            this.ultraExplorerBarContainerControl2.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraExplorerBarContainerControl2.Name = "ultraExplorerBarContainerControl2";
            this.ultraExplorerBarContainerControl2.Size = new System.Drawing.Size(209, 603);
            this.ultraExplorerBarContainerControl2.TabIndex = 1;
            this.ultraExplorerBarContainerControl2.Visible = false;
            // 
            // optContains
            // 
            this.optContains.AutoSize = true;
            this.optContains.BackColor = System.Drawing.Color.Transparent;
            this.optContains.Location = new System.Drawing.Point(41, 119);
            this.optContains.Name = "optContains";
            this.optContains.Size = new System.Drawing.Size(66, 17);
            this.optContains.TabIndex = 9;
            this.optContains.Text = "Contains";
            this.optContains.UseVisualStyleBackColor = false;
            // 
            // optMatchesLike
            // 
            this.optMatchesLike.AutoSize = true;
            this.optMatchesLike.BackColor = System.Drawing.Color.Transparent;
            this.optMatchesLike.Checked = true;
            this.optMatchesLike.Location = new System.Drawing.Point(41, 65);
            this.optMatchesLike.Name = "optMatchesLike";
            this.optMatchesLike.Size = new System.Drawing.Size(126, 17);
            this.optMatchesLike.TabIndex = 8;
            this.optMatchesLike.TabStop = true;
            this.optMatchesLike.Text = "Matches Exactly Like";
            this.optMatchesLike.UseVisualStyleBackColor = false;
            // 
            // optStartsLike
            // 
            this.optStartsLike.AutoSize = true;
            this.optStartsLike.BackColor = System.Drawing.Color.Transparent;
            this.optStartsLike.Location = new System.Drawing.Point(41, 20);
            this.optStartsLike.Name = "optStartsLike";
            this.optStartsLike.Size = new System.Drawing.Size(75, 17);
            this.optStartsLike.TabIndex = 7;
            this.optStartsLike.Text = "Starts Like";
            this.optStartsLike.UseVisualStyleBackColor = false;
            // 
            // ultraExplorerBarContainerControl3
            // 
            this.ultraExplorerBarContainerControl3.Controls.Add(this.ultraExplorerBarSearchResult);
            this.ultraExplorerBarContainerControl3.Location = new System.Drawing.Point(-10000, -10000);
            this.ultraExplorerBarContainerControl3.Name = "ultraExplorerBarContainerControl3";
            this.ultraExplorerBarContainerControl3.Size = new System.Drawing.Size(209, 603);
            this.ultraExplorerBarContainerControl3.TabIndex = 2;
            this.ultraExplorerBarContainerControl3.Visible = false;
            // 
            // ultraExplorerBarSearchResult
            // 
            this.ultraExplorerBarSearchResult.AcceptsFocus = Infragistics.Win.DefaultableBoolean.True;
            this.ultraExplorerBarSearchResult.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ultraExplorerBarSearchResult.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.SmallImagesWithText;
            appearance18.Image = resources.GetObject("appearance18.Image");
            this.ultraExplorerBarSearchResult.ItemSettings.AppearancesSmall.Appearance = appearance18;
            this.ultraExplorerBarSearchResult.Location = new System.Drawing.Point(0, 0);
            this.ultraExplorerBarSearchResult.Name = "ultraExplorerBarSearchResult";
            this.ultraExplorerBarSearchResult.Size = new System.Drawing.Size(209, 603);
            this.ultraExplorerBarSearchResult.TabIndex = 0;
            this.ultraExplorerBarSearchResult.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2003;
            this.ultraExplorerBarSearchResult.ItemClick += new Infragistics.Win.UltraWinExplorerBar.ItemClickEventHandler(this.ultraExplorerBarSearchResult_ItemClick);
            // 
            // ultraListBar1
            // 
            this.ultraListBar1.Location = new System.Drawing.Point(0, 0);
            this.ultraListBar1.Name = "ultraListBar1";
            this.ultraListBar1.Size = new System.Drawing.Size(120, 256);
            // 
            // ultraExplorerBar1
            // 
            this.ultraExplorerBar1.Controls.Add(this.ultraExplorerBarContainerControl1);
            this.ultraExplorerBar1.Controls.Add(this.ultraExplorerBarContainerControl2);
            this.ultraExplorerBar1.Controls.Add(this.ultraExplorerBarContainerControl3);
            this.ultraExplorerBar1.Dock = System.Windows.Forms.DockStyle.Left;
            ultraExplorerBarGroup1.Container = this.ultraExplorerBarContainerControl1;
            ultraExplorerBarGroup1.Expanded = false;
            ultraExplorerBarGroup1.Settings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer;
            ultraExplorerBarGroup1.Text = "Transactions";
            ultraExplorerBarGroup2.Container = this.ultraExplorerBarContainerControl2;
            ultraExplorerBarGroup2.Settings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer;
            ultraExplorerBarGroup2.Text = "Advance Options";
            ultraExplorerBarGroup3.Container = this.ultraExplorerBarContainerControl3;
            ultraExplorerBarGroup3.Text = "Search Results";
            this.ultraExplorerBar1.Groups.AddRange(new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup[] {
            ultraExplorerBarGroup1,
            ultraExplorerBarGroup2,
            ultraExplorerBarGroup3});
            this.ultraExplorerBar1.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer;
            this.ultraExplorerBar1.Location = new System.Drawing.Point(0, 0);
            this.ultraExplorerBar1.Name = "ultraExplorerBar1";
            this.ultraExplorerBar1.Size = new System.Drawing.Size(211, 702);
            this.ultraExplorerBar1.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.OutlookNavigationPane;
            this.ultraExplorerBar1.TabIndex = 0;
            this.ultraExplorerBar1.GroupClick += new Infragistics.Win.UltraWinExplorerBar.GroupClickEventHandler(this.ultraExplorerBar1_GroupClick);
            this.ultraExplorerBar1.ItemClick += new Infragistics.Win.UltraWinExplorerBar.ItemClickEventHandler(this.ultraExplorerBar1_ItemClick);
            // 
            // cmdNewSearch
            // 
            this.cmdNewSearch.Location = new System.Drawing.Point(719, 11);
            this.cmdNewSearch.Name = "cmdNewSearch";
            this.cmdNewSearch.Size = new System.Drawing.Size(75, 23);
            this.cmdNewSearch.TabIndex = 3;
            this.cmdNewSearch.Text = "New &Search";
            this.cmdNewSearch.UseVisualStyleBackColor = true;
            this.cmdNewSearch.Click += new System.EventHandler(this.cmdNewSearch_Click);
            // 
            // cmdstop
            // 
            this.cmdstop.Location = new System.Drawing.Point(638, 11);
            this.cmdstop.Name = "cmdstop";
            this.cmdstop.Size = new System.Drawing.Size(75, 23);
            this.cmdstop.TabIndex = 2;
            this.cmdstop.Text = "Sto&p";
            this.cmdstop.UseVisualStyleBackColor = true;
            this.cmdstop.Click += new System.EventHandler(this.cmdstop_Click);
            // 
            // cmdfindNow
            // 
            this.cmdfindNow.Location = new System.Drawing.Point(557, 11);
            this.cmdfindNow.Name = "cmdfindNow";
            this.cmdfindNow.Size = new System.Drawing.Size(75, 23);
            this.cmdfindNow.TabIndex = 1;
            this.cmdfindNow.Text = "Find &Now";
            this.cmdfindNow.UseVisualStyleBackColor = true;
            this.cmdfindNow.Click += new System.EventHandler(this.cmdfindNow_Click);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(218, 16);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(104, 13);
            this.label1.TabIndex = 8;
            this.label1.Text = "Sear&ch for words(s) :";
            // 
            // cboSearchText
            // 
            this.cboSearchText.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest;
            this.cboSearchText.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllSystemSources;
            this.cboSearchText.FormattingEnabled = true;
            this.cboSearchText.Location = new System.Drawing.Point(328, 13);
            this.cboSearchText.Name = "cboSearchText";
            this.cboSearchText.Size = new System.Drawing.Size(223, 21);
            this.cboSearchText.TabIndex = 0;
            this.cboSearchText.SelectedIndexChanged += new System.EventHandler(this.cboSearchText_SelectedIndexChanged);
            this.cboSearchText.KeyDown += new System.Windows.Forms.KeyEventHandler(this.cboSearchText_KeyDown);
            // 
            // ultraGridSercch
            // 
            appearance1.BackColor = System.Drawing.SystemColors.Window;
            appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.ultraGridSercch.DisplayLayout.Appearance = appearance1;
            this.ultraGridSercch.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.ultraGridSercch.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance2.BorderColor = System.Drawing.SystemColors.Window;
            this.ultraGridSercch.DisplayLayout.GroupByBox.Appearance = appearance2;
            appearance3.ForeColor = System.Drawing.SystemColors.GrayText;
            this.ultraGridSercch.DisplayLayout.GroupByBox.BandLabelAppearance = appearance3;
            this.ultraGridSercch.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance4.BackColor2 = System.Drawing.SystemColors.Control;
            appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance4.ForeColor = System.Drawing.SystemColors.GrayText;
            this.ultraGridSercch.DisplayLayout.GroupByBox.PromptAppearance = appearance4;
            appearance5.BackColor = System.Drawing.SystemColors.Window;
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            this.ultraGridSercch.DisplayLayout.Override.ActiveCellAppearance = appearance5;
            appearance6.BackColor = System.Drawing.SystemColors.Highlight;
            appearance6.ForeColor = System.Drawing.SystemColors.HighlightText;
            this.ultraGridSercch.DisplayLayout.Override.ActiveRowAppearance = appearance6;
            this.ultraGridSercch.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
            this.ultraGridSercch.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGridSercch.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGridSercch.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.ultraGridSercch.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance7.BackColor = System.Drawing.SystemColors.Window;
            this.ultraGridSercch.DisplayLayout.Override.CardAreaAppearance = appearance7;
            appearance8.BorderColor = System.Drawing.Color.Silver;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.ultraGridSercch.DisplayLayout.Override.CellAppearance = appearance8;
            this.ultraGridSercch.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.ultraGridSercch.DisplayLayout.Override.CellPadding = 0;
            this.ultraGridSercch.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand;
            appearance9.BackColor = System.Drawing.SystemColors.Control;
            appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance9.BorderColor = System.Drawing.SystemColors.Window;
            this.ultraGridSercch.DisplayLayout.Override.GroupByRowAppearance = appearance9;
            appearance10.TextHAlign = Infragistics.Win.HAlign.Left;
            this.ultraGridSercch.DisplayLayout.Override.HeaderAppearance = appearance10;
            this.ultraGridSercch.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.ultraGridSercch.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance11.BackColor = System.Drawing.SystemColors.Window;
            appearance11.BorderColor = System.Drawing.Color.Silver;
            this.ultraGridSercch.DisplayLayout.Override.RowAppearance = appearance11;
            this.ultraGridSercch.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultraGridSercch.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultraGridSercch.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single;
            appearance12.BackColor = System.Drawing.SystemColors.ControlLight;
            this.ultraGridSercch.DisplayLayout.Override.TemplateAddRowAppearance = appearance12;
            this.ultraGridSercch.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
            this.ultraGridSercch.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ultraGridSercch.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl;
            this.ultraGridSercch.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.ultraGridSercch.Location = new System.Drawing.Point(211, 39);
            this.ultraGridSercch.Name = "ultraGridSercch";
            this.ultraGridSercch.Size = new System.Drawing.Size(817, 677);
            this.ultraGridSercch.TabIndex = 5;
            this.ultraGridSercch.Text = "ultraGrid1";
            this.ultraGridSercch.MouseEnter += new System.EventHandler(this.ultraGridSercch_MouseEnter);
            this.ultraGridSercch.DoubleClick += new System.EventHandler(this.ultraGridSercch_DoubleClick);
            this.ultraGridSercch.InitializeLayout += new Infragistics.Win.UltraWinGrid.InitializeLayoutEventHandler(this.ultraGridSercch_InitializeLayout);
            this.ultraGridSercch.DoubleClickRow += new Infragistics.Win.UltraWinGrid.DoubleClickRowEventHandler(this.ultraGridSercch_DoubleClickRow);
            // 
            // ultraProgressBarFimd
            // 
            appearance13.ForeColor = System.Drawing.Color.Black;
            this.ultraProgressBarFimd.Appearance = appearance13;
            appearance14.ForeColor = System.Drawing.Color.Black;
            this.ultraProgressBarFimd.FillAppearance = appearance14;
            this.ultraProgressBarFimd.Location = new System.Drawing.Point(800, 12);
            this.ultraProgressBarFimd.Name = "ultraProgressBarFimd";
            this.ultraProgressBarFimd.Size = new System.Drawing.Size(223, 22);
            this.ultraProgressBarFimd.TabIndex = 13;
            this.ultraProgressBarFimd.Text = "[Formatted]";
            // 
            // stsBar
            // 
            this.stsBar.FlatMode = true;
            this.stsBar.InterPanelSpacing = 1;
            this.stsBar.Location = new System.Drawing.Point(211, 678);
            this.stsBar.Name = "stsBar";
            appearance15.FontData.BoldAsString = "True";
            appearance15.FontData.Name = "Tahoma";
            appearance15.ForeColor = System.Drawing.Color.Gray;
            this.stsBar.PanelAppearance = appearance15;
            ultraStatusPanel1.MarqueeInfo.Delay = 40;
            ultraStatusPanel1.MarqueeInfo.IsActive = true;
            ultraStatusPanel1.MarqueeInfo.MarqueeDirection = Infragistics.Win.UltraWinStatusBar.Direction.LeftToRight;
            ultraStatusPanel1.MarqueeInfo.MarqueeStyle = Infragistics.Win.UltraWinStatusBar.MarqueeStyle.Bounce;
            ultraStatusPanel1.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Spring;
            ultraStatusPanel1.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.Marquee;
            ultraStatusPanel1.Text = "Northwind Solutions Ltd";
            appearance16.TextHAlign = Infragistics.Win.HAlign.Center;
            ultraStatusPanel2.Appearance = appearance16;
            ultraStatusPanel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft;
            ultraStatusPanel2.MinWidth = 0;
            ultraStatusPanel2.ProgressBarInfo.Minimum = 20;
            ultraStatusPanel2.ProgressBarInfo.Value = 20;
            ultraStatusPanel2.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.Progress;
            ultraStatusPanel2.Width = 70;
            this.stsBar.Panels.AddRange(new Infragistics.Win.UltraWinStatusBar.UltraStatusPanel[] {
            ultraStatusPanel1,
            ultraStatusPanel2});
            this.stsBar.Size = new System.Drawing.Size(773, 24);
            this.stsBar.SupportThemes = false;
            this.stsBar.TabIndex = 21;
            this.stsBar.ViewStyle = Infragistics.Win.UltraWinStatusBar.ViewStyle.Office2003;
            // 
            // pictureBox1
            // 
            this.pictureBox1.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox1.Image")));
            this.pictureBox1.Location = new System.Drawing.Point(211, -1);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(816, 40);
            this.pictureBox1.TabIndex = 22;
            this.pictureBox1.TabStop = false;
            // 
            // button1
            // 
            this.button1.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.button1.Location = new System.Drawing.Point(238, 64);
            this.button1.Name = "button1";
            this.button1.Size = new System.Drawing.Size(135, 58);
            this.button1.TabIndex = 23;
            this.button1.Text = "Camcel";
            this.button1.UseVisualStyleBackColor = true;
            this.button1.Click += new System.EventHandler(this.button1_Click_1);
            // 
            // pictureBoxMessage
            // 
            this.pictureBoxMessage.BackColor = System.Drawing.Color.Transparent;
            this.pictureBoxMessage.Image = global::search.Properties.Resources.message51;
            this.pictureBoxMessage.Location = new System.Drawing.Point(676, 111);
            this.pictureBoxMessage.Name = "pictureBoxMessage";
            this.pictureBoxMessage.Size = new System.Drawing.Size(308, 108);
            this.pictureBoxMessage.TabIndex = 24;
            this.pictureBoxMessage.TabStop = false;
            this.pictureBoxMessage.Visible = false;
            // 
            // FrmSearching
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.button1;
            this.ClientSize = new System.Drawing.Size(984, 702);
            this.Controls.Add(this.pictureBoxMessage);
            this.Controls.Add(this.stsBar);
            this.Controls.Add(this.ultraProgressBarFimd);
            this.Controls.Add(this.ultraGridSercch);
            this.Controls.Add(this.cmdNewSearch);
            this.Controls.Add(this.cmdstop);
            this.Controls.Add(this.cmdfindNow);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.cboSearchText);
            this.Controls.Add(this.ultraExplorerBar1);
            this.Controls.Add(this.pictureBox1);
            this.Controls.Add(this.button1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FrmSearching";
            this.Text = "Searching";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FrmSearching_Load);
            this.ultraExplorerBarContainerControl1.ResumeLayout(false);
            this.ultraExplorerBarContainerControl2.ResumeLayout(false);
            this.ultraExplorerBarContainerControl2.PerformLayout();
            this.ultraExplorerBarContainerControl3.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraExplorerBarSearchResult)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraExplorerBar1)).EndInit();
            this.ultraExplorerBar1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraGridSercch)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxMessage)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private Infragistics.Win.UltraWinListBar.UltraListBar ultraListBar1;
        private System.ComponentModel.BackgroundWorker backgroundWorker1;
        private Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar ultraExplorerBar1;
        private Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl ultraExplorerBarContainerControl1;
        private Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl ultraExplorerBarContainerControl2;
        private System.Windows.Forms.TreeView treeViewTrans;
        private System.Windows.Forms.ImageList imageList1;
        private System.Windows.Forms.RadioButton optContains;
        private System.Windows.Forms.RadioButton optMatchesLike;
        private System.Windows.Forms.RadioButton optStartsLike;
        private Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl ultraExplorerBarContainerControl3;
        private Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar ultraExplorerBarSearchResult;
        private System.Windows.Forms.Button cmdNewSearch;
        private System.Windows.Forms.Button cmdstop;
        private System.Windows.Forms.Button cmdfindNow;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.ComboBox cboSearchText;
        private Infragistics.Win.UltraWinGrid.UltraGrid ultraGridSercch;
        private Infragistics.Win.UltraWinProgressBar.UltraProgressBar ultraProgressBarFimd;
        private Infragistics.Win.UltraWinStatusBar.UltraStatusBar stsBar;
        private System.Windows.Forms.PictureBox pictureBox1;
        private System.Windows.Forms.Button button1;
        private System.Windows.Forms.PictureBox pictureBoxMessage;
    }
}
