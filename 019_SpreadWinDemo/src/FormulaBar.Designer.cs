using System;
using System.Drawing;
using System.Windows.Forms;
using FarPoint.Win.Spread;
using FarPoint.Win.Spread.Model;
using FarPoint.Win.Spread.DrawingSpace;
using FarPoint.Win.Spread.CellType;

namespace SpreadWinDemo
{
	public class FormulaBar : System.Windows.Forms.Form
	{
		public FormulaBar()
		{
			InitializeComponent();
		}
        private System.ComponentModel.IContainer components;
        private SplitContainer SplitContainer1;
        private SplitContainer SplitContainer2;
        private Label Label2;
        private TabControl TabControl1;
        private TabPage tabCSharp;
        private RichTextBox RichTextBox3;
        private TabPage tabVB;
        private RichTextBox RichTextBox4;
        private Label Label1;
        private FarPoint.Win.Spread.FpSpread FpSpread1;
        private FarPoint.Win.Spread.SheetView FpSpread1_Sheet1;
        private FarPoint.Win.Spread.FormulaTextBox formulaTextBox1;

		private void FormulaBar_Load(object sender, System.EventArgs e)
		{
            this.FpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both;
			this.FpSpread1.AllowUserFormulas = true;
			this.FpSpread1.Sheets.Count = 2;
			InitSheet1();
			InitSheet2();
			this.formulaTextBox1.BackColor = System.Drawing.Color.WhiteSmoke;
			this.formulaTextBox1.Width = this.FpSpread1.Width;
			this.formulaTextBox1.Attach(this.FpSpread1);

			//demo some cells
			this.FpSpread1.Sheets[0].DefaultStyle.NoteStyle = FarPoint.Win.Spread.NoteStyle.StickyNote;
			this.FpSpread1.Sheets[0].Cells[0, 4].Formula = "SUM(A1:D10)";
			this.FpSpread1.Sheets[0].Cells[0, 4].Note = "标准公式";
			this.FpSpread1.Sheets[0].Columns[4].BackColor = System.Drawing.Color.Aqua;

			this.FpSpread1.Sheets[0].Cells[9, 4].Formula = "SUM(Sheet1!E1,Sheet2!E10)";
			this.FpSpread1.Sheets[0].Cells[9, 4].Note = "这个单元格的公式有跨表格的引用。";
			this.FpSpread1.Sheets[0].DefaultStyle.BackColor = System.Drawing.Color.AliceBlue;
		}

		private void InitSheet2()
		{
			this.FpSpread1.Sheets[1].RowCount = 10;
			this.FpSpread1.Sheets[1].ColumnCount = 5;
			for(int i=0; i<10; i++)
			{
				for(int j=0; j<5; j++)
				{
					this.FpSpread1.Sheets[1].Cells[i, j].Value = i * j;
				}
			}
		}

