namespace rommallocationchart
{
    partial class FormRoomAllocationResortwise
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
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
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
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormRoomAllocationResortwise));
            this.ultraDataSource1 = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);
            this.dtpFromDate = new System.Windows.Forms.DateTimePicker();
            this.dtpToDate = new System.Windows.Forms.DateTimePicker();
            this.cboResort = new System.Windows.Forms.ComboBox();
            this.label1 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.cmdShowchart = new System.Windows.Forms.Button();
            this.label4 = new System.Windows.Forms.Label();
            this.cboroomcategory = new System.Windows.Forms.ComboBox();
            this.ultrgridlegent = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.lbllegenttoname = new System.Windows.Forms.Label();
            this.lbllegenetheader = new System.Windows.Forms.Label();
            this.Cmdfullscreen = new System.Windows.Forms.Button();
            this.button1 = new System.Windows.Forms.Button();
            this.paneldate = new System.Windows.Forms.Panel();
            this.label5 = new System.Windows.Forms.Label();
            this.lblroomcatheading = new System.Windows.Forms.Label();
            this.panelheading = new System.Windows.Forms.Panel();
            this.label7 = new System.Windows.Forms.Label();
            this.label6 = new System.Windows.Forms.Label();
            this.lblresortheading = new System.Windows.Forms.Label();
            this.lblroomcategoryhead = new System.Windows.Forms.Label();
            this.timer1 = new System.Windows.Forms.Timer(this.components);
            this.panelfooter = new System.Windows.Forms.Panel();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.lbldate = new System.Windows.Forms.Label();
            this.lbltime = new System.Windows.Forms.Label();
            this.lbltoname = new System.Windows.Forms.Label();
            this.timer2 = new System.Windows.Forms.Timer(this.components);
            this.timer3 = new System.Windows.Forms.Timer(this.components);
            this.ultraGridroomchart = new System.Windows.Forms.DataGridView();
            this.lbldelay = new System.Windows.Forms.Label();
            this.Cbodelay = new System.Windows.Forms.ComboBox();
            ((System.ComponentModel.ISupportInitialize)(this.ultraDataSource1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultrgridlegent)).BeginInit();
            this.paneldate.SuspendLayout();
            this.panelheading.SuspendLayout();
            this.panelfooter.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGridroomchart)).BeginInit();
            this.SuspendLayout();
            // 
            // ultraDataSource1
            // 
            this.ultraDataSource1.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.True;
            // 
            // dtpFromDate
            // 
            this.dtpFromDate.Location = new System.Drawing.Point(64, 19);
            this.dtpFromDate.Name = "dtpFromDate";
            this.dtpFromDate.Size = new System.Drawing.Size(193, 20);
            this.dtpFromDate.TabIndex = 0;
            this.dtpFromDate.ValueChanged += new System.EventHandler(this.dtpFromDate_ValueChanged);
            this.dtpFromDate.KeyDown += new System.Windows.Forms.KeyEventHandler(this.dtpFromDate_KeyDown);
            // 
            // dtpToDate
            // 
            this.dtpToDate.Location = new System.Drawing.Point(284, 20);
            this.dtpToDate.Name = "dtpToDate";
            this.dtpToDate.Size = new System.Drawing.Size(190, 20);
            this.dtpToDate.TabIndex = 1;
            this.dtpToDate.ValueChanged += new System.EventHandler(this.dtpToDate_ValueChanged);
            this.dtpToDate.KeyUp += new System.Windows.Forms.KeyEventHandler(this.dtpToDate_KeyUp);
            // 
            // cboResort
            // 
            this.cboResort.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append;
            this.cboResort.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems;
            this.cboResort.FormattingEnabled = true;
            this.cboResort.Location = new System.Drawing.Point(64, 48);
            this.cboResort.Name = "cboResort";
            this.cboResort.Size = new System.Drawing.Size(410, 21);
            this.cboResort.TabIndex = 2;
            this.cboResort.SelectedIndexChanged += new System.EventHandler(this.cboResort_SelectedIndexChanged);
            this.cboResort.KeyUp += new System.Windows.Forms.KeyEventHandler(this.cboResort_KeyUp);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(263, 23);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(20, 13);
            this.label1.TabIndex = 4;
            this.label1.Text = "To";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(11, 23);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(36, 13);
            this.label2.TabIndex = 5;
            this.label2.Text = "From :";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(11, 54);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(44, 13);
            this.label3.TabIndex = 6;
            this.label3.Text = "Resort :";
            // 
            // cmdShowchart
            // 
            this.cmdShowchart.Location = new System.Drawing.Point(494, 50);
            this.cmdShowchart.Name = "cmdShowchart";
            this.cmdShowchart.Size = new System.Drawing.Size(426, 21);
            this.cmdShowchart.TabIndex = 4;
            this.cmdShowchart.Text = "Show";
            this.cmdShowchart.UseVisualStyleBackColor = true;
            this.cmdShowchart.Click += new System.EventHandler(this.cmdShowchart_Click);
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(491, 23);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(86, 13);
            this.label4.TabIndex = 8;
            this.label4.Text = "Room Category :";
            // 
            // cboroomcategory
            // 
            this.cboroomcategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cboroomcategory.FormattingEnabled = true;
            this.cboroomcategory.Location = new System.Drawing.Point(574, 19);
            this.cboroomcategory.Name = "cboroomcategory";
            this.cboroomcategory.Size = new System.Drawing.Size(346, 21);
            this.cboroomcategory.TabIndex = 3;
            this.cboroomcategory.SelectedIndexChanged += new System.EventHandler(this.cboroomcategory_SelectedIndexChanged);
            this.cboroomcategory.KeyUp += new System.Windows.Forms.KeyEventHandler(this.cboroomcategory_KeyUp);
            // 
            // ultrgridlegent
            // 
            this.ultrgridlegent.Cursor = System.Windows.Forms.Cursors.Default;
            this.ultrgridlegent.DataSource = this.ultraDataSource1;
            appearance1.BackColor = System.Drawing.SystemColors.Window;
            appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            appearance1.FontData.SizeInPoints = 10F;
            this.ultrgridlegent.DisplayLayout.Appearance = appearance1;
            ultraGridBand1.ColHeadersVisible = false;
            this.ultrgridlegent.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.ultrgridlegent.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
            this.ultrgridlegent.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
            appearance2.BorderColor = System.Drawing.SystemColors.Window;
            this.ultrgridlegent.DisplayLayout.GroupByBox.Appearance = appearance2;
            appearance3.ForeColor = System.Drawing.SystemColors.GrayText;
            this.ultrgridlegent.DisplayLayout.GroupByBox.BandLabelAppearance = appearance3;
            this.ultrgridlegent.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance4.BackColor2 = System.Drawing.SystemColors.Control;
            appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance4.ForeColor = System.Drawing.SystemColors.GrayText;
            this.ultrgridlegent.DisplayLayout.GroupByBox.PromptAppearance = appearance4;
            this.ultrgridlegent.DisplayLayout.MaxColScrollRegions = 1;
            this.ultrgridlegent.DisplayLayout.MaxRowScrollRegions = 1;
            appearance5.BackColor = System.Drawing.Color.Transparent;
            appearance5.BorderColor = System.Drawing.Color.Black;
            appearance5.BorderColor3DBase = System.Drawing.Color.Black;
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            this.ultrgridlegent.DisplayLayout.Override.ActiveCellAppearance = appearance5;
            appearance6.BackColor = System.Drawing.Color.GhostWhite;
            appearance6.BackColor2 = System.Drawing.Color.Transparent;
            appearance6.ForeColor = System.Drawing.Color.Black;
            this.ultrgridlegent.DisplayLayout.Override.ActiveRowAppearance = appearance6;
            this.ultrgridlegent.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes;
            this.ultrgridlegent.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
            this.ultrgridlegent.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
            this.ultrgridlegent.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.ultrgridlegent.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance7.BackColor = System.Drawing.SystemColors.Window;
            this.ultrgridlegent.DisplayLayout.Override.CardAreaAppearance = appearance7;
            appearance8.BorderColor = System.Drawing.Color.Silver;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.ultrgridlegent.DisplayLayout.Override.CellAppearance = appearance8;
            this.ultrgridlegent.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
            this.ultrgridlegent.DisplayLayout.Override.CellPadding = 0;
            this.ultrgridlegent.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand;
            appearance9.BackColor = System.Drawing.SystemColors.Control;
            appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance9.BorderColor = System.Drawing.SystemColors.Window;
            this.ultrgridlegent.DisplayLayout.Override.GroupByRowAppearance = appearance9;
            appearance10.TextHAlignAsString = "Left";
            this.ultrgridlegent.DisplayLayout.Override.HeaderAppearance = appearance10;
            this.ultrgridlegent.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti;
            this.ultrgridlegent.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance11.BackColor = System.Drawing.SystemColors.Window;
            appearance11.BorderColor = System.Drawing.Color.Silver;
            this.ultrgridlegent.DisplayLayout.Override.RowAppearance = appearance11;
            this.ultrgridlegent.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
            this.ultrgridlegent.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultrgridlegent.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            appearance12.BackColor = System.Drawing.SystemColors.ControlLight;
            this.ultrgridlegent.DisplayLayout.Override.TemplateAddRowAppearance = appearance12;
            this.ultrgridlegent.DisplayLayout.RowConnectorColor = System.Drawing.Color.DarkGray;
            this.ultrgridlegent.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
            this.ultrgridlegent.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ultrgridlegent.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl;
            this.ultrgridlegent.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.ultrgridlegent.Location = new System.Drawing.Point(929, 93);
            this.ultrgridlegent.Name = "ultrgridlegent";
            this.ultrgridlegent.Size = new System.Drawing.Size(87, 580);
            this.ultrgridlegent.TabIndex = 8;
            this.ultrgridlegent.Text = "6";
            this.ultrgridlegent.KeyUp += new System.Windows.Forms.KeyEventHandler(this.ultrgridlegent_KeyUp);
            this.ultrgridlegent.Click += new System.EventHandler(this.ultrgridlegent_Click);
            // 
            // lbllegenttoname
            // 
            this.lbllegenttoname.AutoSize = true;
            this.lbllegenttoname.Location = new System.Drawing.Point(22, 685);
            this.lbllegenttoname.Name = "lbllegenttoname";
            this.lbllegenttoname.Size = new System.Drawing.Size(266, 13);
            this.lbllegenttoname.TabIndex = 12;
            this.lbllegenttoname.Text = "Click on the legent to see the Tour Operator's full name";
            // 
            // lbllegenetheader
            // 
            this.lbllegenetheader.AutoSize = true;
            this.lbllegenetheader.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.lbllegenetheader.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lbllegenetheader.ForeColor = System.Drawing.Color.Transparent;
            this.lbllegenetheader.Location = new System.Drawing.Point(930, 77);
            this.lbllegenetheader.Name = "lbllegenetheader";
            this.lbllegenetheader.Size = new System.Drawing.Size(84, 13);
            this.lbllegenetheader.TabIndex = 13;
            this.lbllegenetheader.Text = "TO Name      ";
            this.lbllegenetheader.Click += new System.EventHandler(this.label5_Click);
            // 
            // Cmdfullscreen
            // 
            this.Cmdfullscreen.Location = new System.Drawing.Point(929, 19);
            this.Cmdfullscreen.Name = "Cmdfullscreen";
            this.Cmdfullscreen.Size = new System.Drawing.Size(85, 29);
            this.Cmdfullscreen.TabIndex = 6;
            this.Cmdfullscreen.Text = "Full Screen";
            this.Cmdfullscreen.UseVisualStyleBackColor = true;
            this.Cmdfullscreen.Click += new System.EventHandler(this.Cmdfullscreen_Click);
            // 
            // button1
            // 
            this.button1.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.button1.Location = new System.Drawing.Point(933, 611);
            this.button1.Name = "button1";
            this.button1.Size = new System.Drawing.Size(75, 23);
            this.button1.TabIndex = 15;
            this.button1.Text = "button1";
            this.button1.UseVisualStyleBackColor = true;
            this.button1.Click += new System.EventHandler(this.button1_Click_2);
            // 
            // paneldate
            // 
            this.paneldate.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.paneldate.Controls.Add(this.label5);
            this.paneldate.ForeColor = System.Drawing.Color.Transparent;
            this.paneldate.Location = new System.Drawing.Point(64, 75);
            this.paneldate.Name = "paneldate";
            this.paneldate.Size = new System.Drawing.Size(856, 13);
            this.paneldate.TabIndex = 17;
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.Location = new System.Drawing.Point(3, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(40, 13);
            this.label5.TabIndex = 14;
            this.label5.Text = "Dates";
            // 
            // lblroomcatheading
            // 
            this.lblroomcatheading.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.lblroomcatheading.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblroomcatheading.ForeColor = System.Drawing.Color.Transparent;
            this.lblroomcatheading.Location = new System.Drawing.Point(16, 75);
            this.lblroomcatheading.Name = "lblroomcatheading";
            this.lblroomcatheading.Size = new System.Drawing.Size(51, 13);
            this.lblroomcatheading.TabIndex = 18;
            this.lblroomcatheading.Text = "Rooms";
            // 
            // panelheading
            // 
            this.panelheading.BackColor = System.Drawing.Color.Transparent;
            this.panelheading.Controls.Add(this.label7);
            this.panelheading.Controls.Add(this.label6);
            this.panelheading.Controls.Add(this.lblresortheading);
            this.panelheading.Controls.Add(this.lblroomcategoryhead);
            this.panelheading.Location = new System.Drawing.Point(6, 6);
            this.panelheading.Name = "panelheading";
            this.panelheading.Size = new System.Drawing.Size(1010, 68);
            this.panelheading.TabIndex = 19;
            this.panelheading.Visible = false;
            // 
            // label7
            // 
            this.label7.BackColor = System.Drawing.Color.DodgerBlue;
            this.label7.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.label7.Location = new System.Drawing.Point(8, 34);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(196, 24);
            this.label7.TabIndex = 1;
            this.label7.Text = "Room Caregory";
            // 
            // label6
            // 
            this.label6.BackColor = System.Drawing.Color.DodgerBlue;
            this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.label6.Location = new System.Drawing.Point(8, 6);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(196, 23);
            this.label6.TabIndex = 0;
            this.label6.Text = "Resort";
            // 
            // lblresortheading
            // 
            this.lblresortheading.BackColor = System.Drawing.Color.DodgerBlue;
            this.lblresortheading.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblresortheading.ForeColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.lblresortheading.Location = new System.Drawing.Point(210, 6);
            this.lblresortheading.Name = "lblresortheading";
            this.lblresortheading.Size = new System.Drawing.Size(797, 23);
            this.lblresortheading.TabIndex = 2;
            this.lblresortheading.Text = "Resort";
            // 
            // lblroomcategoryhead
            // 
            this.lblroomcategoryhead.BackColor = System.Drawing.Color.DodgerBlue;
            this.lblroomcategoryhead.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblroomcategoryhead.ForeColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.lblroomcategoryhead.Location = new System.Drawing.Point(210, 34);
            this.lblroomcategoryhead.Name = "lblroomcategoryhead";
            this.lblroomcategoryhead.Size = new System.Drawing.Size(797, 23);
            this.lblroomcategoryhead.TabIndex = 3;
            this.lblroomcategoryhead.Text = "Resort";
            // 
            // timer1
            // 
            this.timer1.Interval = 5000;
            this.timer1.Tick += new System.EventHandler(this.timer1_Tick);
            // 
            // panelfooter
            // 
            this.panelfooter.BackColor = System.Drawing.Color.Transparent;
            this.panelfooter.Controls.Add(this.pictureBox1);
            this.panelfooter.Controls.Add(this.lbldate);
            this.panelfooter.Controls.Add(this.lbltime);
            this.panelfooter.Controls.Add(this.lbltoname);
            this.panelfooter.Location = new System.Drawing.Point(8, 678);
            this.panelfooter.Name = "panelfooter";
            this.panelfooter.Size = new System.Drawing.Size(1008, 72);
            this.panelfooter.TabIndex = 20;
            this.panelfooter.Visible = false;
            // 
            // pictureBox1
            // 
            this.pictureBox1.Location = new System.Drawing.Point(7, 7);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(170, 60);
            this.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pictureBox1.TabIndex = 3;
            this.pictureBox1.TabStop = false;
            // 
            // lbldate
            // 
            this.lbldate.AutoSize = true;
            this.lbldate.BackColor = System.Drawing.Color.Transparent;
            this.lbldate.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lbldate.ForeColor = System.Drawing.Color.DodgerBlue;
            this.lbldate.Location = new System.Drawing.Point(918, 47);
            this.lbldate.Name = "lbldate";
            this.lbldate.Size = new System.Drawing.Size(0, 17);
            this.lbldate.TabIndex = 2;
            this.lbldate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lbltime
            // 
            this.lbltime.BackColor = System.Drawing.Color.Transparent;
            this.lbltime.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lbltime.ForeColor = System.Drawing.Color.DodgerBlue;
            this.lbltime.Location = new System.Drawing.Point(918, 12);
            this.lbltime.Name = "lbltime";
            this.lbltime.Size = new System.Drawing.Size(82, 17);
            this.lbltime.TabIndex = 1;
            this.lbltime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lbltoname
            // 
            this.lbltoname.BackColor = System.Drawing.Color.DodgerBlue;
            this.lbltoname.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lbltoname.ForeColor = System.Drawing.SystemColors.ControlText;
            this.lbltoname.Location = new System.Drawing.Point(183, 7);
            this.lbltoname.Name = "lbltoname";
            this.lbltoname.Size = new System.Drawing.Size(674, 59);
            this.lbltoname.TabIndex = 0;
            this.lbltoname.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // timer2
            // 
            this.timer2.Interval = 1000;
            this.timer2.Tick += new System.EventHandler(this.timer2_Tick);
            // 
            // timer3
            // 
            this.timer3.Interval = 1000;
            this.timer3.Tick += new System.EventHandler(this.timer3_Tick);
            // 
            // ultraGridroomchart
            // 
            this.ultraGridroomchart.AllowUserToAddRows = false;
            this.ultraGridroomchart.AllowUserToResizeColumns = false;
            this.ultraGridroomchart.AllowUserToResizeRows = false;
            this.ultraGridroomchart.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells;
            this.ultraGridroomchart.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.ultraGridroomchart.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.ultraGridroomchart.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft;
            dataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window;
            dataGridViewCellStyle1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText;
            dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            this.ultraGridroomchart.DefaultCellStyle = dataGridViewCellStyle1;
            this.ultraGridroomchart.GridColor = System.Drawing.Color.Gainsboro;
            this.ultraGridroomchart.Location = new System.Drawing.Point(17, 91);
            this.ultraGridroomchart.Name = "ultraGridroomchart";
            dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.ultraGridroomchart.RowsDefaultCellStyle = dataGridViewCellStyle2;
            this.ultraGridroomchart.Size = new System.Drawing.Size(905, 583);
            this.ultraGridroomchart.TabIndex = 7;
            this.ultraGridroomchart.Paint += new System.Windows.Forms.PaintEventHandler(this.ultraGridroomchart_Paint);
            this.ultraGridroomchart.KeyUp += new System.Windows.Forms.KeyEventHandler(this.ultraGridroomchart_KeyUp);
            // 
            // lbldelay
            // 
            this.lbldelay.AutoSize = true;
            this.lbldelay.Location = new System.Drawing.Point(933, 55);
            this.lbldelay.Name = "lbldelay";
            this.lbldelay.Size = new System.Drawing.Size(37, 13);
            this.lbldelay.TabIndex = 25;
            this.lbldelay.Text = "Delay:";
            // 
            // Cbodelay
            // 
            this.Cbodelay.DisplayMember = "1";
            this.Cbodelay.FormattingEnabled = true;
            this.Cbodelay.Items.AddRange(new object[] {
            "5",
            "10",
            "20",
            "30",
            "40",
            "50",
            "60"});
            this.Cbodelay.Location = new System.Drawing.Point(971, 50);
            this.Cbodelay.Name = "Cbodelay";
            this.Cbodelay.Size = new System.Drawing.Size(42, 21);
            this.Cbodelay.TabIndex = 5;
            this.Cbodelay.Text = "5";
            this.Cbodelay.SelectedIndexChanged += new System.EventHandler(this.Cbodelay_SelectedIndexChanged);
            this.Cbodelay.KeyUp += new System.Windows.Forms.KeyEventHandler(this.Cbodelay_KeyUp);
            // 
            // FormRoomAllocationResortwise
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.FromArgb(216, 228, 248);
            this.CancelButton = this.button1;
            this.ClientSize = new System.Drawing.Size(1028, 746);
            this.Controls.Add(this.lbldelay);
            this.Controls.Add(this.Cbodelay);
            this.Controls.Add(this.ultraGridroomchart);
            this.Controls.Add(this.panelfooter);
            this.Controls.Add(this.lblroomcatheading);
            this.Controls.Add(this.paneldate);
            this.Controls.Add(this.Cmdfullscreen);
            this.Controls.Add(this.lbllegenetheader);
            this.Controls.Add(this.lbllegenttoname);
            this.Controls.Add(this.ultrgridlegent);
            this.Controls.Add(this.cboroomcategory);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.cmdShowchart);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.cboResort);
            this.Controls.Add(this.dtpToDate);
            this.Controls.Add(this.dtpFromDate);
            this.Controls.Add(this.button1);
            this.Controls.Add(this.panelheading);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormRoomAllocationResortwise";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Room Allocation Chart Resort Wise";
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.FormRoomAllocationResortwise_FormClosed);
            this.KeyUp += new System.Windows.Forms.KeyEventHandler(this.Form1_KeyUp);
            this.Load += new System.EventHandler(this.Form1_Load);
            ((System.ComponentModel.ISupportInitialize)(this.ultraDataSource1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultrgridlegent)).EndInit();
            this.paneldate.ResumeLayout(false);
            this.paneldate.PerformLayout();
            this.panelheading.ResumeLayout(false);
            this.panelfooter.ResumeLayout(false);
            this.panelfooter.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGridroomchart)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        private System.Windows.Forms.DateTimePicker dtpFromDate;
        private System.Windows.Forms.DateTimePicker dtpToDate;
        private System.Windows.Forms.ComboBox cboResort;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Button cmdShowchart;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.ComboBox cboroomcategory;
        private Infragistics.Win.UltraWinDataSource.UltraDataSource ultraDataSource1;
        private Infragistics.Win.UltraWinGrid.UltraGrid ultrgridlegent;
        private System.Windows.Forms.Label lbllegenttoname;
        private System.Windows.Forms.Label lbllegenetheader;
        private System.Windows.Forms.Button Cmdfullscreen;
        private System.Windows.Forms.Button button1;
        private System.Windows.Forms.Panel paneldate;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label lblroomcatheading;
        private System.Windows.Forms.Panel panelheading;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Label lblroomcategoryhead;
        private System.Windows.Forms.Label lblresortheading;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.Timer timer1;
        private System.Windows.Forms.Panel panelfooter;
        private System.Windows.Forms.Label lbltoname;
        private System.Windows.Forms.Timer timer2;
        private System.Windows.Forms.Label lbltime;
        private System.Windows.Forms.Label lbldate;
        private System.Windows.Forms.Timer timer3;
        private System.Windows.Forms.DataGridView ultraGridroomchart;
        private System.Windows.Forms.Label lbldelay;
        private System.Windows.Forms.ComboBox Cbodelay;
        private System.Windows.Forms.PictureBox pictureBox1;
    }
}
