namespace rommallocationchart
{
    partial class FormRoomAllocationResortwise
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle3 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle4 = new System.Windows.Forms.DataGridViewCellStyle();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormRoomAllocationResortwise));
            this.ultraDataSource1 = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);
            this.dtpFromDate = new System.Windows.Forms.DateTimePicker();
            this.dtpToDate = new System.Windows.Forms.DateTimePicker();
            this.cboResort = new System.Windows.Forms.ComboBox();
            this.label1 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            this.cboroomcategory = new System.Windows.Forms.ComboBox();
            this.Cmdfullscreen = new System.Windows.Forms.Button();
            this.button1 = new System.Windows.Forms.Button();
            this.paneldate = new System.Windows.Forms.Panel();
            this.label5 = new System.Windows.Forms.Label();
            this.lblroomcatheading = new System.Windows.Forms.Label();
            this.timer1 = new System.Windows.Forms.Timer(this.components);
            this.panelfooter = new System.Windows.Forms.Panel();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.lbldate = new System.Windows.Forms.Label();
            this.lbltime = new System.Windows.Forms.Label();
            this.lbltoname = new System.Windows.Forms.Label();
            this.timer2 = new System.Windows.Forms.Timer(this.components);
            this.timer3 = new System.Windows.Forms.Timer(this.components);
            this.lblresortheading = new System.Windows.Forms.Label();
            this.label6 = new System.Windows.Forms.Label();
            this.label7 = new System.Windows.Forms.Label();
            this.lblroomcategoryhead = new System.Windows.Forms.Label();
            this.panelheading = new System.Windows.Forms.Panel();
            this.label9 = new System.Windows.Forms.Label();
            this.lbltoheading = new System.Windows.Forms.Label();
            this.CboTo = new System.Windows.Forms.ComboBox();
            this.label8 = new System.Windows.Forms.Label();
            this.ultraGridroomchart = new System.Windows.Forms.DataGridView();
            this.cmdShowchart = new System.Windows.Forms.Button();
            this.lbldelay = new System.Windows.Forms.Label();
            this.Cbodelay = new System.Windows.Forms.ComboBox();
            ((System.ComponentModel.ISupportInitialize)(this.ultraDataSource1)).BeginInit();
            this.paneldate.SuspendLayout();
            this.panelfooter.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            this.panelheading.SuspendLayout();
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
            this.dtpFromDate.KeyUp += new System.Windows.Forms.KeyEventHandler(this.dtpFromDate_KeyUp);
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
            this.cboResort.Location = new System.Drawing.Point(64, 76);
            this.cboResort.Name = "cboResort";
            this.cboResort.Size = new System.Drawing.Size(410, 21);
            this.cboResort.TabIndex = 3;
            this.cboResort.SelectedIndexChanged += new System.EventHandler(this.cboResort_SelectedIndexChanged);
            this.cboResort.KeyUp += new System.Windows.Forms.KeyEventHandler(this.cboResort_KeyUp);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(258, 23);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(26, 13);
            this.label1.TabIndex = 4;
            this.label1.Text = "To :";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(16, 22);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(36, 13);
            this.label2.TabIndex = 5;
            this.label2.Text = "From :";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(16, 79);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(44, 13);
            this.label3.TabIndex = 6;
            this.label3.Text = "Resort :";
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
            this.cboroomcategory.Size = new System.Drawing.Size(425, 21);
            this.cboroomcategory.TabIndex = 4;
            this.cboroomcategory.SelectedIndexChanged += new System.EventHandler(this.cboroomcategory_SelectedIndexChanged);
            this.cboroomcategory.KeyUp += new System.Windows.Forms.KeyEventHandler(this.cboroomcategory_KeyUp);
            // 
            // Cmdfullscreen
            // 
            this.Cmdfullscreen.Location = new System.Drawing.Point(494, 76);
            this.Cmdfullscreen.Name = "Cmdfullscreen";
            this.Cmdfullscreen.Size = new System.Drawing.Size(371, 21);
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
            this.paneldate.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.paneldate.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.paneldate.Controls.Add(this.label5);
            this.paneldate.ForeColor = System.Drawing.Color.Transparent;
            this.paneldate.Location = new System.Drawing.Point(61, 103);
            this.paneldate.Name = "paneldate";
            this.paneldate.Size = new System.Drawing.Size(952, 13);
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
            this.lblroomcatheading.AutoSize = true;
            this.lblroomcatheading.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.lblroomcatheading.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblroomcatheading.ForeColor = System.Drawing.Color.Transparent;
            this.lblroomcatheading.Location = new System.Drawing.Point(16, 103);
            this.lblroomcatheading.Name = "lblroomcatheading";
            this.lblroomcatheading.Size = new System.Drawing.Size(45, 13);
            this.lblroomcatheading.TabIndex = 18;
            this.lblroomcatheading.Text = "Rooms";
            // 
            // timer1
            // 
            this.timer1.Interval = 8000;
            this.timer1.Tick += new System.EventHandler(this.timer1_Tick);
            // 
            // panelfooter
            // 
            this.panelfooter.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panelfooter.BackColor = System.Drawing.Color.Transparent;
            this.panelfooter.Controls.Add(this.pictureBox1);
            this.panelfooter.Controls.Add(this.lbldate);
            this.panelfooter.Controls.Add(this.lbltime);
            this.panelfooter.Controls.Add(this.lbltoname);
            this.panelfooter.Location = new System.Drawing.Point(6, 681);
            this.panelfooter.Name = "panelfooter";
            this.panelfooter.Size = new System.Drawing.Size(1002, 63);
            this.panelfooter.TabIndex = 20;
            this.panelfooter.Visible = false;
            // 
            // pictureBox1
            // 
            this.pictureBox1.Location = new System.Drawing.Point(9, 5);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(168, 51);
            this.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pictureBox1.TabIndex = 3;
            this.pictureBox1.TabStop = false;
            // 
            // lbldate
            // 
            this.lbldate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lbldate.BackColor = System.Drawing.Color.Transparent;
            this.lbldate.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lbldate.ForeColor = System.Drawing.Color.DodgerBlue;
            this.lbldate.Location = new System.Drawing.Point(882, 34);
            this.lbldate.Name = "lbldate";
            this.lbldate.Size = new System.Drawing.Size(111, 16);
            this.lbldate.TabIndex = 2;
            this.lbldate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lbltime
            // 
            this.lbltime.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lbltime.BackColor = System.Drawing.Color.Transparent;
            this.lbltime.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lbltime.ForeColor = System.Drawing.Color.DodgerBlue;
            this.lbltime.Location = new System.Drawing.Point(891, 5);
            this.lbltime.Name = "lbltime";
            this.lbltime.Size = new System.Drawing.Size(92, 16);
            this.lbltime.TabIndex = 1;
            this.lbltime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lbltoname
            // 
            this.lbltoname.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lbltoname.BackColor = System.Drawing.Color.DodgerBlue;
            this.lbltoname.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lbltoname.ForeColor = System.Drawing.SystemColors.ControlText;
            this.lbltoname.Location = new System.Drawing.Point(183, 5);
            this.lbltoname.Name = "lbltoname";
            this.lbltoname.Size = new System.Drawing.Size(680, 53);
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
            // lblresortheading
            // 
            this.lblresortheading.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblresortheading.BackColor = System.Drawing.Color.DodgerBlue;
            this.lblresortheading.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblresortheading.ForeColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.lblresortheading.Location = new System.Drawing.Point(210, 36);
            this.lblresortheading.Name = "lblresortheading";
            this.lblresortheading.Size = new System.Drawing.Size(797, 23);
            this.lblresortheading.TabIndex = 2;
            this.lblresortheading.Text = "Resort";
            // 
            // label6
            // 
            this.label6.BackColor = System.Drawing.Color.DodgerBlue;
            this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.label6.Location = new System.Drawing.Point(8, 36);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(196, 23);
            this.label6.TabIndex = 0;
            this.label6.Text = "Resort";
            // 
            // label7
            // 
            this.label7.BackColor = System.Drawing.Color.DodgerBlue;
            this.label7.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.label7.Location = new System.Drawing.Point(8, 64);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(196, 24);
            this.label7.TabIndex = 1;
            this.label7.Text = "Room Category";
            // 
            // lblroomcategoryhead
            // 
            this.lblroomcategoryhead.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblroomcategoryhead.BackColor = System.Drawing.Color.DodgerBlue;
            this.lblroomcategoryhead.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblroomcategoryhead.ForeColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.lblroomcategoryhead.Location = new System.Drawing.Point(210, 64);
            this.lblroomcategoryhead.Name = "lblroomcategoryhead";
            this.lblroomcategoryhead.Size = new System.Drawing.Size(797, 23);
            this.lblroomcategoryhead.TabIndex = 3;
            this.lblroomcategoryhead.Text = "Resort";
            // 
            // panelheading
            // 
            this.panelheading.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panelheading.BackColor = System.Drawing.Color.Transparent;
            this.panelheading.Controls.Add(this.label9);
            this.panelheading.Controls.Add(this.lbltoheading);
            this.panelheading.Controls.Add(this.lblroomcategoryhead);
            this.panelheading.Controls.Add(this.label7);
            this.panelheading.Controls.Add(this.label6);
            this.panelheading.Controls.Add(this.lblresortheading);
            this.panelheading.Location = new System.Drawing.Point(6, 1);
            this.panelheading.Name = "panelheading";
            this.panelheading.Size = new System.Drawing.Size(1010, 98);
            this.panelheading.TabIndex = 19;
            this.panelheading.Visible = false;
            // 
            // label9
            // 
            this.label9.BackColor = System.Drawing.Color.DodgerBlue;
            this.label9.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label9.ForeColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.label9.Location = new System.Drawing.Point(8, 8);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(196, 23);
            this.label9.TabIndex = 4;
            this.label9.Text = "Tour Operator";
            // 
            // lbltoheading
            // 
            this.lbltoheading.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lbltoheading.BackColor = System.Drawing.Color.DodgerBlue;
            this.lbltoheading.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lbltoheading.ForeColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.lbltoheading.Location = new System.Drawing.Point(210, 8);
            this.lbltoheading.Name = "lbltoheading";
            this.lbltoheading.Size = new System.Drawing.Size(797, 23);
            this.lbltoheading.TabIndex = 5;
            this.lbltoheading.Text = "Resort";
            // 
            // CboTo
            // 
            this.CboTo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append;
            this.CboTo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems;
            this.CboTo.FormattingEnabled = true;
            this.CboTo.Location = new System.Drawing.Point(64, 48);
            this.CboTo.Name = "CboTo";
            this.CboTo.Size = new System.Drawing.Size(410, 21);
            this.CboTo.TabIndex = 2;
            this.CboTo.SelectedIndexChanged += new System.EventHandler(this.CboTo_SelectedIndexChanged);
            this.CboTo.KeyUp += new System.Windows.Forms.KeyEventHandler(this.CboTo_KeyUp);
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(16, 51);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(28, 13);
            this.label8.TabIndex = 22;
            this.label8.Text = "TO :";
            // 
            // ultraGridroomchart
            // 
            this.ultraGridroomchart.AllowUserToAddRows = false;
            this.ultraGridroomchart.AllowUserToResizeColumns = false;
            this.ultraGridroomchart.AllowUserToResizeRows = false;
            this.ultraGridroomchart.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.ultraGridroomchart.BorderStyle = System.Windows.Forms.BorderStyle.None;
            dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control;
            dataGridViewCellStyle1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText;
            dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.ultraGridroomchart.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle1;
            this.ultraGridroomchart.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window;
            dataGridViewCellStyle2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText;
            dataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            this.ultraGridroomchart.DefaultCellStyle = dataGridViewCellStyle2;
            this.ultraGridroomchart.Location = new System.Drawing.Point(17, 119);
            this.ultraGridroomchart.Name = "ultraGridroomchart";
            dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control;
            dataGridViewCellStyle3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText;
            dataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.ultraGridroomchart.RowHeadersDefaultCellStyle = dataGridViewCellStyle3;
            dataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.ultraGridroomchart.RowsDefaultCellStyle = dataGridViewCellStyle4;
            this.ultraGridroomchart.Size = new System.Drawing.Size(989, 558);
            this.ultraGridroomchart.TabIndex = 6;
            this.ultraGridroomchart.KeyUp += new System.Windows.Forms.KeyEventHandler(this.ultraGridroomchart_KeyUp);
            // 
            // cmdShowchart
            // 
            this.cmdShowchart.Location = new System.Drawing.Point(494, 48);
            this.cmdShowchart.Name = "cmdShowchart";
            this.cmdShowchart.Size = new System.Drawing.Size(505, 21);
            this.cmdShowchart.TabIndex = 5;
            this.cmdShowchart.Text = "Show";
            this.cmdShowchart.UseVisualStyleBackColor = true;
            this.cmdShowchart.Click += new System.EventHandler(this.cmdShowchart_Click);
            this.cmdShowchart.KeyUp += new System.Windows.Forms.KeyEventHandler(this.cmdShowchart_KeyUp);
            // 
            // lbldelay
            // 
            this.lbldelay.AutoSize = true;
            this.lbldelay.Location = new System.Drawing.Point(880, 79);
            this.lbldelay.Name = "lbldelay";
            this.lbldelay.Size = new System.Drawing.Size(40, 13);
            this.lbldelay.TabIndex = 25;
            this.lbldelay.Text = "Delay :";
            // 
            // Cbodelay
            // 
            this.Cbodelay.FormattingEnabled = true;
            this.Cbodelay.Items.AddRange(new object[] {
            "05",
            "10",
            "20",
            "30",
            "40",
            "50",
            "60"});
            this.Cbodelay.Location = new System.Drawing.Point(921, 76);
            this.Cbodelay.Name = "Cbodelay";
            this.Cbodelay.Size = new System.Drawing.Size(77, 21);
            this.Cbodelay.TabIndex = 7;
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
            this.ClientSize = new System.Drawing.Size(1024, 751);
            this.Controls.Add(this.Cbodelay);
            this.Controls.Add(this.lbldelay);
            this.Controls.Add(this.cmdShowchart);
            this.Controls.Add(this.label8);
            this.Controls.Add(this.ultraGridroomchart);
            this.Controls.Add(this.CboTo);
            this.Controls.Add(this.lblroomcatheading);
            this.Controls.Add(this.paneldate);
            this.Controls.Add(this.Cmdfullscreen);
            this.Controls.Add(this.cboroomcategory);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.cboResort);
            this.Controls.Add(this.dtpToDate);
            this.Controls.Add(this.dtpFromDate);
            this.Controls.Add(this.button1);
            this.Controls.Add(this.panelheading);
            this.Controls.Add(this.panelfooter);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormRoomAllocationResortwise";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Room Allocation Chart TO Wise";
            this.Load += new System.EventHandler(this.Form1_Load);
            this.KeyUp += new System.Windows.Forms.KeyEventHandler(this.Form1_KeyUp);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormRoomAllocationResortwise_FormClosing);
            ((System.ComponentModel.ISupportInitialize)(this.ultraDataSource1)).EndInit();
            this.paneldate.ResumeLayout(false);
            this.paneldate.PerformLayout();
            this.panelfooter.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            this.panelheading.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ultraGridroomchart)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        

        #endregion

        private System.Windows.Forms.DateTimePicker dtpFromDate;
        private System.Windows.Forms.DateTimePicker dtpToDate;
        private System.Windows.Forms.ComboBox cboResort;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.ComboBox cboroomcategory;
        private Infragistics.Win.UltraWinDataSource.UltraDataSource ultraDataSource1;
        private System.Windows.Forms.Button Cmdfullscreen;
        private System.Windows.Forms.Button button1;
        private System.Windows.Forms.Panel paneldate;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label lblroomcatheading;
        private System.Windows.Forms.Timer timer1;
        private System.Windows.Forms.Panel panelfooter;
        private System.Windows.Forms.Label lbltoname;
        private System.Windows.Forms.Timer timer2;
        private System.Windows.Forms.Label lbltime;
        private System.Windows.Forms.Label lbldate;
        private System.Windows.Forms.Timer timer3;
        private System.Windows.Forms.Label lblresortheading;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.Label lblroomcategoryhead;
        private System.Windows.Forms.Panel panelheading;
        private System.Windows.Forms.ComboBox CboTo;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.Label lbltoheading;
        private System.Windows.Forms.DataGridView ultraGridroomchart;
        private System.Windows.Forms.Button cmdShowchart;
        private System.Windows.Forms.Label lbldelay;
        private System.Windows.Forms.ComboBox Cbodelay;
        private System.Windows.Forms.PictureBox pictureBox1;
    }
}