		private void InitSheet1()
		{
			this.FpSpread1.Sheets[0].RowCount = 10;
			this.FpSpread1.Sheets[0].ColumnCount = 5;
			for(int i=0; i<10; i++)
			{
				for(int j=0; j<2; j++)
				{
					this.FpSpread1.Sheets[0].Cells[i, j].Value = i * j;
				}
			}
		}

		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormulaBar));
            this.SplitContainer1 = new SplitContainer();
            this.SplitContainer2 = new SplitContainer();
            this.Label2 = new Label();
            this.Label1 = new Label();
            this.formulaTextBox1 = new FarPoint.Win.Spread.FormulaTextBox();
            this.FpSpread1 = new FarPoint.Win.Spread.FpSpread();
            this.FpSpread1_Sheet1 = new FarPoint.Win.Spread.SheetView();
            this.TabControl1 = new TabControl();
            this.tabCSharp = new TabPage();
            this.RichTextBox3 = new RichTextBox();
            this.tabVB = new TabPage();
            this.RichTextBox4 = new RichTextBox();
            this.SplitContainer1.Panel1.SuspendLayout();
            this.SplitContainer1.Panel2.SuspendLayout();
            this.SplitContainer1.SuspendLayout();
            this.SplitContainer2.Panel1.SuspendLayout();
            this.SplitContainer2.Panel2.SuspendLayout();
            this.SplitContainer2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.FpSpread1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.FpSpread1_Sheet1)).BeginInit();
            this.TabControl1.SuspendLayout();
            this.tabCSharp.SuspendLayout();
            this.tabVB.SuspendLayout();
            this.SuspendLayout();
            // 
            // SplitContainer1
            // 
            this.SplitContainer1.Dock = DockStyle.Fill;
            this.SplitContainer1.Location = new System.Drawing.Point(0, 0);
            this.SplitContainer1.Margin = new Padding(4);
            this.SplitContainer1.Name = "SplitContainer1";
            this.SplitContainer1.Orientation = Orientation.Horizontal;
            // 
            // SplitContainer1.Panel1
            // 
            this.SplitContainer1.Panel1.Controls.Add(this.SplitContainer2);
            // 
            // SplitContainer1.Panel2
            // 
            this.SplitContainer1.Panel2.Controls.Add(this.TabControl1);
            this.SplitContainer1.Panel2.Padding = new Padding(13, 6, 13, 6);
            this.SplitContainer1.Panel2Collapsed = true;
            this.SplitContainer1.Size = new System.Drawing.Size(969, 879);
            this.SplitContainer1.SplitterDistance = 473;
            this.SplitContainer1.SplitterWidth = 5;
            this.SplitContainer1.TabIndex = 0;
            // 
            // SplitContainer2
            // 
            this.SplitContainer2.Dock = DockStyle.Fill;
            this.SplitContainer2.FixedPanel = FixedPanel.Panel1;
            this.SplitContainer2.IsSplitterFixed = true;
            this.SplitContainer2.Location = new System.Drawing.Point(0, 0);
            this.SplitContainer2.Margin = new Padding(4);
            this.SplitContainer2.Name = "SplitContainer2";
            this.SplitContainer2.Orientation = Orientation.Horizontal;
            // 
            // SplitContainer2.Panel1
            // 
            this.SplitContainer2.Panel1.BackColor = System.Drawing.Color.Lavender;
            this.SplitContainer2.Panel1.Controls.Add(this.Label2);
            this.SplitContainer2.Panel1.Controls.Add(this.Label1);
            // 
            // SplitContainer2.Panel2
            // 
            this.SplitContainer2.Panel2.Controls.Add(this.formulaTextBox1);
            this.SplitContainer2.Panel2.Controls.Add(this.FpSpread1);
            this.SplitContainer2.Panel2.Padding = new Padding(13, 37, 13, 6);
            this.SplitContainer2.Size = new System.Drawing.Size(969, 879);
            this.SplitContainer2.SplitterDistance = 100;
            this.SplitContainer2.SplitterWidth = 1;
            this.SplitContainer2.TabIndex = 0;
            // 
            // Label2
            // 
            this.Label2.Dock = DockStyle.Top;
            this.Label2.Location = new System.Drawing.Point(0, 29);
            this.Label2.Margin = new Padding(4, 0, 4, 0);
            this.Label2.Name = "Label2";
            this.Label2.Padding = new Padding(0, 6, 0, 0);
            this.Label2.Size = new System.Drawing.Size(969, 82);
            this.Label2.TabIndex = 11;
            this.Label2.Text = "在公式文本框上，您至少可执行下列其中一项任务:\r\n    為儲存格公式编辑&显示公式。"+
