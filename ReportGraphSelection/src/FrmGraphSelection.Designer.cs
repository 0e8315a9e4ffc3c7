namespace ReportGraphSelection
{
    partial class FrmGraphSelection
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmGraphSelection));
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.picRacr = new System.Windows.Forms.PictureBox();
            this.label9 = new System.Windows.Forms.Label();
            this.label8 = new System.Windows.Forms.Label();
            this.label6 = new System.Windows.Forms.Label();
            this.label5 = new System.Windows.Forms.Label();
            this.label7 = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            this.picRpRn = new System.Windows.Forms.PictureBox();
            this.picRpi = new System.Windows.Forms.PictureBox();
            this.label3 = new System.Windows.Forms.Label();
            this.picRpp = new System.Windows.Forms.PictureBox();
            this.picTopi = new System.Windows.Forms.PictureBox();
            this.picTopRn = new System.Windows.Forms.PictureBox();
            this.label2 = new System.Windows.Forms.Label();
            this.picRacto = new System.Windows.Forms.PictureBox();
            this.picTopp = new System.Windows.Forms.PictureBox();
            this.lblBorder = new System.Windows.Forms.Label();
            this.lblBorderHover = new System.Windows.Forms.Label();
            this.cmdSelect = new System.Windows.Forms.Button();
            this.cmdCancell = new System.Windows.Forms.Button();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.picRacr)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picRpRn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picRpi)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picRpp)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picTopi)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picTopRn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picRacto)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picTopp)).BeginInit();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.picRacr);
            this.groupBox1.Controls.Add(this.label9);
            this.groupBox1.Controls.Add(this.label8);
            this.groupBox1.Controls.Add(this.label6);
            this.groupBox1.Controls.Add(this.label5);
            this.groupBox1.Controls.Add(this.label7);
            this.groupBox1.Controls.Add(this.label4);
            this.groupBox1.Controls.Add(this.picRpRn);
            this.groupBox1.Controls.Add(this.picRpi);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.picRpp);
            this.groupBox1.Controls.Add(this.picTopi);
            this.groupBox1.Controls.Add(this.picTopRn);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.picRacto);
            this.groupBox1.Controls.Add(this.picTopp);
            this.groupBox1.Controls.Add(this.lblBorder);
            this.groupBox1.Controls.Add(this.lblBorderHover);
            this.groupBox1.Location = new System.Drawing.Point(11, 11);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(508, 296);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            // 
            // picRacr
            // 
            this.picRacr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.picRacr.Image = ((System.Drawing.Image)(resources.GetObject("picRacr.Image")));
            this.picRacr.Location = new System.Drawing.Point(387, 172);
            this.picRacr.Name = "picRacr";
            this.picRacr.Size = new System.Drawing.Size(96, 74);
            this.picRacr.TabIndex = 17;
            this.picRacr.TabStop = false;
            this.picRacr.DoubleClick += new System.EventHandler(this.picRacr_DoubleClick);
            this.picRacr.Click += new System.EventHandler(this.picRacr_Click);
            this.picRacr.MouseEnter += new System.EventHandler(this.picRacr_MouseEnter);
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(383, 249);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(112, 31);
            this.label9.TabIndex = 16;
            this.label9.Text = "Room Allocation Chart Resort Wise";
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(135, 249);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(112, 31);
            this.label8.TabIndex = 15;
            this.label8.Text = "Resort Performance – Income";
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(261, 249);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(112, 31);
            this.label6.TabIndex = 13;
            this.label6.Text = "Room Allocation Chart TO Wise";
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(383, 100);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(112, 31);
            this.label5.TabIndex = 12;
            this.label5.Text = "Resort Performance – Profit";
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(13, 249);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(112, 31);
            this.label7.TabIndex = 14;
            this.label7.Text = "Resort Performance – Room nights";
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(259, 100);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(109, 41);
            this.label4.TabIndex = 11;
            this.label4.Text = "Tour operator Performance – Income";
            // 
            // picRpRn
            // 
            this.picRpRn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.picRpRn.Image = ((System.Drawing.Image)(resources.GetObject("picRpRn.Image")));
            this.picRpRn.Location = new System.Drawing.Point(16, 172);
            this.picRpRn.Name = "picRpRn";
            this.picRpRn.Size = new System.Drawing.Size(96, 74);
            this.picRpRn.TabIndex = 7;
            this.picRpRn.TabStop = false;
            this.picRpRn.DoubleClick += new System.EventHandler(this.picRpRn_DoubleClick);
            this.picRpRn.Click += new System.EventHandler(this.picRpRn_Click);
            this.picRpRn.MouseEnter += new System.EventHandler(this.picRpRn_MouseEnter);
            // 
            // picRpi
            // 
            this.picRpi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.picRpi.Image = ((System.Drawing.Image)(resources.GetObject("picRpi.Image")));
            this.picRpi.Location = new System.Drawing.Point(138, 172);
            this.picRpi.Name = "picRpi";
            this.picRpi.Size = new System.Drawing.Size(96, 74);
            this.picRpi.TabIndex = 8;
            this.picRpi.TabStop = false;
            this.picRpi.DoubleClick += new System.EventHandler(this.picRpi_DoubleClick);
            this.picRpi.Click += new System.EventHandler(this.picRpi_Click);
            this.picRpi.MouseEnter += new System.EventHandler(this.picRpi_MouseEnter);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(137, 100);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(112, 41);
            this.label3.TabIndex = 10;
            this.label3.Text = "Tour operator Performance – Room nights";
            // 
            // picRpp
            // 
            this.picRpp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.picRpp.Image = ((System.Drawing.Image)(resources.GetObject("picRpp.Image")));
            this.picRpp.Location = new System.Drawing.Point(386, 23);
            this.picRpp.Name = "picRpp";
            this.picRpp.Size = new System.Drawing.Size(96, 74);
            this.picRpp.TabIndex = 6;
            this.picRpp.TabStop = false;
            this.picRpp.DoubleClick += new System.EventHandler(this.picRpp_DoubleClick);
            this.picRpp.Click += new System.EventHandler(this.picRpp_Click);
            this.picRpp.MouseEnter += new System.EventHandler(this.picRpp_MouseEnter);
            // 
            // picTopi
            // 
            this.picTopi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.picTopi.Image = ((System.Drawing.Image)(resources.GetObject("picTopi.Image")));
            this.picTopi.Location = new System.Drawing.Point(262, 23);
            this.picTopi.Name = "picTopi";
            this.picTopi.Size = new System.Drawing.Size(96, 74);
            this.picTopi.TabIndex = 5;
            this.picTopi.TabStop = false;
            this.picTopi.DoubleClick += new System.EventHandler(this.picTopi_DoubleClick);
            this.picTopi.Click += new System.EventHandler(this.picTopi_Click);
            this.picTopi.MouseEnter += new System.EventHandler(this.picTopi_MouseEnter);
            // 
            // picTopRn
            // 
            this.picTopRn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.picTopRn.Image = ((System.Drawing.Image)(resources.GetObject("picTopRn.Image")));
            this.picTopRn.Location = new System.Drawing.Point(140, 23);
            this.picTopRn.Name = "picTopRn";
            this.picTopRn.Size = new System.Drawing.Size(96, 74);
            this.picTopRn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.picTopRn.TabIndex = 4;
            this.picTopRn.TabStop = false;
            this.picTopRn.DoubleClick += new System.EventHandler(this.picTopRn_DoubleClick);
            this.picTopRn.Click += new System.EventHandler(this.picTopRn_Click);
            this.picTopRn.MouseEnter += new System.EventHandler(this.picTopRn_MouseEnter);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(14, 100);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(112, 31);
            this.label2.TabIndex = 3;
            this.label2.Text = "Tour operator Performance – Profit";
            // 
            // picRacto
            // 
            this.picRacto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.picRacto.Image = ((System.Drawing.Image)(resources.GetObject("picRacto.Image")));
            this.picRacto.Location = new System.Drawing.Point(263, 172);
            this.picRacto.Name = "picRacto";
            this.picRacto.Size = new System.Drawing.Size(96, 74);
            this.picRacto.TabIndex = 2;
            this.picRacto.TabStop = false;
            this.picRacto.DoubleClick += new System.EventHandler(this.picRacto_DoubleClick);
            this.picRacto.Click += new System.EventHandler(this.picRacto_Click);
            this.picRacto.MouseEnter += new System.EventHandler(this.picRacto_MouseEnter);
            // 
            // picTopp
            // 
            this.picTopp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.picTopp.Image = ((System.Drawing.Image)(resources.GetObject("picTopp.Image")));
            this.picTopp.Location = new System.Drawing.Point(16, 23);
            this.picTopp.Name = "picTopp";
            this.picTopp.Size = new System.Drawing.Size(96, 74);
            this.picTopp.TabIndex = 0;
            this.picTopp.TabStop = false;
            this.picTopp.DoubleClick += new System.EventHandler(this.picTopp_DoubleClick);
            this.picTopp.Click += new System.EventHandler(this.picTopp_Click);
            this.picTopp.MouseEnter += new System.EventHandler(this.picTopp_MouseEnter);
            // 
            // lblBorder
            // 
            this.lblBorder.BackColor = System.Drawing.Color.Black;
            this.lblBorder.Location = new System.Drawing.Point(13, 19);
            this.lblBorder.Name = "lblBorder";
            this.lblBorder.Size = new System.Drawing.Size(103, 82);
            this.lblBorder.TabIndex = 1;
            this.lblBorder.Text = "label1";
            // 
            // lblBorderHover
            // 
            this.lblBorderHover.BackColor = System.Drawing.Color.SteelBlue;
            this.lblBorderHover.Location = new System.Drawing.Point(135, 19);
            this.lblBorderHover.Name = "lblBorderHover";
            this.lblBorderHover.Size = new System.Drawing.Size(98, 78);
            this.lblBorderHover.TabIndex = 18;
            // 
            // cmdSelect
            // 
            this.cmdSelect.Location = new System.Drawing.Point(537, 30);
            this.cmdSelect.Name = "cmdSelect";
            this.cmdSelect.Size = new System.Drawing.Size(75, 23);
            this.cmdSelect.TabIndex = 1;
            this.cmdSelect.Text = "&Select";
            this.cmdSelect.UseVisualStyleBackColor = true;
            this.cmdSelect.Click += new System.EventHandler(this.cmdSelect_Click);
            // 
            // cmdCancell
            // 
            this.cmdCancell.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.cmdCancell.Location = new System.Drawing.Point(537, 67);
            this.cmdCancell.Name = "cmdCancell";
            this.cmdCancell.Size = new System.Drawing.Size(75, 23);
            this.cmdCancell.TabIndex = 2;
            this.cmdCancell.Text = "&Cancel";
            this.cmdCancell.UseVisualStyleBackColor = true;
            this.cmdCancell.Click += new System.EventHandler(this.cmdCancell_Click);
            // 
            // FrmGraphSelection
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(216)))), ((int)(((byte)(228)))), ((int)(((byte)(248)))));
            this.CancelButton = this.cmdCancell;
            this.ClientSize = new System.Drawing.Size(631, 323);
            this.Controls.Add(this.cmdCancell);
            this.Controls.Add(this.cmdSelect);
            this.Controls.Add(this.groupBox1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FrmGraphSelection";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Graph";
            this.Load += new System.EventHandler(this.FrmGraphSelection_Load);
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.picRacr)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picRpRn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picRpi)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picRpp)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picTopi)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picTopRn)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picRacto)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picTopp)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.PictureBox picTopp;
        private System.Windows.Forms.Label lblBorder;
        private System.Windows.Forms.PictureBox picRacto;
        private System.Windows.Forms.Button cmdSelect;
        private System.Windows.Forms.Button cmdCancell;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.PictureBox picRpi;
        private System.Windows.Forms.PictureBox picRpRn;
        private System.Windows.Forms.PictureBox picRpp;
        private System.Windows.Forms.PictureBox picTopi;
        private System.Windows.Forms.PictureBox picTopRn;
        private System.Windows.Forms.PictureBox picRacr;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.Label lblBorderHover;
    }
}
