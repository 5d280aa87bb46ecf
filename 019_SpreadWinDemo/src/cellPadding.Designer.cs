namespace SpreadWinDemo
{
    partial class cellPadding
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
            this.FpSpread1 = new FarPoint.Win.Spread.FpSpread();
            this.SheetView1 = new FarPoint.Win.Spread.SheetView();
            this.panel1 = new System.Windows.Forms.Panel();
            this.Label1 = new System.Windows.Forms.Label();
            this.Label2 = new System.Windows.Forms.Label();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.label5 = new System.Windows.Forms.Label();
            this.nrBottom = new System.Windows.Forms.NumericUpDown();
            this.nrRight = new System.Windows.Forms.NumericUpDown();
            this.nrLeft = new System.Windows.Forms.NumericUpDown();
            this.nrTop = new System.Windows.Forms.NumericUpDown();
            this.label7 = new System.Windows.Forms.Label();
            this.label6 = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.FpSpread1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.SheetView1)).BeginInit();
            this.panel1.SuspendLayout();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nrBottom)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nrRight)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nrLeft)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nrTop)).BeginInit();
            this.SuspendLayout();
            // 
            // FpSpread1
            // 
            this.FpSpread1.AccessibleDescription = "";
            this.FpSpread1.Location = new System.Drawing.Point(25, 147);
            this.FpSpread1.Margin = new System.Windows.Forms.Padding(2);
            this.FpSpread1.Name = "FpSpread1";
            this.FpSpread1.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] {
            this.SheetView1});
            this.FpSpread1.Size = new System.Drawing.Size(665, 338);
            this.FpSpread1.TabIndex = 27;
            // 
            // SheetView1
            // 
            this.SheetView1.Reset();
            this.SheetView1.SheetName = "Sheet1";
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.Lavender;
            this.panel1.Controls.Add(this.Label1);
            this.panel1.Controls.Add(this.Label2);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Margin = new System.Windows.Forms.Padding(2);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(891, 128);
            this.panel1.TabIndex = 28;
            // 
            // Label1
            // 
            this.Label1.Font = new System.Drawing.Font("宋体", 13.8F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label1.Location = new System.Drawing.Point(42, 7);
            this.Label1.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(216, 23);
            this.Label1.TabIndex = 25;
            this.Label1.Text = "单元格边框";
            // 
            // Label2
            // 
            this.Label2.Font = new System.Drawing.Font("宋体", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label2.Location = new System.Drawing.Point(44, 46);
            this.Label2.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(568, 32);
            this.Label2.TabIndex = 24;
            this.Label2.Text = "您可以为每个单元格单独设置内边距，选择一个单元格，设置查看效果。";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.label5);
            this.groupBox1.Controls.Add(this.nrBottom);
            this.groupBox1.Controls.Add(this.nrRight);
            this.groupBox1.Controls.Add(this.nrLeft);
            this.groupBox1.Controls.Add(this.nrTop);
            this.groupBox1.Controls.Add(this.label7);
            this.groupBox1.Controls.Add(this.label6);
            this.groupBox1.Controls.Add(this.label4);
            this.groupBox1.Location = new System.Drawing.Point(713, 147);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(153, 153);
            this.groupBox1.TabIndex = 29;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "设置活动单元格的边距";
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(8, 119);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(43, 13);
            this.label5.TabIndex = 10;
            this.label5.Text = "下:";
            // 
            // nrBottom
            // 
            this.nrBottom.Location = new System.Drawing.Point(57, 117);
            this.nrBottom.Maximum = new decimal(new int[] {
            9999,
            0,
            0,
            0});
            this.nrBottom.Name = "nrBottom";
            this.nrBottom.Size = new System.Drawing.Size(55, 20);
            this.nrBottom.TabIndex = 9;
            this.nrBottom.ValueChanged += new System.EventHandler(this.nrBottom_ValueChanged);
            // 
            // nrRight
            // 
            this.nrRight.Location = new System.Drawing.Point(57, 87);
            this.nrRight.Maximum = new decimal(new int[] {
            9999,
            0,
            0,
            0});
            this.nrRight.Name = "nrRight";
            this.nrRight.Size = new System.Drawing.Size(55, 20);
            this.nrRight.TabIndex = 8;
            this.nrRight.ValueChanged += new System.EventHandler(this.nrRight_ValueChanged);
            // 
            // nrLeft
            // 
            this.nrLeft.Location = new System.Drawing.Point(57, 56);
            this.nrLeft.Maximum = new decimal(new int[] {
            9999,
            0,
            0,
            0});
            this.nrLeft.Name = "nrLeft";
            this.nrLeft.Size = new System.Drawing.Size(55, 20);
            this.nrLeft.TabIndex = 7;
            this.nrLeft.ValueChanged += new System.EventHandler(this.nrLeft_ValueChanged);
            // 
            // nrTop
            // 
            this.nrTop.Location = new System.Drawing.Point(57, 24);
            this.nrTop.Maximum = new decimal(new int[] {
            9999,
            0,
            0,
            0});
            this.nrTop.Name = "nrTop";
            this.nrTop.Size = new System.Drawing.Size(55, 20);
            this.nrTop.TabIndex = 6;
            this.nrTop.ValueChanged += new System.EventHandler(this.nrTop_ValueChanged);
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(8, 89);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(35, 13);
            this.label7.TabIndex = 5;
            this.label7.Text = "右:";
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(8, 57);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(28, 13);
            this.label6.TabIndex = 4;
            this.label6.Text = "左:";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(7, 26);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(29, 13);
            this.label4.TabIndex = 2;
            this.label4.Text = "上:";
            // 
            // cellPadding
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(891, 496);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.FpSpread1);
            this.Margin = new System.Windows.Forms.Padding(2);
            this.Name = "cellPadding";
            this.Text = "单元格边框";
            this.Load += new System.EventHandler(this.cellPadding_Load);
            ((System.ComponentModel.ISupportInitialize)(this.FpSpread1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.SheetView1)).EndInit();
            this.panel1.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nrBottom)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nrRight)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nrLeft)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nrTop)).EndInit();
            this.ResumeLayout(false);

        }

        internal FarPoint.Win.Spread.FpSpread FpSpread1;
        internal FarPoint.Win.Spread.SheetView SheetView1;
        private System.Windows.Forms.Panel panel1;
        internal System.Windows.Forms.Label Label2;
        internal System.Windows.Forms.Label Label1;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.NumericUpDown nrBottom;
        private System.Windows.Forms.NumericUpDown nrRight;
        private System.Windows.Forms.NumericUpDown nrLeft;
        private System.Windows.Forms.NumericUpDown nrTop;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label label5;
    }
}