"\r\n    作用中儲存格的值、颜色、字体等都会显示在公式文本框上。\r\n    按工具栏上的 [返回 (Enter)] 按钮可以更新作用中格的公式。";
            // 
            // Label1
            // 
            this.Label1.AutoSize = true;
            this.Label1.Dock = DockStyle.Top;
            this.Label1.Font = new System.Drawing.Font("宋体", 14.25F, System.Drawing.FontStyle.Underline);
            this.Label1.Location = new System.Drawing.Point(0, 0);
            this.Label1.Margin = new Padding(4, 0, 4, 0);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(196, 29);
            this.Label1.TabIndex = 10;
            this.Label1.Text = "公式文本框";
            // 
            // formulaTextBox1
            // 
            this.formulaTextBox1.Location = new System.Drawing.Point(13, 2);
            this.formulaTextBox1.Margin = new Padding(4);
            this.formulaTextBox1.Multiline = false;
            this.formulaTextBox1.Name = "formulaTextBox1";
            this.formulaTextBox1.Size = new System.Drawing.Size(643, 27);
            this.formulaTextBox1.TabIndex = 13;
            // 
            // FpSpread1
            // 
		    this.FpSpread1.About = "4.0.2000.2005";
            this.FpSpread1.AccessibleDescription = "";
            this.FpSpread1.Location = new System.Drawing.Point(13, 37);
            this.FpSpread1.Margin = new Padding(4);
            this.FpSpread1.Name = "FpSpread1";
            this.FpSpread1.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] {
            this.FpSpread1_Sheet1});
            this.FpSpread1.Size = new System.Drawing.Size(643, 358);
            this.FpSpread1.TabIndex = 12;
            // 
            // FpSpread1_Sheet1
            // 
            this.FpSpread1_Sheet1.Reset();
            this.FpSpread1_Sheet1.SheetName = "Sheet1";
            // 
            // TabControl1
            // 
            this.TabControl1.Controls.Add(this.tabCSharp);
            this.TabControl1.Controls.Add(this.tabVB);
            this.TabControl1.Dock = DockStyle.Fill;
            this.TabControl1.Location = new System.Drawing.Point(13, 6);
            this.TabControl1.Margin = new Padding(4);
            this.TabControl1.Name = "TabControl1";
            this.TabControl1.SelectedIndex = 0;
            this.TabControl1.Size = new System.Drawing.Size(124, 34);
            this.TabControl1.TabIndex = 13;
            // 
            // tabCSharp
            // 
            this.tabCSharp.Controls.Add(this.RichTextBox3);
            this.tabCSharp.Location = new System.Drawing.Point(5, 27);
            this.tabCSharp.Margin = new Padding(4);
            this.tabCSharp.Name = "tabCSharp";
            this.tabCSharp.Size = new System.Drawing.Size(163, 12);
            this.tabCSharp.TabIndex = 0;
            this.tabCSharp.Text = "C#";
            this.tabCSharp.UseVisualStyleBackColor = true;
            // 
            // RichTextBox3
            // 
            this.RichTextBox3.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.RichTextBox3.Location = new System.Drawing.Point(0, -1);
            this.RichTextBox3.Margin = new Padding(4);
            this.RichTextBox3.Name = "RichTextBox3";
            this.RichTextBox3.Size = new System.Drawing.Size(163, 13);
            this.RichTextBox3.TabIndex = 2;
            this.RichTextBox3.Text = "";
            // 
            // tabVB
            // 
            this.tabVB.Controls.Add(this.RichTextBox4);
            this.tabVB.Location = new System.Drawing.Point(5, 27);
            this.tabVB.Margin = new Padding(4);
            this.tabVB.Name = "tabVB";
            this.tabVB.Size = new System.Drawing.Size(163, 12);
            this.tabVB.TabIndex = 1;
            this.tabVB.Text = "VB.NET";
            this.tabVB.UseVisualStyleBackColor = true;
            // 
            // RichTextBox4
            // 
            this.RichTextBox4.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.RichTextBox4.Location = new System.Drawing.Point(0, -1);
            this.RichTextBox4.Margin = new Padding(4);
            this.RichTextBox4.Name = "RichTextBox4";
            this.RichTextBox4.Size = new System.Drawing.Size(237, 58);
            this.RichTextBox4.TabIndex = 3;
            this.RichTextBox4.Text = "";
            // 
            // FormulaBar
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(969, 879);
            this.Controls.Add(this.SplitContainer1);
            this.Margin = new Padding(4);
            this.Name = "FormulaBar";
            this.Text = "公式文本框";
            this.Load += new System.EventHandler(this.FormulaBar_Load);
            this.SplitContainer1.Panel1.ResumeLayout(false);
            this.SplitContainer1.Panel2.ResumeLayout(false);
            this.SplitContainer1.ResumeLayout(false);
            this.SplitContainer2.Panel1.ResumeLayout(false);
            this.SplitContainer2.Panel1.PerformLayout();
            this.SplitContainer2.Panel2.ResumeLayout(false);
            this.SplitContainer2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.FpSpread1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.FpSpread1_Sheet1)).EndInit();
            this.TabControl1.ResumeLayout(false);
            this.tabCSharp.ResumeLayout(false);
            this.tabVB.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
